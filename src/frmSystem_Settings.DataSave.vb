Imports System.IO.Ports
Imports System.Net.Sockets
Imports Basler.Pylon

Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every control on the form into the shared setting modules and returns True once all
    ''' of them are assigned. If any step throws, the assignments made before it stay in place, the
    ''' error is logged, and the function returns False. The settings can therefore be left partly
    ''' updated.
    ''' </summary>
    Private Function f_Data_Save() As Boolean
        Try

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 데이터베이스
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Database.gsDBType = cboDBType.Text
            ' The connection fields are copied as typed, and the port stays text. Nothing here
            ' checks the host, port or name.
            modSetting_Database.gsDBIPv4 = cboDBIPv4.Text
            modSetting_Database.gsDBPort = cboDBPort.Text
            modSetting_Database.gsDBName = cboDBName.Text
            modSetting_Database.gsDBUser = cboDBUser.Text
            modSetting_Database.gsDBPass = txtDBPass.Text

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 시스템
            '---------------------------------------------------------------------------------------------------------------------------'
            modSystem_Image.gsImageFold = cboImgFold.Text                                    '-- 이미지 저장 폴더
            modSystem_Log.gsLogFold = cboLogFold.Text                                        '-- 로그 저장 폴더
            modSystem_App.gsAppPass = UCase(txtAppPass.Text)                                 '-- 시스템 설정 변경 시 비밀번호
            ' Every check-box flag in this method is stored as the string "1" or "0", not as a
            ' Boolean, so readers must compare against "1".
            modSetting_Database.gsDBUncar = IIf(chkUncar.Checked, "1", "0")

            '---------------------------------------------------------------------------------------------------------------------------'
            '> LanPort
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.Host1).PortIP = cboLanPortIP1.Text                       '-- IP #1 주소
            ' LanPort slots 1 and 2 are the two network endpoints. Slot 3 is taken later by the
            ' entry/exit terminal, so these indexes must not overlap.
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.Host2).PortIP = cboLanPortIP2.Text                       '-- IP #2 주소
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.Host1).PortNo = cboLanPortNo1.Text                       '-- Port #1 주소
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.Host2).PortNo = cboLanPortNo2.Text                       '-- Port #2 주소

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 시설정보
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Gate.gsLocationCode = cboLocationCode.Text                            '-- 지역코드
            modSetting_Gate.gsLocationName = cboLocationName.Text                            '-- 지역이름
            modSetting_Gate.gsTerminalCode = cboTerminalCode.Text                            '-- 터미널코드
            modSetting_Gate.gsTerminalName = cboTerminalName.Text                            '-- 터미널이름
            modSetting_Gate.gsLookCode = cboLookCode.Text                                    '-- 조회코드
            modSetting_Gate.gsLookName = cboLookName.Text                                    '-- 조회이름
            modSetting_Gate.gsGateCode = cboGateCode.Text                                    '-- 출입시설코드
            modSetting_Gate.gsGateName = cboGateName.Text                                    '-- 출입시설이름
            ' Code and name are both derived from the same combo text, so they always describe the
            ' same entry. Edit them together.
            modSetting_Gate.gsGateTypeCode = gf_Str_StrToCode(cboGateType.Text)              '-- 출입시설 타입 코드
            modSetting_Gate.gsGateTypeName = gf_Str_StrToDesc(cboGateType.Text)              '-- 출입시설 타입 이름
            modSetting_Gate.gsGateModeCode = gf_Str_StrToCode(cboGateMode.Text)              '-- 출입시설 모드 코드
            modSetting_Gate.gsGateModeName = gf_Str_StrToDesc(cboGateMode.Text)              '-- 출입시설 모드 이름
            modSetting_Gate.gsGateOpenCode = gf_Str_StrToCode(cboGateOpen.Text)              '-- 출입시설 열림 코드
            modSetting_Gate.gsGateOpenName = gf_Str_StrToDesc(cboGateOpen.Text)              '-- 출입시설 열림 이름
            modSetting_Gate.gsGateDownCode = gf_Str_StrToCode(cboGateDown.Text)              '-- 출입시설 닫힘 코드
            modSetting_Gate.gsGateDownName = gf_Str_StrToDesc(cboGateDown.Text)              '-- 출입시설 닫힘 이름

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 제한시간 설정
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Gate.gsRestrictPass1 = IIf(chkRestrictPass1.Checked, "1", "0")           '-- 제한시간 설정 적용 유무 #01
            modSetting_Gate.gsRestrictPass2 = IIf(chkRestrictPass2.Checked, "1", "0")           '-- 제한시간 설정 적용 유무 #02
            modSetting_Gate.gsRestrictTime1 = IIf(chkRestrictTime1.Checked, "1", "0")           '-- 제한시간 사용 유무 #01
            modSetting_Gate.gsRestrictTime2 = IIf(chkRestrictTime2.Checked, "1", "0")           '-- 제한시간 사용 유무 #02
            ' The pickers keep only the time of day, in 24-hour zero-padded form, so 7:30 PM
            ' becomes "19:30:00". Fixed-width strings like these sort correctly as plain text.
            modSetting_Gate.gsRestrictSTime1 = Format(dtpRestrictSTime1.Value, "HH:mm:ss")      '-- 제한시간 개방시간 #01
            modSetting_Gate.gsRestrictETime1 = Format(dtpRestrictETime1.Value, "HH:mm:ss")      '-- 제한시간 종료시간 #01
            modSetting_Gate.gsRestrictSTime2 = Format(dtpRestrictSTime2.Value, "HH:mm:ss")      '-- 제한시간 개방시간 #02
            modSetting_Gate.gsRestrictETime2 = Format(dtpRestrictETime2.Value, "HH:mm:ss")      '-- 제한시간 종료시간 #02

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 자동 통과
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Gate.gsAutoPassFailed = IIf(chkAutoPassFailed.Checked, "1", "0")             '-- 인식실패
            modSetting_Gate.gsAutoPassRetail = IIf(chkAutoPassRetail.Checked, "1", "0")             '-- 인식결과 불일치
            modSetting_Gate.gsAutoPassTime1 = IIf(chkAutoPassTime1.Checked, "1", "0")               '-- 제한시간 적용 유무 #01
            modSetting_Gate.gsAutoPassTime2 = IIf(chkAutoPassTime2.Checked, "1", "0")               '-- 제한시간 적용 유무 #02
            modSetting_Gate.gsAutoPassSTime1 = Format(dtpAutoPassSTime1.Value, "HH:mm:ss")          '-- 제한시간 개방시간 #01
            modSetting_Gate.gsAutoPassETime1 = Format(dtpAutoPassETime1.Value, "HH:mm:ss")          '-- 제한시간 종료시간 #01
            modSetting_Gate.gsAutoPassSTime2 = Format(dtpAutoPassSTime2.Value, "HH:mm:ss")          '-- 제한시간 개방시간 #02
            modSetting_Gate.gsAutoPassETime2 = Format(dtpAutoPassETime2.Value, "HH:mm:ss")          '-- 제한시간 종료시간 #02

            '---------------------------------------------------------------------------------------------------------------------------'
            '> Camera
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Camera.CameraPort.CameraCode = cboCameraCode.Text                            '-- 카메라 시리얼 번호
            ' The first checked radio wins. If none is checked, GainMode keeps whatever value it
            ' had before.
            Select Case True
                Case radCameraGainMode1.Checked
                    modSetting_Camera.CameraPort.GainMode = 1
                Case radCameraGainMode2.Checked
                    modSetting_Camera.CameraPort.GainMode = 2
                Case radCameraGainMode3.Checked
                    modSetting_Camera.CameraPort.GainMode = 3
            End Select
            ' Brightness is fixed at 100 here and is not read from the form.
            modSetting_Camera.CameraPort.Luma = 100                                                 '-- 카메라 밝기 값
            ' Only truly empty text falls back to the default. Whitespace has Len of at least 1,
            ' so it is passed on as is and is converted when assigned.
            modSetting_Camera.CameraPort.GainRaw = IIf(Len(cboCameraGain.Text) < 1, 0, cboCameraGain.Text)                          '-- 카메라 Gain Raw 값
            modSetting_Camera.CameraPort.ExposureTimeRaw = IIf(Len(cboCameraShutter.Text) < 1, 0, cboCameraShutter.Text)            '-- 카메라 Shutter Raw 값
            ' One shutter entry feeds both exposure fields. This line must stay after the Raw
            ' assignment, or it copies the old value.
            modSetting_Camera.CameraPort.ExposureTimeAbs = modSetting_Camera.CameraPort.ExposureTimeRaw                             '-- 카메라 셔터 타입 AUTO 선택 시 사용하는 셔터
            ' Blank entries default to 60 for the minimum and 130 for the maximum. Nothing here
            ' makes sure the minimum stays at or below the maximum.
            modSetting_Camera.CameraPort.LumaMin = IIf(Len(cboCameraLumaMin.Text) < 1, 60, cboCameraLumaMin.Text)                   '-- 카메라 밝기 값 MIN
            modSetting_Camera.CameraPort.LumaMax = IIf(Len(cboCameraLumaMax.Text) < 1, 130, cboCameraLumaMax.Text)                  '-- 카메라 밝기 값 MAX
            ' The aging time box supplies GainTime.
            modSetting_Camera.CameraPort.GainTime = IIf(Len(cboAgingTime.Text) < 1, 0, cboAgingTime.Text)                           '-- 카메라 에이징 시간            

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 엔진 설정
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_Engine.gnPlateRange = cboPlateRange.SelectedIndex                                        '-- 인식 범위
            modSetting_Engine.gnPlateMode = cboPlateMode.SelectedIndex                                          '-- 인식 유형
            ' Each edge of the area defaults to 0 when blank. Left/Right and Top/Bottom are not
            ' checked against each other.
            modSetting_Engine.grPlateArea.Left = IIf(Len(cboPlateAreaLeft.Text) < 1, 0, cboPlateAreaLeft.Text)          '-- 인식 영역
            modSetting_Engine.grPlateArea.Top = IIf(Len(cboPlateAreaTop.Text) < 1, 0, cboPlateAreaTop.Text)             '-- 인식 영역
            modSetting_Engine.grPlateArea.Right = IIf(Len(cboPlateAreaRight.Text) < 1, 0, cboPlateAreaRight.Text)       '-- 인식 영역
            modSetting_Engine.grPlateArea.Bottom = IIf(Len(cboPlateAreaBottom.Text) < 1, 0, cboPlateAreaBottom.Text)    '-- 인식 영역
            ' CSng parses the text using the current culture's decimal separator, and a blank
            ' entry becomes 0.0.
            modSetting_Engine.gnPlateXDeg = CSng(IIf(Len(cboPlateXDeg.Text) < 1, 0.0, cboPlateXDeg.Text))     '-- 인식시 사용하는 기울기 계산
            modSetting_Engine.gnPlateYDeg = CSng(IIf(Len(cboPlateYDeg.Text) < 1, 0.0, cboPlateYDeg.Text))     '-- 인식시 사용하는 기울기 계산
            modSetting_Engine.gnPlateXRatio = CSng(IIf(Len(cboPlateXRatio.Text) < 1, 0.0, cboPlateXRatio.Text))  '-- 인식시 사용하는 비율 계산
            modSetting_Engine.gnPlateYRatio = CSng(IIf(Len(cboPlateYRatio.Text) < 1, 0.0, cboPlateYRatio.Text))  '-- 인식시 사용하는 비율 계산
            ' Groups 01 and 02 each hold four pass flags, and group 03 holds two. The numbered
            ' suffixes must match the check boxes with the same names.
            modSetting_Engine.gsPlatePass0101 = IIf(chkPlatePass0101.Checked, "1", "0")                         '-- 인식차량 통과설정 유무 #01
            modSetting_Engine.gsPlatePass0102 = IIf(chkPlatePass0102.Checked, "1", "0")                         '-- 인식차량 통과설정 유무 #02
            modSetting_Engine.gsPlatePass0103 = IIf(chkPlatePass0103.Checked, "1", "0")                         '-- 인식차량 통과설정 유무 #03
            modSetting_Engine.gsPlatePass0104 = IIf(chkPlatePass0104.Checked, "1", "0")                         '-- 인식차량 통과설정 유무 #04
            modSetting_Engine.gsPlatePass0201 = IIf(chkPlatePass0201.Checked, "1", "0")                         '-- 미인식차량 통과설정 유무 #01
            modSetting_Engine.gsPlatePass0202 = IIf(chkPlatePass0202.Checked, "1", "0")                         '-- 미인식차량 통과설정 유무 #02
            modSetting_Engine.gsPlatePass0203 = IIf(chkPlatePass0203.Checked, "1", "0")                         '-- 미인식차량 통과설정 유무 #03
            modSetting_Engine.gsPlatePass0204 = IIf(chkPlatePass0204.Checked, "1", "0")                         '-- 미인식차량 통과설정 유무 #04
            modSetting_Engine.gsPlatePass0301 = IIf(chkPlatePass0301.Checked, "1", "0")                         '-- 전방 비인식 유무 #01
            modSetting_Engine.gsPlatePass0302 = IIf(chkPlatePass0302.Checked, "1", "0")                         '-- 전방 비인식 유무 #02

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 입출차 단말기
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.IOB).PortIP = cboIOBLanIP.Text                   '-- 단말기 IP 주소
            ' The terminal uses both LanPort slot 3 and ComPort slot 1, and both are saved here.
            modSetting_LanPort.LanPort(XCons.enmSerialList_LanPort.IOB).PortNo = cboIOBLanPort.Text                 '-- 단말기 PORT
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.IOB).PortName = cboIOBPortName.Text              '-- 단말기 포트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.IOB).BaudRate = cboIOBBaudRate.Text              '-- 단말기 보레이트
            ' Serial framing is fixed at 8 data bits, 1 stop bit and parity 0, so only the port
            ' name and baud rate come from the form. The values 1 and 0 match StopBits.One and
            ' Parity.None in System.IO.Ports.
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.IOB).DataBits = "8"                              '-- 단말기 비트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.IOB).StopBits = 1                                '-- 단말기 정지비트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.IOB).Parity = 0                                  '-- 단말기 보수

            '---------------------------------------------------------------------------------------------------------------------------'
            '> 전광판 설정
            '---------------------------------------------------------------------------------------------------------------------------'
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.LED).PortName = cboLEDPortName.Text               '-- 전광판 포트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.LED).BaudRate = cboLEDBaudRate.Text               '-- 전광판 보테이트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.LED).DataBits = "8"                               '-- 전광판 데이터 비트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.LED).StopBits = 1                                 '-- 전광판 데이터 정지비트
            modSetting_ComPort.ComPort(XCons.enmSerialList_ComPort.LED).Parity = 0                                   '-- 전광판 데이터 보수
            modSetting_Display.gsLEDShowType = cboLEDShowType.Text                                  '-- 전광판 출력 타입
            ' A blank show time is stored as 0.
            modSetting_Display.gnLEDShowTime = IIf(Len(cboLEDShowTime.Text) < 1, 0, cboLEDShowTime.Text)    '-- 전광판 출력 시간
            ' Each display message is a Str/Rgb pair per line number. The text and colour for the
            ' same letter and number must be kept together.
            modSetting_Display.gsLEDN1Str = cboLEDN1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN2Str = cboLEDN2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN3Str = cboLEDN3Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN4Str = cboLEDN4Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN1Rgb = cboLEDN1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN2Rgb = cboLEDN2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN3Rgb = cboLEDN3Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDN4Rgb = cboLEDN4Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS1Str = cboLEDS1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS2Str = cboLEDS2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS3Str = cboLEDS3Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS4Str = cboLEDS4Str.Text                                        '-- 전광판 표출문자 SET 
            modSetting_Display.gsLEDS1Rgb = cboLEDS1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS2Rgb = cboLEDS2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS3Rgb = cboLEDS3Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDS4Rgb = cboLEDS4Rgb.Text                                        '-- 전광판 표출문자 SET            
            modSetting_Display.gsLEDA1Str = cboLEDA1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA2Str = cboLEDA2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA3Str = cboLEDA3Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA4Str = cboLEDA4Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA1Rgb = cboLEDA1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA2Rgb = cboLEDA2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA3Rgb = cboLEDA3Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDA4Rgb = cboLEDA4Rgb.Text                                        '-- 전광판 표출문자 SET        
            modSetting_Display.gsLEDR1Str = cboLEDR1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDR2Str = cboLEDR2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDR1Rgb = cboLEDR1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDR2Rgb = cboLEDR2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDF1Str = cboLEDF1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDF2Str = cboLEDF2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDF1Rgb = cboLEDF1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDF2Rgb = cboLEDF2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDM1Str = cboLEDM1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDM2Str = cboLEDM2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDM1Rgb = cboLEDM1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDM2Rgb = cboLEDM2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDL1Str = cboLEDL1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDL2Str = cboLEDL2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDL1Rgb = cboLEDL1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDL2Rgb = cboLEDL2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDU1Str = cboLEDU1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDU2Str = cboLEDU2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDU1Rgb = cboLEDU1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDU2Rgb = cboLEDU2Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDD1Str = cboLEDD1Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDD2Str = cboLEDD2Str.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDD1Rgb = cboLEDD1Rgb.Text                                        '-- 전광판 표출문자 SET
            modSetting_Display.gsLEDD2Rgb = cboLEDD2Rgb.Text                                        '-- 전광판 표출문자 SET

            Return True

        Catch ex As Exception
            ' ex.ToString puts the full exception text, including the stack trace, into the log.
            gf_Log_Keep("시스템 설정", "저장에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function
End Class
