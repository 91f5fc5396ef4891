''' <summary>
''' The debug window (F12 in debug mode): the error window, showing the debug report.
''' </summary>
Public Class DebugForm
    Inherits ErrorMessageForm

    Private Sub DebugForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TextBox_ErrorMsg.Text = Dialogs.DebugReport()
    End Sub

End Class
