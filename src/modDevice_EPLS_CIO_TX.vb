''' <summary>
''' Builds command frames for the EPLS CIO I/O board and writes them to the serial port in
''' ComPort(Index), and fills the output-time list for the board. Each send function first checks
''' whether the port name is "NONE". If so, it passes the same request to the matching gf_EPLSLIO_TX
''' routine with XCons.enmSerialList_LanPort.IOB and returns that result without using the serial
''' port. Otherwise it runs gf_ComPort_Check, writes a fixed byte frame through DataSend and logs
''' the outcome. Replies go through gf_EPLSCIO_RX, which dispatches on the third byte written here.
''' </summary>
Module modDevice_EPLS_CIO_TX

    Dim SectionName As String = "DEVICE_EPLS_CIO"

    ''' <summary>
    ''' Returns True only when DataSend reports success. A False from DataSend and an exception both
    ''' log a failure and return False; the exception log also includes its message.
    ''' </summary>
    Public Function gf_EPLSCIO_TX_Reset(Index As Integer) As Boolean


        ' This check comes before gf_ComPort_Check, so with no serial port configured the request
        ' goes to gf_EPLSLIO_TX_Reset instead of being refused by the port check.
        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_Reset(XCons.enmSerialList_LanPort.IOB) = True Then
                gf_EPLSCIO_TX_Reset = True
            Else
                gf_EPLSCIO_TX_Reset = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_Reset = False
            Exit Function
        End If

        Try

            ' This is a five-byte frame. Its third byte, &H20, is read back by gf_EPLSCIO_RX as
            ' code "20" and routed to gf_EPLSCIO_RX_Reset.
            Dim Packet() As Byte = {&H2, &H21, &H20, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_Reset = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_Reset = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 초기화 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_Reset = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_Version(Index As Integer) As Boolean


        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_Version(XCons.enmSerialList_LanPort.IOB) = True Then
                gf_EPLSCIO_TX_Version = True
            Else
                gf_EPLSCIO_TX_Version = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_Version = False
            Exit Function
        End If

        Try

            ' Differs from the reset frame only in the third byte, &H21, which the reply dispatch
            ' maps to gf_EPLSCIO_RX_Version.
            Dim Packet() As Byte = {&H2, &H21, &H21, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_Version = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_Version = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 버젼 체크 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_Version = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_Status(Index As Integer) As Boolean

        ' Alive is cleared before the "NONE" branch and before any send. It stays False until
        ' something sets it again, such as gf_EPLSCIO_RX_Status on a status reply, so a failed
        ' send leaves it False.
        ComPort(Index).Alive = False

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_Status(XCons.enmSerialList_LanPort.IOB) = True Then
                gf_EPLSCIO_TX_Status = True
            Else
                gf_EPLSCIO_TX_Status = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_Status = False
            Exit Function
        End If

        Try

            ' The third byte, &H22, matches the "22" case in gf_EPLSCIO_RX.
            Dim Packet() As Byte = {&H2, &H21, &H22, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_Status = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_Status = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 상태 체크 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_Status = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_Loop(Index As Integer, anCh1 As Integer, anCh2 As Integer) As Boolean

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_Loop(XCons.enmSerialList_LanPort.IOB, anCh1, anCh2) Then
                gf_EPLSCIO_TX_Loop = True
            Else
                gf_EPLSCIO_TX_Loop = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_Loop = False
            Exit Function
        End If

        Try

            ' Adding 48 turns 0-9 into ASCII digit codes, so channel 1 is sent as 49 ("1"). The
            ' array is Byte, so a value below -48 or above 207 overflows the conversion, and the
            ' exception is logged as a failed send.
            Dim Packet() As Byte = {&H2, &H23, &H30, 48 + anCh1, 48 + anCh2, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_Loop = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_Loop = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 루프검지 신호 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_Loop = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_Strobe(Index As Integer, anCh1 As Integer, anCh2 As Integer) As Boolean

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_Strobe(XCons.enmSerialList_LanPort.IOB, anCh1, anCh2) Then
                gf_EPLSCIO_TX_Strobe = True
            Else
                gf_EPLSCIO_TX_Strobe = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_Strobe = False
            Exit Function
        End If

        Try

            ' Same layout as the loop frame, with third byte &H31, which the "31" reply case
            ' matches.
            Dim Packet() As Byte = {&H2, &H23, &H31, 48 + anCh1, 48 + anCh2, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_Strobe = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_Strobe = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 스트로브 켜기 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_Strobe = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_GateUp(Index As Integer, anCh1 As Integer) As Boolean

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_GateUp(XCons.enmSerialList_LanPort.IOB, anCh1) Then
                gf_EPLSCIO_TX_GateUp = True
            Else
                gf_EPLSCIO_TX_GateUp = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_GateUp = False
            Exit Function
        End If

        Try

            ' This six-byte frame carries one channel byte (channel 2 becomes 50). Its third byte,
            ' &H32, matches the "32" reply case.
            Dim Packet() As Byte = {&H2, &H22, &H32, 48 + anCh1, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_GateUp = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_GateUp = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 게이트 열림 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_GateUp = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_GateDown(Index As Integer, anCh1 As Integer) As Boolean

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_GateDown(XCons.enmSerialList_LanPort.IOB, anCh1) Then
                gf_EPLSCIO_TX_GateDown = True
            Else
                gf_EPLSCIO_TX_GateDown = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_GateDown = False
            Exit Function
        End If

        Try

            ' Same layout as the gate-up frame, with third byte &H33.
            Dim Packet() As Byte = {&H2, &H22, &H33, 48 + anCh1, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_GateDown = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_GateDown = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 게이트 닫힘 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_GateDown = False
        End Try

    End Function

    Public Function gf_EPLSCIO_TX_OutputTimer(Index As Integer, anCh1 As Integer, anCh2 As Integer) As Boolean

        If ComPort(Index).PortName = "NONE" Then
            If gf_EPLSLIO_TX_OutputTimer(XCons.enmSerialList_LanPort.IOB, anCh1, anCh2) Then
                gf_EPLSCIO_TX_OutputTimer = True
            Else
                gf_EPLSCIO_TX_OutputTimer = False
            End If
            Exit Function
        End If

        '//포트 없으면 종료
        If gf_ComPort_Check(Index) = False Then
            gf_EPLSCIO_TX_OutputTimer = False
            Exit Function
        End If

        Try

            ' Both values use the same +48 encoding, so each must lie between -48 and 207 to fit
            ' in a byte.
            Dim Packet() As Byte = {&H2, &H23, &H40, 48 + anCh1, 48 + anCh2, &HFF, &H3}

            'Write데이타 전송
            If ComPort(Index).DataSend(Packet) Then
                Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 성공하였습니다.")
                gf_EPLSCIO_TX_OutputTimer = True
            Else
                Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 실패하였습니다.")
                gf_EPLSCIO_TX_OutputTimer = False
            End If

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 출력신호 간격시간 송신에 실패하였습니다.(원인: " & ex.Message & ")")
            gf_EPLSCIO_TX_OutputTimer = False
        End Try

    End Function

    ''' <summary>
    ''' Fills a ComboBox with 208 entries and selects the first: "1ms" at index 0, then "5ms" at
    ''' index 1 up to "1035ms" at index 207. Indexes 0 to 207 are exactly the values for which 48
    ''' plus the value still fits in one frame byte. If Obj is not a ComboBox, the conversion
    ''' throws, which is logged and returns False.
    ''' </summary>
    Public Function gf_EPLSIOB_SetOutput(Obj As Object) As Boolean

        Try

            Dim Combox As ComboBox = Obj

            ' Clearing first lets the list be refilled without duplicate entries.
            Combox.Items.Clear()
            Combox.Items.Add("1ms")

            For i = 1 To 207

                ' Index i holds i*5 ms; for example, i = 3 gives "15ms". The "0" format prints a
                ' whole number.
                Combox.Items.Add(Format(i * 5, "0") & "ms")

            Next

            Combox.SelectedIndex = 0
            ' This only drops the local reference; the control keeps its items.
            Combox = Nothing

            Return True

        Catch ex As Exception
            Call gf_Log_Keep(SectionName, "I/O보드 출력시간 속성설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try


    End Function

End Module
