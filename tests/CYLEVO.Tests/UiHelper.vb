Imports System.Threading

''' <summary>
''' Test helper: runs the program's UI code on this thread while closing the message boxes it shows,
''' and pumps the message loop until a condition holds.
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

End Module
