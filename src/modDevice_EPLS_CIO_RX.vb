''' <summary>
''' Parses replies from the EPLS CIO I/O board, which arrive as text of two-character hex fields
''' separated by single spaces, and logs each outcome. gf_EPLSCIO_RX checks the port, reads the
''' command code from the third field and passes the whole string to one handler per command. Each
''' handler splits the text on spaces and judges the fourth field (arData(3)), where "30" means
''' success. The status handler sets ComPort(Index).Alive, and gf_EPLSCIO_TX_Status clears it before
''' each request, so the two together act as a liveness check.
''' </summary>
Module modDevice_EPLS_CIO_RX

    ''' <summary>
    ''' The TX module declares the same value, so sends and replies are logged under one section.
    ''' </summary>
    Dim SectionName As String = "DEVICE_EPLS_CIO"

    ''' <summary>
    ''' Returns False only when the port check fails or an exception escapes. Handler results are
    ''' ignored and unknown codes fall through the Select, so every other reply yields True.
    ''' </summary>
    Public Function gf_EPLSCIO_RX(Index As Integer, asArg As String) As Boolean

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_RX = False
            Exit Function
        End If

        Try

            ' Characters 7-8 hold the third field: in "02 21 20 30 FF 03" they read "20", the same
            ' value the handlers see as arData(2). A string shorter than 7 characters gives a code
            ' that matches no case.
            Select Case Mid(asArg, 7, 2)
                Case "20"
                    Call gf_EPLSCIO_RX_Reset(Index, asArg)
                Case "21"
                    Call gf_EPLSCIO_RX_Version(Index, asArg)
                Case "22"
                    Call gf_EPLSCIO_RX_Status(Index, asArg)
                Case "30"
                    Call gf_EPLSCIO_RX_Loop(Index, asArg)
                Case "31"
                    Call gf_EPLSCIO_RX_Strobe(Index, asArg)
                Case "32"
                    Call gf_EPLSCIO_RX_GateUp(Index, asArg)
                Case "33"
                    Call gf_EPLSCIO_RX_GateDown(Index, asArg)
                Case "34"
                    Call gf_EPLSCIO_RX_OutputTimer(Index, asArg)
            End Select

            gf_EPLSCIO_RX = True

        Catch ex As Exception

            gf_EPLSCIO_RX = False

        End Try

    End Function

    ''' <summary>
    ''' Succeeds only when the fourth field is "30". Any other value, or a reply with fewer than
    ''' four fields (the index error is caught by On Error), goes to the failure log. The success
    ''' message therefore always shows 정상.
    ''' </summary>
    Public Function gf_EPLSCIO_RX_Reset(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        ' Fields are split on a single space, so a doubled space creates an empty field and shifts
        ' every later index.
        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 초기화 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_Reset = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 초기화 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_Reset = False

    End Function

    Public Function gf_EPLSCIO_RX_Version(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sVersion As String = String.Empty

        Select Case arData(3)

            Case "30"

                ' Fields from index 4 up to three before the last hold the version text. With 9
                ' fields (UBound 8) only arData(4) and arData(5) are used. With 4 to 7 fields the
                ' loop runs zero times, and an empty version is logged as success.
                For i = 4 To UBound(arData) - 3
                    ' The "&H" prefix makes the conversion read the field as hex, so "41" becomes
                    ' 65 and Chr gives "A". A field that is not hex raises an error, which jumps
                    ' to ErrHandle.
                    sVersion = sVersion & Chr("&H" & UCase(arData(i)))
                Next

                Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 수신에 성공하였습니다.(버젼: " & sVersion & ")")

                gf_EPLSCIO_RX_Version = True

                Exit Function
            Case Else
                GoTo ErrHandle

        End Select

ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_Version = False

    End Function

    Public Function gf_EPLSCIO_RX_Status(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        ' This is set before any parsing, so even a malformed status reply marks the port alive.
        ComPort(Index).Alive = True
        Dim arData() As String = Split(asData, Space(1))
        Dim sState As String = String.Empty

        ' Codes "30" to "37" are all logged as successful receptions, including "31", whose state
        ' text is 에러. Only other codes, or a missing fourth field, reach the failure log.
        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case "31"
                sState = "에러"
            Case "32"
                sState = "루프검지 ON"
            Case "33"
                sState = "루프검지 OFF"
            Case "34"
                sState = "차단기 열림 액션"
            Case "35"
                sState = "차단기 열림 완료"
            Case "36"
                sState = "차단기 닫힘 액션"
            Case "37"
                sState = "차단기 닫힘 완료"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 수신에 성공하였습니다.(상태: " & sState & ")")

        gf_EPLSCIO_RX_Status = True

        Exit Function

ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_Status = False

    End Function

    Public Function gf_EPLSCIO_RX_Loop(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        ' This case is reached through dispatch code "30", the third byte gf_EPLSCIO_TX_Loop
        ' sends.
        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_Loop = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_Loop = False

    End Function

    Public Function gf_EPLSCIO_RX_Strobe(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        ' This case is reached through dispatch code "31", matching the &H31 byte in the strobe
        ' frame.
        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_Strobe = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_Strobe = False

    End Function

    Public Function gf_EPLSCIO_RX_GateUp(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        ' This case is reached through dispatch code "32", matching the &H32 byte in the gate-up
        ' frame.
        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_GateUp = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_GateUp = False

    End Function

    Public Function gf_EPLSCIO_RX_GateDown(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        ' This case is reached through dispatch code "33", matching the &H33 byte in the gate-down
        ' frame.
        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_GateDown = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_GateDown = False

    End Function

    Public Function gf_EPLSCIO_RX_OutputTimer(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrHandle

        Dim arData() As String = Split(asData, Space(1))
        Dim lsData As String = String.Empty
        Dim sState As String = String.Empty

        Select Case arData(3)

            Case "30"
                sState = "정상"
            Case Else
                sState = "에러"
                GoTo ErrHandle

        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 수신에 성공하였습니다.(결과: " & sState & ")")

        gf_EPLSCIO_RX_OutputTimer = True

        Exit Function
ErrHandle:

        Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 수신에 실패하였습니다.")

        gf_EPLSCIO_RX_OutputTimer = False

    End Function

End Module
