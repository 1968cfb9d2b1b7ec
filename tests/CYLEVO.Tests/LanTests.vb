Imports System.Diagnostics

''' <summary> LAN ports 1, 2 (parking hosts) and 3 (LAN I/O controller) against the stand-ins in stubs/LanDevices. </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class LanTests
    ''' <summary>
    ''' Index 0 is left empty so that Ports(i), Devices(i), Output(i) and Saved(i) line up with
    ''' LanPort(i); every loop runs from 1 to 3.
    ''' </summary>
    Private ReadOnly Ports As String() = {"", "15101", "15102", "15103"}
    Private ReadOnly Devices(3) As Process
    ''' <summary>
    ''' Each list collects the lines one device prints. It is filled on the process's output thread,
    ''' so every reader and writer locks the list itself.
    ''' </summary>
    Private ReadOnly Output(3) As List(Of String)
    ''' <summary>
    ''' Saved(0) holds the two COM port names. Saved(1) to Saved(3) hold each LAN port's original IP
    ''' and port number, so teardown can put them back.
    ''' </summary>
    Private ReadOnly Saved(3)() As String
    Private main As frmApp_Main

    <OneTimeSetUp>
    Public Sub StartDevices()
        USB_LOCK_Use = False
        main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub() main.Show())
        ' Waits up to 3000 ms until start-up has enabled CheckTimer, so that the Stop below comes
        ' after start-up and is not undone by it.
        WaitFor(Function() main.CheckTimer IsNot Nothing AndAlso main.CheckTimer.Enabled, 3000)
        ' The status poll would reopen LAN port 3 while its Alive flag is down.
        main.CheckTimer.Stop() : main.AliveTimer.Stop()
        ' Both COM ports are named NONE for the whole fixture, which is what routes barrier and
        ' sign commands to the LAN controller in the last test.
        Saved(0) = {ComPort(1).PortName, ComPort(2).PortName}
        ComPort(1).PortName = "NONE" : ComPort(2).PortName = "NONE"
        For i As Integer = 1 To 3
            Dim lines As New List(Of String)
            Output(i) = lines
            ' Device 3 runs in lio mode and devices 1 and 2 run in host mode, each listening on
            ' its entry in Ports.
            Dim info As New ProcessStartInfo("mono", "LanDevices.exe " & If(i = 3, "lio ", "host ") & Ports(i)) With {
                .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False,
                .RedirectStandardInput = True, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
            info.EnvironmentVariables("CYLEVO_CAMERA_LINE1") = "15104"
            Devices(i) = Process.Start(info)
            ' Null Data only marks the end of the stream, so it is not stored.
            AddHandler Devices(i).OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock lines : lines.Add(e.Data) : End SyncLock
            Devices(i).BeginOutputReadLine()
            ' The app connects only after the device reports it is listening, so the open below
            ' cannot come before the listener exists.
            Assert.That(Seen(i, "listening"), [Is].True)
            Saved(i) = {LanPort(i).PortIP, LanPort(i).PortNo}
            LanPort(i).PortClose()
            LanPort(i).PortIP = "127.0.0.1" : LanPort(i).PortNo = Ports(i)
            ' The loopback setting is saved before the port is recreated, because the create call
            ' reads the settings back.
            gf_LanPort_Save(i)
            gf_LanPort_Create(i)
            Assert.That(LanPort(i).PortDirectOpen(), [Is].True)
            Assert.That(Seen(i, "connected"), [Is].True)
        Next
    End Sub

    <OneTimeTearDown>
    Public Sub StopDevices()
        ComPort(1).PortName = Saved(0)(0) : ComPort(2).PortName = Saved(0)(1)
        main.CheckTimer.Start()
        For i As Integer = 1 To 3
            ' Saved(i) is still Nothing if setup failed before reaching device i; that port's
            ' settings were never changed, so it is skipped.
            If Saved(i) IsNot Nothing Then
                LanPort(i).PortClose()
                LanPort(i).PortIP = Saved(i)(0) : LanPort(i).PortNo = Saved(i)(1)
                gf_LanPort_Save(i)
            End If
            ' The process is killed only while it is still running, and teardown waits for it to
            ' exit.
            If Devices(i) IsNot Nothing AndAlso Not Devices(i).HasExited Then Devices(i).Kill() : Devices(i).WaitForExit()
        Next
    End Sub

    ''' <summary> Waits for a line containing text that came after the last Type at device i. </summary>
    Private Function Seen(i As Integer, text As String) As Boolean
        ' Type clears the lists, so this matches only lines printed since the last Type. It
        ' returns whatever WaitFor returns, with that helper's default timeout.
        Return WaitFor(Function()
                           SyncLock Output(i)
                               Return Output(i).Any(Function(l) l.Contains(text))
                           End SyncLock
                       End Function)
    End Function

    Private Sub Type(i As Integer, line As String)
        ' Skip(1) passes over Output(0), which is never assigned. Clearing every device means a
        ' later Seen on any device matches only the effects of this line.
        For Each o As List(Of String) In Output.Skip(1)
            SyncLock o : o.Clear() : End SyncLock
        Next
        ' An empty line only clears the output, so a test can use it to start from a clean slate.
        If line = "" Then Return
        ' The text is written as UTF-8 bytes to the base stream, so the Korean text is not
        ' re-encoded by the writer's own encoding; the LF ends the device's input line.
        Dim b As Byte() = Text.Encoding.UTF8.GetBytes(line & vbLf)
        Devices(i).StandardInput.BaseStream.Write(b, 0, b.Length)
        Devices(i).StandardInput.BaseStream.Flush()
    End Sub

    <Test>
    Public Sub HostCommandsGetRepliesAndAct()
        ' The gatemode case changes and saves the gate mode, so the original is kept here and
        ' written back in Finally.
        Dim mode As String() = {gsGateModeCode, gsGateModeName}
        ' Each case gives the command typed at host 2, the reply host 2 must print, and the text
        ' the LAN controller (device 3) must print, or Nothing when the command does not reach it.
        Dim cases As String()() = {
            New String() {"status", "reply 22 status ACK", Nothing},
            New String() {"version", "reply 21 version ACK " & gsAppVers, Nothing},
            New String() {"settime 20260102030405", "reply 19 settime NACK", Nothing},
            New String() {"gatemode 2", "reply 30 gatemode ACK", Nothing},
            New String() {"loop 1 0", "reply 31 loop ACK", "loop 1 0"},
            New String() {"gateup", "reply 32 gateup ACK", "barrier up 2"},
            New String() {"gatedown", "reply 33 gatedown ACK", "barrier down 2"},
            New String() {"ledshow 1 12가3456 2 어서오세요 1", "reply 40 ledshow ACK", "LED show: [12가3456] [어서오세요]"},
            New String() {"ledon", "reply 41 ledon ACK", "LED power on"},
            New String() {"ledoff", "reply 42 ledoff ACK", "LED power off"},
            New String() {"ledidle", "reply 43 ledidle", Nothing},
            New String() {"reset", "reply 20 reset ACK", Nothing}}
        Try
            For Each c As String() In cases
                Type(2, c(0))
                Assert.That(Seen(2, c(1)), [Is].True, c(0))
                If c(2) IsNot Nothing Then Assert.That(Seen(3, c(2)), [Is].True, c(0))
                If c(0) = "status" Then Assert.That(LanPort(2).Alive, [Is].True)
                ' Gate mode 2 is saved as the code 02 followed on the next line by its name.
                If c(0) = "gatemode 2" Then Assert.That(File.ReadAllText(gsAppPath & "Ini\GATE.ini"), Does.Contain("02" & Environment.NewLine & "자동열림"))
            Next
            ' The reset closes and reopens every LAN port.
            For i As Integer = 1 To 3
                ' The last Type cleared every device's output, so each connected line seen here
                ' comes from the reconnect after the reset.
                Assert.That(Seen(i, "connected"), [Is].True, "reconnect " & i)
            Next
            Assert.That(WaitFor(Function() LanPort(1).PortStatus AndAlso LanPort(2).PortStatus AndAlso LanPort(3).PortStatus), [Is].True)
            ' The timers are stopped again once the reset has reopened the ports, so the status
            ' poll cannot interfere with the following tests, as in setup.
            main.CheckTimer.Stop() : main.AliveTimer.Stop()
        Finally
            gsGateModeCode = mode(0) : gsGateModeName = mode(1)
            gf_Gate_Save()
        End Try
    End Sub

    <Test>
    Public Sub PassDataReachesBothHosts()
        ' Nothing is typed; this only clears old output before the two sends.
        Type(1, "")
        Assert.That(gf_EPLSLPR_TX_Data(1, "12가3456", "1", "2026-01-02 03:04:05", "a.jpg"), [Is].True)
        Assert.That(gf_EPLSLPR_TX_Data(2, "12가3456", "1", "2026-01-02 03:04:05", "a.jpg"), [Is].True)
        For i As Integer = 1 To 2
            ' Both hosts must print the same line, with the plate split at its Hangul syllable:
            ' 12가3456 becomes 12&가&3456.
            Assert.That(Seen(i, "data Y&&12&가&3456&1&2026-01-02 03:04:05&a.jpg"), [Is].True)
        Next
    End Sub

    <Test>
    Public Sub BarrierAndSignGoToTheControllerWhenComPortsAreNone()
        ' With both COM ports named NONE, each of these board and sign commands must go out
        ' through LanPort(3).
        Dim cases As Func(Of Boolean)() = {
            Function() gf_EPLSCIO_TX_GateUp(1, 2), Function() gf_EPLSCIO_TX_OutputTimer(1, 3, 3),
            Function() gf_EPLSLED_TX_Show(2, 1, "1", "12가3456", "2", "어서오세요"),
            Function() gf_EPLSLED_TX_Keep(2, 1, "1", "A", "2", "B", "3", "C", "4", "D"), Function() gf_EPLSLED_TX_Setting(2)}
        ' Each entry gives the line the controller prints and the one code that differs in its
        ' reply frame, as checked in RXData below.
        Dim expected As String()() = {
            New String() {"barrier up 2", "32"}, New String() {"output time 3 3", "34"},
            New String() {"LED show: [12가3456] [어서오세요]", "44"}, New String() {"LED keep: [A] [B] [C] [D]", "43"},
            New String() {"LED settings", "42"}}
        For n As Integer = 0 To cases.Length - 1
            ' Clears all device output, so Seen(3, ...) can only match the current command.
            Type(1, "")
            Assert.That(cases(n)(), [Is].True, expected(n)(0))
            Assert.That(Seen(3, expected(n)(0)), [Is].True)
            ' RXData must end up holding the controller's full reply frame. Only the code taken
            ' from expected changes from one command to the next.
            Assert.That(WaitFor(Function() LanPort(3).RXData = "02 22 " & expected(n)(1) & " 30 FF 03 "), [Is].True, expected(n)(0))
        Next
        Assert.That(gf_EPLSCIO_TX_Status(1), [Is].True)
        ' The status reply is expected to mark LanPort(3) alive.
        Assert.That(WaitFor(Function() LanPort(3).Alive), [Is].True)
    End Sub

End Class
