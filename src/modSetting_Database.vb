' Holds the program's shared MySQL connection and its settings, and keeps those settings in an
' encrypted INI file under the application folder. gf_Database_Create clears the shared fields and
' loads them from the file, and gf_Database_Save writes them back in the same seven-line order.
' gf_Database_Open builds a connection string from the settings and replaces DBCon.
' gf_Database_Check runs a trivial query to set gbDBOpen, and the SetLamp and SetButton helpers
' call it to update form controls. Most functions catch their own exceptions, log under
' SectionName and return Nothing, which a Boolean function returns as False.
Imports MySql.Data.MySqlClient

Module modSetting_Database

    ''' <summary>
    ''' The single shared connection used by Reader, Execute and Check; Open replaces it with a new
    ''' instance on each call.
    ''' </summary>
    Public DBCon As MySqlConnection
    ''' <summary>
    ''' Three command, reader and SQL sets let separate queries be prepared side by side; Check uses
    ''' the third set (DBCmd3, DBRS3, DBSQL3).
    ''' </summary>
    Public DBCmd1 As New MySqlCommand
    Public DBCmd2 As New MySqlCommand
    Public DBCmd3 As New MySqlCommand
    Public DBRS1 As MySqlDataReader
    Public DBRS2 As MySqlDataReader
    Public DBRS3 As MySqlDataReader
    Public DBEXEC As String = String.Empty
    Public DBSQL1 As String = String.Empty
    Public DBSQL2 As String = String.Empty
    Public DBSQL3 As String = String.Empty

    ''' <summary>
    ''' Nothing assigned to a Boolean is False, so this flag starts, and is reset to, False; Open,
    ''' Close and Check update it.
    ''' </summary>
    Public gbDBOpen As Boolean = Nothing
    Public gsDBType As String = String.Empty
    Public gsDBIPv4 As String = String.Empty
    Public gsDBPort As String = String.Empty
    Public gsDBName As String = String.Empty
    Public gsDBUser As String = String.Empty
    Public gsDBPass As String = String.Empty
    ''' <summary>
    ''' The seventh stored setting; it is saved and loaded with the others, but Open and Check do
    ''' not read it.
    ''' </summary>
    Public gsDBUncar As String = String.Empty

    ''' <summary>
    ''' The category passed to gf_Log_Keep with every message from this module.
    ''' </summary>
    Private SectionName As String = "SETTING_DATABASE"

    ''' <summary>
    ''' Resets the SQL strings, the open flag and all seven settings to empty; it does not touch
    ''' DBCon or the command objects, so an open connection stays open.
    ''' </summary>
    Public Function gf_Database_Init() As Boolean

        Try
            DBEXEC = String.Empty
            DBSQL1 = String.Empty
            DBSQL2 = String.Empty
            DBSQL3 = String.Empty

            gbDBOpen = Nothing
            gsDBType = String.Empty
            gsDBIPv4 = String.Empty
            gsDBPort = String.Empty
            gsDBName = String.Empty
            gsDBUser = String.Empty
            gsDBPass = String.Empty
            gsDBUncar = String.Empty

            gf_Log_Keep(SectionName, "데이터베이스 초기화에 성공하였습니다.")

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The return values of Init and Load are not checked, so this logs success and returns True
    ''' even when Load could not read the file.
    ''' </summary>
    Public Function gf_Database_Create() As Boolean
        Try
            '초기화...
            gf_Database_Init()
            '로드...
            gf_Database_Load()

            gf_Log_Keep(SectionName, "데이터베이스 생성에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the settings first, then disposes the three shared commands, and closes DBCon only
    ''' when it exists and is open, so calling this before Open never dereferences a Nothing
    ''' connection.
    ''' </summary>
    Public Function gf_Database_Dispose() As Boolean
        Try
            '초기화...
            gf_Database_Init()
            '명령문 해제...
            DBCmd1.Dispose()
            DBCmd2.Dispose()
            DBCmd3.Dispose()
            '데이터베이스 연결 해제...
            If DBCon IsNot Nothing AndAlso DBCon.State = ConnectionState.Open Then gf_Database_Close()

            gf_Log_Keep(SectionName, "데이터베이스 소멸에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes each setting encrypted with gsAesKey as one line; line position is the only key, so
    ''' the order here must match the read order in gf_Database_Load.
    ''' </summary>
    Public Function gf_Database_Save() As Boolean

        Dim sFilePathName As String = String.Empty
        Dim sFileFoldName As String = String.Empty
        Dim sFileFileName As String = String.Empty
        Dim nFileLineSize As Integer = Nothing
        Dim astrFileText As New ArrayList

        Try
            '파일폴더/파일경로/파일명의 전체경로를 만든다...
            sFileFoldName = gsAppPath & "Ini" & "\"
            sFileFileName = "DATABASE.ini"
            sFilePathName = sFileFoldName & sFileFileName

            '파일폴더가 없다면 생성한다...
            If gf_Fold_Exists(sFileFoldName) = False Then gf_Fold_Create(sFileFoldName)

            '항목을 암호화하여 담는다...
            astrFileText.Add(gf_Aes_Encrypt(gsDBType, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBIPv4, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBPort, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBName, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBUser, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBPass, gsAesKey))
            astrFileText.Add(gf_Aes_Encrypt(gsDBUncar, gsAesKey))

            '파일 쓰기... 
            Dim objStreamWriter As New IO.StreamWriter(sFilePathName)
            For nFileLineSize = 0 To astrFileText.Count - 1 Step 1
                objStreamWriter.WriteLine(astrFileText.Item(nFileLineSize))
            Next
            objStreamWriter.Close()
            objStreamWriter = Nothing

            gf_Log_Keep(SectionName, "데이터베이스 저장에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the file written by gf_Database_Save and decrypts its lines back into the seven
    ''' settings in the same order. A missing file makes the StreamReader constructor throw, which
    ''' is logged, and the function returns False with the settings unchanged.
    ''' </summary>
    Public Function gf_Database_Load() As Boolean

        Dim sFileText As String = String.Empty
        Dim sFilePathName As String = String.Empty
        Dim sFileFoldName As String = String.Empty
        Dim sFileFileName As String = String.Empty
        Dim nFileLineSize As Integer = -1
        Dim astrFileText As New ArrayList

        Try
            sFileFoldName = gsAppPath & "Ini" & "\"
            sFileFileName = "DATABASE.ini"
            sFilePathName = sFileFoldName & sFileFileName

            '파일 읽기... 
            Dim objStreamReader As New IO.StreamReader(sFilePathName)
            ' The loop also stores the final Nothing returned at end of file, so a seven-line file
            ' yields eight entries; only indexes 0 to 6 are used.
            Do
                sFileText = objStreamReader.ReadLine()
                astrFileText.Add(sFileText)
            Loop Until sFileText Is Nothing
            objStreamReader.Close()
            objStreamReader = Nothing

            '파일읽기에서 항목을 얻고... 
            nFileLineSize = -1
            nFileLineSize = nFileLineSize + 1 : gsDBType = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBIPv4 = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBPort = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBName = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBUser = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBPass = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)
            nFileLineSize = nFileLineSize + 1 : gsDBUncar = gf_Aes_Decrypt(astrFileText.Item(nFileLineSize), gsAesKey)

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False without logging when any of the first six settings is empty; gsDBUncar is not
    ''' checked.
    ''' </summary>
    Public Function gf_Database_Open() As Boolean

        Dim sDBConBuilder As String = String.Empty

        ' Select Case 0 compares 0 with each Length in turn, so the first empty field matches; for
        ' example, a set type and address with an empty port stop at the third Case.
        Select Case 0
            Case gsDBType.Length : Return Nothing
            Case gsDBIPv4.Length : Return Nothing
            Case gsDBPort.Length : Return Nothing
            Case gsDBName.Length : Return Nothing
            Case gsDBUser.Length : Return Nothing
            Case gsDBPass.Length : Return Nothing
        End Select

        Try
            'DATABASE CONNECTION STRING...
            sDBConBuilder = String.Empty
            ' The connection string is built by plain concatenation of the loaded settings, with a
            ' three-second connection timeout and euckr as the character set.
            sDBConBuilder = sDBConBuilder & "Persist Security Info=False;"
            sDBConBuilder = sDBConBuilder & "Server=" & gsDBIPv4 & ";"
            sDBConBuilder = sDBConBuilder & "Port=" & gsDBPort & ";"
            sDBConBuilder = sDBConBuilder & "Database=" & gsDBName & ";"
            sDBConBuilder = sDBConBuilder & "Username=" & gsDBUser & ";"
            sDBConBuilder = sDBConBuilder & "Password=" & gsDBPass & ";"
            sDBConBuilder = sDBConBuilder & "Connection Timeout=" & "3" & ";"
            sDBConBuilder = sDBConBuilder & "Charset=" & "euckr"

            '데이터베이스 연결...
            If DBCon IsNot Nothing Then DBCon.Close()
            DBCon = New MySqlConnection(sDBConBuilder)
            With DBCon
                '데이터베이스 해제후 연결...
                If .State > 0 Then .Close()
                ' Ping's Boolean result is compared with Nothing, that is False, so Open runs only
                ' when Ping does not report a live connection.
                If .Ping = Nothing Then .Open()
            End With
            ' Success is judged by the resulting connection state rather than by Open returning,
            ' and gbDBOpen is set to match it.
            If DBCon.State = ConnectionState.Open Then
                gbDBOpen = True
                gf_Log_Keep(SectionName, "데이터베이스 연결에 성공하였습니다.")
                Return True
            Else
                gbDBOpen = Nothing
                gf_Log_Keep(SectionName, "데이터베이스 연결에 실패하였습니다.")
                Return Nothing
            End If
        Catch ex As Exception
            gbDBOpen = Nothing
            gf_Log_Keep(SectionName, "데이터베이스 연결에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A Nothing DBCon raises an exception on the first line; the Catch logs it, clears gbDBOpen
    ''' and returns False.
    ''' </summary>
    Public Function gf_Database_Close() As Boolean
        Try
            DBCon.Close()
            If DBCon.State <> ConnectionState.Open Then
                gbDBOpen = Nothing
                gf_Log_Keep(SectionName, "데이터베이스 끊기에 성공하였습니다.")
                Return True
            Else
                gbDBOpen = True
                gf_Log_Keep(SectionName, "데이터베이스 끊기에 실패하였습니다.")
                Return Nothing
            End If
        Catch ex As Exception
            gbDBOpen = Nothing
            gf_Log_Keep(SectionName, "데이터베이스 끊기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Tests the live connection by running a query instead of relying on gbDBOpen; the same
    ''' empty-setting guard as Open returns False first.
    ''' </summary>
    Public Function gf_Database_Check() As Boolean

        Select Case 0
            Case gsDBType.Length : Return Nothing
            Case gsDBIPv4.Length : Return Nothing
            Case gsDBPort.Length : Return Nothing
            Case gsDBName.Length : Return Nothing
            Case gsDBUser.Length : Return Nothing
            Case gsDBPass.Length : Return Nothing
        End Select

        DBSQL3 = ""
        ' SELECT NOW() needs no table, so any open connection answers it with one row.
        DBSQL3 = DBSQL3 & "SELECT NOW()"

        Try
            ' On reader failure the flag is cleared and control jumps to SkipCode, which logs the
            ' failure and returns the cleared flag.
            If Not gf_Database_Reader(DBSQL3, DBRS3, DBCmd3) Then gbDBOpen = Nothing : GoTo SkipCode
            Do While DBRS3.Read()
                ' A non-empty first column sets the flag to True; if no row comes back, the flag
                ' keeps its previous value.
                If Len(DBRS3.Item(0).ToString()) > 0 Then gbDBOpen = True Else gbDBOpen = Nothing
            Loop
            DBRS3.Close() : Return gbDBOpen
SkipCode:
            DBRS3.Close() : gf_Log_Keep(SectionName, "데이터베이스 연결체크에 실패하였습니다.") : Return gbDBOpen
        Catch ex As Exception
            gbDBOpen = Nothing
            gf_Log_Keep(SectionName, "데이터베이스 연결체크에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Points the caller's command at DBCon with the given SQL and hands the new reader back
    ''' through ByRef; the caller reads and closes it. A failure in ExecuteReader is logged and
    ''' gives False.
    ''' </summary>
    Public Function gf_Database_Reader(ByVal asSQL As String, ByRef aDBRS As MySqlDataReader, ByRef aDBCmd As MySqlCommand) As Boolean
        aDBCmd.CommandText = asSQL
        aDBCmd.Connection = DBCon
        Try
            aDBRS = aDBCmd.ExecuteReader()
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 SQL쿼리 읽기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows on a fresh command, which is disposed on both success
    ''' and failure; the SQL text is included in the failure log.
    ''' </summary>
    Public Function gf_Database_Execute(ByVal asSQL As String) As Boolean
        Dim objDBCmd As New MySqlCommand(asSQL, DBCon)
        Try
            objDBCmd.ExecuteNonQuery()
            objDBCmd.Dispose()
            Return True
        Catch ex As Exception
            objDBCmd.Dispose()
            gf_Log_Keep(SectionName, asSQL & Space(1) & "데이터베이스 SQL쿼리 실행에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each call runs gf_Database_Check, so updating the lamp costs a query round trip. Obj must be
    ''' a PictureBox; any other type fails the implicit conversion, which is logged, and the
    ''' function returns False.
    ''' </summary>
    Public Function gf_Database_SetLamp(ByVal Obj As Object) As Boolean

        Dim objPCB As PictureBox = Nothing

        Try
            Dim bDBCheck As Boolean = gf_Database_Check() '데이터베이스 체크...

            objPCB = Obj
            If bDBCheck Then
                ' The image is taken from the main form: picIco4 when connected and picIco1 when
                ' not.
                objPCB.Image = frmApp_Main.picIco4.Image   '위젯램프 ON...
            Else
                objPCB.Image = frmApp_Main.picIco1.Image   '위젯램프 OFF...
            End If
            objPCB = Nothing
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 연결램프 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The two buttons are set opposite to each other: Obj1 is enabled only while the check fails,
    ''' and Obj2 only while it succeeds.
    ''' </summary>
    Public Function gf_Database_SetButton(ByVal Obj1 As Object, ByVal Obj2 As Object) As Boolean

        Dim objBTC1 As Button = Nothing
        Dim objBTC2 As Button = Nothing

        Try

            Dim bDBCheck As Boolean = gf_Database_Check() '데이터베이스 체크...

            objBTC1 = Obj1
            If bDBCheck Then objBTC1.Enabled = False Else objBTC1.Enabled = True
            objBTC1 = Nothing

            objBTC2 = Obj2
            If bDBCheck Then objBTC2.Enabled = True Else objBTC2.Enabled = False
            objBTC2 = Nothing

            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 연결버튼 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills the combo box with a single fixed choice and selects it.
    ''' </summary>
    Public Function gf_Database_SetType(ByVal Obj As Object) As Boolean

        Dim objCBC As ComboBox = Nothing

        Try
            objCBC = Obj
            objCBC.Items.Clear() : objCBC.Items.Add("MY-SQL") : objCBC.SelectedIndex = 0
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 타입 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    Public Function gf_Database_SetIPv4(ByVal Obj As Object) As Boolean

        Dim objCBC As ComboBox = Nothing

        Try
            objCBC = Obj
            objCBC.Items.Clear()
            ' The loop adds nine fixed addresses whose last part runs from 1 to 9, and index 0
            ' selects the one ending in 1.
            For nIdx As Integer = 1 To 9 Step 1
                objCBC.Items.Add("192.168.1." & nIdx)
            Next
            objCBC.SelectedIndex = 0
            objCBC = Nothing
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 IPv4 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Offers one fixed port value and selects it.
    ''' </summary>
    Public Function gf_Database_SetPort(ByVal Obj As Object) As Boolean

        Dim objCBC As ComboBox = Nothing

        Try
            objCBC = Obj
            objCBC.Items.Clear() : objCBC.Items.Add("1433") : objCBC.SelectedIndex = 0
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 포트 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Offers two fixed database names and selects the first.
    ''' </summary>
    Public Function gf_Database_SetName(ByVal Obj As Object) As Boolean

        Dim objCBC As ComboBox = Nothing

        Try
            objCBC = Obj
            objCBC.Items.Clear() : objCBC.Items.Add("IDEA_ACS") : objCBC.Items.Add("IDEA_POS") : objCBC.SelectedIndex = 0
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 명칭 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Offers one fixed login name and selects it; these combo setters only fill choices and do not
    ''' write to the shared setting fields.
    ''' </summary>
    Public Function gf_Database_SetUser(ByVal Obj As Object) As Boolean

        Dim objCBC As ComboBox = Nothing

        Try
            objCBC = Obj
            objCBC.Items.Clear() : objCBC.Items.Add("sa") : objCBC.SelectedIndex = 0
            Return True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "데이터베이스 로그인ID 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return Nothing
        End Try
    End Function

End Module
