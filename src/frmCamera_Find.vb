''' <summary>
''' Lets the user pick a camera through CameraPort, with lstLog as the list box handed to every
''' CameraPort call. Form_Start passes lstLog to CameraFind. OK clears CameraPort's CameraCode and
''' SerialCode, calls CameraSetCode and reads back the CameraCode it leaves. Cancel only clears both
''' codes. When gbAppSet is true, OK writes the read-back code into frmSystem_Settings.cboCameraCode
''' and Cancel blanks that combo, and both then close the form. A failure in Form_Start goes to
''' gf_Log_Keep under SectionName, while a failure in a button shows a message box.
''' </summary>
Public Class frmCamera_Find

    '화면 설정 =========================================================================
    Dim SectionName As String = String.Empty '---> gf_Log_Keep 함수에 사용할 ===========
    '=================================================================================
    Dim lbShow As Boolean = False


    '폼 로드 ===========================================================================
    '=================================================================================
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The upper-cased form name becomes the section label that gf_Log_Keep receives from this
        ' form, and it is filled only once the form has loaded.
        SectionName = UCase(Me.Name) '---> 고정 <---
    End Sub
    '=================================================================================
    


    '폼 종료 ===========================================================================
    '=================================================================================
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
    '=================================================================================


    '폼 활성화 =========================================================================
    '=================================================================================
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' lbShow turns Activated into a run-once hook: the first activation sets it, and later
        ' activations, such as returning from another window, skip the block.
        If Not lbShow Then
            lbShow = True
            '폼 초기 설정을 작성하는 구간 입니다.
        End If
    End Sub
    '=================================================================================
    

    '=================================================================================
    Public Sub Form_Start()
        '=================================================================================
        Try

            '------------------------------------------------------------------------------------
            Call CameraPort.CameraFind(lstLog)
            '------------------------------------------------------------------------------------

        Catch ex As Exception
            ' The failure is logged rather than shown, so the form stays open with whatever lstLog
            ' already holds; ex.ToString carries the exception type, message and stack trace.
            gf_Log_Keep(SectionName, "폼화면 시작에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '=================================================================================

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            Dim strCam As String = String.Empty
            With CameraPort
                ' Both codes are blanked before CameraSetCode runs, so if that call sets no code,
                ' strCam reads back as empty instead of keeping an earlier selection.
                .CameraCode = "" : .SerialCode = ""
                .CameraSetCode(lstLog)
                strCam = .CameraCode
            End With

            ' The settings combo is written only when gbAppSet is true; otherwise the choice stays
            ' only in CameraPort.
            If gbAppSet Then
                frmSystem_Settings.cboCameraCode.Text = strCam
            End If

            Me.Close()

        Catch ex As Exception
            ' Any exception above, including one from CameraSetCode, skips Me.Close, so the form
            ' stays open for another try.
            MessageBox.Show("카메라 선택에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try
            With CameraPort
                ' Releasing only clears both codes, and the settings combo is blanked.
                .CameraCode = "" : .SerialCode = ""
            End With

            ' Mirrors the OK path, so the settings combo never keeps a code that CameraPort no
            ' longer holds.
            If gbAppSet Then
                frmSystem_Settings.cboCameraCode.Text = String.Empty
            End If

            Me.Close()

        Catch ex As Exception
            ' As with OK, an exception skips Me.Close and leaves the form open.
            MessageBox.Show("카메라 설정에 실패하였습니다.", "에러", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes without touching CameraPort or the settings combo, unlike Cancel, which clears
        ' both codes first.
        Close()
    End Sub
End Class
