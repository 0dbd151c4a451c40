Namespace VideoConverter
''' <summary>
''' Top-most log window with one docked multiline text box.
''' </summary>
Public Class FFmpegLog

    ''' <summary>
    ''' The text box that shows FFmpeg's output.
    ''' </summary>
    Friend ReadOnly Property InfoTextBox As TextBox
        Get
            Return TextBox1
        End Get
    End Property

    Private Sub FFmpegLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = AppState.InfoText
    End Sub
End Class
End Namespace
