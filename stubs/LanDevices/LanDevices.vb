' Stand-in for the parking hosts (LAN ports 1, 2) and the LAN I/O controller (LAN port 3), as TCP servers on 127.0.0.1.
Module LanDevices

    ReadOnly Cp949 As Encoding = Encoding.GetEncoding(949)
    Dim Client As NetworkStream

    ' Host commands: code and arguments (n = one digit, t = 12-byte sign text, d = yyyyMMddHHmmss).
    ReadOnly Commands As New Dictionary(Of String, String()) From {
        {"settime", {"19", "d"}}, {"reset", {"20", ""}}, {"version", {"21", ""}}, {"status", {"22", ""}},
        {"gatemode", {"30", "n"}}, {"loop", {"31", "nn"}}, {"gateup", {"32", ""}}, {"gatedown", {"33", ""}},
        {"ledshow", {"40", "ntntn"}}, {"ledon", {"41", ""}}, {"ledoff", {"42", ""}}, {"ledidle", {"43", ""}}}

    ' Controller frames by their first two bytes: reply code and action.
    ReadOnly Actions As New Dictionary(Of String, String()) From {
        {"2120", {"20", "reset"}}, {"2121", {"21", "version"}}, {"2122", {"22", "status"}},
        {"2330", {"30", "loop"}}, {"2331", {"31", "strobe"}}, {"2340", {"34", "output time"}},
        {"2232", {"32", "barrier up"}}, {"2233", {"33", "barrier down"}},
        {"2140", {"40", "LED power on"}}, {"2141", {"41", "LED power off"}}, {"2142", {"42", "LED settings"}},
        {"8243", {"43", "LED keep:"}}, {"5244", {"44", "LED show:"}}}

    Sub Main(args As String())
        Console.SetOut(TextWriter.Synchronized(New StreamWriter(Console.OpenStandardOutput(), New UTF8Encoding(False)) With {.AutoFlush = True}))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine(args(0) & " listening on 127.0.0.1:" & args(1))
        If args(0) <> "host" Then Serve(listener, AddressOf LioReceive)
        Call New Thread(Sub() Serve(listener, AddressOf HostReceive)) With {.IsBackground = True}.Start()
        Dim input As New StreamReader(Console.OpenStandardInput(), Encoding.UTF8)
        Dim line As String = input.ReadLine()
        Do While line IsNot Nothing
            HostSend(line)
            line = input.ReadLine()
        Loop
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' The program connects anew after a reset or a lost link, so every connection is taken.
    Sub Serve(listener As TcpListener, receive As Action(Of NetworkStream))
        Do
            Dim s As NetworkStream = listener.AcceptTcpClient().GetStream()
            Client = s
            Console.WriteLine("connected")
            Call New Thread(Sub() receive(s)) With {.IsBackground = True}.Start()
        Loop
    End Sub

    ' Replies are framed 02 .. 03; pass data is text ending in a 00 byte.
    Sub HostReceive(s As NetworkStream)
        Dim buf As New List(Of Byte)
        Try
            Dim b As Integer = s.ReadByte()
            Do While b >= 0
                buf.Add(b)
                If buf(0) = 2 And b = 3 Then
                    Dim code As String = Hex(buf(2))
                    Console.WriteLine(("reply " & code & " " & Commands.First(Function(c) c.Value(0) = code).Key &
                                      If(buf(3) = &H30, " ACK ", " NACK ") & Cp949.GetString(buf.ToArray(), 4, buf.Count - 6)).TrimEnd(ChrW(0), " "c))
                    buf.Clear()
                ElseIf buf(0) <> 2 And b = 0 Then
                    Console.WriteLine("data " & Cp949.GetString(buf.ToArray(), 0, buf.Count - 1))
                    buf.Clear()
                End If
                b = s.ReadByte()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        Console.WriteLine("link closed")
    End Sub

    Sub HostSend(line As String)
        Try
            Dim w As String() = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim spec As String() = Nothing
            If w.Length = 0 OrElse Not Commands.TryGetValue(w(0).ToLower(), spec) Then
                Console.WriteLine("commands: settime [yyyyMMddHHmmss], reset, version, status, gatemode 0|1|2, loop 0|1 0|1, " &
                                  "gateup, gatedown, ledshow 1-3 TEXT1 1-3 TEXT2 0-20, ledon, ledoff, ledidle")
                Return
            End If
            Dim frame As New List(Of Byte) From {2, 0, CByte("&H" & spec(0))}
            For i As Integer = 0 To spec(1).Length - 1
                Dim a As String = If(i + 1 < w.Length, w(i + 1), If(spec(1)(i) = "d"c, Now.ToString("yyyyMMddHHmmss"), ""))
                Select Case spec(1)(i)
                    Case "n"c : frame.Add(&H30 + Val(a))
                    Case "d"c : frame.AddRange(Encoding.ASCII.GetBytes(a))
                    Case "t"c : frame.AddRange(Cp949.GetBytes(a & Space(12 - Cp949.GetByteCount(a))))
                End Select
            Next
            frame(1) = &H20 + frame.Count - 2
            frame.AddRange({&HFF, 3})
            Client.Write(frame.ToArray(), 0, frame.Count)
        Catch ex As Exception
            Console.WriteLine("not sent: " & ex.Message)
        End Try
    End Sub

    ' Each frame is STX, LEN, LEN - &H20 bytes, &HFF, ETX; the reply is STX, LEN, code, result, [text], &HFF, ETX.
    Sub LioReceive(s As NetworkStream)
        Try
            Do
                Dim b As Integer = s.ReadByte()
                If b < 0 Then Exit Do
                If b <> 2 Then Continue Do
                Dim n As Integer = s.ReadByte()
                Dim f(n - &H20 + 3) As Byte
                f(0) = 2 : f(1) = n
                For i As Integer = 2 To f.Length - 1 : f(i) = s.ReadByte() : Next
                Dim act As String() = Nothing
                If Not Actions.TryGetValue(Hex(f(1)) & Hex(f(2)), act) Then Console.WriteLine("unknown frame " & BitConverter.ToString(f)) : Continue Do
                Dim text As String = String.Empty
                Select Case f(1)
                    Case &H22 : text = " " & (f(3) - &H30)
                    Case &H23 : text = " " & (f(3) - &H30) & " " & (f(4) - &H30)
                    Case &H52, &H82
                        For p As Integer = 16 To f.Length - 14 Step 24
                            text &= " [" & Cp949.GetString(f, p, 12).TrimEnd() & "]"
                        Next
                End Select
                Console.WriteLine(act(1) & text)
                If act(0) = "30" Then
                    Dim port As String = If(Environment.GetEnvironmentVariable("CYLEVO_CAMERA_LINE1"), "47001")
                    Using u As New UdpClient() : u.Send({1}, 1, "127.0.0.1", CInt(port)) : End Using
                    Console.WriteLine("Line1 pulse to 127.0.0.1:" & port)
                End If
                Dim reply As New List(Of Byte) From {2, &H22, CByte("&H" & act(0)), &H30}
                If act(0) = "21" Then reply.AddRange(Encoding.ASCII.GetBytes("1.0")) : reply(1) = &H25
                reply.AddRange({&HFF, 3})
                s.Write(reply.ToArray(), 0, reply.Count)
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        Console.WriteLine("link closed")
    End Sub

End Module
