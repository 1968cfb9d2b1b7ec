''' <summary>
''' The I/O board (COM1) and LED sign (COM2) stand-ins on ptys linked in the working directory; needs
''' LD_PRELOAD of stubs/ptyserial (set by .ci/run).
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SerialTests

    Private Devices As New List(Of Process)
    Private Output As New Text.StringBuilder
    ''' <summary>
    ''' Bound to an ephemeral loopback port, whose number is passed to both devices so that a loop
    ''' pulse from the board arrives here.
    ''' </summary>
    Private Line1 As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
    ''' <summary>
    ''' Saved(i) holds COMPORT_i.ini, or Nothing when that file did not exist, so teardown knows
    ''' whether to rewrite it or delete it.
    ''' </summary>
    Private Saved(2)() As Byte
    Private Main As frmApp_Main

    <OneTimeSetUp>
    Public Sub StartDevices()
        USB_LOCK_Use = False
        Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub() Main.Show())
        WaitFor(Function() Main.FormTimer IsNot Nothing)
        For Each mode As String In {"board", "sign"}
            Dim p As New Process()
            ' The devices run in the current directory, which is where the COM1 and COM2 links
            ' appear and where teardown deletes them.
            p.StartInfo = New ProcessStartInfo("mono", "SerialDevices.exe " & mode) With {.UseShellExecute = False,
                .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8, .WorkingDirectory = Directory.GetCurrentDirectory()}
            p.StartInfo.EnvironmentVariables("CYLEVO_CAMERA_LINE1") = CStr(CType(Line1.Client.LocalEndPoint, Net.IPEndPoint).Port)
            AddHandler p.OutputDataReceived, Sub(s, e)
                                                 ' All devices append to one shared buffer, under a
                                                 ' lock because the handlers run on other threads.
                                                 SyncLock Output : Output.AppendLine(e.Data) : End SyncLock
                                             End Sub
            p.Start() : p.BeginOutputReadLine() : Devices.Add(p)
        Next
        Assert.That(Seen("on COM1") AndAlso Seen("on COM2"), [Is].True)
        For i As Integer = 1 To 2
            Dim ini As String = gsAppPath & "Ini\COMPORT_" & i & ".ini"
            Saved(i) = If(File.Exists(ini), File.ReadAllBytes(ini), Nothing)
            ComPort(i).PortClose()
            ComPort(i).PortName = "COM" & i : ComPort(i).BaudRate = "9600" : ComPort(i).DataBits = "8"
            ComPort(i).StopBits = "1" : ComPort(i).Parity = "0"
            ' The settings are saved before the port is recreated, so it is rebuilt from the
            ' values just written.
            gf_ComPort_Save(i) : gf_ComPort_Create(i)
            Assert.That(ComPort(i).PortOpen(), [Is].True)
        Next
    End Sub

    <OneTimeTearDown>
    Public Sub StopDevices()
        For i As Integer = 1 To 2
            ComPort(i).PortClose()
            Dim ini As String = gsAppPath & "Ini\COMPORT_" & i & ".ini"
            ' A file that did not exist before setup is removed again instead of being left
            ' behind.
            If Saved(i) Is Nothing Then File.Delete(ini) Else File.WriteAllBytes(ini, Saved(i))
            gf_ComPort_Create(i)
        Next
        For Each p As Process In Devices
            p.Kill() : p.WaitForExit() : p.Dispose()
        Next
        File.Delete("COM1") : File.Delete("COM2")
        Line1.Close()
    End Sub

    ''' <summary> Waits until the stand-ins have printed text. </summary>
    Private Function Seen(text As String) As Boolean
        Return WaitFor(Function()
                           ' The buffer is never cleared, so a text printed at any earlier point
                           ' also matches.
                           SyncLock Output : Return Output.ToString().Contains(text) : End SyncLock
                       End Function)
    End Function

    <Test>
    Public Sub StatusReplyMarksBothPortsAlive()
        gf_EPLSCIO_TX_Status(1) : gf_EPLSLED_TX_Status(2)
        Assert.That(WaitFor(Function() ComPort(1).Alive AndAlso ComPort(2).Alive), [Is].True)
        ' Once both ports are alive, SetAlive must show the picIco4 image on each status picture.
        gf_ComPort_SetAlive(1, Main.picIOB) : gf_ComPort_SetAlive(2, Main.picLED)
        Assert.That(Main.picIOB.Image, [Is].SameAs(Main.picIco4.Image))
        Assert.That(Main.picLED.Image, [Is].SameAs(Main.picIco4.Image))
    End Sub

    <Test>
    Public Sub BoardGetsGateLoopAndStrobe()
        Assert.That(gf_EPLSCIO_TX_GateUp(1, 2) AndAlso Seen("board: gate up | barrier up"), [Is].True)
        Assert.That(gf_EPLSCIO_TX_GateDown(1, 2) AndAlso Seen("board: gate down | barrier down"), [Is].True)
        Assert.That(gf_EPLSCIO_TX_Strobe(1, 1, 0) AndAlso Seen("board: strobe 1 0"), [Is].True)
        ' Receive blocks for at most 10 s waiting for the board's loop pulse.
        Line1.Client.ReceiveTimeout = 10000
        Assert.That(gf_EPLSCIO_TX_Loop(1, 1, 0) AndAlso Seen("board: loop 1 0"), [Is].True)
        ' The loop command makes the board send one one-byte datagram to Line1.
        Assert.That(Line1.Receive(Nothing).Length, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub SignDecodesKoreanShowAndKeep()
        Assert.That(gf_EPLSLED_TX_PowerOn(2) AndAlso Seen("sign: power on | on"), [Is].True)
        Assert.That(gf_EPLSLED_TX_Show(2, 1, "3", "안녕하세요", "2", "12가3456"), [Is].True)
        Assert.That(Seen("sign: Show type 1 | on" & vbLf & "  line 1 yellow(3): 안녕하세요" & vbLf & "  line 2 green(2): 12가3456"), [Is].True)
        ' A tab keeps its code in the frame.
        Assert.That(gf_EPLSLED_TX_Show(2, 1, "3", "A" & vbTab & "B", "2", ""), [Is].True)
        Assert.That(gf_EPLSLED_TX_Keep(2, 0, "1", "어서오세요", "2", "CYLEVO", "3", "", "1", "만차"), [Is].True)
        Assert.That(Seen("sign: Keep type 0 | on" & vbLf & "  line 1 red(1): 어서오세요" & vbLf & "  line 2 green(2): CYLEVO" & vbLf &
                         "  line 3 none(0): " & vbLf & "  line 4 red(1): 만차"), [Is].True)
    End Sub

    <Test>
    Public Sub PortOpensWithItsStopBitsAndParity()
        ' Reads the SerialPort held in clsComPort's private ComPort field, to see the settings the
        ' port was really opened with.
        Dim port = Function() CType(GetType(clsComPort).GetField("ComPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ComPort(2)), IO.Ports.SerialPort)
        Try
            ComPort(2).StopBits = "2" : ComPort(2).Parity = "2"
            ' Opening again applies the new values: stop bits "2" become Two, and parity "2"
            ' becomes Even.
            Assert.That(ComPort(2).PortOpen(), [Is].True)
            Assert.That({port().StopBits, port().Parity}, [Is].EqualTo({IO.Ports.StopBits.Two, IO.Ports.Parity.Even}))
        Finally
            ComPort(2).StopBits = "1" : ComPort(2).Parity = "0"
            ' Reopens the port with its usual values, so later tests use the normal port.
            ComPort(2).PortOpen()
        End Try
    End Sub

    <Test>
    Public Sub ReceiveParsersOtherBranches()
        ' Error result, unknown status code (still alive), unknown command codes.
        Assert.That(gf_EPLSCIO_RX_GateUp(1, "02 22 32 31 FF 03 "), [Is].False)
        ' Alive is cleared first, so the assertion below shows that the unknown status code itself
        ' sets it.
        ComPort(1).Alive = False
        Assert.That(gf_EPLSCIO_RX_Status(1, "02 22 22 39 FF 03 "), [Is].False)
        Assert.That(ComPort(1).Alive, [Is].True)
        Assert.That(gf_EPLSCIO_RX(1, "02 22 50 30 FF 03 "), [Is].True)
        Assert.That(gf_EPLSLED_RX(2, "10 02 00 00 01 77 10 03 "), [Is].True)
        ' A frame not complete yet stays in the box until its end arrives.
        ComPort(1).Alive = False : ComPort(2).Alive = False
        ' Setting each text box runs the app's receive handling; these frames are still
        ' incomplete, so neither is taken yet.
        Main.txtComport1.Text = "02 22 22 30 " : Main.txtComport2.Text = "10 02 00 00 01 6A "
        Assert.That(ComPort(1).Alive OrElse ComPort(2).Alive, [Is].False)
        ' Once their ends arrive, both frames are parsed, the boxes are emptied and both ports
        ' become alive.
        Main.txtComport1.Text &= "FF 03 " : Main.txtComport2.Text &= "10 03 "
        Assert.That(Main.txtComport1.Text & Main.txtComport2.Text, [Is].Empty)
        Assert.That(ComPort(1).Alive AndAlso ComPort(2).Alive, [Is].True)
        ' A board port named NONE hands the output timer to the LAN I/O controller.
        ComPort(1).PortName = "NONE"
        Try
            Assert.DoesNotThrow(Sub() gf_EPLSCIO_TX_OutputTimer(1, 1, 1))
        Finally
            ' The port name is restored even if the call throws.
            ComPort(1).PortName = "COM1"
        End Try
    End Sub

End Class
