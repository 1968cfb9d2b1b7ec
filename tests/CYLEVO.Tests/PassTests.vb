Imports System.Diagnostics
Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Whole car passes: the shipped settings (src/Settings/, hosts moved to 5101-5102), every stand-in
''' running and the main window started behind the licence check; then the rules a pass rests on.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PassTests
    ''' <summary>
    ''' Registered is the plate of registered row 1, and Unknown is a plate with no registered row.
    ''' Line1 is the UDP port given to the app and to every device process as CYLEVO_CAMERA_LINE1.
    ''' </summary>
    Const Registered As String = "58누3172", Unknown As String = "63서9041", Line1 As Integer = 47101
    ''' <summary>
    ''' This path reaches the app through CYLEVO_CAMERA_SCENE, and Photo rewrites it before each
    ''' pass; PutBack deletes it.
    ''' </summary>
    Private ReadOnly Scene As String = Path.Combine(Path.GetTempPath(), "cylevo-pass-scene.jpg")
    Private ReadOnly Devices As New Dictionary(Of String, Process)
    Private ReadOnly Output As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' PutBack deletes files whose names start with 0\ and that were written from one second before
    ''' this time onward.
    ''' </summary>
    Private ReadOnly Started As Date = Now
    ''' <summary>
    ''' Maps the full path of each original settings file to its bytes. PutBack restores them, and
    ''' treats Nothing as no files if setup failed before this was set.
    ''' </summary>
    Private Saved As Dictionary(Of String, Byte())
    Private main As frmApp_Main
    ''' <summary>
    ''' The highest FIX_CAR_LIST index before the tests; every list row above it belongs to this
    ''' fixture.
    ''' </summary>
    Private firstRow As Long

    ''' <summary> As Form_Load: every setting the shipped files hold, read anew, and the title they give. </summary>
    Private Shared Sub LoadSettings()
        ' The call order follows Form_Load, and Form_Title must come last because it builds the
        ' title from the settings just read.
        gf_Database_Create() : gf_Gate_Create() : gf_Display_Create() : gf_Camera_Create()
        gf_ComPort_Create(1) : gf_ComPort_Create(2)
        For i As Integer = 1 To 3 : gf_LanPort_Create(i) : Next
        Global.CYLEVO.My.MyProject.Forms.frmApp_Main.Form_Title()
    End Sub

    <OneTimeSetUp>
    Public Sub StartEverything()
        USB_LOCK_Use = False
        main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub() main.Show())
        WaitFor(Function() main.FormTimer IsNot Nothing)
        ' The form is stopped before its settings files are swapped, so nothing runs against
        ' half-copied settings.
        main.Form_Stop()
        ' The settings files are flat files whose names begin with Ini\, because gsAppPath &
        ' "Ini\..." puts the backslash into the name, so they are matched by name prefix.
        Saved = Directory.GetFiles(gsAppPath).Where(Function(f) Path.GetFileName(f).StartsWith("Ini\")).ToDictionary(Function(f) f, Function(f) File.ReadAllBytes(f))
        For Each f As String In Saved.Keys : File.Delete(f) : Next
        ' The shipped settings are taken from the repository's src/Settings folder, relative to
        ' the build output directory.
        For Each f As String In Directory.GetFiles(Path.Combine(gsAppPath, "../../../../../src/Settings"), "*.ini")
            File.Copy(f, gsAppPath & "Ini\" & Path.GetFileName(f))
        Next
        ' These variables are set in this process, so the app in the same process reads the same
        ' Line1 port and scene path as the devices.
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", CStr(Line1))
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", Scene)
        ' An empty road until a car comes.
        Photo("", path:=Scene)
        For Each d As String() In {({"board", "SerialDevices.exe board"}), ({"sign", "SerialDevices.exe sign"}),
                                   ({"host1", "LanDevices.exe host 5101"}), ({"host2", "LanDevices.exe host 5102"})}
            Dim lines As New List(Of String)
            Dim info As New ProcessStartInfo("mono", gsAppPath & d(1)) With {.WorkingDirectory = gsAppPath, .UseShellExecute = False,
                .RedirectStandardInput = True, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
            info.EnvironmentVariables("CYLEVO_CAMERA_LINE1") = CStr(Line1)
            Dim p As Process = Process.Start(info)
            AddHandler p.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock lines : lines.Add(e.Data) : End SyncLock
            p.BeginOutputReadLine()
            Devices(d(0)) = p : Output(d(0)) = lines
        Next
        ' The board and sign print their COM names once their ports exist, and the app needs those
        ' ports before it starts.
        Assert.That(Seen("board", "on COM1") AndAlso Seen("sign", "on COM2"), [Is].True)
        For i As Integer = 1 To 2
            ' Each host port starts from its shipped setting, then gets port 5101 or 5102 to match
            ' the host process and is saved, so LoadSettings reads it back.
            gf_LanPort_Create(i) : LanPort(i).PortNo = CStr(5100 + i) : gf_LanPort_Save(i)
        Next
        LoadSettings()
        StartMain()
        Assert.That(Seen("host1", "connected") AndAlso Seen("host2", "connected"), [Is].True)
        ' Stopped, the alive check shows the closed links but reopens neither the database nor the camera.
        main.Form_Stop()
        Assert.That({gf_Database_Check(), CameraPort.CameraStatus(), main.picDB.Image Is main.picIco5.Image}, [Is].EqualTo({False, False, True}))
        StartMain()
        ' IFNULL makes an empty table give 0 instead of a null value.
        firstRow = CLng(Sql("SELECT IFNULL(MAX(`INDEX`), 0) FROM FIX_CAR_LIST"))
        ' Removes FIX_CAR and UN_CAR rows for these plates that earlier runs left behind. Because
        ' firstRow is the current maximum, no list rows are removed yet.
        DeleteRows()
        ' Registered cars: one in order, then one per restriction (suspended, expired, other gate,
        ' other weekday, time windows 1 and 2).
        Dim week As String = "월화수목금토일", other As String = week.Replace(gf_Date_NowWeekName(), "")
        ' Row fields are number, NOUSE, END_DAY, GATE_SEL, WEEK and UHD. Rows 2 to 7 each differ
        ' from row 1 in just one of these.
        For Each r As String() In {({"1", "F", "2099-12-31", "1", week, ""}), ({"2", "T", "2099-12-31", "1", week, ""}),
                                   ({"3", "F", "2021-12-31", "1", week, ""}), ({"4", "F", "2099-12-31", "2", week, ""}),
                                   ({"5", "F", "2099-12-31", "1", other, ""}), ({"6", "F", "2099-12-31", "1", week, "4"}), ({"7", "F", "2099-12-31", "1", week, "5"})}
            ' NO is 990 followed by the row number, and the plate comes from Plate, so row 3 gets
            ' NO 9903 and plate 58누3174.
            Sql("INSERT INTO FIX_CAR (NO, NOUSE, CAR_NUM, START_DAY, END_DAY, COMPANY, GRUP, NAME, GATE_SEL, WEEK, UHD) VALUES (@p0, @p1, @p2, '2020-01-01', @p3, '한빛물산', '총무팀', '홍길동', @p4, @p5, @p6)",
                "990" & r(0), r(1), Plate(r(0)), r(2), r(3), r(4), r(5))
        Next
    End Sub

    <OneTimeTearDown>
    Public Sub StopEverything()
        Try
            DeleteRows()
        Finally
            ' The Finally block makes the settings and processes get restored even if the database
            ' cleanup throws.
            PutBack()
        End Try
    End Sub

    Private Sub PutBack()
        ' The form is stopped first so that none of its ports or timers use the devices or files
        ' removed below.
        main.Form_Stop()
        For Each p As Process In Devices.Values
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        ' COM1 and COM2 in gsAppPath are the serial links the board and sign devices created.
        File.Delete(gsAppPath & "COM1") : File.Delete(gsAppPath & "COM2") : File.Delete(Scene)
        ' The one-second margin covers files whose recorded write time falls just before Started.
        For Each f As String In Directory.GetFiles(Environment.CurrentDirectory).Where(Function(n) Path.GetFileName(n).StartsWith("0\") AndAlso File.GetLastWriteTime(n) >= Started.AddSeconds(-1))
            File.Delete(f)
        Next
        For Each f As String In Directory.GetFiles(gsAppPath).Where(Function(n) Path.GetFileName(n).StartsWith("Ini\"))
            File.Delete(f)
        Next
        ' Every original file is written back under its exact full path.
        For Each f In If(Saved, New Dictionary(Of String, Byte())) : File.WriteAllBytes(f.Key, f.Value) : Next
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_LINE1", Nothing)
        Environment.SetEnvironmentVariable("CYLEVO_CAMERA_SCENE", Nothing)
        ' Reloading and restarting leaves later fixtures with the original settings and a running
        ' form.
        LoadSettings()
        StartMain()
    End Sub

    ''' <summary> Form_Start, then its start-up gain sequence (luma frames through the board's loop pulses). </summary>
    Private Sub StartMain()
        ' Start-up has finished once CameraTimer turns off; the wait allows it up to 20 seconds.
        RunClosingMessages(Sub()
                               main.Form_Start()
                               Assert.That(WaitFor(Function() Not main.CameraTimer.Enabled, 20000), [Is].True)
                           End Sub)
    End Sub

    ''' <summary> Plate n of the registered rows ("1" is the registered car in order). </summary>
    Private Shared Function Plate(n As String) As String
        ' Plate "1" gives Registered, and any other n gives 58누317 followed by n+1, so "2" gives
        ' 58누3173 and "7" gives 58누3178, all different from Registered.
        Return If(n = "1", Registered, "58누317" & (CInt(n) + 1))
    End Function

    ''' <summary> Deletes this test's rows: its registered cars, its unknown car and its passes. </summary>
    Private Sub DeleteRows()
        ' Parameter p0 is firstRow, p1 is gsGateName, p2 to p8 are the plates of rows 1 to 7, and
        ' p9 is Unknown, which makes ten values in all.
        Dim values As Object() = {firstRow, gsGateName}.Concat(Enumerable.Range(1, 7).Select(Function(n) Plate(CStr(n))).Concat({Unknown})).ToArray()
        ' Range(2, 8) gives the names @p2 through @p9, which cover every plate and skip the first
        ' two values.
        Dim plates As String = String.Join(", ", Enumerable.Range(2, values.Length - 2).Select(Function(n) "@p" & n))
        For Each table As String In {"FIX_CAR", "UN_CAR"}
            Sql("DELETE FROM " & table & " WHERE CAR_NUM IN (" & plates & ")", values)
        Next
        ' This also removes unread passes, recorded as 0000, at this gate, but only rows above
        ' firstRow.
        Sql("DELETE FROM FIX_CAR_LIST WHERE `INDEX` > @p0 AND (CAR_NUM IN (" & plates & ") OR (CAR_NUM = '0000' AND ZONE = @p1))", values)
    End Sub

    Private Shared Function Sql(text As String, ParamArray values() As Object) As Object
        Using cmd As New MySqlCommand(text, DBCon)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary> Waits until device d has printed a line containing text since its output was last cleared. </summary>
    Private Function Seen(d As String, text As String, Optional timeoutMs As Integer = 10000) As Boolean
        ' The default wait is 10 s; negative checks pass a short timeout so they don't take the
        ' full wait.
        Return WaitFor(Function()
                           SyncLock Output(d) : Return Output(d).Any(Function(l) l.Contains(text)) : End SyncLock
                       End Function, timeoutMs)
    End Function

    Private Sub ClearOutput()
        For Each o As List(Of String) In Output.Values
            SyncLock o : o.Clear() : End SyncLock
        Next
    End Sub

    Private Function Invoke(name As String, ParamArray args() As Object) As Boolean
        ' Calls a private instance method of the main form by name; its result must convert to
        ' Boolean.
        Return CBool(GetType(frmApp_Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, args))
    End Function

    Private Shared Function Window(fromNow As Integer, toNow As Integer) As String()
        ' Gives the clock times fromNow and toNow minutes away; at 10:00:00, Window(60, 120) gives
        ' 11:00:00 and 12:00:00.
        Return {Format(Now.AddMinutes(fromNow), "HH:mm:ss"), Format(Now.AddMinutes(toNow), "HH:mm:ss")}
    End Function

    <Test>
    Public Sub ThreeCarsPassTheLaneAndAreListed()
        Assert.That(main.labTitle.Text, Does.EndWith("[정문] [정상작동] [정기차량]"))
        For Each c As String() In {({Registered, "정상", "정기차량", "green(2)"}), ({Unknown, "미등록", "일반차량", "yellow(3)"}), ({"", "미인식", "판불차량", "red(1)"})}
            ' An unread plate is recorded as 0000.
            Dim id As String = If(c(0) = "", "0000", c(0))
            ClearOutput()
            Photo(c(0), path:=Scene)
            ' The car on the loop: one pulse on the camera's Line1.
            Using wire As New Net.Sockets.UdpClient
                ' One one-byte datagram to Line1 triggers the pass.
                wire.Send({1}, 1, "127.0.0.1", Line1)
            End Using
            ' Exactly one new list row with this plate, state and zone must appear within 20 s.
            Assert.That(WaitFor(Function() CLng(Sql("SELECT COUNT(*) FROM FIX_CAR_LIST WHERE `INDEX` > @p0 AND CAR_NUM = @p1 AND STATE = @p2 AND ZONE = '정문'", firstRow, id, c(1))) = 1, 20000), [Is].True, id)
            ' The newest pass is expected in the grid's first row.
            Assert.That(CStr(main.grdList.Item(1, 0).Value), [Is].EqualTo(id))
            Assert.That({main.txtPlateNo.Text, main.txtClass.Text}, [Is].EqualTo({id, c(2)}))
            ' The sign pads text to 12 columns, with each Hangul syllable taking two: 58누3172
            ' takes 8 columns and gets 4 spaces, and 미인식 takes 6 columns and gets 6 spaces.
            Assert.That(Seen("sign", "line 1 " & c(3) & ": " & If(c(0) = "", "      미인식", "    " & c(0))), [Is].True, id)
            For Each host As String In {"host1", "host2"}
                ' Every pass, unread ones included, goes to both hosts with today's date.
                Assert.That(Seen(host, "data Y&") AndAlso Seen(host, "&1&" & Format(Now, "yyyy-MM-dd")), [Is].True, id & " " & host)
            Next
            ' A UN_CAR row is kept only for the unregistered plate.
            Assert.That(CLng(Sql("SELECT COUNT(*) FROM UN_CAR WHERE CAR_NUM = @p0", id)), [Is].EqualTo(If(c(0) = Unknown, 1, 0)), id)
            If c(0) = Registered Then
                Assert.That(Seen("board", "board: gate up | barrier up"), [Is].True)
                Assert.That(Seen("host1", "data Y&&58&누&3172&1&"), [Is].True)
            Else
                ' Only the registered car raises the gate; the negative check waits just 1 s.
                Assert.That(Seen("board", "gate up", 1000), [Is].False, id)
            End If
        Next
        ' 입출입 (shown once the lock is released) lists the three passes.
        Lock(gsAppPass)
        RunClosingMessages(Sub()
                               main.cmdHistory.PerformClick()
                               Global.CYLEVO.My.MyProject.Forms.frmSystem_History.cmdLoad.PerformClick()
                           End Sub)
        Dim history As frmSystem_History = Global.CYLEVO.My.MyProject.Forms.frmSystem_History
        ' Each listed row is reduced to its plate and state, which is the form the expectations
        ' below use.
        Dim listed = history.grdList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("data_car_num").Value) & " " & CStr(r.Cells("data_state").Value)).ToList()
        Assert.That(listed, Has.Member(Registered & " 정상").And.Member(Unknown & " 미등록").And.Member("0000 미인식"))
        history.cmdClose.PerformClick()
        ' Every file 환경설정 reads is shipped, so it opens without an error.
        Messages.Clear()
        OpenSettings().cmdClose.PerformClick()
        Assert.That(Messages, Has.None.Contains("에러"))
        Lock(Nothing)
    End Sub

    <Test>
    Public Sub PlateAndRegistrationGiveClassAndRestriction()
        ' The test changes both time restrictions, so all six settings are kept and written back
        ' in Finally.
        Dim time As String() = {gsRestrictTime1, gsRestrictSTime1, gsRestrictETime1, gsRestrictTime2, gsRestrictSTime2, gsRestrictETime2}
        Try
            ' Windows of both time restrictions lie ahead, so the cars of rows 6 and 7 are outside them.
            Dim later As String() = Window(60, 120)
            gsRestrictTime1 = "1" : gsRestrictSTime1 = later(0) : gsRestrictETime1 = later(1)
            gsRestrictTime2 = "1" : gsRestrictSTime2 = later(0) : gsRestrictETime2 = later(1)
            For Each c As String() In {({"1", "정상", "정기차량"}), ({"2", "사용정지", "제한차량"}), ({"3", "기간초과", "제한차량"}), ({"4", "출입문제한", "제한차량"}),
                                       ({"5", "요일제위반", "제한차량"}), ({"6", "통행시간제한(부제4)", "제한차량"}), ({"7", "통행시간제한(부제5)", "제한차량"}),
                                       ({Unknown, "미등록", "일반차량"}), ({"0000", "미인식", "판불차량"})}
                ' Single-character cases are row numbers and are turned into plates; every other
                ' case is used as the plate itself.
                gsPlateID = If(c(0).Length = 1, Plate(c(0)), c(0)) : gsPlateNo = gf_Str_StrToDigit(gsPlateID) : gnPlateMode = 0
                ' With SHOW, lf_Access_Data looks up the plate and fills T_FIX_CAR_LIST and
                ' txtClass; the test checks its return value, then those fields.
                Assert.That(main.lf_Access_Data("SHOW"), [Is].True)
                Assert.That({T_FIX_CAR_LIST.DATA_STATE, main.txtClass.Text}, [Is].EqualTo({c(1), c(2)}), gsPlateID)
                ' Only registered rows have a name, so the unregistered and unread cases expect an
                ' empty one.
                Assert.That(T_FIX_CAR_LIST.DATA_NAME, [Is].EqualTo(If(c(0).Length = 1, "홍길동", "")))
            Next
            ' Inside the window the time-restricted car is in order.
            Dim inside As String() = Window(-60, 60)
            ' Only window 1 moves, which is the one that applies to row 6 in these cases.
            gsRestrictSTime1 = inside(0) : gsRestrictETime1 = inside(1)
            gsPlateID = Plate("6") : gsPlateNo = gf_Str_StrToDigit(gsPlateID)
            main.lf_Access_Data("SHOW")
            Assert.That(T_FIX_CAR_LIST.DATA_STATE, [Is].EqualTo("정상"))
            ' Equal start and end make a 24-hour window, also before today's start.
            gsRestrictSTime1 = "23:59:59" : gsRestrictETime1 = "23:59:59"
            main.lf_Access_Data("SHOW")
            Assert.That(T_FIX_CAR_LIST.DATA_STATE, [Is].EqualTo("정상"))
        Finally
            gsRestrictTime1 = time(0) : gsRestrictSTime1 = time(1) : gsRestrictETime1 = time(2)
            gsRestrictTime2 = time(3) : gsRestrictSTime2 = time(4) : gsRestrictETime2 = time(5)
        End Try
    End Sub

    <Test>
    Public Sub GateOpensByRestrictionPlateKindModeRegistrationAndAutoPass()
        ' Every global that the cases overwrite is kept here and restored in Finally, in the same
        ' order.
        Dim kept As String() = {gsGateModeCode, gsGateOpenCode, gsRestrictPass1, gsRestrictPass2, gsAutoPassFailed, gsAutoPassRetail, gsAutoPassTime1,
                                gsAutoPassSTime1, gsAutoPassETime1, gsPlateName, gsPlateID, gsPlateNo, gsPlatePass0102, gsPlatePass0301}
        ' limit(n) gives seven flags with only index n set; for example, limit(3) gives False,
        ' False, False, True, False, False, False.
        Dim limit = Function(n As Integer) Enumerable.Range(0, 7).Select(Function(i) i = n).ToArray()
        Dim inside As String() = Window(-60, 60), outside As String() = Window(60, 120)
        ' Each case: settings (mode, open code, restriction pass 1 and 2, auto-pass unread, unregistered,
        ' window), plate name, plate, class, restriction index, expected.
        Dim cases As Object()() = {
            ({"01", "01", "1", "1", "0", "0", "", "승용차", Registered, "02", 0, True}), ({"01", "01", "1", "1", "0", "0", "", "승용차", Unknown, "00", 0, False}),
            ({"01", "00", "1", "1", "0", "0", "", "승용차", Unknown, "00", 0, True}), ({"01", "00", "1", "1", "0", "0", "", "", "0000", "01", 0, False}),
            ({"01", "02", "1", "1", "0", "0", "", "", "0000", "01", 0, True}), ({"00", "02", "1", "1", "0", "0", "", "승용차", Registered, "02", 0, False}),
            ({"02", "01", "1", "1", "0", "0", "", "승용차", Unknown, "00", 0, True}),
            ({"01", "02", "1", "1", "0", "0", "", "승용차", Registered, "03", 1, False}), ({"01", "02", "0", "1", "0", "0", "", "승용차", Registered, "03", 1, True}),
            ({"01", "02", "0", "1", "0", "0", "", "승용차", Registered, "03", 3, False}), ({"01", "02", "0", "0", "0", "0", "", "승용차", Registered, "03", 4, True}),
            ({"02", "02", "0", "0", "0", "0", "", "승용차", Registered, "03", 5, False}),
            ({"01", "01", "1", "1", "0", "0", "", "택시", "12바3456", "00", 0, True}), ({"01", "01", "1", "1", "0", "0", "", "긴급", "998바1234", "00", 0, True}),
            ({"01", "01", "1", "1", "1", "0", "in", "", "0000", "01", 0, True}), ({"01", "01", "1", "1", "1", "0", "out", "", "0000", "01", 0, False}),
            ({"01", "01", "1", "1", "0", "1", "in", "승용차", Unknown, "00", 0, True}), ({"01", "01", "1", "1", "0", "0", "in", "승용차", Unknown, "00", 0, False})}
        Try
            ' Both plate-pass flags stay on for every case.
            gsPlatePass0102 = "1" : gsPlatePass0301 = "1"
            For Each c As Object() In cases
                gsGateModeCode = c(0) : gsGateOpenCode = c(1) : gsRestrictPass1 = c(2) : gsRestrictPass2 = c(3)
                ' An empty window column turns the auto-pass time off; "in" uses a window around
                ' now, and "out" uses one an hour ahead.
                gsAutoPassFailed = c(4) : gsAutoPassRetail = c(5) : gsAutoPassTime1 = If(c(6) = "", "0", "1")
                Dim w As String() = If(c(6) = "out", outside, inside)
                gsAutoPassSTime1 = w(0) : gsAutoPassETime1 = w(1)
                gsPlateName = c(7) : gsPlateID = c(8) : gsPlateNo = gf_Str_StrToDigit(c(8))
                ClearOutput()
                Dim label As String = String.Join(",", c)
                ' f_Access_Gate gets the class code and the restriction flags, and its result must
                ' match the case's expected value.
                Assert.That(Invoke("f_Access_Gate", c(9), limit(c(10))), [Is].EqualTo(c(11)), label)
                ' The board must print gate up exactly when the gate opens; a closed gate is
                ' checked with a 300 ms wait.
                Assert.That(Seen("board", "gate up", If(c(11), 10000, 300)), [Is].EqualTo(c(11)), label)
            Next
        Finally
            gsGateModeCode = kept(0) : gsGateOpenCode = kept(1) : gsRestrictPass1 = kept(2) : gsRestrictPass2 = kept(3) : gsAutoPassFailed = kept(4)
            gsAutoPassRetail = kept(5) : gsAutoPassTime1 = kept(6) : gsAutoPassSTime1 = kept(7) : gsAutoPassETime1 = kept(8)
            gsPlateName = kept(9) : gsPlateID = kept(10) : gsPlateNo = kept(11) : gsPlatePass0102 = kept(12) : gsPlatePass0301 = kept(13)
        End Try
    End Sub

    <Test>
    Public Sub UnregisteredCarIsKeptOnlyAtAnEntryGateWithTheSettingOn()
        Dim kept As String() = {gsGateTypeCode, gsDBUncar}
        Try
            ' Gate type, UN_CAR setting, plate, rows expected.
            For Each c As String() In {({"01", "1", Unknown, "1"}), ({"02", "1", Unknown, "0"}), ({"01", "0", Unknown, "0"}), ({"01", "1", Registered, "0"})}
                gsGateTypeCode = c(0) : gsDBUncar = c(1)
                gsPlateID = c(2) : gsPlateNo = gf_Str_StrToDigit(c(2)) : gnPlateMode = 0
                ' Removing the plate first means the count below reflects only this SAVE call.
                Sql("DELETE FROM UN_CAR WHERE CAR_NUM = @p0", c(2))
                Assert.That(main.lf_Access_Data("SAVE"), [Is].True)
                ' A row is expected only for gate type 01 with the UN_CAR setting on and an
                ' unregistered plate; every other case expects none.
                Assert.That(CStr(Sql("SELECT COUNT(*) FROM UN_CAR WHERE CAR_NUM = @p0 AND MC = '정문입구'", c(2))), [Is].EqualTo(c(3)), String.Join(",", c))
            Next
        Finally
            gsGateTypeCode = kept(0) : gsDBUncar = kept(1)
        End Try
    End Sub

    <Test>
    Public Sub SignReplacesPlateAndTimePlaceholders()
        ' The plate is changed too, so it is kept with the two sign texts.
        Dim kept As String() = {gsLEDM1Str, gsLEDM2Str, gsPlateID}
        Try
            gsLEDM1Str = "[현재시간]" : gsLEDM2Str = "[차량번호]"
            For Each id As String In {Registered, "0000"}
                gsPlateID = id
                ClearOutput()
                Assert.That(Invoke("f_Access_Display", "02"), [Is].True)
                ' The [현재시간] placeholder becomes 시간 followed by the current hours and minutes.
                Assert.That(Seen("sign", "line 1 green(2): 시간" & Format(Now, "HH:mm")), [Is].True, id)
                ' The plate placeholder uses the same 12-column padding as a real pass.
                Assert.That(Seen("sign", "line 2 green(2): " & If(id = "0000", "      미인식", "    " & id)), [Is].True, id)
            Next
            ' A plate wider than the line keeps what fits and is still padded to 12 columns.
            gsPlateID = "1서울가나다라"
            Assert.That(Invoke("f_Access_Display", "02") AndAlso Seen("sign", "line 2 green(2):  1서울가나다"), [Is].True)
            ' The pass message stays for the show time, then the idle text returns.
            Assert.That(main.DisplayTimer.Enabled AndAlso main.DisplayTimer.Interval = gnLEDShowTime * 1000, [Is].True)
        Finally
            gsLEDM1Str = kept(0) : gsLEDM2Str = kept(1) : gsPlateID = kept(2)
        End Try
    End Sub

End Class
