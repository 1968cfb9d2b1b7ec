' A keypad lock screen that hides or shows five feature buttons on frmApp_Main. Digits from the
' on-screen buttons are appended to txtPass. Enter, or the unlock button, compares the upper-cased
' entry with gsAppPass or one fixed code and stores the result in the shared flag gbAppLock, where
' True means unlocked. The lock button clears that flag, and both paths update the buttons and
' close the form.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmApp_Lock

    Private SectionName As String = String.Empty
    ''' <summary>
    ''' Guards Activated so focus is moved to txtPass only the first time the form is activated.
    ''' </summary>
    Private lbShow As Boolean = False

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Load runs before Activated, so the log section name is already set when a focus failure
        ' is logged.
        SectionName = UCase(Name)

    End Sub

    Private Sub Form_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If lbShow = False Then

            lbShow = True

            Try
                txtPass.Focus()
            Catch ex As Exception
                '화면활성화실패
                Call gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try

        End If

    End Sub

    Private Sub cmdNum_Click(sender As Object, e As EventArgs) Handles cmdNum0.Click, cmdNum1.Click, cmdNum2.Click, cmdNum3.Click, cmdNum4.Click, cmdNum5.Click, cmdNum6.Click, cmdNum7.Click, cmdNum8.Click, cmdNum9.Click

        ' The digit is the last character of the sender's name, so cmdNum7 appends 7; this
        ' late-bound Name access relies on Option Strict Off.
        Dim lnNum As Integer = CInt(Strings.Right(sender.Name, 1))
        Try
            txtPass.Text = txtPass.Text & lnNum
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtPass_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPass.KeyUp

        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    SendKeys.Send("{Home}+{End}")
                    ' Enter runs the same check as clicking unlock.
                    Call cmdUnlock_Click(Nothing, System.EventArgs.Empty)
                Case Keys.Escape
                    txtPass.Focus()
                    SendKeys.Send("{Home}+{End}")
            End Select
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdUnlock_Click(sender As Object, e As EventArgs) Handles cmdUnlock.Click
        Try

            Select Case UCase(txtPass.Text)
                Case gsAppPass : gbAppLock = True
                Case "<MASTER_PIN>" : gbAppLock = True
                Case Else : gbAppLock = False
            End Select

            ' On a match, the buttons are shown before the form closes; a wrong entry only clears
            ' the box and leaves the form open.
            If gbAppLock = True Then
                '버튼 사용
                Call f_Button_Visible(gbAppLock)
                Call Me.Close()
            Else
                '잠금해제 실패
                txtPass.Clear()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdLock_Click(sender As Object, e As EventArgs) Handles cmdLock.Click
        Try
            gbAppLock = False
            Call f_Button_Visible(gbAppLock)
            Call Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passing True shows all five main-form buttons and False hides them; any error is ignored.
    ''' </summary>
    Private Sub f_Button_Visible(ByVal abLock As Boolean)

        Try
            With frmApp_Main
                .cmdEngine.Visible = abLock
                .cmdMonthly.Visible = abLock
                .cmdRetail.Visible = abLock
                .cmdHistory.Visible = abLock
                .cmdSettings.Visible = abLock
            End With
        Catch ex As Exception

        End Try

    End Sub


End Class
