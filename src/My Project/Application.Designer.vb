Namespace My
    ''' <summary>
    ''' Starts the program with MainForm; the compiler supplies the rest of MyApplication.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VideoConverter.MainForm
        End Sub
    End Class
End Namespace
