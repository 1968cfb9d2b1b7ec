Imports System.Threading

''' <summary>
''' Test helper: runs the program's UI code on this thread while closing the message boxes it shows,
''' pumps the message loop until a condition holds, unlocks and opens the settings as a user does, and draws plate photos.
''' </summary>
Public Module UiHelper

    ''' <summary> Texts of the message boxes closed by RunClosingMessages. </summary>
    Public Messages As New List(Of String)

    ''' <summary> Runs action; each message box it opens is recorded and closed. </summary>
    Public Sub RunClosingMessages(action As Action)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           Messages.Add(String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & f.Text)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
    End Sub

    ''' <summary> Pumps the message loop until condition is True or timeoutMs passes. </summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 10000) As Boolean
        Dim until As Date = Now.AddMilliseconds(timeoutMs)
        While Now < until
            If condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary> Shows the lock window from the main window and presses 해제 with pass, or 잠금 when pass is Nothing. </summary>
    Public Function Lock(pass As String) As frmApp_Lock
        RunClosingMessages(Sub() Global.CYLEVO.My.MyProject.Forms.frmApp_Main.cmdLock.PerformClick())
        Dim lk As frmApp_Lock = Global.CYLEVO.My.MyProject.Forms.frmApp_Lock
        WaitFor(Function() lk.Visible)
        If pass Is Nothing Then lk.cmdLock.PerformClick() Else lk.txtPass.Text = pass : lk.cmdUnlock.PerformClick()
        Return lk
    End Function

    ''' <summary> Opens 환경설정 as a user does: unlock with the current password, the settings button, then the tab if one is given. </summary>
    Public Function OpenSettings(Optional tab As Integer = -1) As frmSystem_Settings
        If Not Global.CYLEVO.My.MyProject.Forms.frmApp_Main.cmdSettings.Visible Then Lock(gsAppPass)
        RunClosingMessages(Sub() Global.CYLEVO.My.MyProject.Forms.frmApp_Main.cmdSettings.PerformClick())
        Dim f As frmSystem_Settings = Global.CYLEVO.My.MyProject.Forms.frmSystem_Settings
        Assert.That(WaitFor(Function() f.Visible), [Is].True)
        If tab >= 0 Then RunClosingMessages(Sub() f.tabMenu.SelectedIndex = tab)
        Return f
    End Function

    ''' <summary> Draws text in black on a white 1280x960 photo at (x, y) and returns its path (path, or a new temporary file). </summary>
    Public Function Photo(text As String, Optional x As Integer = 300, Optional y As Integer = 400, Optional path As String = Nothing) As String
        If path Is Nothing Then path = IO.Path.Combine(IO.Path.GetTempPath(), "plate_" & Guid.NewGuid().ToString("N") & ".jpg")
        Using bmp As New Drawing.Bitmap(1280, 960), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp), f As New Drawing.Font("NanumGothic", 72, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Pixel)
            g.Clear(Drawing.Color.White)
            g.DrawString(text, f, Drawing.Brushes.Black, x, y)
            bmp.Save(path, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return path
    End Function

End Module
