<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class DatabaseTests

    ''' <summary>
    ''' The plates every test uses. Their rows in all three tables are deleted before and after the
    ''' fixture, so a failed run leaves nothing for the next.
    ''' </summary>
    Const PlateA As String = "서울47모8215", PlateB As String = "경기31두5520"
    Private main As frmApp_Main
    ''' <summary>
    ''' iniBefore stays Nothing when no DATABASE.ini existed, which tells PutBack to delete the file
    ''' rather than rewrite it.
    ''' </summary>
    Private iniPath As String, iniBefore As String, lookBefore As String

    <OneTimeSetUp>
    Public Sub PointProgramAtDatabase()
        USB_LOCK_Use = False
        main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub() main.Show())
        WaitFor(Function() main.FormTimer IsNot Nothing)
        iniPath = gsAppPath & "Ini\DATABASE.ini"
        If File.Exists(iniPath) Then iniBefore = File.ReadAllText(iniPath)
        lookBefore = gsLookName
        ' As the Settings screen does: fill the settings, save DATABASE.ini, load it back, open.
        gsDBType = "MY-SQL" : gsDBIPv4 = "127.0.0.1" : gsDBPort = "3306" : gsDBName = "cylevo" : gsDBUser = "cylevo" : gsDBPass = "cylevo" : gsDBUncar = "1"
        Assert.That(gf_Database_Save(), [Is].True)
        ' Init runs between save and load; the assert then checks that the address and password
        ' came back from the file.
        gf_Database_Init()
        Assert.That(gf_Database_Load() AndAlso gsDBIPv4 = "127.0.0.1" AndAlso gsDBPass = "cylevo", [Is].True)
        Assert.That(gf_Database_Open(), [Is].True)
        ' Leftovers of an earlier failed run go first, since the searches expect each plate
        ' exactly once.
        DeleteTestRows()
        ' The dates 2020-01-01 to 2099-12-31 cover any day the tests run.
        Dim carSql As String = "INSERT INTO FIX_CAR (NO, NOUSE, CAR_NUM, START_DAY, END_DAY, COMPANY, GRUP, NAME) VALUES (@p0, 'F', @p1, '2020-01-01', '2099-12-31', @p2, @p3, @p4)"
        ' The find test and the screen searches expect these company, group and name values for
        ' each plate.
        Sql(carSql, "7001", PlateA, "한빛물산", "총무팀", "홍길동")
        Sql(carSql, "7002", PlateB, "다온상사", "영업팀", "김철수")
        ' The screens open from buttons the lock screen shows after the password.
        Lock(gsAppPass)
    End Sub

    <OneTimeTearDown>
    Public Sub PutBack()
        DeleteTestRows()
        gf_Database_Close()
        If iniBefore Is Nothing Then File.Delete(iniPath) Else File.WriteAllText(iniPath, iniBefore)
        ' Init and Load again, so the globals match the restored file for whatever runs next.
        gf_Database_Init()
        gf_Database_Load()
        gsLookName = lookBefore
        Lock(Nothing)
    End Sub

    Private Shared Sub Sql(text As String, ParamArray values() As Object)
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand(text, DBCon)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub DeleteTestRows()
        ' The table name is joined into the text, as a parameter cannot name a table; the names
        ' come only from this fixed list.
        For Each table As String In {"FIX_CAR", "FIX_CAR_LIST", "UN_CAR"}
            Sql("DELETE FROM " & table & " WHERE CAR_NUM IN (@p0, @p1)", PlateA, PlateB)
        Next
    End Sub

    ''' <summary> Clicks a main-window button, then the screen's 조회 (its list loads on activation, which needs a window manager). </summary>
    Private Function OpenScreen(Of T As Form)(button As Button, screen As Func(Of T)) As T
        ' Cleared so the Empty assert sees only what the two clicks raised.
        Messages.Clear()
        RunClosingMessages(Sub()
                               button.PerformClick()
                               ' screen() is read after the button click, so it is the form the
                               ' button showed.
                               Ctl(screen(), "cmdLoad").PerformClick()
                           End Sub)
        Assert.That(Messages, [Is].Empty)
        ' Both plates must be in the loaded list before any search narrows it.
        Assert.That(Column(screen(), "data_car_num"), Does.Contain(PlateA).And.Contain(PlateB))
        Return screen()
    End Function

    ''' <summary> Picks the search field, types the text, clicks 검색; returns the plate column. </summary>
    Private Shared Function Search(screen As Form, item As Integer, text As String) As List(Of String)
        ' item is an index in cboFindItem; on the Monthly screen the tests use 1 for plate, 6 for
        ' company and 8 for name.
        Ctl(screen, "cboFindItem").SelectedIndex = item
        Ctl(screen, "txtFindText").Text = text
        RunClosingMessages(Sub() Ctl(screen, "cmdFind").PerformClick())
        Return Column(screen, "data_car_num")
    End Function

    Private Shared Function Column(screen As Form, name As String) As List(Of String)
        Dim grid As DataGridView = Ctl(screen, "grdList")
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToList()
    End Function

    Private Shared Function Ctl(screen As Form, name As String) As Object
        ' Searches nested controls too and takes the first match; a name with no match throws
        ' IndexOutOfRangeException.
        Return screen.Controls.Find(name, True)(0)
    End Function

    <Test>
    Public Sub FixCarFindMatchesEachModeButNotAnUnknownCar()
        ' Each case gives plate, digits and mode. The first is PlateA itself. The second differs
        ' from it in one syllable (무 for 모). The third passes "-" and a plate with another region,
        ' 부산. All three must still find PlateA's car.
        Dim cases = {({PlateA, "478215", "0"}), ({"서울47무8215", "478215", "1"}), ({"-", "부산47모8215", "2"})}
        For Each c In cases
            ' Cleared each time so the name and company checked come from this find alone.
            gf_DB_Fix_Car_Clear()
            ' c(2) is the assert message, so a failure names the mode.
            Assert.That(gf_Fix_Car_Find(c(0), c(1), CInt(c(2))), [Is].True, c(2))
            Assert.That(T_FIX_CAR.DATA_NAME & T_FIX_CAR.DATA_COMPANY, [Is].EqualTo("홍길동한빛물산"))
        Next
        ' Digits 479999 and 1029 belong to neither inserted car, so each mode must return False.
        Assert.That(gf_Fix_Car_Find("서울47모9999", "479999", 0), [Is].False)
        Assert.That(gf_Fix_Car_Find("서울47모9999", "479999", 1), [Is].False)
        Assert.That(gf_Fix_Car_Find("-", "부산83하1029", 2), [Is].False)
    End Sub

    <Test>
    Public Sub MonthlyScreenListsRegisteredCarsAndFindsThemByPlateCompanyAndName()
        Dim f As frmSystem_Monthly = OpenScreen(main.cmdMonthly, Function() Global.CYLEVO.My.MyProject.Forms.frmSystem_Monthly)
        Assert.That(Search(f, 1, "8215"), [Is].EqualTo({PlateA}))
        Assert.That(Search(f, 6, "다온"), [Is].EqualTo({PlateB}))
        Assert.That(Search(f, 8, "홍길"), [Is].EqualTo({PlateA}))
        f.cmdClose.PerformClick()
    End Sub

    <Test>
    Public Sub SavedPassesAreListedOnHistoryScreenByDateRangeAndField()
        ' Two passes today, PlateA and PlateB, and one PlateA pass three days ago.
        For Each pass In {({PlateA, Format(Now, "yyyy-MM-dd HH:mm:ss")}), ({PlateB, Format(Now, "yyyy-MM-dd HH:mm:ss")}), ({PlateA, Format(Now.AddDays(-3), "yyyy-MM-dd HH:mm:ss")})}
            gf_DB_Fix_Car_List_Clear()
            With T_FIX_CAR_LIST
                .DATA_CAR_NUM = pass(0) : .DATA_COMPANY = "한빛물산" : .DATA_NAME = "홍길동" : .DATA_STATE = "정상" : .DATA_ZONE = "정문" : .DATA_IO_TIME = pass(1)
            End With
            Assert.That(gf_DB_Fix_Car_List_Save(), [Is].True)
        Next
        Dim f As frmSystem_History = OpenScreen(main.cmdHistory, Function() Global.CYLEVO.My.MyProject.Forms.frmSystem_History)
        ' One PlateA row here shows that the default date range leaves out the pass from three
        ' days ago; from four days back both PlateA rows are listed.
        Assert.That(Search(f, 1, "8215"), [Is].EqualTo({PlateA}))
        ' Row 0 must carry the saved company, name, state and zone.
        Assert.That(Column(f, "data_company")(0) & Column(f, "data_name")(0) & Column(f, "data_state")(0) & Column(f, "data_zone")(0), [Is].EqualTo("한빛물산홍길동정상정문"))
        f.dtpStartDate.Value = Now.AddDays(-4)
        Assert.That(Search(f, 1, "8215"), [Is].EqualTo({PlateA, PlateA}))
        f.cmdClose.PerformClick()
    End Sub

    <Test>
    Public Sub UnregisteredCarIsAddedOnceThenUpdatedWithinTheHourAndListedOnRetailScreen()
        gsLookName = "후방"
        Dim lastTime As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        ' PlateA ten minutes ago and again now, PlateB now; the second PlateA save must update the
        ' first row, not add another.
        For Each sighting In {({PlateA, Format(Now.AddMinutes(-10), "yyyy-MM-dd HH:mm:ss")}), ({PlateB, lastTime}), ({PlateA, lastTime})}
            gf_DB_Un_Car_Clear()
            With T_UN_CAR
                .DATA_CAR_NUM = sighting(0) : .DATA_NUM = gf_Str_StrToDigit(sighting(0)) : .DATA_MC = "정문입구" : .DATA_IN_TIME = sighting(1) : .DATA_KIND = "A"
            End With
            Assert.That(gf_DB_Un_Car_Save(), [Is].True)
        Next
        Dim f As frmSystem_Retail = OpenScreen(main.cmdRetail, Function() Global.CYLEVO.My.MyProject.Forms.frmSystem_Retail)
        Assert.That(Search(f, 1, "8215"), [Is].EqualTo({PlateA}))
        ' One PlateA row holding the later time and the zone shows the ten-minute-old sighting was
        ' updated in place.
        Assert.That(Column(f, "data_in_time")(0) & Column(f, "data_mc")(0), [Is].EqualTo(lastTime & "정문입구"))
        f.cmdClose.PerformClick()
    End Sub

End Class
