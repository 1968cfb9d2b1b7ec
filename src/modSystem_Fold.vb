' Wraps My.Computer.FileSystem directory operations: create, delete when empty, set the process
' current directory, test existence, and read the current user's special folder paths. Every
' function catches its exceptions, logs the reason under SectionName through gf_Log_Keep, and
' returns False or "" instead of throwing.
Option Explicit On

Module modSystem_Fold
    Private SectionName As String = "SYSTEM_FOLD"

    '폴더 생성
    Public Function gf_Fold_Create(asPath As String) As Boolean

        Try
            ' CreateDirectory also creates missing parent folders and does not fail when the
            ' folder already exists, so True does not mean a new folder was made.
            My.Computer.FileSystem.CreateDirectory(asPath)

            gf_Fold_Create = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 생성에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_Create = False
        End Try
    End Function

    '폴더 삭제
    Public Function gf_Fold_Delete(asPath As String) As Boolean

        Try
            ' A folder that still holds files or subfolders throws, which is logged and returned
            ' as False. Callers must empty it first.
            My.Computer.FileSystem.DeleteDirectory(asPath, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)

            gf_Fold_Delete = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 삭제에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_Delete = False
        End Try
    End Function

    '폴더 경로지정
    Public Function gf_Fold_Current(asPath As String) As Boolean

        Try
            ' This changes the current directory for the whole process, so every relative path
            ' used afterwards resolves against asPath.
            My.Computer.FileSystem.CurrentDirectory = asPath

            gf_Fold_Current = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 경로지정에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_Current = False
        End Try
    End Function

    '폴더 존재유무 확인
    Public Function gf_Fold_Exists(asPath As String) As Boolean

        Try
            ' DirectoryExists returns False for missing or inaccessible paths rather than
            ' throwing.
            gf_Fold_Exists = My.Computer.FileSystem.DirectoryExists(asPath)

        Catch ex As Exception
            gf_Log_Keep(SectionName, "폴더 존재유무 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_Exists = False
        End Try
    End Function

    '폴더 경로추출 - 바탕화면
    Public Function gf_Fold_DeskTop(asPath As String) As String

        Try
            gf_Fold_DeskTop = My.Computer.FileSystem.SpecialDirectories.Desktop

        Catch ex As Exception
            gf_Log_Keep(SectionName, "바탕화면 폴더경로에 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_DeskTop = ""
        End Try
    End Function

    '폴더 경로추출 - 프로그램 설치폴더
    Public Function gf_Fold_Programs(asPath As String) As String

        Try
            ' SpecialDirectories.Programs is the current user's Start menu Programs folder, not
            ' the folder where applications are installed.
            gf_Fold_Programs = My.Computer.FileSystem.SpecialDirectories.Programs

        Catch ex As Exception
            gf_Log_Keep(SectionName, "프로그램 폴더경로에 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_Programs = ""
        End Try
    End Function

    '폴더 경로추출 - 내문서
    Public Function gf_Fold_MyDocuments(asPath As String) As String

        Try
            ' These special-folder properties throw when the folder path is empty or unavailable,
            ' which ends in the "" fallback.
            gf_Fold_MyDocuments = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        Catch ex As Exception
            gf_Log_Keep(SectionName, "문서 폴더경로에 추출에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_MyDocuments = ""
        End Try
    End Function

    '폴더 경로추출 - 내음악
    Public Function gf_Fold_MyMusic(asPath As String) As String

        Try
            gf_Fold_MyMusic = My.Computer.FileSystem.SpecialDirectories.MyMusic

        Catch ex As Exception
            gf_Log_Keep(SectionName, "음악 폴더경로에 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_MyMusic = ""
        End Try
    End Function

    '폴더 경로추출 - 내사진
    Public Function gf_Fold_MyPictures(asPath As String) As String

        Try
            gf_Fold_MyPictures = My.Computer.FileSystem.SpecialDirectories.MyPictures

        Catch ex As Exception
            gf_Log_Keep(SectionName, "사진 폴더경로에 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_Fold_MyPictures = ""
        End Try
    End Function
End Module
