' Fills the about box with the application's name, description, type and version, and logs the
' start and outcome of loading, activating and closing through gf_Log_Keep. SectionName is set at
' load from the upper-cased form name and tags every log entry afterwards. lbShow makes the fields
' fill only on the first activation, and closing resets it.
Option Explicit On

Public Class frmSystem_About
    Private SectionName As String = String.Empty
    Private lbShow As Boolean = False
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the first Activated, so the later log calls already have this tag.
        SectionName = UCase(Me.Name)
        Try
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 로드를 시작하였습니다.")
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 로드에 성공하였습니다.")
        Catch ex As Exception
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 로드에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 닫기를 시작하였습니다.")
            ' 변수 초기화
            lbShow = False
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 닫기에 성공하였습니다.")
        Catch ex As Exception
            ' 로그 처리
            gf_Log_Keep(SectionName, "폼화면 닫기에 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
        End Try
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus; lbShow is set before the Try, so a
        ' failed fill is not retried.
        If lbShow = False Then
            lbShow = True
            Try
                ' 로그 처리
                gf_Log_Keep(SectionName, "폼화면 활성화를 시작하였습니다.")
                ' 기본 정보 출력 
                txtAppName.Text = gsAppName
                txtAppDesc.Text = gsAppDesc
                txtAppType.Text = gsAppType
                txtAppVers.Text = gsAppVers
                ' 로그 처리
                gf_Log_Keep(SectionName, "폼화면 활성화에 성공하였습니다.")
            Catch ex As Exception
                ' 로그 처리
                gf_Log_Keep(SectionName, "폼화면 활성화 실패하였습니다." & Space(1) & "(원인 : " & ex.ToString & ")")
            End Try
        End If
    End Sub

    ' 취소 버튼 클릭
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Close raises FormClosing, which logs the close and clears lbShow.
        Me.Close()
    End Sub

End Class
