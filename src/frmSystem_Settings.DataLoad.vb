' Fills the settings form's controls from the application's global setting values, one tab at a
' time. f_Data_Load takes a value from XCons.enmSettings_Tab and copies only that tab's globals,
' LanPort and ComPort entries and CameraPort fields into the matching controls, returning a
' Boolean for success. Nothing is written back to the globals here, so the controls show the
' values those globals held at the moment of the call.
Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the chosen tab's controls are filled, and False after any exception, which
    ''' is logged. A value that matches no Case fills nothing and still returns True. Assignments
    ''' run in order, so a failure part way through leaves earlier controls already updated and
    ''' later ones unchanged.
    ''' </summary>
    Private Function f_Data_Load(ByVal anMenu As Integer) As Boolean
        Try
            Select Case anMenu
                Case XCons.enmSettings_Tab.System '시스템
                    Me.cboDBType.Text = gsDBType
                    Me.cboDBIPv4.Text = gsDBIPv4
                    Me.cboDBPort.Text = gsDBPort
                    Me.cboDBName.Text = gsDBName
                    Me.cboDBUser.Text = gsDBUser
                    Me.txtDBPass.Text = gsDBPass

                    Me.cboImgFold.Text = gsImageFold
                    Me.cboLogFold.Text = gsLogFold
                    Me.txtAppPass.Text = gsAppPass
                    ' Only the exact string "1" checks the box; any other value, including an
                    ' empty string, clears it. Every check box filled below follows this same
                    ' rule.
                    Me.chkUncar.Checked = IIf(gsDBUncar = "1", True, False)
                Case XCons.enmSettings_Tab.Host '포트
                    ' Host1 and Host2 are separate entries of the shared LanPort table, and each
                    ' entry supplies both the IP and the port number shown for that host.
                    Me.cboLanPortIP1.Text = LanPort(XCons.enmSerialList_LanPort.Host1).PortIP
                    Me.cboLanPortIP2.Text = LanPort(XCons.enmSerialList_LanPort.Host2).PortIP
                    Me.cboLanPortNo1.Text = LanPort(XCons.enmSerialList_LanPort.Host1).PortNo
                    Me.cboLanPortNo2.Text = LanPort(XCons.enmSerialList_LanPort.Host2).PortNo
                Case XCons.enmSettings_Tab.Terminal '게이트
                    Me.cboLocationCode.Text = gsLocationCode
                    Me.cboLocationName.Text = gsLocationName
                    Me.cboTerminalCode.Text = gsTerminalCode
                    Me.cboTerminalName.Text = gsTerminalName
                    Me.cboLookCode.Text = gsLookCode
                    Me.cboLookName.Text = gsLookName
                    Me.cboGateCode.Text = gsGateCode
                    Me.cboGateName.Text = gsGateName

                    ' The text holds the name, then 100 spaces, then the code, so the name is what
                    ' shows in the box while the code stays in the same string after the padding.
                    ' For example, a name "A" with a code "01" gives a 103-character text whose
                    ' last two characters are "01".
                    Me.cboGateType.Text = gsGateTypeName & Space(100) & gsGateTypeCode
                    Me.cboGateMode.Text = gsGateModeName & Space(100) & gsGateModeCode
                    Me.cboGateOpen.Text = gsGateOpenName & Space(100) & gsGateOpenCode
                    Me.cboGateDown.Text = gsGateDownName & Space(100) & gsGateDownCode
                    Me.chkRestrictPass1.Checked = IIf(gsRestrictPass1 = "1", True, False)
                    Me.chkRestrictPass2.Checked = IIf(gsRestrictPass2 = "1", True, False)
                    Me.chkRestrictTime1.Checked = IIf(gsRestrictTime1 = "1", True, False)
                    Me.chkRestrictTime2.Checked = IIf(gsRestrictTime2 = "1", True, False)
                    ' Today's date is joined to the stored time string because the picker needs a
                    ' full DateTime, so only the time part carries meaning. A stored "08:30"
                    ' becomes 08:30 today. An empty or unreadable time makes Convert.ToDateTime
                    ' throw, which ends the load with False.
                    Me.dtpRestrictSTime1.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsRestrictSTime1)
                    Me.dtpRestrictETime1.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsRestrictETime1)
                    Me.dtpRestrictSTime2.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsRestrictSTime2)
                    Me.dtpRestrictETime2.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsRestrictETime2)
                    Me.chkAutoPassFailed.Checked = IIf(gsAutoPassFailed = "1", True, False)
                    Me.chkAutoPassRetail.Checked = IIf(gsAutoPassRetail = "1", True, False)
                    Me.chkAutoPassTime1.Checked = IIf(gsAutoPassTime1 = "1", True, False)
                    Me.chkAutoPassTime2.Checked = IIf(gsAutoPassTime2 = "1", True, False)
                    Me.dtpAutoPassSTime1.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsAutoPassSTime1)
                    Me.dtpAutoPassETime1.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsAutoPassETime1)
                    Me.dtpAutoPassSTime2.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsAutoPassSTime2)
                    Me.dtpAutoPassETime2.Value = Convert.ToDateTime(Format(Now, "yyyy-MM-dd") & Space(1) & gsAutoPassETime2)

                Case XCons.enmSettings_Tab.Camera '카메라
                    Me.cboCameraCode.Text = CameraPort.CameraCode
                    ' Only gain modes 1, 2 and 3 select a radio button; any other value leaves all
                    ' three radios as they were.
                    Select Case CameraPort.GainMode
                        Case 1 : Me.radCameraGainMode1.Checked = True
                        Case 2 : Me.radCameraGainMode2.Checked = True
                        Case 3 : Me.radCameraGainMode3.Checked = True
                    End Select

                    ' These camera values are copied into the combo boxes as text, and any numeric
                    ' value is converted to its string form by the assignment.
                    Me.cboCameraGain.Text = CameraPort.GainRaw
                    Me.cboCameraShutter.Text = CameraPort.ExposureTimeRaw
                    Me.cboCameraLumaMin.Text = CameraPort.LumaMin
                    Me.cboCameraLumaMax.Text = CameraPort.LumaMax
                    Me.cboAgingTime.Text = CameraPort.GainTime
                Case XCons.enmSettings_Tab.Plate '번호판
                    ' Range and mode are restored by position in the combo box list, not by text.
                    ' An index outside the list's item range throws, so the load returns False
                    ' before any of the later plate fields are filled.
                    Me.cboPlateRange.SelectedIndex = gnPlateRange
                    Me.cboPlateMode.SelectedIndex = gnPlateMode
                    ' The four edges of the stored plate area go into separate boxes so that each
                    ' can be shown and edited on its own.
                    Me.cboPlateAreaLeft.Text = grPlateArea.Left
                    Me.cboPlateAreaTop.Text = grPlateArea.Top
                    Me.cboPlateAreaRight.Text = grPlateArea.Right
                    Me.cboPlateAreaBottom.Text = grPlateArea.Bottom
                    Me.cboPlateXDeg.Text = gnPlateXDeg
                    Me.cboPlateYDeg.Text = gnPlateYDeg
                    Me.cboPlateXRatio.Text = gnPlateXRatio
                    Me.cboPlateYRatio.Text = gnPlateYRatio
                    ' Each of the ten plate check boxes takes its own global flag, and each flag
                    ' is checked only when it equals "1".
                    Me.chkPlatePass0101.Checked = IIf(gsPlatePass0101 = "1", True, False)
                    Me.chkPlatePass0102.Checked = IIf(gsPlatePass0102 = "1", True, False)
                    Me.chkPlatePass0103.Checked = IIf(gsPlatePass0103 = "1", True, False)
                    Me.chkPlatePass0104.Checked = IIf(gsPlatePass0104 = "1", True, False)
                    Me.chkPlatePass0201.Checked = IIf(gsPlatePass0201 = "1", True, False)
                    Me.chkPlatePass0202.Checked = IIf(gsPlatePass0202 = "1", True, False)
                    Me.chkPlatePass0203.Checked = IIf(gsPlatePass0203 = "1", True, False)
                    Me.chkPlatePass0204.Checked = IIf(gsPlatePass0204 = "1", True, False)
                    Me.chkPlatePass0301.Checked = IIf(gsPlatePass0301 = "1", True, False)
                    Me.chkPlatePass0302.Checked = IIf(gsPlatePass0302 = "1", True, False)

                Case XCons.enmSettings_Tab.IOB '입출차 통제기
                    ' The controller's settings come from two tables: IP and port number from its
                    ' LanPort entry, and port name and baud rate from its ComPort entry.
                    Me.cboIOBLanIP.Text = LanPort(XCons.enmSerialList_LanPort.IOB).PortIP
                    Me.cboIOBLanPort.Text = LanPort(XCons.enmSerialList_LanPort.IOB).PortNo
                    Me.cboIOBPortName.Text = ComPort(XCons.enmSerialList_ComPort.IOB).PortName
                    Me.cboIOBBaudRate.Text = ComPort(XCons.enmSerialList_ComPort.IOB).BaudRate
                Case XCons.enmSettings_Tab.LED1 'LED전광판
                    ' The LED board's port comes from the ComPort table under the LED entry, while
                    ' the display type, display time and per-row text and colour strings come from
                    ' globals.
                    Me.cboLEDPortName.Text = ComPort(XCons.enmSerialList_ComPort.LED).PortName
                    Me.cboLEDBaudRate.Text = ComPort(XCons.enmSerialList_ComPort.LED).BaudRate
                    Me.cboLEDShowType.Text = gsLEDShowType
                    Me.cboLEDShowTime.Text = gnLEDShowTime
                    Me.cboLEDR1Str.Text = gsLEDR1Str
                    Me.cboLEDR2Str.Text = gsLEDR2Str
                    Me.cboLEDR1Rgb.Text = gsLEDR1Rgb
                    Me.cboLEDR2Rgb.Text = gsLEDR2Rgb
                    Me.cboLEDF1Str.Text = gsLEDF1Str
                    Me.cboLEDF2Str.Text = gsLEDF2Str
                    Me.cboLEDF1Rgb.Text = gsLEDF1Rgb
                    Me.cboLEDF2Rgb.Text = gsLEDF2Rgb
                    Me.cboLEDM1Str.Text = gsLEDM1Str
                    Me.cboLEDM2Str.Text = gsLEDM2Str
                    Me.cboLEDM1Rgb.Text = gsLEDM1Rgb
                    Me.cboLEDM2Rgb.Text = gsLEDM2Rgb
                    Me.cboLEDL1Str.Text = gsLEDL1Str
                    Me.cboLEDL2Str.Text = gsLEDL2Str
                    Me.cboLEDL1Rgb.Text = gsLEDL1Rgb
                    Me.cboLEDL2Rgb.Text = gsLEDL2Rgb
                    Me.cboLEDU1Str.Text = gsLEDU1Str
                    Me.cboLEDU2Str.Text = gsLEDU2Str
                    Me.cboLEDU1Rgb.Text = gsLEDU1Rgb
                    Me.cboLEDU2Rgb.Text = gsLEDU2Rgb
                    Me.cboLEDD1Str.Text = gsLEDD1Str
                    Me.cboLEDD2Str.Text = gsLEDD2Str
                    Me.cboLEDD1Rgb.Text = gsLEDD1Rgb
                    Me.cboLEDD2Rgb.Text = gsLEDD2Rgb
                Case XCons.enmSettings_Tab.LED2 '입출차안내
                    ' Each group keeps four numbered text strings, each paired with its own colour
                    ' string, and every pair is copied as text unchanged.
                    Me.cboLEDN1Str.Text = gsLEDN1Str
                    Me.cboLEDN2Str.Text = gsLEDN2Str
                    Me.cboLEDN3Str.Text = gsLEDN3Str
                    Me.cboLEDN4Str.Text = gsLEDN4Str
                    Me.cboLEDN1Rgb.Text = gsLEDN1Rgb
                    Me.cboLEDN2Rgb.Text = gsLEDN2Rgb
                    Me.cboLEDN3Rgb.Text = gsLEDN3Rgb
                    Me.cboLEDN4Rgb.Text = gsLEDN4Rgb
                    Me.cboLEDS1Str.Text = gsLEDS1Str
                    Me.cboLEDS2Str.Text = gsLEDS2Str
                    Me.cboLEDS3Str.Text = gsLEDS3Str
                    Me.cboLEDS4Str.Text = gsLEDS4Str
                    Me.cboLEDS1Rgb.Text = gsLEDS1Rgb
                    Me.cboLEDS2Rgb.Text = gsLEDS2Rgb
                    Me.cboLEDS3Rgb.Text = gsLEDS3Rgb
                    Me.cboLEDS4Rgb.Text = gsLEDS4Rgb
                    Me.cboLEDA1Str.Text = gsLEDA1Str
                    Me.cboLEDA2Str.Text = gsLEDA2Str
                    Me.cboLEDA3Str.Text = gsLEDA3Str
                    Me.cboLEDA4Str.Text = gsLEDA4Str
                    Me.cboLEDA1Rgb.Text = gsLEDA1Rgb
                    Me.cboLEDA2Rgb.Text = gsLEDA2Rgb
                    Me.cboLEDA3Rgb.Text = gsLEDA3Rgb
                    Me.cboLEDA4Rgb.Text = gsLEDA4Rgb
            End Select

            ' Reached only when no assignment threw, including when no Case matched.
            Return True
        Catch ex As Exception
            ' The full exception text, stack trace included, goes into the log, so the cause of a
            ' failed load can be traced back to the control that was being filled.
            Call modSystem_Log.gf_Log_Keep("시스템 설정", "조회에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

End Class
