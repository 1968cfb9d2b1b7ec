''' <summary>
''' Keeps the image folder and the image deletion period as two shared strings, saves and reloads
''' them through Ini\IMAGE.ini one per line, and fills ComboBox controls with the choices for each.
''' gf_Image_Create clears both fields and then loads, returning False when the load fails, while
''' gf_Image_Save writes the file and then checks the image folder. Errors are caught, logged under
''' SectionName and reported as False.
''' </summary>
Module modSystem_Image
    Dim SectionName As String = "SETTING_IMAGE"

    Public gsImageFold As String = String.Empty
    Public gsImageDelete As String = String.Empty

    Public Function gf_Image_Init() As Boolean
        Try
            '### Init Public ###
            gsImageFold = String.Empty
            gsImageDelete = String.Empty

            gf_Log_Keep(SectionName, "사진 초기화에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_Create() As Boolean
        Try
            gf_Image_Init()
            ' The load result is checked, so a missing or unreadable IMAGE.ini makes this return
            ' False without logging success, leaving both fields cleared or partly loaded.
            If gf_Image_Load() = False Then Return False

            gf_Log_Keep(SectionName, "사진 생성에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_Dispose() As Boolean
        Try
            gf_Image_Init()

            gf_Log_Keep(SectionName, "사진 소멸에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_Save() As Boolean
        Dim lsPath As String = String.Empty
        Dim lsFold As String = String.Empty
        Dim lsFile As String = String.Empty
        Dim liIndex As Integer = 0
        Dim ltWriter As IO.StreamWriter = Nothing
        Dim larrData As New ArrayList

        Try
            ' Plain concatenation again, so gsAppPath must end with a backslash and the Ini folder
            ' must exist for the writer to open.
            lsFold = gsAppPath & "Ini\"
            lsFile = "IMAGE.ini"

            lsPath = lsFold & lsFile '### File Name ###
            larrData.Add(gsImageFold)
            larrData.Add(gsImageDelete)

            ' Overwrites IMAGE.ini with the two values, folder first and deletion code second,
            ' matching the order gf_Image_Load expects.
            ltWriter = New IO.StreamWriter(lsPath)

            For liIndex = 0 To larrData.Count - 1
                ltWriter.WriteLine(larrData(liIndex))
            Next

            ' The folder step runs only after the file is closed, so a failed write skips it;
            ' gsImageFold is handed unchanged to gf_Fold_Exists and, when that returns False, to
            ' gf_Fold_Create.
            ltWriter.Close()
            ltWriter = Nothing

            '### Check Image Fold ###
            If gf_Fold_Exists(gsImageFold) = False Then gf_Fold_Create(gsImageFold)

            gf_Log_Keep(SectionName, "사진 저장에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 저장에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_Load() As Boolean
        Dim lsPath As String = String.Empty
        Dim lsFold As String = String.Empty
        Dim lsFile As String = String.Empty
        Dim lsLine As String = String.Empty
        Dim liIndex As Integer = -1
        Dim ltReader As IO.StreamReader = Nothing
        Dim larrData As New ArrayList

        Try
            lsFold = gsAppPath & "Ini\"
            lsFile = "IMAGE.ini"

            lsPath = lsFold & lsFile '### File Name ###

            ltReader = New IO.StreamReader(lsPath)

            ' The end-of-file Nothing is added too, so a one-line file still loads with
            ' gsImageDelete set to Nothing and no error, while an empty file sets gsImageFold to
            ' Nothing and then fails on index 1.
            Do
                lsLine = ltReader.ReadLine()
                larrData.Add(lsLine)
            Loop Until lsLine Is Nothing

            ltReader.Close()
            ltReader = Nothing

            liIndex = -1

            liIndex += 1 : gsImageFold = larrData(liIndex)
            liIndex += 1 : gsImageDelete = larrData(liIndex)

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 불러오기에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_SetFold(ByVal Obj As Object) As Boolean
        Try
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            ' Offers one fixed folder path as the only choice.
            ltObj.Items.Add("C:\IDEA_LPR_IMG\")

            ltObj.SelectedIndex = 0

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 저장폴더 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    Public Function gf_Image_SetDelete(ByVal Obj As Object) As Boolean
        Try
            Dim ltObj As ComboBox

            ltObj = CType(Obj, ComboBox)
            ltObj.Items.Clear()

            ' Each item is a label, 100 spaces, then a two-digit month count, which pushes the
            ' number far to the right of the visible label; 안함 carries 00, and the year entries
            ' carry multiples of 12, for example 03년 ends in 36.
            ltObj.Items.Add("안함" & Space(100) & "00")
            ltObj.Items.Add("01개월" & Space(100) & "01")
            ltObj.Items.Add("02개월" & Space(100) & "02")
            ltObj.Items.Add("03개월" & Space(100) & "03")
            ltObj.Items.Add("04개월" & Space(100) & "04")
            ltObj.Items.Add("05개월" & Space(100) & "05")
            ltObj.Items.Add("06개월" & Space(100) & "06")
            ltObj.Items.Add("07개월" & Space(100) & "07")
            ltObj.Items.Add("08개월" & Space(100) & "08")
            ltObj.Items.Add("09개월" & Space(100) & "09")
            ltObj.Items.Add("10개월" & Space(100) & "10")
            ltObj.Items.Add("11개월" & Space(100) & "11")
            ltObj.Items.Add("12개월" & Space(100) & "12")
            ' 01년 ends in 12, the same suffix as 12개월, so the two entries differ only in their
            ' label.
            ltObj.Items.Add("01년" & Space(100) & "12")
            ltObj.Items.Add("02년" & Space(100) & "24")
            ltObj.Items.Add("03년" & Space(100) & "36")
            ltObj.Items.Add("04년" & Space(100) & "48")
            ltObj.Items.Add("05년" & Space(100) & "60")

            ltObj.SelectedIndex = 0

            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 삭제기한 속성 설정에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function
End Module
