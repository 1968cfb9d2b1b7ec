Imports System.Drawing

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class CameraTests

    ''' <summary>
    ''' The serial the tests open the camera by, and also the one expected in the Find entry and the
    ''' info list.
    ''' </summary>
    Private Const Serial As String = "21000001"
    ''' <summary>
    ''' Read before each test and written back after it, since the tests change gain, exposure,
    ''' weather and the luma limits.
    ''' </summary>
    Private Shared ReadOnly Kept As String() = {"SerialCode", "CameraCode", "GainMode", "GainRaw", "ExposureTimeAbs", "ExposureTimeRaw", "Weather", "LumaMin", "LumaMax", "Luma"}
    Private ReadOnly main As frmApp_Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
    Private ReadOnly scene As String = Path.Combine(Path.GetTempPath(), "cylevo-camera-scene.jpg")
    ''' <summary>
    ''' Every non-empty txtCamera text of one test, in order; tests compare it with the Grab values
    ''' they set before each pulse.
    ''' </summary>
    Private ReadOnly reports As New List(Of String)
    Private keep As Object()
    Private keepGain As TYPE_GAIN_LIST

    <SetUp>
    Public Sub ShowMainAndDrawScene()
        USB_LOCK_Use = False
        ' Form_Start, run on the first activation, opens the camera and sets the gain itself.
        RunClosingMessages(Sub()
                               main.Show()
                               WaitFor(Function() main.GCTimer IsNot Nothing AndAlso main.GCTimer.Enabled)
                           End Sub)
        ' The start-up and periodic luma grabs would change Grab under the test.
        main.CameraTimer.Stop() : main.AutoGainTimer.Stop()
        ' CallByName reads each property by name, so keep(i) lines up with Kept(i) when TearDown
        ' writes them back.
        keep = Kept.Select(Function(n) CallByName(CameraPort, n, CallType.Get)).ToArray()
        ' Kept because the luma test writes new gain, exposure and time values into this month's
        ' row.
        keepGain = T_GAIN_LIST(Now.Month)
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", "47113")
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", scene)
        ' A 1280x960 image of grey 30 with a white 200x100 box from (540,430), so the box covers
        ' (640,480). Its mean brightness is about 30 × 0.984 + 255 × 0.016 ≈ 33.7, which fits the
        ' 30 to 40 the luma test expects.
        Using bmp As New Bitmap(1280, 960), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(30, 30, 30))
            g.FillRectangle(Brushes.White, 540, 430, 200, 100)
            bmp.Save(scene, Imaging.ImageFormat.Jpeg)
        End Using
        reports.Clear()
        AddHandler main.txtCamera.TextChanged, AddressOf Report
        ' Re-attaches the program's handler after Report, so Report sees each text before it is cleared.
        main.txtCamera = main.txtCamera
    End Sub

    <TearDown>
    Public Sub CloseCamera()
        CameraPort.CameraTriggerStop()
        CameraPort.CameraClose()
        ' Without this, each SetUp would add Report once more and every text would be counted
        ' again.
        RemoveHandler main.txtCamera.TextChanged, AddressOf Report
        For i As Integer = 0 To Kept.Length - 1
            CallByName(CameraPort, Kept(i), CallType.Let, keep(i))
        Next
        T_GAIN_LIST(Now.Month) = keepGain
        ' Setting Nothing removes the variables from the process environment again.
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", Nothing)
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", Nothing)
        File.Delete(scene)
    End Sub

    Private Sub Report(sender As Object, e As EventArgs)
        ' Empty texts are left out, so the program's clearing of txtCamera after each report adds
        ' no entry.
        If main.txtCamera.Text <> "" Then reports.Add(main.txtCamera.Text)
    End Sub

    ' As Form_Start: open, capture, trigger start, with the serial CAMERA.ini gives.
    Private Sub StartTrigger()
        CameraPort.SerialCode = Serial
        ' And, not AndAlso, so all three calls run even when one fails; the result is True only if
        ' each gave True.
        Assert.That(CameraPort.CameraOpen() And CameraPort.CameraCapture() And CameraPort.CameraTriggerStart(), [Is].True)
    End Sub

    ' A pulse on Line1, as the I/O board sends on the loop command; waits for the frame's report.
    Private Sub Pulse()
        ' Counting first means only a report that arrives after this pulse ends the wait.
        Dim before As Integer = reports.Count
        Using line1 As New Net.Sockets.UdpClient
            line1.Send({1}, 1, "127.0.0.1", 47113)
        End Using
        Assert.That(WaitFor(Function() reports.Count > before), [Is].True)
    End Sub

    <Test>
    Public Sub FindListsTheCameraSetCodeTakesItsSerialAndInfoAnswers()
        Dim found As New ListBox, info As New ListBox
        Assert.That(CameraPort.CameraFind(found), [Is].True)
        Assert.That(found.Items.Count, [Is].EqualTo(1))
        Assert.That(found.Items(0).ToString, Does.StartWith("GigE-1280 (" & Serial & ") 127.0.0.1"))
        ' Emptied so the next assert shows that CameraSetCode took the serial from the list.
        CameraPort.SerialCode = ""
        Assert.That(CameraPort.CameraSetCode(found), [Is].True)
        Assert.That(CameraPort.SerialCode, [Is].EqualTo(Serial))
        Assert.That(CameraPort.CameraOpen() And CameraPort.CameraCapture() And CameraPort.CameraInfo(info), [Is].True)
        Assert.That(info.Items.Cast(Of String), Has.Member("Device Serial Number            : " & Serial).And.Member("TriggerMode                     : Off"))
        ' Closes although no trigger or live thread was ever started.
        Assert.That(CameraPort.CameraClose(), [Is].True)
        Assert.That(CameraPort.CameraStatus(), [Is].False)
    End Sub

    <Test>
    Public Sub PulseOnLine1SavesOneJpegOfTheScene()
        CameraPort.GainMode = 3
        StartTrigger()
        ' Before any pulse a 500 ms wait must see no report, so frames come only from the trigger.
        Assert.That(WaitFor(Function() reports.Count > 0, 500), [Is].False)
        ' Grab is set before the pulse, so the frame the pulse brings is reported as SAVE.
        CameraPort.Grab = "SAVE" : Pulse()
        ' A plain 500 ms pause gives any further frame time to report; the next assert then
        ' demands exactly one.
        WaitFor(Function() False, 500)
        Assert.That(reports, [Is].EqualTo({"SAVE"}))
        ' FilePath names the file the SAVE frame was written to; the Bitmap copy is what allows
        ' reading pixels.
        Using photo As Image = Image.FromFile(CameraPort.FilePath), bmp As New Bitmap(photo)
            Assert.That(photo.RawFormat, [Is].EqualTo(Imaging.ImageFormat.Jpeg))
            Assert.That(photo.PixelFormat, [Is].EqualTo(Imaging.PixelFormat.Format24bppRgb))
            ' (640,480) lies in the white box and (100,100) on the grey 30 ground, so the photo
            ' shows the scene and not a blank frame.
            Assert.That(bmp.GetPixel(640, 480).R, [Is].GreaterThan(200))
            Assert.That(bmp.GetPixel(100, 100).R, [Is].LessThan(50))
        End Using
        ' Capture mode runs freely, so the waiting trigger thread gets a frame and the stop returns.
        Assert.That(CameraPort.CameraTriggerStop(), [Is].True)
    End Sub

    <Test>
    Public Sub LumaGrabRunsTheGainRulesAndDropsTheNextFrame()
        ' With limits 60 to 130 the scene's luma of about 34 lies below the range, so each LUMA
        ' frame counts as dark.
        CameraPort.LumaMin = 60 : CameraPort.LumaMax = 130
        CameraPort.GainRaw = 300 : CameraPort.ExposureTimeAbs = 2000 : CameraPort.ExposureTimeRaw = 2000
        CameraPort.GainMode = 1
        StartTrigger()
        ' Mode 1: the dark scene raises the gain one step, and the next frame is dropped.
        CameraPort.Grab = "LUMA" : Pulse()
        Assert.That(CameraPort.Luma, [Is].InRange(30, 40))
        ' The one step here is 100: GainRaw goes from 300 to 400.
        Assert.That(CameraPort.GainRaw, [Is].EqualTo(400))
        Assert.That(CameraPort.Grab, [Is].EqualTo("STOP"))
        ' This pulse takes the dropped frame, which reports STOP, before mode 2 is tried.
        Pulse()
        ' Mode 2: dark moves the weather from 1 to 2, whose row of this month's table gives the gain.
        CameraPort.GainMode = 2 : CameraPort.Weather = 1
        ' Known values in the fields ending in 6, so the assert on 700 shows they were the ones
        ' applied.
        T_GAIN_LIST(Now.Month).GainRaw6 = 700 : T_GAIN_LIST(Now.Month).ExposureTimeAbs6 = 2000 : T_GAIN_LIST(Now.Month).ExposureTimeRaw6 = 2000
        T_GAIN_LIST(Now.Month).GainSTime1 = "00:00:00" : T_GAIN_LIST(Now.Month).GainETime1 = "00:00:00"
        CameraPort.Grab = "LUMA" : Pulse()
        Assert.That(CameraPort.GainRaw, [Is].EqualTo(700))
        Assert.That(main.labWeather.Text, [Is].EqualTo("날씨 : 흐림"))
        Assert.That(CameraPort.Grab, [Is].EqualTo("STOP"))
        Pulse()
        ' One report per pulse, each carrying the Grab value that was set when the pulse came.
        Assert.That(reports, [Is].EqualTo({"LUMA", "STOP", "LUMA", "STOP"}))
        Assert.That(CameraPort.Grab, [Is].EqualTo("SAVE"))
    End Sub

    <Test>
    Public Sub LiveViewEndsItsThreadOnStop()
        CameraPort.SerialCode = Serial
        Try
            Assert.That(CameraPort.CameraOpen() And CameraPort.CameraLiveStart(), [Is].True)
            WaitFor(Function() False, 500)
            Assert.That(CameraPort.CameraLiveStop(), [Is].True)
            ' Reads clsCamera's private grabThread field by reflection to reach the live thread,
            ' which must end within 3 seconds of the stop.
            Dim live = CType(GetType(clsCamera).GetField("grabThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(CameraPort), Threading.Thread)
            Assert.That(live.Join(3000), [Is].True)
        Finally
            ' Closes even when an assert above fails.
            CameraPort.CameraClose()
        End Try
    End Sub

    <Test>
    Public Sub InfoCopiesAnEmptyListWithoutError()
        Dim info As frmCamera_Info = Global.CYLEVO.My.MyProject.Forms.frmCamera_Info
        info.Show()
        Try
            ' With the list emptied the clipboard button runs on zero items; the test passes if
            ' the click raises nothing.
            info.lstLog.Items.Clear()
            Assert.DoesNotThrow(Sub() info.cmdClipboard.PerformClick())
        Finally
            ' Closed in Finally so the form does not stay open for the tests after it.
            info.Close()
        End Try
    End Sub

End Class
