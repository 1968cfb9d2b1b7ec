' Verifies a hardware key through a native library by opening the key, authenticating it with a
' fixed password, reading its first data block, checking the content and then closing the handle.
' Module-level flags hold each stage's result, and only USB_LOCK_Flag survives the close, so
' gf_USBLOCK_Check must run after gf_USBLOCK_Create. Setting USB_LOCK_Use to False makes each
' stage report success without calling the library. Every stage logs its outcome under one section
' name.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net.Dns

Module modSystem_USBLock

#Region "USB Lock DLL Function"

    ''' <summary>
    ''' Every caller in this module treats a return of 0 as success, and the open call also accepts
    ''' 8.
    ''' </summary>
    Declare Function LC_open Lib "lc1.dll" (ByVal Vendor As Integer, ByVal Index As Integer, ByRef Handle As Integer) As Integer
    Declare Function LC_close Lib "lc1.dll" (ByVal Handle As Integer) As Integer
    Declare Function LC_passwd Lib "lc1.dll" (ByVal Handle As Integer, ByVal Flag As Integer, ByVal Password As String) As Integer
    ''' <summary>
    ''' The caller passes its first array element by reference as the buffer start.
    ''' </summary>
    Declare Function LC_read Lib "lc1.dll" (ByVal Handle As Integer, ByVal Block As Integer, ByRef Buffer As Byte) As Integer

#End Region

    Private SectionName As String = "SYSTEM_USBLOCK"

    ''' <summary>
    ''' Master switch. When False, every function here except Dispose returns True at once, and
    ''' Dispose's reset is skipped because it goes through Init.
    ''' </summary>
    Public USB_LOCK_Use As Boolean = True
    Public USB_LOCK_Open As Boolean = False
    Public USB_LOCK_Pass As Boolean = False
    Public USB_LOCK_Read As Boolean = False
    ''' <summary>
    ''' Set True only when the block content matched, and it is the only flag gf_USBLOCK_Check
    ''' reads.
    ''' </summary>
    Public USB_LOCK_Flag As Boolean = False
    ''' <summary>
    ''' Filled by LC_open, passed to every later library call, and reset to 0 by Init.
    ''' </summary>
    Public USB_LOCK_Handle As Integer = 0

    ''' <summary>
    ''' USB LOCK 초기화
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Init() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            USB_LOCK_Open = False
            USB_LOCK_Pass = False
            USB_LOCK_Read = False
            USB_LOCK_Flag = False

            USB_LOCK_Handle = 0

            gf_Log_Keep(SectionName, "USB LOCK 초기화에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 초기화에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 생성
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Create() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            Dim AppPath As String = System.AppDomain.CurrentDomain.BaseDirectory

            ' Clears flags left by an earlier run so a previous success cannot carry into this
            ' check.
            gf_USBLOCK_Init()

            If gf_File_Exists(AppPath & "lc1.dll") = False Then
                MessageBox.Show("키락 DLL 파일이 존재하지 않습니다. - (주)welvelix", "확인", MessageBoxButtons.OK)
                ' Each failed stage jumps to the shared failure label inside the Try, so the
                ' Finally block still runs.
                GoTo Error_Renamed
            End If

            If gf_USBLOCK_Open() = False Then
                MessageBox.Show("지정된 키락을 꼽으세요. - (주)welvelix", "확인", MessageBoxButtons.OK)
                GoTo Error_Renamed
            End If

            If gf_USBLOCK_Password() = False Then
                MessageBox.Show("인증된 키락을 꼽으세요. - (주)welvelix", "확인", MessageBoxButtons.OK)
                GoTo Error_Renamed
            End If

            If gf_USBLOCK_Read() = False Then
                MessageBox.Show("정품의 키락을 꼽으세요. - (주)welvelix", "확인", MessageBoxButtons.OK)
                GoTo Error_Renamed
            End If

            gf_Log_Keep(SectionName, "USB LOCK 생성에 성공하였습니다.")
            Return True

Error_Renamed:
            gf_Log_Keep(SectionName, "USB LOCK 생성에 실패하였습니다.")
            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 생성에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        Finally
            ' Runs on every exit, success or failure, so the handle is released after
            ' verification. Close clears only USB_LOCK_Open, so USB_LOCK_Flag is kept for the
            ' later check.
            gf_USBLOCK_Close()
        End Try
    End Function

    ''' <summary>
    ''' 소멸
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Dispose() As Boolean
        Try
            ' Dispose does not test USB_LOCK_Use itself, but Init does, so with the switch off
            ' nothing is reset.
            gf_USBLOCK_Init()

            gf_Log_Keep(SectionName, "USB LOCK 소멸에 성공하였습니다.")
            Return True
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 소멸에 실패하였습니다.(원인: " & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' USB LOCK 연결
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Open() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            Dim lngResult As Long = -1

            ' The library writes the handle into USB_LOCK_Handle through the ByRef argument.
            lngResult = LC_open(1061109567, 0, USB_LOCK_Handle)
            ' Both 0 and 8 count as a successful open, and any other code leaves USB_LOCK_Open
            ' False.
            If lngResult = 0 Or lngResult = 8 Then
                USB_LOCK_Open = True
                gf_Log_Keep(SectionName, "USB LOCK 연결에 완료하였습니다.")
                Return True
            End If

            USB_LOCK_Open = False
            gf_Log_Keep(SectionName, "USB LOCK 연결에 실패하였습니다.")
            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 연결에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' USB LOCK 끊기
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Close() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            ' USB_LOCK_Open is cleared whether or not the library reports success, and this is
            ' also reached from Create's Finally after a failed open.
            If LC_close(USB_LOCK_Handle) = 0 Then
                USB_LOCK_Open = False
                gf_Log_Keep(SectionName, "USB LOCK 끊기에 완료하였습니다.")
                Return True
            End If

            USB_LOCK_Open = False
            gf_Log_Keep(SectionName, "USB LOCK 끊기에 실패하였습니다.")
            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 끊기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' USB LOCK 인증
    ''' </summary>
    ''' <returns></returns>
    Public Function gf_USBLOCK_Password() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            ' The password is sent with flag 0. Any nonzero result leaves USB_LOCK_Pass False and
            ' stops Create.
            If LC_passwd(USB_LOCK_Handle, 0, "<USB_LOCK_PASSWORD>") = 0 Then
                USB_LOCK_Pass = True
                gf_Log_Keep(SectionName, "USB LOCK 인증에 완료하였습니다.")
                Return True
            End If

            USB_LOCK_Pass = False
            gf_Log_Keep(SectionName, "USB LOCK 인증에 실패하였습니다.")
            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 인증에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            Return False
        End Try
    End Function

    Public Function gf_USBLOCK_Read() As Boolean
        If USB_LOCK_Use = False Then Return True

        Try
            ' The upper bound of 512 gives 513 bytes, but only the first nine are examined below.
            Dim USB_READ_BUFFER(512) As Byte
            Dim Infectionvirus As String

            If LC_read(USB_LOCK_Handle, 0, USB_READ_BUFFER(0)) = 0 Then
                USB_LOCK_Read = True

                Infectionvirus = String.Empty
                ' Builds a string from bytes 0 through 8, one character per byte via Chr.
                For i As Integer = 0 To 8
                    Infectionvirus = Infectionvirus & Chr(USB_READ_BUFFER(i))
                Next

                gf_Log_Keep(SectionName, "USB LOCK 읽기에 완료하였습니다.")

                ' A match sets the flag. A mismatch clears Open, Pass and Flag but leaves
                ' USB_LOCK_Read True, and the function still returns True, so only USB_LOCK_Flag
                ' records the content result.
                If Infectionvirus = "QUARITIA_LPR" Then
                    USB_LOCK_Flag = True
                    gf_Log_Keep(SectionName, "USB LOCK 정품 인증에 성공하였습니다.")
                Else
                    USB_LOCK_Open = False
                    USB_LOCK_Pass = False
                    USB_LOCK_Flag = False
                    gf_Log_Keep(SectionName, "USB LOCK 정품 인증에 실패하였습니다.")
                End If
            Else
                ' A failed read clears all four flags, and Init then also resets the handle to 0
                ' before the jump to the failure log.
                USB_LOCK_Open = False
                USB_LOCK_Pass = False
                USB_LOCK_Read = False
                USB_LOCK_Flag = False

                gf_USBLOCK_Init()

                GoTo Error_Renamed
            End If

            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 성공하였습니다.")
            Return True
Error_Renamed:
            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 실패하였습니다.")
            Return False
        Catch ex As Exception
            gf_Log_Keep(SectionName, "USB LOCK 정품 읽기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")

            gf_USBLOCK_Init()

            Return False
        End Try
    End Function

    Public Function gf_USBLOCK_Check() As Boolean
        Try
            ' With the switch on and the flag unset, the user sees an error and End terminates the
            ' whole process, so the Return below is only reached when the check passes or the
            ' switch is off.
            If USB_LOCK_Use = True And USB_LOCK_Flag = False Then
                MessageBox.Show("정품 소프트웨어 키락을 꼽은 후 재 실행하시기 바랍니다." & vbCrLf & vbCrLf & "실행된 프로그램을 종료 합니다.", "확인", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
