' Parses replies from an I/O board on a LAN port and writes the outcome of each reply to the log.
' gf_EPLSLIO_RX is the entry point: it checks the port, reads a two-character command code from
' the raw text and passes the whole string to the matching gf_EPLSLIO_RX_* handler. Each handler
' splits that string on single spaces and reads the fourth token, TempData(3), as a result code,
' with "30" as the success value in every handler. The status handler also sets
' LanPort(Index).Alive, and the version handler decodes hex tokens; the other handlers only log
' and return a Boolean.
Option Explicit On

Module modDevice_EPLS_LIO_RX

    ''' <summary>
    ''' Log section used by every gf_Log_Keep call in this module, so all entries from these
    ''' handlers share one section.
    ''' </summary>
    Dim SectionName As String = "DEVICE_EPLS_LIO"

    ' ▶ 수신
    Public Function gf_EPLSLIO_RX(Index As Integer, asArg As String) As Boolean
        ' Nothing is parsed when gf_LanPort_Check returns False for this index.
        If gf_LanPort_Check(Index) = False Then Return False

        Try
            ' Mid is one-based, so this takes characters 7 and 8; with two-character tokens split
            ' by single spaces, as in "AA BB 22 30", that is the third token "22", which the
            ' handlers see as TempData(2).
            Select Case Mid(asArg, 7, 2)
                Case "20" : Call gf_EPLSLIO_RX_Reset(Index, asArg)              ' 초기화
                Case "21" : Call gf_EPLSLIO_RX_Version(Index, asArg)            ' 버젼체크
                Case "22" : Call gf_EPLSLIO_RX_Status(Index, asArg)             ' 상태체크
                Case "30" : Call gf_EPLSLIO_RX_Loop(Index, asArg)               ' 루프검지신호 (수신)
                Case "31" : Call gf_EPLSLIO_RX_Strobe(Index, asArg)             ' 스트로브 켜기
                Case "32" : Call gf_EPLSLIO_RX_GateUp(Index, asArg)             ' Gate Open
                Case "33" : Call gf_EPLSLIO_RX_GateDown(Index, asArg)           ' Gate Close
                Case "34" : Call gf_EPLSLIO_RX_OutputTimer(Index, asArg)        ' 출력신호 간격시간
                Case "40" : Call gf_EPLSLIO_RX_LEDPowerOn(Index, asArg)         ' LED전원 켜기
                Case "41" : Call gf_EPLSLIO_RX_LEDPowerOff(Index, asArg)        ' LED전원 끄기
                Case "42" : Call gf_EPLSLIO_RX_LEDSettings(Index, asArg)        ' 화면설정
                Case "43" : Call gf_EPLSLIO_RX_LEDKeep(Index, asArg)            ' 화면출력
                Case "44" : Call gf_EPLSLIO_RX_LEDShow(Index, asArg)            ' 긴급문구 화면출력
            End Select
            ' Handler return values are discarded, and codes not listed fall through the Select,
            ' so True here means only that dispatching did not throw, not that the reply was
            ' valid.
            Return True
        Catch ex As Exception
            ' An exception reaching this point returns False without writing any log entry.
            Return False
        End Try
    End Function

#Region " RECEIVE "

    ''' <summary>
    ''' Only result "30" is accepted; any other code jumps to ErrorHandler, and so does a reply with
    ''' fewer than four tokens, because the index error is trapped by On Error.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_Reset(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        ' Split on one space turns consecutive spaces into empty tokens, which would shift the
        ' result code away from TempData(3).
        Dim TempData() As String = Split(asData, Space(1))

        Dim Result As String = String.Empty
        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 초기화 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

' Reached by the explicit GoTo and by any runtime error above; the Return True before it keeps the
' success path from falling into this label.
ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 초기화 수신에 실패하였습니다.")
        Return False
    End Function

    Public Function gf_EPLSLIO_RX_Version(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty
        Dim Version As String = String.Empty

        ' Only result "30" leads to decoding the version text.
        Select Case TempData(3)
            Case "30"
                ' Decodes tokens from index 4 up to the fourth from last, skipping the last three
                ' tokens; with 10 tokens (UBound 9), i runs from 4 to 6 and yields three
                ' characters, and with 7 or fewer tokens the loop does not run and Version stays
                ' empty.
                For i = 4 To UBound(TempData) - 3
                    ' Each token is read as hexadecimal, so "&H" & "41" converts to 65 and Chr
                    ' returns the character with that code; a token that is not valid hex raises
                    ' an error, which On Error sends to ErrorHandler.
                    Version = Version & Chr("&H" & UCase(TempData(i)))
                Next
            Case Else
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 수신에 성공하였습니다." & "(버젼:" & " " & Version & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 수신에 실패하였습니다.")
        Return False
    End Function

    Public Function gf_EPLSLIO_RX_Status(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        ' Set before any parsing, so every status reply that reaches this handler marks the port
        ' alive, even one that is then rejected.
        LanPort(Index).Alive = True

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty
        ' Only the eight codes "30" to "37" are accepted, and each is turned into a label that is
        ' used only in the log line.
        Select Case TempData(3)
            Case "30" : Result = "정상"
            ' Code "31" is labelled 에러 but still counts as a successful reply: it is logged as
            ' success and the handler returns True.
            Case "31" : Result = "에러"
            Case "32" : Result = "루프검지 ON"
            Case "33" : Result = "루프검지 OFF"
            Case "34" : Result = "차단기 열림 액션"
            Case "35" : Result = "차단기 열림 완료"
            Case "36" : Result = "차단기 닫힘 액션"
            Case "37" : Result = "차단기 닫힘 완료"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 수신에 성공하였습니다." & "(상태:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Follows the same pattern as gf_EPLSLIO_RX_Reset: only result "30" is logged as success and
    ''' returns True.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_Loop(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 수신에 실패하였습니다.")
        Return False
    End Function

    Public Function gf_EPLSLIO_RX_Strobe(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as gf_EPLSLIO_RX_Reset; only the logged text differs.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_GateUp(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as gf_EPLSLIO_RX_Reset; only the logged text differs.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_GateDown(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as gf_EPLSLIO_RX_Reset; only the logged text differs.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_OutputTimer(Index As Integer, asData As String) As Boolean
        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30" : Result = "정상"
            Case Else
                Result = "에러"
                GoTo ErrorHandler
        End Select

        Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 수신에 성공하였습니다." & "(결과:" & " " & Result & ")")
        Return True

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' The LED handlers log and return inside the "30" case instead of after the Select; any other
    ''' code, or a reply too short to have TempData(3), ends in ErrorHandler.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_LEDPowerOn(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30"
                Call gf_Log_Keep(SectionName, "I/O보드 전광판 전원 켜기 수신에 성공하였습니다.")
                Return True
            Case Else
                ' ErrorHandler directly follows the Select, so any path that leaves the Select
                ' without returning is logged as a failure and returns False.
                GoTo ErrorHandler
        End Select

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 전광판 전원 켜기 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same structure as gf_EPLSLIO_RX_LEDPowerOn; only the logged text differs.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_LEDPowerOff(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30"
                Call gf_Log_Keep(SectionName, "I/O보드 전광판 전원 끄기 수신에 성공하였습니다.")
                Return True
            Case Else
                GoTo ErrorHandler
        End Select

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 전광판 전원 끄기 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same structure as gf_EPLSLIO_RX_LEDPowerOn; only the logged text differs.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_LEDSettings(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30"
                Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 설정 수신에 성공하였습니다.")
                Return True
            Case Else
                GoTo ErrorHandler
        End Select

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 설정 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Same structure as gf_EPLSLIO_RX_LEDPowerOn; the log text marks this as the 평시문구 display
    ''' reply.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_LEDKeep(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30"
                Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (평시문구) 수신에 성공하였습니다.")
                Return True
            Case Else
                GoTo ErrorHandler
        End Select

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (평시문구) 수신에 실패하였습니다.")
        Return False
    End Function

    ''' <summary>
    ''' Mirrors gf_EPLSLIO_RX_LEDKeep; only the logged text differs, naming 긴급문구 instead of 평시문구.
    ''' </summary>
    Public Function gf_EPLSLIO_RX_LEDShow(Index As Integer, asData As String) As Boolean

        On Error GoTo ErrorHandler

        Dim TempData() As String = Split(asData, Space(1))
        Dim Result As String = String.Empty

        Select Case TempData(3)
            Case "30"
                Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (긴급문구) 수신에 성공하였습니다.")
                Return True
            Case Else
                GoTo ErrorHandler
        End Select

ErrorHandler:
        Call gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (긴급문구) 수신에 실패하였습니다.")
        Return False
    End Function

#End Region

End Module
