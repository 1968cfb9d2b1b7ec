' Splits path strings into folder and file-name parts and wraps My.Computer.FileSystem calls that
' test, copy and delete files. Every function catches its exceptions, logs the reason under
' SectionName through gf_Log_Keep, and returns "" or False, so callers must check the return
' value.
Option Compare Text
Option Explicit On

Module modSystem_File
    Private SectionName As String = "SYSTEM_FILE"

    '파일 폴더 추출
    Public Function gf_File_Fold(asPath As String, asSymbol As String) As String

        Dim vbTempName As String = String.Empty

        Try
            ' When no separator is given, a backslash is used.
            If Len(asSymbol) < 1 Then asSymbol = "\"

            If InStr(asPath, asSymbol) > 0 Then
                Dim vbSplitData() As String = Split(asPath, asSymbol)

                ' The last segment after the final separator is the file name, and its length
                ' decides how much is cut from the end below.
                vbTempName = vbSplitData(UBound(vbSplitData))
            End If

            ' Example: "C:\a\b.txt" has last segment "b.txt" (5 characters), so "C:\a\" is
            ' returned with its trailing separator. With no separator, or a path ending in one,
            ' the whole path comes back.
            gf_File_Fold = Mid(asPath, 1, Len(asPath) - Len(vbTempName))

        Catch ex As Exception
            gf_Log_Keep(SectionName, "파일 경로 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_File_Fold = ""
        End Try
    End Function

    '파일 이름 추출
    Public Function gf_File_Name(asPath As String, asSymbol As String) As String

        Dim vbTempName As String = String.Empty

        Try
            If Len(asSymbol) < 1 Then asSymbol = "\"

            If InStr(asPath, asSymbol) > 0 Then
                Dim vbSplitData() As String = Split(asPath, asSymbol)

                ' Unlike gf_File_Fold, a path with no separator yields "" here rather than the
                ' input.
                vbTempName = vbSplitData(UBound(vbSplitData))
            End If

            gf_File_Name = vbTempName

        Catch ex As Exception
            gf_Log_Keep(SectionName, "파일 명칭 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_File_Name = ""
        End Try
    End Function

    '파일 존재유무 확인
    Public Function gf_File_Exists(asPath As String) As Boolean

        Try
            gf_File_Exists = My.Computer.FileSystem.FileExists(asPath)

        Catch ex As Exception
            gf_Log_Keep(SectionName, "파일 존재여부 획득에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_File_Exists = False
        End Try
    End Function

    '파일 복사
    Public Function gf_File_Copy(asSour As String, asPath As String) As Boolean

        Try
            ' Without an overwrite flag CopyFile throws when the destination exists, so an
            ' existing target yields False.
            My.Computer.FileSystem.CopyFile(asSour, asPath)

            gf_File_Copy = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "파일 복사에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_File_Copy = False
        End Try
    End Function

    '파일 삭제
    Public Function gf_File_Delete(asPath As String) As Boolean

        Try
            ' A missing file throws, so it is logged and reported as False.
            My.Computer.FileSystem.DeleteFile(asPath)

            gf_File_Delete = True

        Catch ex As Exception
            gf_Log_Keep(SectionName, "파일 삭제에 실패하였습니다." & "(원인: " & ex.Message & ")")
            gf_File_Delete = False
        End Try
    End Function

End Module
