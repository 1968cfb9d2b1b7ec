''' <summary>
''' A password dialog that guards leaving the program, with its result kept in the global gbAppExit.
''' Digits come from typing in txtPass or from the on-screen number buttons. Pressing Enter or the
''' OK button compares the upper-cased entry with the global gsAppPass. A match sets gbAppExit to
''' True and closes the form. A mismatch clears the box and keeps the form open, and the close
''' button closes it with gbAppExit set to False.
''' </summary>
Public Class frmApp_Exit
    '={=====================================================================================================
    '= 공통변수 설정
    '={-----------------------------------------
    Dim SectionName As String = String.Empty

    ''' <summary>
    ''' Guards Activated so the focus step runs only on the first activation; later activations,
    ''' such as returning from another window, exit at once.
    ''' </summary>
    Dim lbShow As Boolean = False
    '={=====================================================================================================

    '={=====================================================================================================
    '= Form 이벤트 : Form_Load()
    '=               Form_Activated()
    '={=====================================================================================================
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Upper-cased form name, passed to gf_Log_Keep as the section under which this form's
        ' failures are logged.
        SectionName = UCase(Me.Name)


    End Sub

    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If lbShow = True Then Exit Sub
        lbShow = True

        Try
            txtPass.Focus()

        Catch ex As Exception
            ' Logs the full exception text together with a message that activating the form
            ' failed.
            gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." &
                        Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub
    '={=====================================================================================================

    '={=====================================================================================================
    '= 기능 : 숫자버튼 클릭하기
    '={=====================================================================================================
    Private Sub cmdNum_Click(sender As Object, e As EventArgs) Handles cmdNum0.Click, cmdNum1.Click, cmdNum2.Click, cmdNum3.Click, cmdNum4.Click,
                                                                       cmdNum5.Click, cmdNum6.Click, cmdNum7.Click, cmdNum8.Click, cmdNum9.Click

        '={-----------------------------------------
        '= 변수 설정
        '={-----------------------------------------
        Dim lnBtnNum As Integer

        ' The digit is taken from the last character of the clicked button's name, so cmdNum7
        ' gives 7; this relies on every handled button ending in its own digit.
        lnBtnNum = Microsoft.VisualBasic.Right(sender.Name, 1)

        '={-----------------------------------------
        '= 숫자값 입력하기
        '={-----------------------------------------
        Try
            ' Appends the digit, so button presses build the entry left to right like typing; any
            ' error is swallowed and leaves the text unchanged.
            txtPass.Text = txtPass.Text & lnBtnNum
        Catch ex As Exception

        End Try
    End Sub
    '={=====================================================================================================

    '={=====================================================================================================
    '= 이벤트 : txtPass_KeyUp(Object, KeyEventArgs)
    '= 기능   : 암호 입력후 엔터키로 종료하기
    '={=====================================================================================================
    Private Sub txtPass_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPass.KeyUp
        '={-----------------------------------------
        '= ESC 키 처리
        '={-----------------------------------------
        Try
            Select Case e.KeyCode

                Case Keys.Enter
                    ' Queues simulated Home then Shift+End keystrokes to select the whole entry,
                    ' then runs the same check as the OK button.
                    Call SendKeys.Send("{Home}+{End}")
                    Call cmdOk_Click(Nothing, System.EventArgs.Empty)
                Case Keys.Escape
                    ' Escape puts focus back in the box and selects its text, so the next
                    ' keystrokes replace the entry.
                    txtPass.Focus()
                    Call SendKeys.Send("{Home}+{End}")

            End Select
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    '={=====================================================================================================

    '={=====================================================================================================
    '= 이벤트 : cmdOk
    '= 설명   : 입력한 암호로 로그인 하기
    '={=====================================================================================================
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            '={-----------------------------------------
            '= 변수 설정
            '={-----------------------------------------
            Dim lsInputPass As String

            ' Only the entry is upper-cased, so a match requires gsAppPass itself to be held in
            ' upper case; for example, "abc12" becomes "ABC12".
            lsInputPass = UCase(txtPass.Text)


            '={-----------------------------------------
            '= 프로그램 종료 암호 입력 : gsAppPass
            '={-----------------------------------------
            If lsInputPass = gsAppPass Then
                gbAppExit = True

            Else
                ' gbAppExit is set on every attempt, so a wrong password resets it to False even
                ' after an earlier match.
                gbAppExit = False
            End If

            '={-----------------------------------------
            '= 폼화면 종료하기
            '={-----------------------------------------
            If gbAppExit = True Then
                Me.Close()
            Else
                ' On a mismatch the box is cleared so the next attempt starts empty.
                txtPass.Clear()
            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    '={=====================================================================================================

    '={=====================================================================================================
    '= 이벤트 : cmdClose_Click(Object, EventArgs)
    '= 설명   : 폼화면 종료하기
    '={=====================================================================================================
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Cancelling sets gbAppExit to False before closing, so this close cannot be read as an
        ' approved exit.
        gbAppExit = False
        '={-----------------------------------------
        '= 폼화면 종료하기
        '={-----------------------------------------
        Me.Close()
    End Sub
End Class
