''' <summary>
''' Fills lstLog by passing it to CameraPort.CameraInfo in Form_Start, and the buttons then act on
''' whatever lines the list holds. Copy joins the lines into clipboard text. Save hands each line to
''' gf_Log_Keep under the fixed section "저장" rather than SectionName. A failure in Form_Start is
''' logged under SectionName, which Form_Load sets from the upper-cased form name.
''' </summary>
Public Class frmCamera_Info

    '화면 설정 =========================================================================
    Dim SectionName As String = String.Empty '---> gf_Log_Keep 함수에 사용할 ===========
    '=================================================================================
    Dim lbShow As Boolean = False


    '폼 로드 ===========================================================================
    '=================================================================================
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The upper-cased form name is the section label for this form's startup failure log, and
        ' it is set only once the form has loaded.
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
        ' lbShow makes this block run on the first activation only; later activations find it set
        ' and skip it.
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
            Call CameraPort.CameraInfo(lstLog)
            '------------------------------------------------------------------------------------

        Catch ex As Exception
            ' Failures are logged instead of shown, leaving lstLog with whatever CameraInfo added
            ' before the exception; ex.ToString includes the stack trace.
            gf_Log_Keep(SectionName, "폼화면 시작에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '=================================================================================
    Private Sub cmdClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClipboard.Click
        Dim sStr As String = String.Empty
        ' Every line, the last included, ends with a newline. An empty list yields an empty
        ' string, which only clears the clipboard.
        For i As Integer = 0 To lstLog.Items.Count - 1
            ' For two items "A" and "B", the text becomes "A", a newline, "B" and a closing
            ' newline.
            sStr = sStr & lstLog.Items(i).ToString & vbNewLine
        Next

        ' Clearing comes first so earlier clipboard content is gone even when SetText is skipped;
        ' the length check is needed because Clipboard.SetText throws on an empty string.
        Call Clipboard.Clear()
        If sStr.Length > 0 Then Call Clipboard.SetText(sStr)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Each list line becomes its own gf_Log_Keep call, so three lines make three entries and
        ' an empty list writes nothing.
        For i As Integer = 0 To lstLog.Items.Count - 1
            gf_Log_Keep("저장", lstLog.Items(i).ToString)
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes without copying or saving, so lines not yet copied or saved go with the form.
        Close()
    End Sub
End Class
