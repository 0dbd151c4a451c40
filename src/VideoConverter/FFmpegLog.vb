' Shows the text in AppState.InfoText in TextBox1 when the form loads.
Namespace VideoConverter
Public Class FFmpegLog

    Private Sub FFmpegLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = AppState.InfoText
    End Sub
End Class
End Namespace
