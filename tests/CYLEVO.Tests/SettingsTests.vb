''' <summary>
''' The settings screen opened from the main window: every tab saved to its Ini file and loaded back,
''' the monthly gain table, and the saved password at lock and exit.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SettingsTests

    ''' <summary>
    ''' Main is the default instance from My.Forms, so every test and the SetUp and TearDown act on
    ''' the same window, which SetUp shows.
    ''' </summary>
    Private ReadOnly Main As frmApp_Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
    ''' <summary>
    ''' Full path to the raw bytes of each Ini file as it was at SetUp; TearDown writes them back
    ''' byte for byte, so the text encoding is kept as well as the values.
    ''' </summary>
    Private IniKept As New Dictionary(Of String, Byte())
    ''' <summary>
    ''' Restore actions for module fields and port properties, filled in SetUp; they run in
    ''' TearDown, and a test can also run them early to throw away what a save put in memory.
    ''' </summary>
    Private GlobalsBack As New List(Of Action)

    ''' <summary> Typed values for the text combos (every other control is set by its kind). </summary>
    Private ReadOnly Typed As New Dictionary(Of String, String) From {
        {"cboDBType", "MY-SQL"}, {"cboDBIPv4", "127.0.0.1"}, {"cboDBPort", "3306"}, {"cboDBName", "cylevo_set"},
        {"cboDBUser", "setuser"}, {"txtDBPass", "set암호"}, {"cboImgFold", "ImgSet\"}, {"cboLogFold", "LogSet\"},
        {"txtAppPass", "2580"}, {"cboLanPortIP1", "127.0.0.1"}, {"cboLanPortNo1", "5101"},
        {"cboLanPortIP2", "127.0.0.1"}, {"cboLanPortNo2", "5102"}, {"cboLocationCode", "007"},
        {"cboLocationName", "서울"}, {"cboTerminalCode", "T9"}, {"cboTerminalName", "본관"}, {"cboLookCode", "08"},
        {"cboLookName", "후방"}, {"cboGateCode", "G7"}, {"cboGateName", "정문입구"}, {"cboCameraCode", "SN-4711"},
        {"cboCameraGain", "400"}, {"cboCameraShutter", "3000"}, {"cboCameraLumaMin", "70"},
        {"cboCameraLumaMax", "140"}, {"cboAgingTime", "5"}, {"cboPlateAreaLeft", "10"}, {"cboPlateAreaTop", "20"},
        {"cboPlateAreaRight", "630"}, {"cboPlateAreaBottom", "470"}, {"cboPlateXDeg", "200"},
        {"cboPlateYDeg", "300"}, {"cboPlateXRatio", "110"}, {"cboPlateYRatio", "90"}, {"cboIOBPortName", "COM9"},
        {"cboIOBBaudRate", "19200"}, {"cboIOBLanIP", "127.0.0.1"}, {"cboIOBLanPort", "5103"},
        {"cboLEDPortName", "COM8"}, {"cboLEDBaudRate", "38400"}, {"cboLEDShowTime", "5"}}

    <SetUp>
    Public Sub KeepSettings()
        USB_LOCK_Use = False
        ' The window is shown, then the wait on FormTimer holds each test back until the window's
        ' start-up has created that timer.
        RunClosingMessages(Sub() Main.Show())
        WaitFor(Function() Main.FormTimer IsNot Nothing)
        IniKept.Clear() : GlobalsBack.Clear()
        ' The names start with "Ini\", so the Ini files are flat files directly in gsAppPath with
        ' a backslash inside their names; IniFiles finds them with a top-level GetFiles.
        For Each f In IniFiles() : IniKept(f) = File.ReadAllBytes(f) : Next
        For Each t In {GetType(modSetting_Database), GetType(modSystem_Image), GetType(modSystem_Log), GetType(modSystem_App),
                       GetType(modSetting_Gate), GetType(modSetting_Camera), GetType(modSetting_Engine), GetType(modSetting_Display)}
            ' Only static, assignable fields of value, array or String type are kept, because one
            ' assignment restores them; fields holding other objects are skipped here, and the
            ' ports are handled below.
            For Each fi In t.GetFields().Where(Function(x) x.IsStatic AndAlso Not x.IsLiteral AndAlso Not x.IsInitOnly AndAlso
                                                (x.FieldType.IsValueType OrElse x.FieldType.IsArray OrElse x.FieldType Is GetType(String)))
                Dim v As Object = fi.GetValue(Nothing)
                ' The array is cloned once when it is kept and again at each restore, so writes
                ' into the live array never reach the kept copy, and an early restore followed by
                ' the TearDown restore each get their own array; Clone copies only one level.
                If TypeOf v Is Array Then v = CType(v, Array).Clone()
                GlobalsBack.Add(Sub() fi.SetValue(Nothing, If(TypeOf v Is Array, CType(v, Array).Clone(), v)))
            Next
        Next
        ' Only readable and writable properties with one of the listed names are kept; a port type
        ' that lacks a name is simply skipped by the filter.
        For Each o As Object In {LanPort(1), LanPort(2), LanPort(3), ComPort(1), ComPort(2), CameraPort}
            For Each p In o.GetType().GetProperties().Where(Function(x) x.CanWrite AndAlso x.CanRead AndAlso
                          "PortIP PortNo PortName BaudRate CameraCode GainMode GainRaw ExposureTimeRaw ExposureTimeAbs LumaMin LumaMax GainTime".Split(" "c).Contains(x.Name))
                Dim v As Object = p.GetValue(o)
                GlobalsBack.Add(Sub() p.SetValue(o, v))
            Next
        Next
    End Sub

    <TearDown>
    Public Sub PutSettingsBack()
        ' The dialogs close before the files are restored, so anything they write as they close is
        ' overwritten afterwards by the kept bytes.
        For Each f As Form In {CType(Global.CYLEVO.My.MyProject.Forms.frmCamera_Gain, Form), Global.CYLEVO.My.MyProject.Forms.frmSystem_Settings}
            If f.Visible Then f.Close()
        Next
        ' A visible cmdSettings is the unlocked state (see the lock test); Lock(Nothing) brings
        ' back the state with cmdSettings hidden.
        If Main.cmdSettings.Visible Then Lock(Nothing)
        ' Ini files created during the test, such as LUMA_7.ini, are not in IniKept, so they are
        ' deleted before the kept files are written back.
        For Each f In IniFiles().Where(Function(x) Not IniKept.ContainsKey(x)) : File.Delete(f) : Next
        For Each kv In IniKept : File.WriteAllBytes(kv.Key, kv.Value) : Next
        For Each p In Directory.GetFileSystemEntries(gsAppPath).Where(Function(x) Path.GetFileName(x) Like "[IL]*Set\*")
            If Directory.Exists(p) Then Directory.Delete(p, True) Else File.Delete(p)
        Next
        ' Globals are restored after the files, then Form_Reset runs last on that restored state.
        GlobalsBack.ForEach(Sub(a) a())
        RunClosingMessages(Sub() Main.Form_Reset())
    End Sub

    Private Function IniFiles() As String()
        Return Directory.GetFiles(gsAppPath).Where(Function(f) Path.GetFileName(f).StartsWith("Ini\")).ToArray()
    End Function

    Private Function Ini(name As String) As String
        Return File.ReadAllText(gsAppPath & "Ini\" & name)
    End Function

    Private Shared Function Find(parent As Control, name As String) As Control
        ' The search covers all descendants and takes the first match; an unknown name gives an
        ' empty array, and indexing it throws, which fails the test.
        Return parent.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Shown(c As Control) As String
        If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked.ToString()
        If TypeOf c Is RadioButton Then Return CType(c, RadioButton).Checked.ToString()
        ' A DateTimePicker is compared by its time of day only, so reopening on another date still
        ' matches; for example, 01:03:03 is shown as "01:03:03".
        If TypeOf c Is DateTimePicker Then Return Format(CType(c, DateTimePicker).Value, "HH:mm:ss")
        Return c.Text
    End Function

    ''' <summary> Enters a new value in every input of the page; returns name -> shown value. </summary>
    Private Function Fill(page As Control, Optional n As Integer = 0) As Dictionary(Of String, String)
        Dim done As New Dictionary(Of String, String)
        For Each c As Control In page.Controls
            ' Children are filled first, with n + done.Count as their offset, so every
            ' DateTimePicker in the whole tree, and on every page when the caller passes
            ' entered.Count, gets its own number.
            For Each kv In Fill(c, n + done.Count) : done(kv.Key) = kv.Value : Next
            Dim cbo = TryCast(c, ComboBox), chk = TryCast(c, CheckBox), rad = TryCast(c, RadioButton), dtp = TryCast(c, DateTimePicker)
            If c.Name = "cboIOBOutput" Then Continue For ' 설정 button only, not saved
            If Typed.ContainsKey(c.Name) Then
                c.Text = Typed(c.Name)
            ElseIf cbo IsNot Nothing AndAlso cbo.DropDownStyle = ComboBoxStyle.DropDownList Then
                ' The last item is selected; with an empty list this is -1, which selects nothing.
                cbo.SelectedIndex = cbo.Items.Count - 1
            ElseIf cbo IsNot Nothing Then
                ' "cboLED" is six characters, so characters 6 and 7 are the line code; for
                ' example, a name like cboLEDR2… gives "R2문구", which the DISPLAY.ini check looks
                ' for. Any other editable combo not in Typed must have a name of at least 8
                ' characters, or Substring throws.
                cbo.Text = c.Name.Substring(6, 2) & "문구" ' LED lines: "A1문구", "N1문구", ...
            ElseIf chk IsNot Nothing Then
                ' Each box is flipped, so the saved value differs from whatever was loaded.
                chk.Checked = Not chk.Checked
            ElseIf rad IsNot Nothing Then
                ' Only radCameraGainMode3 is set and recorded; the other radios in its group
                ' change as a side effect and are left out of the comparison.
                If c.Name = "radCameraGainMode3" Then rad.Checked = True Else Continue For
            ElseIf dtp IsNot Nothing Then
                ' The time is 01:00:00 plus 61 seconds per step, so minutes and seconds both
                ' change; for example, step 3 gives 3600 + 183 = 3783 s, which is 01:03:03. Values
                ' stay inside the day up to step 1357.
                dtp.Value = Today.AddSeconds(3600 + 61 * (n + done.Count))
            Else
                Continue For
            End If
            ' The value is read back from the control after it is set, so any adjustment the
            ' control makes is what gets compared after reopening.
            done(c.Name) = Shown(c)
        Next
        Return done
    End Function

    <Test>
    Public Sub EveryTabSavedToItsIniComesBackAfterReopen()
        Dim f = OpenSettings()
        Dim entered As New Dictionary(Of String, String)
        ' The eight tab pages are filled and saved one at a time, each while it is the selected
        ' tab.
        For i As Integer = 0 To 7
            RunClosingMessages(Sub() f.tabMenu.SelectedIndex = i)
            For Each kv In Fill(f.tabMenu.TabPages(i), entered.Count) : entered(kv.Key) = kv.Value : Next
            RunClosingMessages(Sub() f.cmdSave.PerformClick())
        Next
        Assert.That(Main.labTitle.Text, Does.Contain("[정문입구]"))
        ' The end time of the second auto-pass window must reach GATE.ini in the same HH:mm:ss
        ' form that Shown produces.
        Assert.That(Ini("GATE.ini"), Does.Contain("정문입구").And.Contain(entered("dtpAutoPassETime2")))
        Assert.That(Ini("LANPORT_2.ini") & Ini("LANPORT_3.ini"), Does.Contain("5102").And.Contain("5103"))
        Assert.That(Ini("COMPORT_1.ini") & Ini("COMPORT_2.ini"), Does.Contain("COM9").And.Contain("COM8"))
        Assert.That(Ini("CAMERA.ini"), Does.Contain("SN-4711"))
        Assert.That(Ini("ENGINE.ini"), Does.Contain("630"))
        Assert.That(Ini("DISPLAY.ini"), Does.Contain("R2문구").And.Contain("A4문구"))
        Assert.That(Ini("IMAGE.ini") & Ini("LOG.ini"), Does.Contain("ImgSet\").And.Contain("LogSet\"))
        RunClosingMessages(Sub() f.cmdClose.PerformClick())

        ' Globals back to what they were, so the reopened screen can only show what the files hold.
        GlobalsBack.ForEach(Sub(a) a())
        ' Messages is cleared so that only what the reopen itself shows is checked for the 에러
        ' caption.
        Messages.Clear()
        f = OpenSettings()
        Assert.That(Messages, Has.None.Contains("에러"))
        For Each kv In entered
            ' The key is passed as the assertion message, so a failure names the control that did
            ' not come back.
            Assert.That(Shown(Find(f, kv.Key)), [Is].EqualTo(kv.Value), kv.Key)
        Next
        ' The gate type is stored as the code that gf_Str_StrToCode gives for the combo text the
        ' test selected.
        Assert.That({gsDBName, gsDBPass, gsAppPass, gsImageFold, gsGateName, gsGateTypeCode}, [Is].EqualTo({"cylevo_set", "set암호", "2580", "ImgSet\", "정문입구", gf_Str_StrToCode(entered("cboGateType"))}))
        Assert.That({LanPort(1).PortNo, LanPort(3).PortNo, ComPort(1).PortName, ComPort(2).BaudRate}, [Is].EqualTo({"5101", "5103", "COM9", "38400"}))
        ' GainMode 3 comes from radCameraGainMode3, and GainRaw 400, Right 630 and ratio 110.0F
        ' come from the typed combos; gnPlateRange is 1 once an area is saved.
        Assert.That({CameraPort.CameraCode, CameraPort.GainMode, CameraPort.GainRaw, gnPlateRange, grPlateArea.Right, gnPlateXRatio, gnLEDShowTime}, [Is].EqualTo({"SN-4711", 3, 400, 1, 630, 110.0F, 5}))
        ' The A lines (입구 안내) are saved from their own boxes, not from the N lines.
        Assert.That({gsLEDA1Str, gsLEDA4Str, gsLEDN1Str, gf_Str_StrToCode(gsLEDA2Rgb)}, [Is].EqualTo({"A1문구", "A4문구", "N1문구", "03"}))
    End Sub

    <Test>
    Public Sub MonthlyGainTableSavedToLumaFileOfItsMonth()
        Dim f = OpenSettings()
        ' Tab 3 holds the monthly gain buttons.
        RunClosingMessages(Sub() f.tabMenu.SelectedIndex = 3)
        RunClosingMessages(Sub() f.cmdCameraSeason07.PerformClick())
        ' The default instance is read again after the click, in case the click created a new one.
        Dim g As frmCamera_Gain = Global.CYLEVO.My.MyProject.Forms.frmCamera_Gain
        Assert.That(WaitFor(Function() g.Visible), [Is].True)
        Dim entered As New Dictionary(Of String, String)
        For k As Integer = 1 To 10
            Find(g, "cboGain" & k).Text = CStr(100 + k) : Find(g, "cboShutter" & k).Text = CStr(2000 + k)
            ' For row k, the window runs from k:01 to k:59; for example, k = 2 gives 02:01:00 to
            ' 02:59:00. Only the first five rows have times.
            If k <= 5 Then CType(Find(g, "dtpSTime" & k), DateTimePicker).Value = Today.AddMinutes(60 * k + 1) : CType(Find(g, "dtpETime" & k), DateTimePicker).Value = Today.AddMinutes(60 * k + 59)
        Next
        For Each c In {"cboGain1", "cboGain10", "cboShutter3", "dtpSTime2", "dtpETime5"} : entered(c) = Shown(Find(g, c)) : Next
        RunClosingMessages(Sub() g.cmdSave.PerformClick())
        ' LUMA_7.ini is expected as 40 lines: ten gains, then the shutter values 2001 to 2010
        ' twice, then five start times and five end times.
        Assert.That(File.ReadAllLines(gsAppPath & "Ini\LUMA_7.ini"), [Is].EqualTo(
            {"101", "102", "103", "104", "105", "106", "107", "108", "109", "110"}.Concat(
            Enumerable.Range(2001, 10).Select(Function(x) CStr(x))).Concat(Enumerable.Range(2001, 10).Select(Function(x) CStr(x))).Concat(
            {"01:01:00", "02:01:00", "03:01:00", "04:01:00", "05:01:00", "01:59:00", "02:59:00", "03:59:00", "04:59:00", "05:59:00"})))
        g.cmdClose.PerformClick()

        ' Month 7 is emptied in memory, so whatever the reopened dialog shows must come from
        ' LUMA_7.ini.
        T_GAIN_LIST(7) = New TYPE_GAIN_LIST()
        Messages.Clear()
        RunClosingMessages(Sub() f.cmdCameraSeason07.PerformClick())
        g = Global.CYLEVO.My.MyProject.Forms.frmCamera_Gain
        Assert.That(WaitFor(Function() g.Visible), [Is].True)
        Assert.That(Messages, Has.None.Contains("에러"))
        For Each kv In entered : Assert.That(Shown(Find(g, kv.Key)), [Is].EqualTo(kv.Value), kv.Key) : Next
        ' The loaded table holds the numbers and time text written above: row 10 gain 110, row 3
        ' shutter 2003, and the second start time "02:01:00".
        Assert.That({T_GAIN_LIST(7).GainRaw10, T_GAIN_LIST(7).ExposureTimeRaw3, T_GAIN_LIST(7).GainSTime2}, [Is].EqualTo({110, 2003, "02:01:00"}))
    End Sub

    <Test>
    Public Sub HostAndIoBoardOpenWaitForTheConnection()
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint. The
        ' listener never accepts, so connections wait in its backlog.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' LAN ports 1 and 3 are both aimed at the same listener and saved, because the settings
        ' screen loads its values from the files.
        For Each i In {1, 3}
            LanPort(i).PortClose() : LanPort(i).PortIP = "127.0.0.1" : LanPort(i).PortNo = CStr(CType(l.LocalEndpoint, Net.IPEndPoint).Port)
            gf_LanPort_Save(i)
        Next
        ComPort(1).PortName = "NONE" : gf_ComPort_Save(1) ' I/O board on LAN only
        Dim f = OpenSettings()
        Dim said As New List(Of String)
        ' Tab 1 holds host 1's open button, and tab 5 holds the I/O board's.
        For Each t In {Tuple.Create(1, f.cmdLanOpen1), Tuple.Create(5, f.cmdIOBOpen)}
            RunClosingMessages(Sub() f.tabMenu.SelectedIndex = t.Item1)
            Messages.Clear()
            RunClosingMessages(Sub() t.Item2.PerformClick())
            said.AddRange(Messages)
        Next
        ' Once open, both ports report a status of True and both open buttons are disabled.
        Dim up = {LanPort(1).PortStatus, LanPort(3).PortStatus, f.cmdLanOpen1.Enabled, f.cmdIOBOpen.Enabled}
        LanPort(3).PortClose() : f.cmdClose.PerformClick()
        up = up.Concat({OpenSettings().cmdIOBOpen.Enabled}).ToArray() ' reopened, it shows the board's own link, not host 1's
        LanPort(1).PortClose() ' else its receive thread outlives the run
        l.Stop()
        ' Each open showed exactly one message, made of the text followed by the 정보 caption.
        Assert.That(said, [Is].EqualTo({"OK정보", "OK정보"}))
        Assert.That(up, [Is].EqualTo({True, True, False, False, True}))
    End Sub

    <Test>
    Public Sub LockAndExitTakeTheSavedPasswordOnly()
        Dim f = OpenSettings()
        RunClosingMessages(Sub() f.tabMenu.SelectedIndex = 0)
        f.txtAppPass.Text = "ab12" ' letters are kept in capitals, as lock and exit compare in capitals
        RunClosingMessages(Sub() f.cmdSave.PerformClick())
        f.cmdClose.PerformClick()
        ' APP.ini holds only the AES encryption of the upper-cased password under gsAesKey; Trim
        ' drops any trailing line end.
        Assert.That(Ini("APP.ini").Trim(), [Is].EqualTo(gf_Aes_Encrypt("AB12", gsAesKey)))

        Lock(Nothing)
        Assert.That({gbAppLock, Main.cmdSettings.Visible}, [Is].EqualTo({False, False}))
        ' Lock given a wrong password leaves the window locked and shows the lock form with an
        ' empty box.
        Dim lk = Lock("1234")
        Assert.That({gbAppLock, Main.cmdSettings.Visible, lk.Visible, lk.txtPass.Text = ""}, [Is].EqualTo({False, False, True, True}))
        ' The lowercase entry unlocks, because the comparison is made in capitals.
        lk.txtPass.Text = "ab12" : lk.cmdUnlock.PerformClick()
        Assert.That({gbAppLock, Main.cmdSettings.Visible, Main.cmdHistory.Visible, lk.Visible}, [Is].EqualTo({True, True, True, False}))

        ' Closing the main window asks frmApp_Exit: a wrong password keeps the dialog, 닫기 keeps the program.
        Dim ex As frmApp_Exit = Global.CYLEVO.My.MyProject.Forms.frmApp_Exit
        Dim seen As New List(Of Boolean)
        ' A WinForms Timer ticks through the message loop, so it keeps running while the modal
        ' exit dialog blocks this thread.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If Not ex.Visible Then Return
                               ' The first tick enters a wrong password and every later one the
                               ' saved password.
                               ex.txtPass.Text = If(seen.Count = 0, "4862", "ab12")
                               ex.cmdOk.PerformClick()
                               seen.Add(ex.txtPass.Text = "") ' refused: the box is cleared
                               ' After the first refusal, the close button dismisses the dialog
                               ' and leaves the program running.
                               If seen.Count = 1 Then ex.cmdClose.PerformClick()
                           End Sub
        t.Start()
        ' Main.Close returns only after the exit dialog is gone; the window is still visible and
        ' gbAppExit is still False.
        Main.Close()
        Assert.That({Main.Visible, gbAppExit}, [Is].EqualTo({True, False}))
        ex.ShowDialog() ' as frmApp_Main.Form_Closing shows it; the right password closes it
        t.Stop()
        ' True for the refused entry, whose box was cleared, and False for the accepted one.
        Assert.That(seen, [Is].EqualTo({True, False}))
        Assert.That(gbAppExit, [Is].True)
    End Sub

End Class
