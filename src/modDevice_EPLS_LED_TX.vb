''' <summary>
''' Builds fixed-layout byte frames for an LED sign and sends them through ComPort(Index).DataSend,
''' one public function per request: status query, power on and off, display settings, a four-line
''' message and a two-line message. Each frame opens with 10 02, carries a zero address pair, a
''' length byte, a command byte and its data, and closes with 10 03. Every function except the
''' status query first checks for a port named "NONE" and, if so, passes the request to the matching
''' gf_EPLSLIO_TX_ function on the IOB port and returns its result unchanged. Otherwise
''' gf_ComPort_Check must pass before a frame is built. Each send outcome, including exceptions, is
''' logged under SectionName and reported as True or False.
''' </summary>
Module modDevice_EPLS_LED_TX

#Region "Section"

    ''' <summary>
    ''' Section tag passed to gf_Log_Keep by every function here, so all send results from this
    ''' module are logged under one name.
    ''' </summary>
    Private SectionName As String = "DEVICE_EPLS_LED"

#End Region

    ''' <summary>
    ''' Sends a status query and returns True only when DataSend reports success; a failed port
    ''' check, a failed send or an exception all give False.
    ''' </summary>
    Public Function gf_EPLSLED_TX_Status(ByVal Index As Integer) As Boolean

        ' Alive is cleared before the port check, so it reads False after every call, including
        ' one that returns early; nothing in this module sets it back to True.
        ComPort(Index).Alive = False

        ' A failed check returns before any frame is built, and this module logs nothing for that
        ' case.
        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(17) As Byte

            sndData(0) = &H10
            sndData(1) = &H2
            sndData(2) = &H0
            sndData(3) = &H0
            ' Byte 4 is the length: it counts the command byte at index 5 and its data up to the
            ' closing 10 03, here 1 + 10 digits = 0x0B; every frame in this module follows the
            ' same rule.
            sndData(4) = &HB
            sndData(5) = &H6A
            sndData(6) = &H30   '0
            sndData(7) = &H31   '1
            sndData(8) = &H32   '2
            sndData(9) = &H33   '3
            sndData(10) = &H34  '4
            sndData(11) = &H35  '5
            sndData(12) = &H36  '6
            sndData(13) = &H37  '7
            sndData(14) = &H38  '8
            sndData(15) = &H39  '9
            sndData(16) = &H10
            sndData(17) = &H3

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 상태 체크 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 상태 체크 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            ' Any exception is logged with its message and turned into False, so callers only ever
            ' see the Boolean result.
            Call gf_Log_Keep(SectionName, "전광판 상태 체크 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks the sign to switch on with command 0x41 and data byte 1; gf_EPLSLED_TX_PowerOff sends
    ''' the same frame with 0 in that byte.
    ''' </summary>
    Public Function gf_EPLSLED_TX_PowerOn(ByVal Index As Integer) As Boolean

        ' With no port the I/O controller handles the request and its result is returned.
        If ComPort(Index).PortName = "NONE" Then
            Return gf_EPLSLIO_TX_LEDPowerOn(XCons.enmSerialList_LanPort.IOB)
        End If

        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(8) As Byte

            sndData(0) = &H10
            sndData(1) = &H2
            sndData(2) = &H0
            sndData(3) = &H0
            ' Length 2 is the command 0x41 plus the single on/off byte.
            sndData(4) = &H2
            sndData(5) = &H41
            sndData(6) = &H1
            sndData(7) = &H10
            sndData(8) = &H3

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 전원 켜기 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 전원 켜기 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "전광판 전원 켜기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    Public Function gf_EPLSLED_TX_PowerOff(ByVal Index As Integer) As Boolean

        ' With no port configured, the I/O controller's power-off result is returned and no frame
        ' is built here.
        If ComPort(Index).PortName = "NONE" Then
            Return gf_EPLSLIO_TX_LEDPowerOff(XCons.enmSerialList_LanPort.IOB)
        End If

        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(8) As Byte

            sndData(0) = &H10
            sndData(1) = &H2
            sndData(2) = &H0
            sndData(3) = &H0
            sndData(4) = &H2
            sndData(5) = &H41
            sndData(6) = &H0
            sndData(7) = &H10
            sndData(8) = &H3

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 전원 끄기 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 전원 끄기 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "전광판 전원 끄기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends four display settings under command 0x4A; the values are fixed in this function, so
    ''' changing a setting means changing its byte below.
    ''' </summary>
    Public Function gf_EPLSLED_TX_Setting(ByVal Index As Integer) As Boolean

        ' With no port configured, the settings request goes to the I/O controller and its result
        ' is returned.
        If ComPort(Index).PortName = "NONE" Then
            Return gf_EPLSLIO_TX_LEDSettings(XCons.enmSerialList_LanPort.IOB)
        End If

        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(11) As Byte

            sndData(0) = &H10   '문자앞
            sndData(1) = &H2    '문자앞
            sndData(2) = &H0    '주소상위
            sndData(3) = &H0    '주소하위
            sndData(4) = &H5    '데이터길이
            sndData(5) = &H4A   '명령어구분
            sndData(6) = &H2    '화면밝기
            sndData(7) = &H2    '긴급문자이펙트1
            sndData(8) = &H6    '음성볼륨
            sndData(9) = &H0    '자동밝기 0~20단계
            sndData(10) = &H10  '문자뒤
            sndData(11) = &H3   '문자뒤

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 화면 설정 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 화면 설정 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "전광판 화면 설정 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes four lines of text, each with its own colour, into one 120-byte frame under command
    ''' 0x94. Each line owns 12 colour bytes (22–33, 34–45, 46–57, 58–69) and 12 text bytes (70–81,
    ''' 82–93, 94–105, 106–117); the colour bytes start as zeros and the text bytes as 0x20.
    ''' </summary>
    Public Function gf_EPLSLED_TX_Keep(ByVal Index As Integer, ByVal anType As Integer, _
                                       ByVal asColor1 As String, ByVal asText1 As String, _
                                       ByVal asColor2 As String, ByVal asText2 As String, _
                                       ByVal asColor3 As String, ByVal asText3 As String, _
                                       ByVal asColor4 As String, ByVal asText4 As String) As Boolean

        ' With no port configured the request goes to the I/O controller and its result is
        ' returned.
        If ComPort(Index).PortName = "NONE" Then
            Return gf_EPLSLIO_TX_LEDKeep(XCons.enmSerialList_LanPort.IOB, anType, asColor1, asText1, asColor2, asText2, asColor3, asText3, asColor4, asText4)
        End If

        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(119) As Byte
            ' The colour strings are converted to Integer implicitly, so a non-numeric string
            ' throws here and the Catch returns False; the value must also fit 0–255, because
            ' CByte stores it once any character of that line is written.
            Dim aln1 As Integer = asColor1
            Dim aln2 As Integer = asColor2
            Dim aln3 As Integer = asColor3
            Dim aln4 As Integer = asColor4

            sndData(0) = &H10
            sndData(1) = &H2
            sndData(2) = &H0
            sndData(3) = &H0
            ' Length 0x71 = 113 covers indexes 5 through 117; if the frame is resized, this byte
            ' must change with it.
            sndData(4) = &H71
            sndData(5) = &H94
            sndData(6) = &H0
            sndData(7) = &H0
            sndData(8) = &H63
            sndData(9) = &H1
            sndData(10) = &H0
            sndData(11) = &H3
            ' anType is written to both byte 12 and byte 13; a value outside 0–255 makes CByte
            ' throw, which returns False.
            sndData(12) = CByte(&H0 + anType)
            sndData(13) = CByte(&H0 + anType)
            sndData(14) = &H0
            sndData(15) = &H10
            sndData(16) = &H4
            sndData(17) = &H0
            sndData(18) = &H0
            sndData(19) = &H0
            sndData(20) = &H0
            sndData(21) = &H0
            sndData(22) = &H0
            sndData(23) = &H0
            sndData(24) = &H0
            sndData(25) = &H0
            sndData(26) = &H0
            sndData(27) = &H0
            sndData(28) = &H0
            sndData(29) = &H0
            sndData(30) = &H0
            sndData(31) = &H0
            sndData(32) = &H0
            sndData(33) = &H0
            sndData(34) = &H0
            sndData(35) = &H0
            sndData(36) = &H0
            sndData(37) = &H0
            sndData(38) = &H0
            sndData(39) = &H0
            sndData(40) = &H0
            sndData(41) = &H0
            sndData(42) = &H0
            sndData(43) = &H0
            sndData(44) = &H0
            sndData(45) = &H0
            sndData(46) = &H0
            sndData(47) = &H0
            sndData(48) = &H0
            sndData(49) = &H0
            sndData(50) = &H0
            sndData(51) = &H0
            sndData(52) = &H0
            sndData(53) = &H0
            sndData(54) = &H0
            sndData(55) = &H0
            sndData(56) = &H0
            sndData(57) = &H0
            sndData(58) = &H0
            sndData(59) = &H0
            sndData(60) = &H0
            sndData(61) = &H0
            sndData(62) = &H0
            sndData(63) = &H0
            sndData(64) = &H0
            sndData(65) = &H0
            sndData(66) = &H0
            sndData(67) = &H0
            sndData(68) = &H0
            sndData(69) = &H0
            ' Text bytes start as 0x20, so unused positions on a line keep that value rather than
            ' zero.
            sndData(70) = &H20
            sndData(71) = &H20
            sndData(72) = &H20
            sndData(73) = &H20
            sndData(74) = &H20
            sndData(75) = &H20
            sndData(76) = &H20
            sndData(77) = &H20
            sndData(78) = &H20
            sndData(79) = &H20
            sndData(80) = &H20
            sndData(81) = &H20
            sndData(82) = &H20
            sndData(83) = &H20
            sndData(84) = &H20
            sndData(85) = &H20
            sndData(86) = &H20
            sndData(87) = &H20
            sndData(88) = &H20
            sndData(89) = &H20
            sndData(90) = &H20
            sndData(91) = &H20
            sndData(92) = &H20
            sndData(93) = &H20
            sndData(94) = &H20
            sndData(95) = &H20
            sndData(96) = &H20
            sndData(97) = &H20
            sndData(98) = &H20
            sndData(99) = &H20
            sndData(100) = &H20
            sndData(101) = &H20
            sndData(102) = &H20
            sndData(103) = &H20
            sndData(104) = &H20
            sndData(105) = &H20
            sndData(106) = &H20
            sndData(107) = &H20
            sndData(108) = &H20
            sndData(109) = &H20
            sndData(110) = &H20
            sndData(111) = &H20
            sndData(112) = &H20
            sndData(113) = &H20
            sndData(114) = &H20
            sndData(115) = &H20
            sndData(116) = &H20
            sndData(117) = &H20
            sndData(118) = &H10
            sndData(119) = &H3

            ' sCount and tCount hold the index of the last colour byte and text byte written; each
            ' loop sets them one below its line's first byte and increments before every write.
            Dim tmpS As Integer = 0
            Dim sCount As Integer = 0
            Dim tCount As Integer = 0

            Dim strValue As String = String.Empty

            ' 24행
            sCount = 21
            ' First line: colour from 22 and text from 70. Both counters move by the same amount
            ' for each character, so sCount always trails tCount by exactly 48.
            tCount = 69
            ' asText1 must not be Nothing, because reading Length would throw and return False; an
            ' empty text leaves the line as spaces. Keep it within 12 bytes, because longer text
            ' continues into line two's bytes, which the next loop overwrites from that line's
            ' start.
            For tmpS = 1 To asText1.Length

                ' A character the check reports False takes one text byte, its Asc code, and one
                ' colour byte; CByte throws if that code is outside 0–255.
                If (gf_Str_ChkToUnicode(Mid(asText1, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln1)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText1, tmpS, 1)))
                Else
                    ' Otherwise the character takes two text bytes, parsed from the first four hex
                    ' digits of gf_Str_StrToHex (a result beginning "1234" writes 0x12 then 0x34),
                    ' and two colour bytes, the colour followed by 0, so there is still one colour
                    ' byte per text byte.
                    strValue = gf_Str_StrToHex(Mid(asText1, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln1)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            ' 46행
            sCount = 33
            ' Second line: colour from 34 and text from 82, using the same per-character rules as
            ' the first.
            tCount = 81
            For tmpS = 1 To asText2.Length

                If (gf_Str_ChkToUnicode(Mid(asText2, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln2)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText2, tmpS, 1)))
                Else
                    strValue = gf_Str_StrToHex(Mid(asText2, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln2)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            ' 68행
            sCount = 45
            ' Third line: colour from 46 and text from 94.
            tCount = 93
            For tmpS = 1 To asText3.Length

                If (gf_Str_ChkToUnicode(Mid(asText3, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln3)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText3, tmpS, 1)))
                Else
                    strValue = gf_Str_StrToHex(Mid(asText3, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln3)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            ' 90행
            sCount = 57
            ' Fourth line: colour from 58 and text from 106.
            tCount = 105
            ' The last line stops at its 12 bytes (text up to index 117), so a longer text
            ' cannot spill into line one's text or the frame end.
            For tmpS = 1 To asText4.Length
                ' Example: with tCount at 116, a two-byte character gives 118 > 117 and the loop
                ' stops, leaving 117 as a space, while a one-byte character gives 117 and is
                ' written. Because sCount trails by 48, the same test also keeps the colour bytes
                ' at or below 69.
                If tCount + IIf(gf_Str_ChkToUnicode(Mid(asText4, tmpS, 1)), 2, 1) > 117 Then Exit For

                If (gf_Str_ChkToUnicode(Mid(asText4, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln4)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText4, tmpS, 1)))
                Else
                    strValue = gf_Str_StrToHex(Mid(asText4, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln4)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 화면 출력 (일반문구) 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 화면 출력 (일반문구) 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            ' Conversion errors from a colour, from anType or from any character above all end
            ' here, so no partial frame is ever sent.
            Call gf_Log_Keep(SectionName, "전광판 화면 출력 (일반문구) 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Two-line version of gf_EPLSLED_TX_Keep in a 72-byte frame: colour bytes 22–33 and 34–45,
    ''' text bytes 46–57 and 58–69, so sCount trails tCount by 24 instead of 48. Unlike Keep, only
    ''' byte 12 takes anType, and byte 13 stays 0.
    ''' </summary>
    Public Function gf_EPLSLED_TX_Show(ByVal Index As Integer, ByVal anType As Integer, _
                                       ByVal asColor1 As String, ByVal asText1 As String, _
                                       ByVal asColor2 As String, ByVal asText2 As String) As Boolean

        ' As in gf_EPLSLED_TX_Keep, the I/O controller's result comes back here.
        If ComPort(Index).PortName = "NONE" Then
            Return gf_EPLSLIO_TX_LEDShow(XCons.enmSerialList_LanPort.IOB, anType, asColor1, asText1, asColor2, asText2)
        End If

        If (gf_ComPort_Check(Index) = False) Then Return False

        Try
            Dim sndData(71) As Byte
            ' Same implicit conversion as in Keep: a non-numeric colour string throws and the
            ' function returns False.
            Dim aln1 As Integer = asColor1
            Dim aln2 As Integer = asColor2

            sndData(0) = &H10
            sndData(1) = &H2
            sndData(2) = &H0
            sndData(3) = &H0
            ' Length 0x41 = 65 covers indexes 5 through 69.
            sndData(4) = &H41
            sndData(5) = &H94
            sndData(6) = &H0
            sndData(7) = &H0
            sndData(8) = &H63
            sndData(9) = &H1
            sndData(10) = &H0
            sndData(11) = &H3
            sndData(12) = CByte(&H0 + anType)
            sndData(13) = &H0
            sndData(14) = &H0
            sndData(15) = &H10
            sndData(16) = &H4
            sndData(17) = &H0
            sndData(18) = &H0
            sndData(19) = &H0
            sndData(20) = &H0
            sndData(21) = &H0
            sndData(22) = &H0
            sndData(23) = &H0
            sndData(24) = &H0
            sndData(25) = &H0
            sndData(26) = &H0
            sndData(27) = &H0
            sndData(28) = &H0
            sndData(29) = &H0
            sndData(30) = &H0
            sndData(31) = &H0
            sndData(32) = &H0
            sndData(33) = &H0
            sndData(34) = &H0
            sndData(35) = &H0
            sndData(36) = &H0
            sndData(37) = &H0
            sndData(38) = &H0
            sndData(39) = &H0
            sndData(40) = &H0
            sndData(41) = &H0
            sndData(42) = &H0
            sndData(43) = &H0
            sndData(44) = &H0
            sndData(45) = &H0
            sndData(46) = &H20
            sndData(47) = &H20
            sndData(48) = &H20
            sndData(49) = &H20
            sndData(50) = &H20
            sndData(51) = &H20
            sndData(52) = &H20
            sndData(53) = &H20
            sndData(54) = &H20
            sndData(55) = &H20
            sndData(56) = &H20
            sndData(57) = &H20
            sndData(58) = &H20
            sndData(59) = &H20
            sndData(60) = &H20
            sndData(61) = &H20
            sndData(62) = &H20
            sndData(63) = &H20
            sndData(64) = &H20
            sndData(65) = &H20
            sndData(66) = &H20
            sndData(67) = &H20
            sndData(68) = &H20
            sndData(69) = &H20
            sndData(70) = &H10
            sndData(71) = &H3

            Dim tmpS As Integer = 0
            Dim sCount As Integer = 0
            Dim tCount As Integer = 0

            Dim strValue As String = String.Empty

            ' 24행
            sCount = 21
            tCount = 45
            ' As in Keep, the first line does not stop at 12 bytes; longer text runs into line
            ' two's bytes, which the second loop rewrites from its start.
            For tmpS = 1 To asText1.Length

                If (gf_Str_ChkToUnicode(Mid(asText1, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln1)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText1, tmpS, 1)))
                Else
                    strValue = gf_Str_StrToHex(Mid(asText1, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln1)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            ' 46행
            sCount = 33
            tCount = 57
            ' As in the four-line frame, the last line stops at its 12 bytes (text up to 69).
            For tmpS = 1 To asText2.Length
                ' Example: with tCount at 68, a two-byte character gives 70 > 69, so the loop ends
                ' and leaves 69 as a space.
                If tCount + IIf(gf_Str_ChkToUnicode(Mid(asText2, tmpS, 1)), 2, 1) > 69 Then Exit For

                If (gf_Str_ChkToUnicode(Mid(asText2, tmpS, 1)) = False) Then

                    sCount += 1
                    sndData(sCount) = CByte(aln2)

                    tCount += 1
                    sndData(tCount) = CByte(&H0 + Asc(Mid(asText2, tmpS, 1)))
                Else
                    strValue = gf_Str_StrToHex(Mid(asText2, tmpS, 1))

                    sCount += 1
                    sndData(sCount) = CByte(aln2)

                    sCount += 1
                    sndData(sCount) = &H0

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 1, 2))

                    tCount += 1
                    sndData(tCount) = CByte("&H" & Mid(strValue, 3, 2))

                End If

            Next

            If ComPort(Index).DataSend(sndData) = True Then

                Call gf_Log_Keep(SectionName, "전광판 화면 출력 (긴급문구) 송신에 성공하였습니다.")

                Return True
            Else
                Call gf_Log_Keep(SectionName, "전광판 화면 출력 (긴급문구) 송신에 실패하였습니다.")

                Return False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "전광판 화면 출력 (긴급문구) 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

End Module
