Imports System.Drawing
Imports Microsoft.Win32

''' <summary>
''' The smaller jobs of the main window and the settings screen, each run through the buttons a user
''' presses: screen placement, about box, autostart, plate search area, aging, link buttons, log folder.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SmallJobsTests

    Private ReadOnly Main As frmApp_Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
    Private ReadOnly IniKept As New Dictionary(Of String, Byte())
    Private ReadOnly Undo As New List(Of Action)
    ''' <summary>
    ''' Child processes started by Start; TearDown kills any still running.
    ''' </summary>
    Private ReadOnly Devices As New List(Of Process)
    ''' <summary>
    ''' The stubs folder is five levels above the test binaries; its xdg-open folder is put on PATH
    ''' by the log test.
    ''' </summary>
    Private ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs"))

    <SetUp>
    Public Sub KeepState()
        USB_LOCK_Use = False
        RunClosingMessages(Sub() Main.Show())
        ' The tests start only after the main window's GCTimer exists and is enabled.
        WaitFor(Function() Main.GCTimer IsNot Nothing AndAlso Main.GCTimer.Enabled)
        IniKept.Clear() : Undo.Clear() : Messages.Clear()
        For Each f In Directory.GetFiles(gsAppPath).Where(Function(x) Path.GetFileName(x).StartsWith("Ini\"))
            IniKept(f) = File.ReadAllBytes(f)
        Next
        ' The window position, plate area and range are kept so that Undo can put them back after
        ' a drag or screen-button test.
        Dim at As Point = Main.Location, area As RECT = grPlateArea, range As Integer = gnPlateRange
        Undo.Add(Sub() Main.Location = at)
        Undo.Add(Sub()
                     grPlateArea = area : gnPlateRange = range
                 End Sub)
    End Sub

    <TearDown>
    Public Sub PutStateBack()
        For Each f As Form In {CType(Global.CYLEVO.My.MyProject.Forms.frmSystem_About, Form), Global.CYLEVO.My.MyProject.Forms.frmSystem_Settings}
            If f.Visible Then RunClosingMessages(Sub() f.Close())
        Next
        ' Lock(Nothing) brings back the state in which cmdSettings is hidden.
        If Main.cmdSettings.Visible Then Lock(Nothing)
        ' Ini files that a test created are deleted before the kept ones are written back.
        For Each f In Directory.GetFiles(gsAppPath).Where(Function(x) Path.GetFileName(x).StartsWith("Ini\") AndAlso Not IniKept.ContainsKey(x))
            File.Delete(f)
        Next
        For Each kv In IniKept : File.WriteAllBytes(kv.Key, kv.Value) : Next
        ' Undo runs in reverse, so later registrations are undone first and a field changed twice
        ' ends at its oldest value. It runs after the files are back, so reload steps such as
        ' gf_Database_Load read the original settings.
        For i As Integer = Undo.Count - 1 To 0 Step -1 : Undo(i)() : Next
        ' After the ports are closed: a LAN port whose peer went away spins its receive thread.
        For Each p In Devices
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        Devices.Clear()
    End Sub

    ''' <summary> Clicks the button and returns the message boxes it showed. </summary>
    Private Shared Function Click(b As Button) As List(Of String)
        Dim said As New List(Of String)
        ' While PerformClick is blocked under a modal message box, this timer ticks every 100 ms.
        ' It finds forms whose type name is MessageBoxForm, reads their private msgbox_text,
        ' appends the caption (f.Text), and closes them.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                   said.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f) & f.Text)
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        b.PerformClick()
        ' The timer is disposed once the click returns, so message boxes shown later are not
        ' collected; each entry reads like "…하였습니다.정보".
        t.Dispose()
        Return said
    End Function

    Private Function Start(args As String, Optional env As String = Nothing) As Process
        ' LanDevices.exe runs under mono with stdout captured; env, when given, goes into the
        ' child's CYLEVO_CAMERA_LINE1.
        Dim info As New ProcessStartInfo("mono", "LanDevices.exe " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        If env IsNot Nothing Then info.EnvironmentVariables("CYLEVO_CAMERA_LINE1") = env
        Dim p As Process = Process.Start(info)
        Devices.Add(p)
        ' The first output line must say "listening" before the test connects. ReadLine blocks
        ' until the device writes a line.
        Assert.That(p.StandardOutput.ReadLine(), Does.Contain("listening"))
        Return p
    End Function

    ''' <summary> Points LAN port i at 127.0.0.1:port for this test. </summary>
    Private Sub LanTo(i As Integer, port As Integer)
        ' The undo closes the port and restores the in-memory IP and number; the file itself is
        ' restored from IniKept.
        Dim ip As String = LanPort(i).PortIP, no As String = LanPort(i).PortNo
        Undo.Add(Sub()
                     LanPort(i).PortClose() : LanPort(i).PortIP = ip : LanPort(i).PortNo = no
                 End Sub)
        LanPort(i).PortClose() : LanPort(i).PortIP = "127.0.0.1" : LanPort(i).PortNo = CStr(port)
        ' The saved values are what the settings screen shows when it reloads.
        gf_LanPort_Save(i)
    End Sub

    ''' <summary>
    ''' The loop command goes to the LAN I/O controller stand-in (COM port 1 NONE), which pulses the
    ''' camera's Line1; the camera sees a plate. Returns the list of camera reports ("SAVE").
    ''' </summary>
    Private Function CameraOnLoop() As List(Of String)
        ' Photo writes a picture carrying the plate "12가3456" to a temp jpg, and the path is
        ' handed on through CYLEVO_CAMERA_SCENE.
        Dim scene As String = Photo("12가3456", path:=Path.Combine(Path.GetTempPath(), "cylevo-small-scene.jpg"))
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", scene)
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", "47201")
        Dim com As String = ComPort(1).PortName, serial As String = CameraPort.SerialCode, gate As String = gsGateCode, checking As Boolean = Main.CheckTimer.Enabled
        ' "47201" goes to the started device as its Line1 value and is also set in this process.
        Start("lio 5203", "47201")
        LanTo(3, 5203)
        Assert.That(LanPort(3).PortDirectOpen(), [Is].True)
        ComPort(1).PortName = "NONE" : CameraPort.SerialCode = "21000001" : gsGateCode = "01"
        gf_ComPort_Save(1) : gf_Gate_Save() ' the settings screen reloads them
        ' The timers stop before the camera is closed and reopened; only CheckTimer gets its old
        ' state back in the undo.
        Main.CameraTimer.Stop() : Main.AutoGainTimer.Stop() : Main.CheckTimer.Stop() : Main.AliveTimer.Stop()
        CameraPort.CameraTriggerStop() : CameraPort.CameraClose()
        ' And, not AndAlso, so all three calls run even if one fails, and the assertion sees the
        ' combined result.
        Assert.That(CameraPort.CameraOpen() And CameraPort.CameraCapture() And CameraPort.CameraTriggerStart(), [Is].True)
        Dim reports As New List(Of String)
        ' Only non-empty texts are recorded, so clearing the box does not add a report.
        Dim report As EventHandler = Sub() If Main.txtCamera.Text <> "" Then reports.Add(Main.txtCamera.Text)
        AddHandler Main.txtCamera.TextChanged, report
        ' Assigning the WithEvents field to itself detaches the program's Handles handlers and
        ' attaches them again, which puts them after the one added above.
        Main.txtCamera = Main.txtCamera ' the program's handler after ours, so ours sees the text first
        Undo.Add(Sub()
                     RemoveHandler Main.txtCamera.TextChanged, report
                     CameraPort.CameraTriggerStop() : CameraPort.CameraClose()
                     ComPort(1).PortName = com : CameraPort.SerialCode = serial : gsGateCode = gate
                     Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", Nothing)
                     Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", Nothing)
                     Main.CheckTimer.Enabled = checking
                     File.Delete(scene)
                 End Sub)
        ' The search area and range are zeroed and saved, so each test starts with no area in
        ' memory or in ENGINE.ini.
        grPlateArea = New RECT() : gnPlateRange = 0 : gf_Engine_Save()
        Return reports
    End Function

    Private Sub Drag(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        ' The protected OnMouseDown and OnMouseUp of picCamera are called by reflection with the
        ' left button; no move events come between them.
        Dim raise = Sub(name As String, x As Integer, y As Integer) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.picCamera, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        raise("OnMouseDown", x1, y1)
        raise("OnMouseUp", x2, y2)
    End Sub

    <Test>
    Public Sub ScreenButtonsPutTheMainWindowInItsQuadrant()
        ' Each button, with the top-left corner it should put the window at.
        For Each t In {Tuple.Create(Main.cmdScreen1, 0, 0), Tuple.Create(Main.cmdScreen2, 960, 0), Tuple.Create(Main.cmdScreen3, 0, 530), Tuple.Create(Main.cmdScreen4, 960, 530)}
            t.Item1.PerformClick()
            ' The condition is never true, so this just pumps messages for 300 ms before the
            ' location is read.
            WaitFor(Function() False, 300)
            Assert.That(Main.Location, [Is].EqualTo(New Point(t.Item2, t.Item3)), t.Item1.Name)
        Next
    End Sub

    <Test>
    Public Sub AboutShowsProductDescriptionTypeAndVersion()
        Dim f = OpenSettings(0)
        f.cmdAbout.PerformClick()
        Dim about As frmSystem_About = Global.CYLEVO.My.MyProject.Forms.frmSystem_About
        ' The wait lasts until the version box no longer shows its "내용" text.
        Assert.That(WaitFor(Function() about.txtAppVers.Text <> "내용"), [Is].True)
        Assert.That({about.txtAppName.Text, about.txtAppDesc.Text, about.txtAppType.Text, about.txtAppVers.Text},
                    [Is].EqualTo({"CYLEVO", "차량번호인식 출입관리", "BUSINESS", "Ver 1.0.0.0"}))
        about.cmdClose.PerformClick()
    End Sub

    <Test>
    Public Sub AutostartIsWrittenAndRemovedForThisTerminal()
        Dim run As String = "SOFTWARE\Microsoft\windows\CurrentVersion\Run", name As String = "IDEA_LPR_" & gsTerminalCode
        ' The ?. gives Nothing when the Run key does not exist, and the undo then deletes the
        ' value.
        Dim before As Object = Registry.LocalMachine.OpenSubKey(run)?.GetValue(name)
        Undo.Add(Sub()
                     ' DeleteValue with False does not throw when the value is already gone.
                     If before IsNot Nothing Then Registry.LocalMachine.CreateSubKey(run).SetValue(name, before) Else Registry.LocalMachine.CreateSubKey(run).DeleteValue(name, False)
                 End Sub)
        Dim f = OpenSettings(0)
        Assert.That(Click(f.cmdInstalling), [Is].EqualTo({"부팅시 자동실행 설정에 성공하였습니다.정보"}))
        Assert.That(Registry.LocalMachine.OpenSubKey(run).GetValue(name), [Is].EqualTo(Application.ExecutablePath))
        Assert.That(Click(f.cmdReInstalling), [Is].EqualTo({"부팅시 자동실행 해지에 성공하였습니다.정보"}))
        Assert.That(Registry.LocalMachine.OpenSubKey(run).GetValue(name), [Is].Null)
        ' A second removal, with the value already gone, is reported with the 에러 caption.
        Assert.That(Click(f.cmdReInstalling), [Is].EqualTo({"부팅시 자동실행 해지에 실패하였습니다.에러"}))
    End Sub

    <Test>
    Public Sub DragOnThePhotoSetsSavesAndDrawsTheSearchArea()
        Dim reports = CameraOnLoop()
        ' Lock with the saved password leaves the window unlocked; the next test shows that a
        ' locked window ignores drags.
        Lock(gsAppPass)
        Main.cmdLoop.PerformClick()
        ' A camera report has arrived and txtCamera is empty again, so the picture is in place
        ' before the drag.
        Assert.That(WaitFor(Function() reports.Count > 0 AndAlso Main.txtCamera.Text = ""), [Is].True)
        Drag(100, 100, 300, 200)
        ' Both axes are scaled by 2.25: 100 becomes 225, 300 becomes 675 and 200 becomes 450.
        Assert.That({grPlateArea.Left, grPlateArea.Top, grPlateArea.Right, grPlateArea.Bottom, gnPlateRange}, [Is].EqualTo({225, 225, 675, 450, 1}))
        ' The first seven lines of ENGINE.ini are the range, the plate mode, the plate date and
        ' the four edges.
        Assert.That(File.ReadAllLines(gsAppPath & "Ini\ENGINE.ini").Take(7), [Is].EqualTo({"1", CStr(gnPlateMode), CStr(gnPlateDate), "225", "225", "675", "450"}))
        ' The point (225, 300) lies on the left edge between top 225 and bottom 450, and must be
        ' drawn in a bright yellow.
        Dim seen As Color = CType(Main.picCamera.Image, Bitmap).GetPixel(225, 300)
        Assert.That({seen.R > 200, seen.G > 200, seen.B < 80}, [Is].EqualTo({True, True, True}))
    End Sub

    <Test>
    Public Sub DragTooSmallBackwardsOrOnALockedWindowChangesNothing()
        Dim reports = CameraOnLoop()
        Lock(gsAppPass)
        Main.cmdLoop.PerformClick()
        Assert.That(WaitFor(Function() reports.Count > 0 AndAlso Main.txtCamera.Text = ""), [Is].True)
        Dim ini As String = File.ReadAllText(gsAppPath & "Ini\ENGINE.ini"), shown As Image = Main.picCamera.Image
        ' Drags that are 49 pixels wide, 49 pixels tall, right to left, and bottom to top.
        For Each d In {({100, 100, 149, 300}), ({100, 100, 300, 149}), ({300, 100, 100, 300}), ({100, 300, 300, 100})}
            Drag(d(0), d(1), d(2), d(3))
        Next
        Lock(Nothing)
        ' A 200-by-200 drag, made after Lock(Nothing).
        Drag(100, 100, 300, 300)
        Assert.That({grPlateArea.Right, gnPlateRange}, [Is].EqualTo({0, 0}))
        Assert.That(File.ReadAllText(gsAppPath & "Ini\ENGINE.ini"), [Is].EqualTo(ini))
        ' The same Image object means nothing was redrawn.
        Assert.That(Main.picCamera.Image, [Is].SameAs(shown))
    End Sub

    <Test>
    Public Sub AgingTakesAPictureAndRunsAPassEachTickAfterTheSettingsClose()
        Dim reports = CameraOnLoop()
        Dim f = OpenSettings(3)
        f.cboAgingTime.Text = "1"
        Assert.That(Click(f.cmdAgingStart), [Is].Empty)
        Undo.Add(Sub() Main.AgingTimer.Stop())
        ' The 1 typed into cboAgingTime becomes a 1000 ms interval.
        Assert.That({Main.AgingTimer.Interval, Main.AgingTimer.Enabled}, [Is].EqualTo({1000, True}))
        ' The wait of 1.5 s is longer than one tick.
        WaitFor(Function() False, 1500)
        Assert.That(reports, [Is].Empty) ' no pictures while the settings screen is open
        RunClosingMessages(Sub() f.cmdClose.PerformClick())
        ' The box is cleared so the wait below needs a plate read after the settings screen
        ' closed.
        Main.txtPlateNo.Text = ""
        Assert.That(WaitFor(Function() reports.Count >= 2 AndAlso Main.txtPlateNo.Text = "12가3456"), [Is].True)
        f = OpenSettings(3)
        Assert.That(Click(f.cmdAgingStop), [Is].Empty)
        Assert.That(Main.AgingTimer.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub DatabaseAndHostButtonsReportTheRealLink()
        gsDBType = "MY-SQL" : gsDBIPv4 = "127.0.0.1" : gsDBPort = "3306" : gsDBName = "cylevo" : gsDBUser = "cylevo" : gsDBPass = "cylevo"
        Assert.That(gf_Database_Save(), [Is].True)
        Undo.Add(Sub()
                     gf_Database_Init() : gf_Database_Load() : gf_Database_Open()
                 End Sub)
        ' The link is closed first, so the first click has to connect.
        gf_Database_Close()
        Dim f = OpenSettings(0)
        Dim said As New List(Of String)
        ' Open, status, close and status again give the four messages below in that order.
        For Each b In {f.cmdDBOpen, f.cmdDBStatus, f.cmdDBClose, f.cmdDBStatus}
            said.AddRange(Click(b))
        Next
        Assert.That(said, [Is].EqualTo({"데이터베이스 연결에 성공하였습니다.정보", "데이터베이스 연결접속 상태입니다.정보",
                                        "데이터베이스 끊기에 성공하였습니다.정보", "데이터베이스 연결안된 상태입니다.에러"}))

        ' One device for each host port; host 2's check fails while its port is closed and
        ' succeeds once it is open.
        Start("host 5201") : Start("host 5202")
        LanTo(1, 5201) : LanTo(2, 5202)
        f = OpenSettings(1)
        said.Clear()
        For Each b In {f.cmdLanOpen1, f.cmdLanStatus1, f.cmdLanClose1, f.cmdLanStatus1, f.cmdLanStatus2, f.cmdLanOpen2, f.cmdLanStatus2}
            said.AddRange(Click(b))
        Next
        Assert.That(said, [Is].EqualTo({"통신 연결에 성공하였습니다.정보", "통신 연결 상태입니다.정보", "통신 끊기에 성공하였습니다.정보", "통신 끊긴 상태입니다.에러",
                                        "호스트 2 연결체크에 실패하였습니다.에러", "통신 끊긴 상태입니다.에러",
                                        "통신 연결에 성공하였습니다.정보", "호스트 2 연결체크에 성공하였습니다.정보", "통신 연결 상태입니다.정보"}))
    End Sub

    <Test>
    Public Sub LogButtonHandsThisMonthsLogFolderToTheFileManager()
        ' A Guid in the name gives each run its own folder, which the undo deletes.
        Dim fold As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cylevo-log-" & Guid.NewGuid().ToString("N"))).FullName
        Dim opened As String = Path.Combine(fold, "opened.txt"), pathBefore As String = Environment.GetEnvironmentVariable("PATH"), logBefore As String = gsLogFold
        Undo.Add(Sub()
                     gsLogFold = logBefore
                     Environment.SetEnvironmentVariable("PATH", pathBefore)
                     Environment.SetEnvironmentVariable("CYLEVO_XDG_OPENED", Nothing)
                     Directory.Delete(fold, True)
                 End Sub)
        gsLogFold = fold & "/"
        ' A log line is written so that this month's log file exists before the button is pressed.
        gf_Log_Keep("SMALLJOBS", "로그 폴더를 엽니다.")
        Environment.SetEnvironmentVariable("CYLEVO_XDG_OPENED", opened)
        ' The stubs/xdg-open folder goes first on PATH. The folder it was handed is expected in
        ' the file named by CYLEVO_XDG_OPENED.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Stubs, "xdg-open") & ":" & pathBefore)
        Assert.That(Click(Main.cmdLogView), [Is].Empty)
        Assert.That(WaitFor(Function() File.Exists(opened)), [Is].True)
        Dim folder As String = File.ReadAllText(opened).Trim()
        ' The log is a flat file named yyyy\MM\yyyyMMdd.log, with backslashes inside the name, in
        ' the folder that was opened.
        Assert.That(Directory.GetFiles(folder).Select(Function(x) Path.GetFileName(x)), Has.Member(Format(Now, "yyyy") & "\" & Format(Now, "MM") & "\" & Format(Now, "yyyyMMdd") & ".log"))

        ' No desktop: no file manager to hand it to.
        Environment.SetEnvironmentVariable("PATH", "/nonexistent")
        ' With PATH pointing at a missing folder, no xdg-open is found, and the button shows one
        ' message with the 에러 caption.
        Assert.That(Click(Main.cmdLogView), Has.Count.EqualTo(1).And.All.EndsWith("에러"))
    End Sub

End Class
