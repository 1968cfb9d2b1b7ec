' Builds fixed-format command frames and sends them to an I/O board and its display board over the
' LAN connection in LanPort(Index), with one public function per command. Every frame starts with
' STX (&H02) and ends with &HFF then ETX (&H03). The bytes between name the command and, for some
' commands, carry channel digits or display text with a color per character. Each function returns
' True at once for a port whose PortIP is "NONE", returns False if gf_LanPort_Check fails, and
' otherwise returns what DataSend reports, logging the outcome under SectionName. Only the status
' command touches LanPort(Index).Alive.
Option Explicit On


Module modDevice_EPLS_LIO_TX

    '===================================================================================================
    Private SectionName As String = "DEVICE_EPLS_LIO"
    
    ''' <summary>
    ''' Sends the 5-byte frame STX, '!', space, &amp;HFF, ETX. The other five-byte commands
    ''' (version, status, display power on and off, display settings) follow the same pattern and
    ''' differ only in the third byte.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_Reset(ByVal Index As Integer) As Boolean

        ' A port marked "NONE" counts as not installed. The function reports success without
        ' sending or logging anything, so callers carry on as if the command went out.
        If LanPort(Index).PortIP = "NONE" Then Return True
        ' Both guards run outside the Try. An Index outside LanPort's bounds, or an exception
        ' raised inside gf_LanPort_Check, therefore reaches the caller instead of becoming a
        ' logged False.
        If gf_LanPort_Check(Index) = False Then Return False

        ' Starts as an empty array, and ReDim below sets the exact frame length. ReDim
        ' bytPacketData(4) gives five bytes, indexes 0 to 4.
        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H20 '(space)
            ' &HFF always sits just before ETX in the frames built here, so the terminator is two
            ' bytes wide.
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            ' The send result becomes the return value, and it is logged in either case.
            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            ' Any exception after the guards ends here as False, including failed byte conversions
            ' while the frame is built. The exception message is kept in the log.
            gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Version request, with '!' as both command bytes. Same guards, frame length and logging as
    ''' the reset command.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_Version(ByVal Index As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H21 '!
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    Public Function gf_EPLSLIO_TX_Status(ByVal Index As Integer) As Boolean
        ' Alive is cleared before the guards, so it is False after every call: for a "NONE" port,
        ' for a failed check and for a failed send alike. Anything that reads Alive sees False
        ' until something sets it again.
        LanPort(Index).Alive = False

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H22 '"
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends a 7-byte frame: STX, '#', subcommand '0', two channel digits, &amp;HFF, ETX. The
    ''' strobe and output-timer commands use the same layout with subcommands '1' and '@'.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_Loop(ByVal Index As Integer, ByVal anCh1 As Integer, ByVal anCh2 As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(6)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H23 '#
            bytPacketData(2) = &H30 '0
            ' A channel number is sent as an ASCII digit by adding &H30. For example, anCh1 = 2
            ' and anCh2 = 5 give &H32 and &H35 ('2', '5'). A sum outside 0 to 255 cannot be stored
            ' in a Byte and raises an overflow, which the Catch turns into a logged False.
            bytPacketData(3) = &H30 + anCh1 '0 + anCh1
            bytPacketData(4) = &H30 + anCh2 '0 + anCh2
            bytPacketData(5) = &HFF
            bytPacketData(6) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same 7-byte layout as the loop command, with subcommand '1' in byte 2. The channel numbers
    ''' become ASCII digits by the same &amp;H30 offset.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_Strobe(ByVal Index As Integer, ByVal anCh1 As Integer, ByVal anCh2 As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(6)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H23 '#
            bytPacketData(2) = &H31 '1
            bytPacketData(3) = &H30 + anCh1 '0 + anCh1
            bytPacketData(4) = &H30 + anCh2 '0 + anCh2
            bytPacketData(5) = &HFF
            bytPacketData(6) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends a 6-byte frame: STX, '"', subcommand '2', one channel digit, &amp;HFF, ETX. The
    ''' gate-down command differs only in its subcommand, '3'.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_GateUp(ByVal Index As Integer, ByVal anCh1 As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(5)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H22 '"
            bytPacketData(2) = &H32 '2
            ' One channel only. For example, anCh1 = 1 gives &H31. Values that push the sum past a
            ' Byte end in the Catch as False.
            bytPacketData(3) = &H30 + anCh1 '0 + anCh1
            bytPacketData(4) = &HFF
            bytPacketData(5) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same 6-byte layout as the gate-up command, with subcommand '3'.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_GateDown(ByVal Index As Integer, ByVal anCh1 As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(5)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H22 '"
            bytPacketData(2) = &H33 '3
            bytPacketData(3) = &H30 + anCh1 '0 + anCh1
            bytPacketData(4) = &HFF
            bytPacketData(5) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same 7-byte layout as the loop command, with subcommand '@' (&amp;H40) and two channel
    ''' digits.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_OutputTimer(ByVal Index As Integer, ByVal anCh1 As Integer, ByVal anCh2 As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(6)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H23 '#
            bytPacketData(2) = &H40 '@
            bytPacketData(3) = &H30 + anCh1 '0 + anCh1
            bytPacketData(4) = &H30 + anCh2 '0 + anCh2
            bytPacketData(5) = &HFF
            bytPacketData(6) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Five-byte command with third byte '@'. Same guards and logging as the reset command.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_LEDPowerOn(ByVal Index As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H40 '@
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 전광판 전원 켜기 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 전광판 전원 켜기 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 전광판 전원 켜기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Five-byte command with third byte 'A'.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_LEDPowerOff(ByVal Index As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H41 'A
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 전광판 전원 끄기 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 전광판 전원 끄기 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 전광판 전원 끄기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Five-byte command with third byte 'B'.
    ''' </summary>
    Public Function gf_EPLSLIO_TX_LEDSettings(ByVal Index As Integer) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ReDim bytPacketData(4)

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H21 '!
            bytPacketData(2) = &H42 'B
            bytPacketData(3) = &HFF
            bytPacketData(4) = &H3  'ETX

            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 설정 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 설정 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 전광판 화면 설정 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    Public Function gf_EPLSLIO_TX_LEDKeep(ByVal Index As Integer, ByVal anType As Integer,
                                          ByVal asColor1 As String, ByVal asText1 As String,
                                          ByVal asColor2 As String, ByVal asText2 As String,
                                          ByVal asColor3 As String, ByVal asText3 As String,
                                          ByVal asColor4 As String, ByVal asText4 As String) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ' Indexes 0 to 101 make 102 bytes. Every slot is filled explicitly below before any
            ' text is written.
            ReDim bytPacketData(101)

            ' Each color string is converted implicitly to Integer. A non-numeric string throws,
            ' and a value above 255 overflows when stored in a color byte; both end in the Catch
            ' as False, before anything is sent.
            Dim nColor1 As Integer = asColor1
            Dim nColor2 As Integer = asColor2
            Dim nColor3 As Integer = asColor3
            Dim nColor4 As Integer = asColor4
            Dim nTextPos As Integer = 0
            Dim nColorPos As Integer = 0
            Dim nOrder As Integer = 0
            Dim sHexData As String = String.Empty

            bytPacketData(0) = &H2  'STX
            ' This header pair (&H82, 'C') differs from the one in LEDShow (&H52, 'D'), while the
            ' per-line layout after index 3 is the same.
            bytPacketData(1) = &H82 
            bytPacketData(2) = &H43  'C
            ' anType is stored as a raw byte value, not as an ASCII digit the way the channel
            ' numbers are, so it must lie in 0 to 255.
            bytPacketData(3) = &H0 + anType 'Type
            bytPacketData(4) = &H0 '0 + anPage
            bytPacketData(5) = &H0
            bytPacketData(6) = &H0
            bytPacketData(7) = &H0
            bytPacketData(8) = &H0
            bytPacketData(9) = &H0
            bytPacketData(10) = &H0
            bytPacketData(11) = &H0
            bytPacketData(12) = &H0 '0 + anLine
            bytPacketData(13) = &H0
            bytPacketData(14) = &H0
            bytPacketData(15) = &H0

            ' Text slots are pre-filled with spaces and color slots with zero. Positions a short
            ' line does not reach therefore go out as blanks with color 0.
            bytPacketData(16) = &H20 '빈칸
            bytPacketData(17) = &H20 '빈칸
            bytPacketData(18) = &H20 '빈칸
            bytPacketData(19) = &H20 '빈칸
            bytPacketData(20) = &H20 '빈칸
            bytPacketData(21) = &H20 '빈칸
            bytPacketData(22) = &H20 '빈칸
            bytPacketData(23) = &H20 '빈칸
            bytPacketData(24) = &H20 '빈칸
            bytPacketData(25) = &H20 '빈칸
            bytPacketData(26) = &H20 '빈칸
            bytPacketData(27) = &H20 '빈칸

            bytPacketData(28) = &H0
            bytPacketData(29) = &H0
            bytPacketData(30) = &H0
            bytPacketData(31) = &H0
            bytPacketData(32) = &H0
            bytPacketData(33) = &H0
            bytPacketData(34) = &H0
            bytPacketData(35) = &H0
            bytPacketData(36) = &H0
            bytPacketData(37) = &H0
            bytPacketData(38) = &H0
            bytPacketData(39) = &H0

            bytPacketData(40) = &H20 '빈칸
            bytPacketData(41) = &H20 '빈칸
            bytPacketData(42) = &H20 '빈칸
            bytPacketData(43) = &H20 '빈칸
            bytPacketData(44) = &H20 '빈칸
            bytPacketData(45) = &H20 '빈칸
            bytPacketData(46) = &H20 '빈칸
            bytPacketData(47) = &H20 '빈칸
            bytPacketData(48) = &H20 '빈칸
            bytPacketData(49) = &H20 '빈칸
            bytPacketData(50) = &H20 '빈칸
            bytPacketData(51) = &H20 '빈칸

            bytPacketData(52) = &H0 
            bytPacketData(53) = &H0 
            bytPacketData(54) = &H0 
            bytPacketData(55) = &H0 
            bytPacketData(56) = &H0
            bytPacketData(57) = &H0
            bytPacketData(58) = &H0
            bytPacketData(59) = &H0
            bytPacketData(60) = &H0
            bytPacketData(61) = &H0
            bytPacketData(62) = &H0
            bytPacketData(63) = &H0

            bytPacketData(64) = &H20 '빈칸
            bytPacketData(65) = &H20 '빈칸
            bytPacketData(66) = &H20 '빈칸
            bytPacketData(67) = &H20 '빈칸
            bytPacketData(68) = &H20 '빈칸
            bytPacketData(69) = &H20 '빈칸
            bytPacketData(70) = &H20 '빈칸
            bytPacketData(71) = &H20 '빈칸
            bytPacketData(72) = &H20 '빈칸
            bytPacketData(73) = &H20 '빈칸
            bytPacketData(74) = &H20 '빈칸
            bytPacketData(75) = &H20 '빈칸

            bytPacketData(76) = &H0 '0 + nColor
            bytPacketData(77) = &H0 '0 + nColor
            bytPacketData(78) = &H0 '0 + nColor
            bytPacketData(79) = &H0 '0 + nColor
            bytPacketData(80) = &H0
            bytPacketData(81) = &H0
            bytPacketData(82) = &H0
            bytPacketData(83) = &H0
            bytPacketData(84) = &H0
            bytPacketData(85) = &H0
            bytPacketData(86) = &H0
            bytPacketData(87) = &H0

            bytPacketData(88) = &H20 '150
            bytPacketData(89) = &H20 '151
            bytPacketData(90) = &H20 '152
            bytPacketData(91) = &H20 '153
            bytPacketData(92) = &H20 '보행
            bytPacketData(93) = &H20 '허용
            bytPacketData(94) = &H20 '합니다
            bytPacketData(95) = &H20 '               ^ ^
            bytPacketData(96) = &H20 '               4 5
            bytPacketData(97) = &H20 '               보행 허용
            bytPacketData(98) = &H20
            bytPacketData(99) = &H20
            bytPacketData(100) = &HFF
            bytPacketData(101) = &H3  'ETX

            nColorPos = 3
            nTextPos = 15
            ' An empty string skips the loop, leaving the line blank. A Nothing string throws on
            ' .Length, which the Catch turns into False.
            For nOrder = 1 To asText1.Length
                ' A character for which gf_Str_ChkToUnicode returns False takes one color byte and
                ' one text byte. For example, "A" puts nColor1 at index 4 and &H41 at index 16.
                If gf_Str_ChkToUnicode(Mid(asText1, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor1
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText1, nOrder, 1))
                Else
                    ' Any other character takes two color bytes (the color, then 0) and two text
                    ' bytes. The text bytes come from characters 1–2 and 3–4 of its hex string:
                    ' for example, "12AB" gives &H12 then &HAB. The "&H" prefix lets the implicit
                    ' string-to-Byte conversion read the digits as hexadecimal.
                    sHexData = gf_Str_StrToHex(Mid(asText1, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor1
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If
            Next

            nColorPos = 27
            nTextPos = 39
            For nOrder = 1 To asText2.Length
                If gf_Str_ChkToUnicode(Mid(asText2, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor2
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText2, nOrder, 1))
                Else
                    sHexData = gf_Str_StrToHex(Mid(asText2, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor2
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If
            Next

            nColorPos = 51
            nTextPos = 63
            For nOrder = 1 To asText3.Length
                If gf_Str_ChkToUnicode(Mid(asText3, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor3
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText3, nOrder, 1))
                Else
                    sHexData = gf_Str_StrToHex(Mid(asText3, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor3
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If
            Next

            nColorPos = 75
            nTextPos = 87
            ' The last line stops at its 12 text bytes (up to index 99), before the frame end.
            For nOrder = 1 To asText4.Length
                ' A character is written only if all of its text bytes fit by index 99. For
                ' example, after 11 single-byte characters nTextPos is 98. A following two-byte
                ' character would need 98 + 2 = 100 > 99, so the loop stops and index 99 stays a
                ' space.
                If nTextPos + IIf(gf_Str_ChkToUnicode(Mid(asText4, nOrder, 1)), 2, 1) > 99 Then Exit For
                If gf_Str_ChkToUnicode(Mid(asText4, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor4
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText4, nOrder, 1))
                Else
                    sHexData = gf_Str_StrToHex(Mid(asText4, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor4
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If

            Next


            ' The full 102-byte frame is always sent, however short the text, because the blank
            ' padding is part of the layout.
            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (평시문구) 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (평시문구) 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (평시문구) 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    Public Function gf_EPLSLIO_TX_LEDShow(ByVal Index As Integer, ByVal anType As Integer, ByVal asColor1 As String, ByVal asText1 As String, ByVal asColor2 As String, ByVal asText2 As String) As Boolean

        If LanPort(Index).PortIP = "NONE" Then Return True
        If gf_LanPort_Check(Index) = False Then Return False

        Dim bytPacketData(-1) As Byte

        Try

            ' Indexes 0 to 53 make 54 bytes, all set below before any text is written.
            ReDim bytPacketData(53)

            ' Same implicit conversion as in LEDKeep: a non-numeric string or a value above 255
            ' ends in the Catch as False.
            Dim nColor1 As Integer = asColor1
            Dim nColor2 As Integer = asColor2
            Dim nTextPos As Integer = 0
            Dim nColorPos As Integer = 0
            Dim nOrder As Integer = 0
            Dim sHexData As String = String.Empty

            bytPacketData(0) = &H2  'STX
            bytPacketData(1) = &H52 
            bytPacketData(2) = &H44  'D
            ' anType goes in as a raw byte, so it must lie in 0 to 255.
            bytPacketData(3) = &H0 + anType 'Type
            bytPacketData(4) = &H0 '0 + anPage
            bytPacketData(5) = &H0
            bytPacketData(6) = &H0
            bytPacketData(7) = &H0
            bytPacketData(8) = &H0
            bytPacketData(9) = &H0
            bytPacketData(10) = &H0
            bytPacketData(11) = &H0
            bytPacketData(12) = &H0 '0 + anLine
            bytPacketData(13) = &H0
            bytPacketData(14) = &H0
            bytPacketData(15) = &H0

            ' Spaces in the text slots and zeros in the color slots are what go out wherever the
            ' text does not reach.
            bytPacketData(16) = &H20 '빈칸
            bytPacketData(17) = &H20 '빈칸
            bytPacketData(18) = &H20 '빈칸
            bytPacketData(19) = &H20 '빈칸
            bytPacketData(20) = &H20 '빈칸
            bytPacketData(21) = &H20 '빈칸
            bytPacketData(22) = &H20 '빈칸
            bytPacketData(23) = &H20 '빈칸
            bytPacketData(24) = &H20 '빈칸
            bytPacketData(25) = &H20 '빈칸
            bytPacketData(26) = &H20 '빈칸
            bytPacketData(27) = &H20 '빈칸

            bytPacketData(28) = &H0 
            bytPacketData(29) = &H0 
            bytPacketData(30) = &H0 
            bytPacketData(31) = &H0 '0 + anMoment
            bytPacketData(32) = &H0 '0 + anSpeed1
            bytPacketData(33) = &H0 '0 + anSpeed2
            bytPacketData(34) = &H0 '0 + anSpeed3
            bytPacketData(35) = &H0
            bytPacketData(36) = &H0
            bytPacketData(37) = &H0
            bytPacketData(38) = &H0
            bytPacketData(39) = &H0

            bytPacketData(40) = &H20 '빈칸
            bytPacketData(41) = &H20 '빈칸
            bytPacketData(42) = &H20 '빈칸
            bytPacketData(43) = &H20 '빈칸
            bytPacketData(44) = &H20 '빈칸
            bytPacketData(45) = &H20 '빈칸
            bytPacketData(46) = &H20 '빈칸
            bytPacketData(47) = &H20 '빈칸
            bytPacketData(48) = &H20 '빈칸
            bytPacketData(49) = &H20 '빈칸
            bytPacketData(50) = &H20 '빈칸
            bytPacketData(51) = &H20 '빈칸

            bytPacketData(52) = &HFF
            bytPacketData(53) = &H3  'ETX

            nColorPos = 3
            nTextPos = 15
            For nOrder = 1 To asText1.Length
                If gf_Str_ChkToUnicode(Mid(asText1, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor1
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText1, nOrder, 1))
                Else
                    sHexData = gf_Str_StrToHex(Mid(asText1, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor1
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If
            Next

            nColorPos = 27
            nTextPos = 39
            ' The last line stops at its 12 text bytes (up to index 51), before the frame end.
            For nOrder = 1 To asText2.Length
                If nTextPos + IIf(gf_Str_ChkToUnicode(Mid(asText2, nOrder, 1)), 2, 1) > 51 Then Exit For
                If gf_Str_ChkToUnicode(Mid(asText2, nOrder, 1)) = False Then
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor2
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = 0 + Asc(Mid(asText2, nOrder, 1))
                Else
                    sHexData = gf_Str_StrToHex(Mid(asText2, nOrder, 1))
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = nColor2
                    nColorPos = nColorPos + 1
                    bytPacketData(nColorPos) = &H0
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 1, 2)
                    nTextPos = nTextPos + 1
                    bytPacketData(nTextPos) = "&H" & Mid(sHexData, 3, 2)
                End If
            Next


            ' The whole 54-byte frame goes out in one DataSend, and the result is logged and
            ' returned.
            If LanPort(Index).DataSend(bytPacketData) = True Then
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (긴급문구) 송신에 성공하였습니다.")
                Return True
            Else
                gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (긴급문구) 송신에 실패하였습니다.")
                Return False
            End If

        Catch ex As Exception
            gf_Log_Keep(SectionName, "I/O보드 전광판 화면 출력 (긴급문구) 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

End Module
