Option Explicit On
Imports CYLEVO.modSystem_App
Imports CYLEVO.modSystem_Log
Imports CYLEVO.modSystem_String

Module modDevice_EPLS_LPR_RX

    Dim SectionName As String = "DEVICE_EPLS_LPR"

    Public Function gf_EPLSLPR_RX(Index As Integer, asArg As String) As Boolean
        If Not gf_LanPort_Check(Index) Then
            Return False
        End If

        Try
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

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    '######################
    '### 시스템 시간 설정 ###
    '######################
    Public Function gf_EPLSLPR_RX_SysTime(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrHandle

        Dim saTmpDat() As String
        Dim sTmpDat As String
        Dim sTime As String

        saTmpDat = Split(asData, Space(1))

        sTmpDat = String.Empty

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(3)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(4)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(5)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(6)))

        sTmpDat = sTmpDat & "-"

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(7)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(8)))

        sTmpDat = sTmpDat & "-"

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(9)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(10)))

        sTmpDat = sTmpDat & Space(1)

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(11)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(12)))

        sTmpDat = sTmpDat & ":"

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(13)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(14)))

        sTmpDat = sTmpDat & ":"

        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(15)))
        sTmpDat = sTmpDat & Chr("&H" & UCase(saTmpDat(16)))

        sTime = sTmpDat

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
        Dim sGateMode As String

        saTmpDat = Split(asData, Space(1))
        sTmpDat = saTmpDat(3)
        sGateMode = sTmpDat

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

        frmApp_Main.Form_Title()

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
        Dim lTmpDat As Integer
        Dim lTmpData_1 As Integer
        Dim lTmpData_2 As Integer

        saTmpDat = Split(asData, Space(1))

        lTmpDat = 0
        lTmpData_1 = 0
        lTmpData_2 = 0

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

        If gf_EPLSCIO_TX_Loop(1, lTmpData_1, lTmpData_2) Then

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

        If gf_EPLSCIO_TX_GateUp(1, 2) Then

            With frmApp_Main.DisplayTimer
                .Stop()
                .Interval = IIf(gnLEDShowTime > 0, gnLEDShowTime * 1000, 8000)
                .Start()
            End With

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

        If gf_EPLSCIO_TX_GateDown(1, 2) Then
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
        Dim lTmpDat As Integer
        Dim lTmpTime As Integer
        Dim sTmpData As String
        Dim sTmpData_1 As String
        Dim sTmpData_2 As String
        Dim sTmpData_3 As String
        Dim sStrData As String
        Dim sStrData_1 As String
        Dim sStrData_2 As String
        Dim nStrData As Integer
        Dim nStrData_1 As Integer
        Dim nStrData_2 As Integer
        Dim bCheck As Boolean
        Dim bCheck_1 As Boolean
        Dim bCheck_2 As Boolean
        Dim bCheck_3 As Boolean

        saTmpDat = Split(asData, Space(1))

        lTmpDat = 1
        lTmpTime = 0

        sStrData = String.Empty
        sStrData_1 = String.Empty
        sStrData_2 = String.Empty
        bCheck = False
        bCheck_1 = False

        sTmpData_2 = String.Empty
        sTmpData_3 = String.Empty

        Select Case saTmpDat(3)
            Case "31"   ' UP
                sTmpData_2 = "01"
            Case "32"   ' DW
                sTmpData_2 = "02"
            Case "33"   ' LEFT
                sTmpData_2 = "03"
        End Select

        For nStrData = 4 To 15

            bCheck = gf_Str_ChkToHexUni(saTmpDat(nStrData))

            If Not bCheck Then
                sStrData = sStrData & Chr("&H" & UCase(saTmpDat(nStrData)))
            ElseIf bCheck = True Then
                sStrData = sStrData & Chr("&H" & saTmpDat(nStrData) & saTmpDat(nStrData + 1))
                nStrData = nStrData + 1
            End If
        Next

        Select Case saTmpDat(16)
            Case "31"   ' UP
                sTmpData_3 = "01"
            Case "32"   ' DW
                sTmpData_3 = "02"
            Case "33"   ' LEFT
                sTmpData_3 = "03"
        End Select

        For nStrData_1 = 17 To 28

            bCheck_1 = gf_Str_ChkToHexUni(saTmpDat(nStrData_1))

            If Not bCheck_1 Then
                sStrData_1 = sStrData_1 & Chr("&H" & UCase(saTmpDat(nStrData_1)))
            ElseIf bCheck_1 = True Then
                sStrData_1 = sStrData_1 & Chr("&H" & saTmpDat(nStrData_1) & saTmpDat(nStrData_1 + 1))
                nStrData_1 = nStrData_1 + 1
            End If
        Next

        sTmpData = saTmpDat(29)

        Select Case sTmpData
            Case "30"   ' 미사용
                lTmpTime = gnLEDShowTime
            Case "31"   ' 30초
                lTmpTime = 30
            Case "32"   ' 60초
                lTmpTime = 60
            Case "33"   ' 90초
                lTmpTime = 90
            Case "34"   ' 120초
                lTmpTime = 120
            Case "35"   ' 150초
                lTmpTime = 150
            Case "36"   ' 180초
                lTmpTime = 180
            Case "37"   ' 210초
                lTmpTime = 210
            Case "38"   ' 240초
                lTmpTime = 240
            Case "39"   ' 270초
                lTmpTime = 270
            Case "3A"   ' 300초
                lTmpTime = 300
            Case "3B"   ' 330초
                lTmpTime = 330
            Case "3C"   ' 360초
                lTmpTime = 360
            Case "3D"   ' 390초
                lTmpTime = 390
            Case "3E"   ' 420초
                lTmpTime = 420
            Case "3F"   ' 450초
                lTmpTime = 450
            Case "40"   ' 480초
                lTmpTime = 480
            Case "41"   ' 510초
                lTmpTime = 510
            Case "42"   ' 540초
                lTmpTime = 540
            Case "43"   ' 570초
                lTmpTime = 570
            Case "44"   ' 600초
                lTmpTime = 600
        End Select

        sStrData = gf_Str_StrToLen("L", sStrData, 12)
        sStrData_1 = gf_Str_StrToLen("L", sStrData_1, 12)

        Call gf_Log_Keep(SectionName, "전광판 화면 출력 1라인 : " & sStrData)
        Call gf_Log_Keep(SectionName, "전광판 화면 출력 2라인 : " & sStrData_1)

        With frmApp_Main.DisplayTimer
            .Stop()
            .Interval = IIf(lTmpTime > 0, lTmpTime * 1000, 8000)
            .Start()
        End With

        If gf_EPLSLED_TX_Show(2, lTmpDat, sTmpData_2, sStrData, sTmpData_3, sStrData_1) Then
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

        If gf_EPLSLED_TX_PowerOn(2) Then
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

        If gf_EPLSLED_TX_PowerOff(2) Then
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
