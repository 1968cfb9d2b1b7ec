''' <summary>
''' Builds reply frames and one plate-recognition record and sends them over the LAN port chosen by
''' Index, logging each outcome under the DEVICE_EPLS_LPR section. The reply functions share one
''' shape. Each checks the port with gf_LanPort_Check and fills a frame of STX, a length byte, a
''' protocol type, &amp;H30 plus anRes, a constant &amp;HFF check byte and ETX. It hands that Byte
''' array to DataSend and returns DataSend's result. The version reply widens the frame to 26 bytes
''' to carry text. gf_EPLSLPR_TX_Data sends an '&amp;'-separated string through DataWrite instead.
''' Exceptions inside each Try are logged and turned into False.
''' </summary>
Module modDevice_EPLS_LPR_TX
    '####################################################################################################
    'INI File Section
    '####################################################################################################
    Private SectionName As String = "DEVICE_EPLS_LPR"

    '####################################################################################################
    'System Time
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_SysTime(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim Msg(5) As Byte

        ' The function value is preset to False so that the early Exit Function below reports
        ' failure. VB returns whatever was last assigned to the function name.
        gf_EPLSLPR_TX_SysTime = False
        ' The port check sits outside the Try, so an exception it raises reaches the caller
        ' unlogged. A False result exits before any frame is built, sent or logged.
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            ' The six bytes Msg(0) to Msg(5) are laid out the same in every six-byte reply here.
            ' Only Msg(2) and the anRes value in Msg(3) differ, so a layout change has to be
            ' repeated in each function.
            Msg(0) = &H2          'STX
            Msg(1) = &H22       'LEN
            Msg(2) = &H19         '프로토콜 타입
            ' The Integer sum is narrowed to Byte. anRes 0 gives &H30 and anRes 1 gives &H31. A
            ' value below -48 or above 207 falls outside 0 to 255 and raises an OverflowException.
            ' The Catch then logs it and returns False, and nothing is sent.
            Msg(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            ' The check byte is the constant &HFF rather than a value computed from the other
            ' bytes, so editing any other byte leaves it unchanged.
            Msg(4) = &HFF 'Check Sum
            Msg(5) = &H3 'ETX 

            ' The Boolean returned by DataSend decides both the log text and the function's return
            ' value. A send that reports failure gives False without an exception.
            If (LanPort(Index).DataSend(Msg) = True) Then
                gf_Log_Keep(SectionName, "시스템 시간 설정 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_SysTime = True
            Else
                gf_Log_Keep(SectionName, "시스템 시간 설정 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_SysTime = False
            End If

        Catch ex As Exception
            ' The text is the Else branch message plus ex.Message, so the log separates a refused
            ' send from an exception.
            gf_Log_Keep(SectionName, "시스템 시간 설정 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_SysTime = False
        End Try

    End Function

    '####################################################################################################
    'System Reset
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_Reset(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim Msg(5) As Byte

        ' Apart from the protocol type &H20 and the log text, this follows gf_EPLSLPR_TX_SysTime
        ' step for step.
        gf_EPLSLPR_TX_Reset = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            Msg(0) = &H2          'STX
            Msg(1) = &H22       'LEN
            Msg(2) = &H20         '프로토콜 타입
            ' As in the other replies, anRes is added to &H30. anRes 1 yields &H31, and an
            ' out-of-range anRes ends in the Catch as False.
            Msg(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            Msg(4) = &HFF 'Check Sum
            Msg(5) = &H3 'ETX 

            ' DataSend returning False is logged as a failed reset reply and returns False.
            If (LanPort(Index).DataSend(Msg) = True) Then
                gf_Log_Keep(SectionName, "시스템 초기화 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_Reset = True
            Else
                gf_Log_Keep(SectionName, "시스템 초기화 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_Reset = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "시스템 초기화 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_Reset = False
        End Try

    End Function

    '####################################################################################################
    'System Version
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_Version(ByVal Index As Integer, ByVal anRes As Integer, ByVal asData As String) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(25) As Byte
        Dim lnLen As Integer

        ' This is the only reply that carries a payload. The frame is 26 bytes, bVal(0) to
        ' bVal(25), instead of six.
        gf_EPLSLPR_TX_Version = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            ' The constant expression is evaluated before the store: &H22 + &H13 = 34 + 19 = 53,
            ' which is &H35.
            bVal(1) = &H22 + &H13     'LEN
            bVal(2) = &H21         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag

            ' A Nothing asData makes .Length throw a NullReferenceException. The Catch reports it
            ' as False. An empty string skips the loop and sends a frame whose payload is all
            ' zeros.
            lnLen = asData.Length

            ' Mid is 1-based, so i runs from 1 and character i lands in bVal(3 + i). That gives
            ' bVal(4) to bVal(23), 20 slots for text. A 20-character string fills them exactly,
            ' and a shorter one leaves the rest at zero, because a new Byte array starts zeroed. A
            ' 21st or 22nd character lands in bVal(24) or bVal(25) and is overwritten by the two
            ' assignments after the loop. A 23rd character indexes past bVal(25), and the
            ' resulting IndexOutOfRangeException is returned as False.
            For i As Integer = 1 To lnLen
                ' Asc gives an Integer character code, and adding &H0 leaves it unchanged. A code
                ' outside 0 to 255 cannot narrow to Byte and raises an OverflowException, which is
                ' caught below.
                bVal(3 + i) = &H0 + Asc(Mid(asData, i, 1))
            Next

            ' These two bytes are written after the payload loop. They therefore replace anything
            ' a 21- or 22-character asData put at the end of the frame.
            bVal(24) = &HFF 'Check Sum
            bVal(25) = &H3 'ETX 

            ' The whole 26-byte array goes out, including any zero padding between the text and
            ' the check byte.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "시스템 버젼 체크 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_Version = True
            Else
                gf_Log_Keep(SectionName, "시스템 버젼 체크 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_Version = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "시스템 버젼 체크 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_Version = False
        End Try

    End Function
    '####################################################################################################
    'System Status
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_Status(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim Msg(5) As Byte

        ' This is the same six-byte frame as the other replies, with protocol type &H22. With it,
        ' the four system replies use &H19, &H20, &H21 and &H22.
        gf_EPLSLPR_TX_Status = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            Msg(0) = &H2          'STX
            Msg(1) = &H22       'LEN
            Msg(2) = &H22         '프로토콜 타입
            ' The flag byte is &H30 + anRes here as well, so the same 0 to 207 range applies to
            ' anRes.
            Msg(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            Msg(4) = &HFF 'Check Sum
            Msg(5) = &H3 'ETX 

            If (LanPort(Index).DataSend(Msg) = True) Then
                gf_Log_Keep(SectionName, "시스템 상태 체크 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_Status = True
            Else
                gf_Log_Keep(SectionName, "시스템 상태 체크 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_Status = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "시스템 상태 체크 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_Status = False
        End Try

    End Function


    '####################################################################################################
    Public Function gf_EPLSLPR_TX_Data(ByVal Index As Integer, _
                                       ByVal asPlateID As String, _
                                       ByVal asGateID As String, _
                                       ByVal asDate As String, _
                                       ByVal asFileName As String) As Boolean

        '## Local 변수 선언 ##################################################
        Dim sVal As String = String.Empty

        ' The four plate parts start as String.Empty. A part that is still empty after the split
        ' writes nothing between its separators.
        Dim sProvince As String = String.Empty
        Dim sGroup As String = String.Empty
        Dim sRegist As String = String.Empty
        Dim sNumber As String = String.Empty

        gf_EPLSLPR_TX_Data = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            ' gf_Engine_Split receives the plate text and the four part variables. Whatever they
            ' hold afterwards becomes fields two to five of the record.
            Call gf_Engine_Split(asPlateID, sProvince, sGroup, sRegist, sNumber)

            ' The layout is Y&province&group&regist&number&gate&date time&file, followed by a
            ' Chr(0) terminator. An empty part still writes its separator, so the field positions
            ' do not move. An '&' inside any value would add a field for a reader that splits on
            ' '&'.
            sVal &= "Y&"
            sVal &= sProvince & "&"
            sVal &= sGroup & "&"
            sVal &= sRegist & "&"
            sVal &= sNumber & "&"
            ' asGateID is joined with + instead of &. Both operands are Strings, so the result is
            ' the same concatenation.
            sVal &= asGateID + "&"
            ' Characters 1 to 10 of asDate are taken, then a space, then characters 12 to 19, so
            ' character 11 is dropped and replaced by the space. A 19-character asDate keeps its
            ' length: 10 + 1 + 8 = 19. For a 15-character asDate, Mid(asDate, 12, 8) returns only
            ' characters 12 to 15, and an asDate of 11 characters or fewer contributes an empty
            ' time part.
            sVal &= Mid(asDate, 1, 10) + Space(1)
            sVal &= Mid(asDate, 12, 8) & "&"
            ' Unlike the replies, this record has no STX, length, check or ETX bytes and no anRes
            ' flag. It ends with Chr(0) after the file name.
            sVal &= asFileName & Chr(0)

            ' DataWrite is given the String itself, whereas every reply goes through DataSend as a
            ' Byte array. Its result decides the log text and the return value.
            If (LanPort(Index).DataWrite(sVal) = True) Then
                gf_Log_Keep(SectionName, "차량번호 인식 송신에 성공하였습니다.")
                gf_EPLSLPR_TX_Data = True
            Else
                gf_Log_Keep(SectionName, "차량번호 인식 송신에 실패하였습니다.")
                gf_EPLSLPR_TX_Data = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "차량번호 인식 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_Data = False
        End Try
    End Function

    '####################################################################################################
    'Loop Mode Set
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_GateMode(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' The gate replies use protocol types &H30 to &H33: mode, loop, up and down in this
        ' module.
        gf_EPLSLPR_TX_GateMode = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H30         '프로토콜 타입
            ' With anRes 0, this byte equals the protocol type byte &H30, so the two cannot be
            ' told apart by value alone, only by position.
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "게이트 설정 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_GateMode = True
            Else
                gf_Log_Keep(SectionName, "게이트 설정 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_GateMode = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 설정 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_GateMode = False
        End Try
    End Function

    '####################################################################################################
    'Loop On/Off
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_GateLoop(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H31 follows the same six-byte frame and anRes range as
        ' gf_EPLSLPR_TX_GateMode.
        gf_EPLSLPR_TX_GateLoop = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H31         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' A False from DataSend is logged as a failed capture reply and returned as False
            ' without an exception.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "게이트 촬영 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_GateLoop = True
            Else
                gf_Log_Keep(SectionName, "게이트 촬영 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_GateLoop = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 촬영 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_GateLoop = False
        End Try
    End Function

    '####################################################################################################
    'Gate Up
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_GateUp(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H32 otherwise matches the other gate replies byte for byte.
        gf_EPLSLPR_TX_GateUp = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H32         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' The returned Boolean reflects only whether DataSend reported success.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "게이트 열림 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_GateUp = True
            Else
                gf_Log_Keep(SectionName, "게이트 열림 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_GateUp = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 열림 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_GateUp = False
        End Try
    End Function

    '####################################################################################################
    'Gate Down
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_GateDown(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H33 closes the gate range, and the other five bytes match the other gate
        ' replies.
        gf_EPLSLPR_TX_GateDown = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H33         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' A failed send and a caught exception both return False. Only the log text shows
            ' which one happened.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "게이트 닫힘 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_GateDown = True
            Else
                gf_Log_Keep(SectionName, "게이트 닫힘 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_GateDown = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "게이트 닫힘 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_GateDown = False
        End Try
    End Function

    '####################################################################################################
    'LED Show
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_LEDShow(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' The display replies use protocol types &H40 to &H43: show, on, off and return. Each is
        ' otherwise identical to the gate replies.
        gf_EPLSLPR_TX_LEDShow = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H40         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' The returned Boolean is DataSend's own result. Nothing here retries a failed send.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "전광판 화면 출력 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_LEDShow = True
            Else
                gf_Log_Keep(SectionName, "전광판 화면 출력 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_LEDShow = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "전광판 화면 출력 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_LEDShow = False
        End Try
    End Function

    '####################################################################################################
    'LED On
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_LEDOn(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H41 is used in the same six-byte frame.
        gf_EPLSLPR_TX_LEDOn = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            ' Every display reply sets this byte the same way.
            bVal(2) = &H41         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "전광판 전원 켜기 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_LEDOn = True
            Else
                gf_Log_Keep(SectionName, "전광판 전원 켜기 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_LEDOn = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "전광판 전원 켜기 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_LEDOn = False
        End Try
    End Function

    '####################################################################################################
    'LED Off
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_LEDOff(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H42 is used in the same six-byte frame.
        gf_EPLSLPR_TX_LEDOff = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H42         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' A failed send is logged and returned as False.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "전광판 전원 끄기 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_LEDOff = True
            Else
                gf_Log_Keep(SectionName, "전광판 전원 끄기 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_LEDOff = False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "전광판 전원 끄기 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_LEDOff = False
        End Try
    End Function

    '####################################################################################################
    'LED Return
    '####################################################################################################
    Public Function gf_EPLSLPR_TX_LEDReturn(ByVal Index As Integer, ByVal anRes As Integer) As Boolean

        '## Local 변수 선언 ##################################################
        Dim bVal(5) As Byte

        ' Protocol type &H43 is used in the same six-byte frame as the other display replies.
        gf_EPLSLPR_TX_LEDReturn = False
        If gf_LanPort_Check(Index) = False Then
            Exit Function
        End If

        Try
            bVal(0) = &H2          'STX
            bVal(1) = &H22       'LEN
            bVal(2) = &H43         '프로토콜 타입
            bVal(3) = &H30 + anRes     '응답포맷 + Ack/Nack Flag
            bVal(4) = &HFF 'Check Sum
            bVal(5) = &H3 'ETX 

            ' The returned Boolean reflects only whether DataSend reported success.
            If (LanPort(Index).DataSend(bVal) = True) Then
                gf_Log_Keep(SectionName, "전광판 화면 복귀 응답에 성공하였습니다.")
                gf_EPLSLPR_TX_LEDReturn = True
            Else
                gf_Log_Keep(SectionName, "전광판 화면 복귀 응답에 실패하였습니다.")
                gf_EPLSLPR_TX_LEDReturn = False
            End If

        Catch ex As Exception
            ' As in every function here, the exception message is appended to the failure text and
            ' False is returned.
            gf_Log_Keep(SectionName, "전광판 화면 복귀 응답에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSLPR_TX_LEDReturn = False
        End Try
    End Function

End Module
