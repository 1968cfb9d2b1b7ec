' Stand-in for the I/O board (COM1, "board") and the LED sign (COM2, "sign"): each on its own pty, linked in the working directory.
Module SerialDevices

    Declare Function posix_openpt Lib "libc" (flags As Integer) As Integer
    Declare Function grantpt Lib "libc" (fd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (fd As Integer) As Integer
    Declare Function ptsname Lib "libc" (fd As Integer) As IntPtr
    Declare Function open Lib "libc" (path As String, flags As Integer) As Integer
    Declare Function symlink Lib "libc" (target As String, link As String) As Integer
    Declare Function read Lib "libc" (fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    Declare Function write Lib "libc" (fd As Integer, buf As Byte(), n As IntPtr) As IntPtr

    Dim Master As Integer
    Dim Up, Locked, PowerOn As Boolean
    Dim Shown As New List(Of String)
    Dim Colours() As String = {"none", "red", "green", "yellow"}

    Sub Main(args() As String)
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim board As Boolean = args.Length = 0 OrElse args(0) <> "sign"
        Dim link As String = If(board, "COM1", "COM2")
        Master = posix_openpt(&H102)                        ' O_RDWR | O_NOCTTY
        grantpt(Master) : unlockpt(Master)
        Dim slave As String = Marshal.PtrToStringAnsi(ptsname(Master))
        open(slave, &H102)                                  ' kept open: the pty lives on while the program closes and reopens it
        IO.File.Delete(link) : symlink(slave, link)
        Console.WriteLine(If(board, "I/O board", "LED sign") & " on " & link & " (" & slave & ")")
        Dim buf As New List(Of Byte), chunk(1023) As Byte
        Do
            Dim n As Integer = read(Master, chunk, New IntPtr(chunk.Length)).ToInt32()
            If n <= 0 Then Threading.Thread.Sleep(100) : Continue Do
            buf.AddRange(chunk.Take(n))
            Do
                ' A frame starts with 02 (board) or 10 02 (sign); its length byte gives its size.
                While buf.Count > 1 AndAlso Not If(board, buf(0) = 2, buf(0) = &H10 AndAlso buf(1) = 2)
                    buf.RemoveAt(0)
                End While
                If buf.Count < 5 Then Exit Do
                Dim size As Integer = Math.Max(5, If(board, buf(1) - &H1C, buf(4) + 7))
                If buf.Count < size Then Exit Do
                Dim f() As Byte = buf.Take(size).ToArray() : buf.RemoveRange(0, size)
                If board Then IOBoard(f) Else LEDSign(f)
            Loop
        Loop
    End Sub

    Sub Reply(r() As Byte)
        write(Master, r, New IntPtr(r.Length))
    End Sub

    ' Frame: 02, 20 + n, n bytes (command, channels), FF, 03. Reply: 02, 22 + data, command, 30 (success), data, FF, 03.
    Sub IOBoard(f() As Byte)
        Dim say As String, data() As Byte = {}
        Select Case f(2)
            Case &H20 : say = "reset"
            Case &H21 : say = "version" : data = Text.Encoding.ASCII.GetBytes("1.0")
            Case &H22 : say = "status"
            Case &H30
                Dim port As String = Environment.GetEnvironmentVariable("CYLEVO_CAMERA_LINE1")
                Using udp As New Net.Sockets.UdpClient()
                    udp.Send({1}, 1, "127.0.0.1", CInt(If(String.IsNullOrEmpty(port), "47001", port)))
                End Using
                say = "loop " & Chr(f(3)) & " " & Chr(f(4)) & ", Line1 pulse sent"
            Case &H31 : say = "strobe " & Chr(f(3)) & " " & Chr(f(4))
            Case &H32
                Select Case f(3)
                    Case &H30 : Locked = False : say = "gate unlock"
                    Case &H31 : Locked = True : Up = True : say = "gate lock"
                    Case Else : Up = True : say = "gate up"
                End Select
            Case &H33 : Up = Up And Locked : say = "gate down"
            Case &H40 : say = "output timer " & (f(3) - 48) & " " & (f(4) - 48)
            Case Else : say = "unknown command " & Hex(f(2))
        End Select
        Reply(New Byte() {2, &H22 + data.Length, f(2), &H30}.Concat(data).Concat({&HFF, 3}).ToArray())
        Console.WriteLine("board: " & say & " | barrier " & If(Up, "up", "down") & If(Locked, ", locked", ""))
    End Sub

    ' Frame: 10 02, address 00 00, length, command and data, 10 03. Reply: the same with the command alone.
    Sub LEDSign(f() As Byte)
        Dim say As String
        Select Case f(5)
            Case &H6A : say = "status"
            Case &H41 : PowerOn = f(6) = 1 : say = "power " & If(PowerOn, "on", "off")
            Case &H4A : say = "setting: brightness " & f(6) & ", effect " & f(7) & ", volume " & f(8) & ", auto brightness " & f(9)
            Case &H94
                ' Keep has four lines, Show two: 12 colour bytes a line from byte 22, then 12 text bytes (CP949) a line.
                Dim n As Integer = (f(4) - &H11) \ 24
                Shown.Clear()
                For i As Integer = 0 To n - 1
                    Dim c As Byte = f(22 + 12 * i)
                    Shown.Add("line " & (i + 1) & " " & If(c < 4, Colours(c), CStr(c)) & "(" & c & "): " &
                              Text.Encoding.GetEncoding(949).GetString(f, 22 + 12 * (n + i), 12).TrimEnd())
                Next
                say = If(n = 4, "Keep", "Show") & " type " & f(12)
            Case Else : say = "unknown command " & Hex(f(5))
        End Select
        Reply({&H10, 2, 0, 0, 1, f(5), &H10, 3})
        Console.WriteLine("sign: " & say & " | " & If(PowerOn, "on", "off"))
        If f(5) = &H94 OrElse f(5) = &H41 Then Shown.ForEach(Sub(l) Console.WriteLine("  " & l))
    End Sub

End Module
