''' <summary>
''' Tests plate reading on the file Photo returns for a given plate text. Keep and Restore save and
''' put back grPlateArea and gsGateCode around each test, since the tests set them freely. Read
''' clears the engine, points gsPlateFilePath at the photo and runs gf_Engine_FileOCR. The tests
''' then check the globals it fills: plate text, digits, kind, type and box. One test drives the
''' main window's engine button through its file dialog, and one checks that the engine is created
''' only when ENGINE.ini exists.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class EngineTests

    Private savedArea As RECT
    Private savedGate As String

    <SetUp>
    Public Sub Keep()
        savedArea = grPlateArea
        savedGate = gsGateCode
    End Sub

    <TearDown>
    Public Sub Restore()
        grPlateArea = savedArea
        gsGateCode = savedGate
    End Sub

    Private Function Read(text As String) As Boolean
        ' Clearing first means the globals read after the call belong to this read alone.
        gf_Engine_Clear()
        gsPlateFilePath = Photo(text)
        Return gf_Engine_FileOCR()
    End Function

    <Test>
    Public Sub EngineButtonShowsThePlateOfAPhoto()
        USB_LOCK_Use = False
        Dim main As frmApp_Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub() main.Show())
        Assert.That(WaitFor(Function() main.FormTimer IsNot Nothing), [Is].True)
        Lock(gsAppPass)
        grPlateArea = New RECT()
        gsGateCode = "01"

        ' A readable plate, then an empty text whose photo must read as 0000.
        For Each plate As String In {"12가3456", ""}
            Dim path As String = Photo(plate)
            ' Fills in and confirms the file dialog the button opens.
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms
                                           ' Reflection looks for a private owner field on each
                                           ' open form; ?. gives Nothing where there is none, and
                                           ' only an OpenFileDialog there marks the dialog's form.
                                           Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
                                           If TypeOf dialog Is OpenFileDialog Then
                                               ' Stopped first so a later tick cannot fill the
                                               ' dialog again while the click is handled.
                                               timer.Stop()
                                               ' Reads FileDialog's private fileNameComboBox and
                                               ' openSaveButton, so the test types the path and
                                               ' presses Open as a user would.
                                               Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                                               field("fileNameComboBox").Text = path
                                               field("openSaveButton").PerformClick()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' The dialog opens in the current folder; Mono's thumbnail thread for the photos there
            ' can deadlock its close, so it opens in an empty one.
            Dim folder As String = Environment.CurrentDirectory
            Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
            main.cmdEngine.PerformClick()
            ' The folder is put back right after the click, before any assert can fail and skip
            ' it.
            Environment.CurrentDirectory = folder
            timer.Dispose()
            Assert.That(gsPlateFilePath, [Is].EqualTo(path))
            If plate = "" Then
                ' The same 0000 that gsPlateID holds after a failed read.
                Assert.That(main.txtPlateNo.Text, [Is].EqualTo("0000"))
            Else
                Assert.That(main.txtPlateNo.Text, [Is].EqualTo(plate))
                Assert.That(main.txtName.Text, [Is].EqualTo("승용차"))
                Assert.That(main.txtType.Text, [Is].EqualTo("신형번호판"))
                ' Speed, width and height vary with the run, so only their form is checked;
                ' [1-9][0-9]+ means width and height of at least 10 pixels.
                Assert.That(main.txtSpeed.Text, Does.Match("^[0-9]+ / [0-9]+ ms$"))
                Assert.That(main.txtWidth.Text, Does.Match("^[1-9][0-9]+ pixel$"))
                Assert.That(main.txtHeight.Text, Does.Match("^[1-9][0-9]+ pixel$"))
            End If
        Next
        Lock(Nothing)
    End Sub

    <Test>
    Public Sub EngineIsCreatedOnlyWithItsSettings()
        Dim ini As String = gsAppPath & "Ini\ENGINE.ini"
        ' The file's bytes are kept so the Finally block can write it back unchanged, or delete it
        ' if there was none.
        Dim kept As Byte() = If(File.Exists(ini), File.ReadAllBytes(ini), Nothing)
        Try
            File.Delete(ini)
            Assert.That(gf_Engine_Create(), [Is].False)
            ' The settings file from the source tree, five folders above gsAppPath.
            File.Copy(Path.Combine(gsAppPath, "../../../../../src/Settings/ENGINE.ini"), ini)
            Assert.That(gf_Engine_Create(), [Is].True)
        Finally
            If kept Is Nothing Then File.Delete(ini) Else File.WriteAllBytes(ini, kept)
            ' Created again so later tests find the engine as the restored settings give it.
            gf_Engine_Create()
        End Try
    End Sub

    <Test>
    Public Sub EngineGivesTheBoxAndKeepsToTheSearchArea()
        ' Area 200 to 1000 across, 300 to 600 down; the box found must start inside it, left 300
        ' to 330, top 400 to 440.
        grPlateArea = New RECT With {.Left = 200, .Top = 300, .Right = 1000, .Bottom = 600}
        Assert.That(Read("12가3456"), [Is].True)
        ' gsPlateID keeps the Hangul and gsPlateNo only the digits: 12가3456 gives 123456.
        Assert.That(gsPlateID, [Is].EqualTo("12가3456"))
        Assert.That(gsPlateNo, [Is].EqualTo("123456"))
        Assert.That(gnPlateType, [Is].EqualTo(3))
        Assert.That(grPlateRect.Left, [Is].InRange(300, 330))
        Assert.That(grPlateRect.Top, [Is].InRange(400, 440))
        Assert.That(gnPlateWidth, [Is].InRange(280, 420))
        Assert.That(gnPlateHeight, [Is].InRange(40, 90))

        ' Down to 300 only, this area leaves out the box found above, whose top is at least 400,
        ' so the read fails and gsPlateID is 0000.
        grPlateArea = New RECT With {.Left = 0, .Top = 0, .Right = 640, .Bottom = 300}
        Assert.That(Read("12가3456"), [Is].False)
        Assert.That(gsPlateID, [Is].EqualTo("0000"))
    End Sub

    <Test>
    Public Sub PlateTextGivesKindAndType()
        grPlateArea = New RECT()
        ' Each case holds the plate text and its expected kind and type; the whole array is
        ' compared with gsPlateID, gsPlateName and gsPlateType, so the ID must also equal the
        ' text.
        For Each c As String() In {
            ({"12바3456", "택시", "신형번호판"}), ({"12하3456", "렌트", "신형번호판"}),
            ({"72바3456", "승합차", "신형번호판"}), ({"85가3456", "화물차", "신형번호판"}),
            ({"85자3456", "용달", "신형번호판"}), ({"85바3456", "개별", "신형번호판"}),
            ({"85사3456", "특수", "신형번호판"}), ({"85배3456", "택배", "신형번호판"}),
            ({"123가4567", "승용차", "신규번호판"}), ({"998바1234", "긴급", "긴급번호판"}),
            ({"12육3456", "군용", "신형번호판"}), ({"외교12가3456", "외교", "지역번호판"})}
            ' c(0) is the assert message, so a failure names the plate.
            Assert.That(Read(c(0)), [Is].True, c(0))
            Assert.That({gsPlateID, gsPlateName, gsPlateType}, [Is].EqualTo(c), c(0))
        Next
    End Sub

End Class
