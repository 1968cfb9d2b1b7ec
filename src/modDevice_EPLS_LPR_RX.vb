Option Explicit On
Imports CYLEVO.modSystem_App
Imports CYLEVO.modSystem_Log
Imports CYLEVO.modSystem_String

Module modDevice_EPLS_LPR_RX

    ''' <summary>
    ''' Section name passed to every gf_Log_Keep call in this module, so all receive-side log lines
    ''' from the plate-reader link are grouped under it.
    ''' </summary>
    Dim SectionName As String = "DEVICE_EPLS_LPR"

    ''' <summary>
    ''' Entry point for one received message on LAN port Index; messages are read as space-separated
    ''' two-character hex tokens, and the token at position 2 is the command code that picks the
    ''' handler.
    ''' </summary>
    Public Function gf_EPLSLPR_RX(Index As Integer, asArg As String) As Boolean
        ' If the port check fails, the message is dropped with no reply to the sender.
        If Not gf_LanPort_Check(Index) Then
            Return False
        End If

        Try
            ' Mid is 1-based, and each token takes three characters ("xx "), so characters 7–8 are
            ' token 2. For example, in "AA BB 22 ..." the code is "22". Every handler then reads
            ' its payload from token 3 onward.
            Select Case Mid(asArg, 7, 2)

                Case "19" : Call gf_EPLSLPR_RX_SysTime(Index, asArg)        ' 시스템 시간 설정

                Case "20" : Call gf_EPLSLPR_RX_Reset(Index, asArg)          ' 시스템 초기화
                Case "21" : Call gf_EPLSLPR_RX_Version(Index, asArg)        ' 시스템 버젼 체크
                Case "22" : Call gf_EPLSLPR_RX_Status(Index, asArg)         '시스템 상태 체크

                Case "30" : Call gf_EPLSLPR_RX_GateMode(Index, asArg)       '게이트 동작모드 설정
                Case "31" : Call gf_EPLSLPR_RX_GateLoop(Index, asArg)       '게이트 트리거 감지
                Case "32" : Call gf_EPLSLPR_RX_GateUp(Index, asArg)         '게이트 열림
                Case "33" : Call gf_EPLSLPR_RX_GateDown(Index, asArg)       '게이트 닫힘

                Case "40" : Call gf_EPLSLPR_RX_LEDShow(Index, asArg)        '전광판 전원 및 화면제어
                Case "41" : Call gf_EPLSLPR_RX_LEDOn(Index, asArg)          '전광판 전원 켜기
                Case "42" : Call gf_EPLSLPR_RX_LEDOff(Index, asArg)         '전광판 전원 끄기
                Case "43" : Call gf_EPLSLPR_RX_LEDReturn(Index, asArg)      '전광판 화면 복귀
            End Select

            ' True only means the message was dispatched without an exception. An unknown code, or
            ' a handler that reported failure, still returns True, because handler results are not
            ' checked.
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    '######################
    '### 시스템 시간 설정 ###
    '######################
    Public Function gf_EPLSLPR_RX_SysTime(Index As Integer, asData As String) As Boolean
        ' Every handler here follows the same pattern. If the success branch is not taken, control
        ' falls through into ErrHandle, so a False result and a raised error both log a failure
        ' and send the TX reply with status 1. Status 0 means success.
        On Error GoTo ErrHandle

        Dim saTmpDat() As String
        Dim sTime As String

        ' Tokens 3–16 are 14 hex bytes, and each one becomes one character through Chr("&H" &
        ' token). Fewer than 17 tokens, or a token that is not hex, raises an error and jumps to
        ' ErrHandle.
        saTmpDat = Split(asData, Space(1))

        sTime = String.Empty

        ' The characters are grouped as 4-2-2 2:2:2 with "-", " " and ":" between them, giving a
        ' string shaped like "yyyy-MM-dd HH:mm:ss" for gf_App_SystemTime.
        sTime = sTime & Chr("&H" & UCase(saTmpDat(3)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(4)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(5)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(6)))

        sTime = sTime & "-"

        sTime = sTime & Chr("&H" & UCase(saTmpDat(7)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(8)))

        sTime = sTime & "-"

        sTime = sTime & Chr("&H" & UCase(saTmpDat(9)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(10)))

        sTime = sTime & Space(1)

        sTime = sTime & Chr("&H" & UCase(saTmpDat(11)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(12)))

        sTime = sTime & ":"

        sTime = sTime & Chr("&H" & UCase(saTmpDat(13)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(14)))

        sTime = sTime & ":"

        sTime = sTime & Chr("&H" & UCase(saTmpDat(15)))
        sTime = sTime & Chr("&H" & UCase(saTmpDat(16)))


        ' If gf_App_SystemTime returns False, execution drops straight into ErrHandle, so the
        ' sender gets a failure reply.
        If gf_App_SystemTime(sTime) Then
            Call gf_Log_Keep(SectionName, "시스템 시간 설정 수신에 성공하였습니다.(시간: " & sTime & ")")

            Call gf_EPLSLPR_TX_SysTime(Index, 0)

            Return True
        End If

ErrHandle:

        Call gf_Log_Keep(SectionName, "시스템 시간 설정 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_SysTime(Index, 1)

        Return False
    End Function

    '####################
    '### 시스템 초기화 ###
    '####################
    Public Function gf_EPLSLPR_RX_Reset(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' The success reply is sent before Form_Reset runs, so the sender is answered before the
        ' reset. If Form_Reset raises, ErrHandle then sends a second reply with status 1.
        Call gf_EPLSLPR_TX_Reset(Index, 0)

        frmApp_Main.Form_Reset()

        Call gf_Log_Keep(SectionName, "시스템 초기화 수신에 성공하였습니다.")

        Return True

ErrHandle:
        Call gf_Log_Keep(SectionName, "시스템 초기화 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_Reset(Index, 1)
        Return False
    End Function

    '#########################
    '### 시스템 버젼 체크 ###
    '#########################
    Public Function gf_EPLSLPR_RX_Version(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        Dim sVers As String
        sVers = String.Empty

        ' The version text is passed through gf_Str_StrToLen with mode "L" and width 20 before it
        ' is logged and sent. On failure, sVers keeps whatever was set, which is String.Empty if
        ' the error came earlier.
        sVers = gf_Str_StrToLen("L", gsAppVers, 20)

        Call gf_Log_Keep(SectionName, "시스템 버젼 체크 수신에 성공하였습니다.(버젼: " & sVers & ")")

        Call gf_EPLSLPR_TX_Version(Index, 0, sVers)

        Return True

ErrHandle:

        Call gf_Log_Keep(SectionName, "시스템 버젼 체크 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_Version(Index, 1, sVers)

        Return False

    End Function

    '#########################
    '### 시스템 상태 체크 ###
    '#########################
    Public Function gf_EPLSLPR_RX_Status(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' A status request counts as a sign of life, so the port is marked alive before the reply
        ' is sent.
        LanPort(Index).Alive = True

        Call gf_Log_Keep(SectionName, "시스템 상태 체크 수신에 성공하였습니다.(상태: 정상)")

        Call gf_EPLSLPR_TX_Status(Index, 0)

        Return True

ErrHandle:

        Call gf_Log_Keep(SectionName, "시스템 상태 체크 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_Status(Index, 1)

        Return False

    End Function

    '#########################
    '### 게이트 동작모드 설정 ###
    '#########################
    Public Function gf_EPLSLPR_RX_GateMode(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        Dim saTmpDat() As String
        Dim sTmpDat As String

        saTmpDat = Split(asData, Space(1))
        ' Token 3 selects the mode: "30"→"00", "31"→"01", "32"→"02". For example, "31" sets code
        ' "01" and name 정상작동. Any other value leaves both globals unchanged, yet the title refresh
        ' and save still run.
        sTmpDat = saTmpDat(3)

        Select Case sTmpDat
            Case "30"   ' 작동정지
                gsGateModeCode = "00"
                gsGateModeName = "작동정지"
            Case "31"   ' 정상작동
                gsGateModeCode = "01"
                gsGateModeName = "정상작동"
            Case "32"   ' 자동열림
                gsGateModeCode = "02"
                gsGateModeName = "자동열림"
        End Select

        ' The title is refreshed before saving, so the form shows the new mode even if
        ' gf_Gate_Save fails and a failure is replied.
        frmApp_Main.Form_Title()

        ' The success reply depends only on gf_Gate_Save returning True.
        If gf_Gate_Save() Then
            Call gf_Log_Keep(SectionName, "게이트 설정 수신에 성공하였습니다.(설정: " & gsGateModeName & ")")

            Call gf_EPLSLPR_TX_GateMode(Index, 0)

            Return True
        End If

ErrHandle:

        Call gf_Log_Keep(SectionName, "게이트 설정 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_GateMode(Index, 1)

        Return False

    End Function

    '#########################
    '### 게이트 촬영 ###
    '#########################
    Public Function gf_EPLSLPR_RX_GateLoop(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        Dim saTmpDat() As String
        Dim lTmpData_1 As Integer
        Dim lTmpData_2 As Integer

        saTmpDat = Split(asData, Space(1))

        lTmpData_1 = 0
        lTmpData_2 = 0

        ' Token 3 gives the first flag and token 4 the second. "30" maps to 0 and "31" to 1, and
        ' any other value stays 0 from the initialisation.
        Select Case saTmpDat(3)
            Case "30"       ' 감지종료
                lTmpData_1 = 0
            Case "31"       ' 감지시작
                lTmpData_1 = 1
        End Select

        Select Case saTmpDat(4)
            Case "30"       ' 미사용
                lTmpData_2 = 0
            Case "31"       ' 사용
                lTmpData_2 = 1
        End Select

        ' Both flags are forwarded to the IO board serial port. The reply to the LAN sender
        ' reflects only whether that serial send succeeded.
        If gf_EPLSCIO_TX_Loop(XCons.enmSerialList_ComPort.IOB, lTmpData_1, lTmpData_2) Then

            Call gf_Log_Keep(SectionName, "게이트 촬영 수신에 성공하였습니다.")

            Call gf_EPLSLPR_TX_GateLoop(Index, 0)

            Return True
        End If

ErrHandle:

        Call gf_Log_Keep(SectionName, "게이트 촬영 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_GateLoop(Index, 1)

        Return False
    End Function

    '#########################
    '### 게이트 열림 ###
    '#########################
    Public Function gf_EPLSLPR_RX_GateUp(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' The timer restart and display update happen only after the IO board accepts the command
        ' with argument 2.
        If gf_EPLSCIO_TX_GateUp(XCons.enmSerialList_ComPort.IOB, 2) Then

            ' Stop/Start restarts the countdown from zero. The interval is gnLEDShowTime seconds
            ' converted to ms, or 8000 ms when that setting is 0 or less; for example, 5 gives
            ' 5000.
            With frmApp_Main.DisplayTimer
                .Stop()
                .Interval = IIf(gnLEDShowTime > 0, gnLEDShowTime * 1000, 8000)
                .Start()
            End With

            ' Success needs both the IO board send and gf_Display_Show("UP"). If the display call
            ' fails, the gate command has already gone out but a failure reply is sent.
            If gf_Display_Show("UP") Then
                Call gf_Log_Keep(SectionName, "게이트 열림 수신에 성공하였습니다.")

                Call gf_EPLSLPR_TX_GateUp(Index, 0)

                Return True
            End If
        End If

ErrHandle:

        Call gf_Log_Keep(SectionName, "게이트 열림 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_GateUp(Index, 1)

        Return False
    End Function

    '#########################
    '### 게이트 닫힘 ###
    '#########################
    Public Function gf_EPLSLPR_RX_GateDown(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' Same sequence as gate up, using gf_EPLSCIO_TX_GateDown and display key "DW".
        If gf_EPLSCIO_TX_GateDown(XCons.enmSerialList_ComPort.IOB, 2) Then
            With frmApp_Main.DisplayTimer
                .Stop()
                .Interval = IIf(gnLEDShowTime > 0, gnLEDShowTime * 1000, 8000)
                .Start()
            End With

            If gf_Display_Show("DW") Then
                Call gf_Log_Keep(SectionName, "게이트 닫힘 수신에 성공하였습니다.")

                Call gf_EPLSLPR_TX_GateDown(Index, 0)

                Return True
            End If
        End If

ErrHandle:

        Call gf_Log_Keep(SectionName, "게이트 닫힘 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_GateDown(Index, 1)

        Return False
    End Function

    '###########################
    '### 전광판 전원 및 화면제어 ###
    '###########################
    Public Function gf_EPLSLPR_RX_LEDShow(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        Dim saTmpDat() As String
        Dim lShowType As Integer
        Dim lShowTime As Integer
        Dim sColor1 As String
        Dim sColor2 As String
        Dim sText1 As String
        Dim sText2 As String
        Dim nStrData As Integer
        Dim nStrData_1 As Integer
        Dim bCheck As Boolean
        Dim bCheck_1 As Boolean

        ' Token layout: 3 = line-1 colour, 4–15 = line-1 text bytes, 16 = line-2 colour, 17–28 =
        ' line-2 text bytes, 29 = show-time code. Fewer than 30 tokens raises an error and takes
        ' the failure path.
        saTmpDat = Split(asData, Space(1))

        ' The show type is always 1, and the time stays 0 unless token 29 matches a case below.
        lShowType = 1
        lShowTime = 0

        sText1 = String.Empty
        sText2 = String.Empty
        bCheck = False
        bCheck_1 = False

        sColor1 = String.Empty
        sColor2 = String.Empty

        ' "31", "32" and "33" map to colour codes "01", "02" and "03". Any other value leaves
        ' sColor1 empty.
        Select Case saTmpDat(3)
            Case "31"   ' UP
                sColor1 = "01"
            Case "32"   ' DW
                sColor1 = "02"
            Case "33"   ' LEFT
                sColor1 = "03"
        End Select

        ' When gf_Str_ChkToHexUni flags a token, it is joined with the next token into one
        ' four-digit hex character code. The loop counter is then advanced so the second token is
        ' not read again; for example, flagged tokens 4 and 5 become one character, and the loop
        ' continues at 6. A flagged token 15 pairs with token 16, which is the line-2 colour
        ' field.
        For nStrData = 4 To 15

            bCheck = gf_Str_ChkToHexUni(saTmpDat(nStrData))

            If Not bCheck Then
                sText1 = sText1 & Chr("&H" & UCase(saTmpDat(nStrData)))
            ElseIf bCheck = True Then
                ' UCase is applied only on the single-byte path; the joined pair is used as
                ' received.
                sText1 = sText1 & Chr("&H" & saTmpDat(nStrData) & saTmpDat(nStrData + 1))
                nStrData = nStrData + 1
            End If
        Next

        Select Case saTmpDat(16)
            Case "31"   ' UP
                sColor2 = "01"
            Case "32"   ' DW
                sColor2 = "02"
            Case "33"   ' LEFT
                sColor2 = "03"
        End Select

        ' Line-2 text is decoded from tokens 17–28 with the same pairing rule. A flagged token 28
        ' pairs with token 29, the time code.
        For nStrData_1 = 17 To 28

            bCheck_1 = gf_Str_ChkToHexUni(saTmpDat(nStrData_1))

            If Not bCheck_1 Then
                sText2 = sText2 & Chr("&H" & UCase(saTmpDat(nStrData_1)))
            ElseIf bCheck_1 = True Then
                sText2 = sText2 & Chr("&H" & saTmpDat(nStrData_1) & saTmpDat(nStrData_1 + 1))
                nStrData_1 = nStrData_1 + 1
            End If
        Next

        ' "30" keeps the configured gnLEDShowTime. "31" to "44" step by 30 seconds, which is (code
        ' − 0x30) × 30; for example, "3A" is 10 × 30 = 300. An unmatched code leaves 0, so the
        ' timer falls back to 8000 ms.
        Select Case saTmpDat(29)
            Case "30"   ' 미사용
                lShowTime = gnLEDShowTime
            Case "31"   ' 30초
                lShowTime = 30
            Case "32"   ' 60초
                lShowTime = 60
            Case "33"   ' 90초
                lShowTime = 90
            Case "34"   ' 120초
                lShowTime = 120
            Case "35"   ' 150초
                lShowTime = 150
            Case "36"   ' 180초
                lShowTime = 180
            Case "37"   ' 210초
                lShowTime = 210
            Case "38"   ' 240초
                lShowTime = 240
            Case "39"   ' 270초
                lShowTime = 270
            Case "3A"   ' 300초
                lShowTime = 300
            Case "3B"   ' 330초
                lShowTime = 330
            Case "3C"   ' 360초
                lShowTime = 360
            Case "3D"   ' 390초
                lShowTime = 390
            Case "3E"   ' 420초
                lShowTime = 420
            Case "3F"   ' 450초
                lShowTime = 450
            Case "40"   ' 480초
                lShowTime = 480
            Case "41"   ' 510초
                lShowTime = 510
            Case "42"   ' 540초
                lShowTime = 540
            Case "43"   ' 570초
                lShowTime = 570
            Case "44"   ' 600초
                lShowTime = 600
        End Select

        ' Both lines go through gf_Str_StrToLen with mode "L" and width 12 before logging and
        ' sending, matching the 12 text tokens per line.
        sText1 = gf_Str_StrToLen("L", sText1, 12)
        sText2 = gf_Str_StrToLen("L", sText2, 12)

        Call gf_Log_Keep(SectionName, "전광판 화면 출력 1라인 : " & sText1)
        Call gf_Log_Keep(SectionName, "전광판 화면 출력 2라인 : " & sText2)

        ' The timer is restarted before the LED send, so it runs even when gf_EPLSLED_TX_Show
        ' fails.
        With frmApp_Main.DisplayTimer
            .Stop()
            .Interval = IIf(lShowTime > 0, lShowTime * 1000, 8000)
            .Start()
        End With

        If gf_EPLSLED_TX_Show(XCons.enmSerialList_ComPort.LED, lShowType, sColor1, sText1, sColor2, sText2) Then
            Call gf_Log_Keep(SectionName, "전광판 화면 출력 수신에 성공하였습니다.")

            Call gf_EPLSLPR_TX_LEDShow(Index, 0)

            Return True
        End If

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 화면 출력 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_LEDShow(Index, 1)

        Return False
    End Function

    '#########################
    '### 전광판 전원 켜기 ###
    '#########################
    Public Function gf_EPLSLPR_RX_LEDOn(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' The reply status depends only on whether the power-on command to the LED serial port
        ' succeeds.
        If gf_EPLSLED_TX_PowerOn(XCons.enmSerialList_ComPort.LED) Then
            Call gf_Log_Keep(SectionName, "전광판 전원 켜기 수신에 성공하였습니다.")

            Call gf_EPLSLPR_TX_LEDOn(Index, 0)

            Return True
        End If

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 전원 켜기 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_LEDOn(Index, 1)

        Return False
    End Function

    '#########################
    '### 전광판 전원 끄기 ###
    '#########################
    Public Function gf_EPLSLPR_RX_LEDOff(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' The reply status depends only on whether the power-off command to the LED serial port
        ' succeeds.
        If gf_EPLSLED_TX_PowerOff(XCons.enmSerialList_ComPort.LED) Then
            Call gf_Log_Keep(SectionName, "전광판 전원 끄기 수신에 성공하였습니다.")

            Call gf_EPLSLPR_TX_LEDOff(Index, 0)

            Return True
        End If

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 전원 끄기 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_LEDOff(Index, 1)

        Return False
    End Function

    '#########################
    '### 전광판 화면 복귀 ###
    '#########################
    Public Function gf_EPLSLPR_RX_LEDReturn(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        ' gf_Display_Keep restores the display screen. Its result alone decides between the
        ' success and failure replies.
        If gf_Display_Keep() Then
            Call gf_Log_Keep(SectionName, "전광판 화면 복귀 수신에 성공하였습니다.")

            Call gf_EPLSLPR_TX_LEDReturn(Index, 0)

            Return True
        End If

ErrHandle:
        Call gf_Log_Keep(SectionName, "전광판 화면 복귀 수신에 실패하였습니다.")

        Call gf_EPLSLPR_TX_LEDReturn(Index, 1)

        Return False
    End Function

End Module
