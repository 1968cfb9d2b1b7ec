' Keeps a daily text log and its two settings, the log root folder and a deletion period, in the
' module fields gsLogFold and gsLogDelete. gf_Log_Create clears them through gf_Log_Init, then
' fills them from the first two lines of Ini\LOG.ini under the application's base directory;
' gf_Log_Save writes them back in the same order. gf_Log_Keep appends one line per call to the
' file for the current day and writes nothing while gsLogFold is empty, so gf_Log_Dispose, which
' calls gf_Log_Init, turns logging off. The view functions open today's folder or file, and the
' two Set functions fill combo boxes with the choices for each setting.
Imports System.IO

Module modSystem_Log
    Private SectionName As String = "SYSTEM_LOG"

    Public gsLogFold As String = String.Empty
    Public gsLogDelete As String = String.Empty

    Public Delegate Sub LogDelegate(ByVal asStr As String)

    Public Function gf_Log_Init() As Boolean
        Try
            gsLogFold = String.Empty
            gsLogDelete = String.Empty

            ' This line is never written, since gsLogFold was just emptied.
            gf_Log_Keep(SectionName, "로그 초기화에 성공하였습니다.")

            gf_Log_Init = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 초기화에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_Init = False
        End Try
    End Function
    Public Function gf_Log_Create() As Boolean
        Try
            ' Init empties both settings before Load fills them. If Load fails, they stay empty
            ' and logging stays off, and this returns False. Messages logged before a successful
            ' Load are dropped.
            gf_Log_Init()

            If gf_Log_Load() = False Then Return False

            gf_Log_Keep(SectionName, "로그 생성에 성공하였습니다.")

            gf_Log_Create = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 생성에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_Create = False
        End Try
    End Function

    Public Function gf_Log_Dispose() As Boolean
        Try
            gf_Log_Init()

            ' Also never written: gf_Log_Init has already emptied gsLogFold.
            gf_Log_Keep(SectionName, "로그 소멸에 성공하였습니다.")

            gf_Log_Dispose = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 소멸에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_Dispose = False
        End Try
    End Function

    Public Function gf_Log_Save() As Boolean
        Dim lstrDirectory As String = String.Empty
        Dim lstrFileName As String = String.Empty
        Dim lstrFullName As String = String.Empty
        Dim lintI As Integer = 0
        Dim lWriter As StreamWriter = Nothing
        Dim larrLog As New ArrayList

        Try
            lstrDirectory = System.AppDomain.CurrentDomain.BaseDirectory & "Ini\"
            lstrFileName = "LOG.ini"
            lstrFullName = lstrDirectory & lstrFileName
            ' The order must match gf_Log_Load: folder first, deletion setting second. The
            ' StreamWriter replaces any existing file and throws if the Ini folder is missing,
            ' which gives False.
            larrLog.Add(gsLogFold)
            larrLog.Add(gsLogDelete)
            lWriter = New StreamWriter(lstrFullName)
            For lintI = 0 To larrLog.Count - 1
                lWriter.WriteLine(larrLog(lintI))
            Next
            lWriter.Close()
            lWriter = Nothing

            ' The log root goes to gf_Fold_Create when gf_Fold_Exists returns False, and only
            ' after the settings are on disk.
            If Not gf_Fold_Exists(gsLogFold) Then gf_Fold_Create(gsLogFold)

            gf_Log_Keep(SectionName, "로그 저장에 성공하였습니다.")

            gf_Log_Save = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 저장에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_Save = False
        End Try
    End Function

    Public Function gf_Log_Load() As Boolean
        Dim lstrDirectory As String = String.Empty
        Dim lstrFileName As String = String.Empty
        Dim lstrFullName As String = String.Empty
        Dim lReader As StreamReader = Nothing
        Dim larrLog As New ArrayList
        Dim lstrString As String = String.Empty
        Dim lCount As Integer = -1

        Try
            lstrDirectory = System.AppDomain.CurrentDomain.BaseDirectory & "Ini\"
            lstrFileName = "LOG.ini"
            lstrFullName = lstrDirectory & lstrFileName

            lReader = New StreamReader(lstrFullName)
            ' The loop also stores the final Nothing from ReadLine. So a one-line file leaves
            ' gsLogDelete as Nothing, and an empty file sets gsLogFold to Nothing before
            ' larrLog(1) throws and False is returned. Lines after the second are ignored, and a
            ' missing file throws from the StreamReader.
            Do
                lstrString = lReader.ReadLine
                larrLog.Add(lstrString)
            Loop Until lstrString Is Nothing
            lReader.Close()
            lReader = Nothing

            lCount = -1
            lCount += 1 : gsLogFold = larrLog(lCount)
            lCount += 1 : gsLogDelete = larrLog(lCount)

            gf_Log_Load = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 불러오기에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_Load = False
        End Try
    End Function

    Public Function gf_Log_FoldView() As Boolean
        Dim lstrArguments As String = String.Empty

        Try
            ' This yields <folder>yyyy\MM, the folder gf_Log_Keep writes to (under Mono "\" is part of
            ' the file name, so it is the folder holding the log file). On Unix the desktop's file
            ' manager gets it through xdg-open. If the folder (Windows) or xdg-open (no desktop) is
            ' missing, the start throws and the message box shows it.
            lstrArguments = Path.GetDirectoryName(Path.GetFullPath(gsLogFold & _
                            Format(Now, "yyyy") & "\" & _
                            Format(Now, "MM") & "\"))
            ' With UseShellExecute, the folder path itself is handed to the shell, which opens it
            ' in its file browser on Windows.
            With New Process
                .StartInfo.UseShellExecute = True
                .StartInfo.FileName = lstrArguments
                If Environment.OSVersion.Platform = PlatformID.Unix Then .StartInfo.FileName = "xdg-open" : .StartInfo.Arguments = """" & lstrArguments & """"
                .Start()
            End With

            gf_Log_FoldView = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            gf_Log_FoldView = False
        End Try
    End Function

    Public Function gf_Log_FileView() As Boolean
        Dim lstrArguments As String = String.Empty
        Dim lstrFolder As String = String.Empty

        Try
            lstrFolder = Format(Now, "yyyy") & "\" & _
                         Format(Now, "MM") & "\"

            ' This builds the same path gf_Log_Keep writes to today, gsLogFold, then yyyy\MM\,
            ' then yyyyMMdd.log, and gives it to Notepad.exe; errors go to a message box, not the
            ' log.
            lstrArguments = gsLogFold & lstrFolder & Format(Now, "yyyyMMdd") & ".log"
            With New Process
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = lstrArguments
                .StartInfo.FileName = "Notepad.exe"
                .Start()
            End With

            gf_Log_FileView = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
            gf_Log_FileView = False
        End Try
    End Function

    Public Function gf_Log_Keep(ByVal asType As String, ByVal asStr As String) As Boolean
        Dim lstrFolder As String = String.Empty
        Dim lstrFileName As String = String.Empty
        Dim lstrString As String = String.Empty

        Try
            ' gsLogFold is joined directly to the year and month folders, so it must end with a
            ' separator. The line is a millisecond timestamp, the bracketed tag and the message,
            ' joined by tabs; tags of 13 characters or fewer get two tabs, e.g. SYSTEM_LOG (10
            ' characters) gets two and a 14-character tag gets one.
            lstrFolder = Format(Now, "yyyy") & "\" & Format(Now, "MM") & "\"
            lstrFileName = gsLogFold & lstrFolder & Format(Now, "yyyyMMdd") & ".log"
            lstrString = ""
            lstrString &= "[" & Format(Now, "yyyy-MM-dd HH:mm:ss.fff") & "]" & vbTab
            lstrString &= "[" & asType & "]" & IIf(asType.Length > 13, vbTab, vbTab & vbTab) & asStr

            ' An empty or Nothing gsLogFold writes nothing, yet True is still returned. Otherwise
            ' the month folder goes to gf_Fold_Create when gf_Fold_Exists returns False, and
            ' WriteAllText appends, creating the day's file on its first use.
            If Len(gsLogFold) > 0 Then
                If Not gf_Fold_Exists(gsLogFold & lstrFolder) Then gf_Fold_Create(gsLogFold & lstrFolder)

                My.Computer.FileSystem.WriteAllText(lstrFileName, lstrString & vbNewLine, True)
            End If

            gf_Log_Keep = True
        Catch ex As Exception
            ' Write errors surface only as this False result.
            gf_Log_Keep = False
        End Try
    End Function

    '//콤보박스
    Public Function gf_Log_SetFold(ByVal Obj As Object) As Boolean
        Try
            With CType(Obj, ComboBox)
                ' Nine fixed roots, each ending in a backslash as gf_Log_Keep's path building
                ' needs; the first is preselected.
                .Items.Clear()
                .Items.Add("C:\IDEA_LPR_LOG\")
                .Items.Add("C:\IDEA_LPR_CH1_LOG\")
                .Items.Add("C:\IDEA_LPR_CH2_LOG\")
                .Items.Add("C:\IDEA_LPR_CH3_LOG\")
                .Items.Add("C:\IDEA_LPR_CH4_LOG\")
                .Items.Add("C:\IDEA_LPR_CH5_LOG\")
                .Items.Add("C:\IDEA_LPR_CH6_LOG\")
                .Items.Add("C:\IDEA_LPR_CH7_LOG\")
                .Items.Add("C:\IDEA_LPR_CH8_LOG\")
                .SelectedIndex = 0
            End With

            gf_Log_SetFold = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 저장폴더 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_SetFold = False
        End Try
    End Function

    Public Function gf_Log_SetDelete(ByVal Obj As Object) As Boolean
        Try
            With CType(Obj, ComboBox)
                .Items.Clear()
                ' Each item is a label, 100 spaces and a two-digit month count, so the count is
                ' the last two characters: the first item (no deletion) is 00, 12개월 and 01년 are
                ' both 12, and 05년 is 60. The first item is preselected.
                .Items.Add("안함" & Space(100) & "00")
                .Items.Add("01개월" & Space(100) & "01")
                .Items.Add("02개월" & Space(100) & "02")
                .Items.Add("03개월" & Space(100) & "03")
                .Items.Add("04개월" & Space(100) & "04")
                .Items.Add("05개월" & Space(100) & "05")
                .Items.Add("06개월" & Space(100) & "06")
                .Items.Add("07개월" & Space(100) & "07")
                .Items.Add("08개월" & Space(100) & "08")
                .Items.Add("09개월" & Space(100) & "09")
                .Items.Add("10개월" & Space(100) & "10")
                .Items.Add("11개월" & Space(100) & "11")
                .Items.Add("12개월" & Space(100) & "12")
                .Items.Add("01년" & Space(100) & "12")
                .Items.Add("02년" & Space(100) & "24")
                .Items.Add("03년" & Space(100) & "36")
                .Items.Add("04년" & Space(100) & "48")
                .Items.Add("05년" & Space(100) & "60")
                .SelectedIndex = 0
            End With

            gf_Log_SetDelete = True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "로그 삭제기한 속성 설정에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Log_SetDelete = False
        End Try
    End Function

End Module
