Namespace VideoConverter
''' <summary>
''' Reaches the program's forms under the names MainForm's parts give them.
''' </summary>
Friend NotInheritable Class AppContext

    Friend Shared Function Forms() As AppContext
        Return New AppContext
    End Function

    Friend Function SearchForm() As Adder
        Return My.Forms.Adder
    End Function

    Friend Function InfoForm() As FFmpegLog
        Return My.Forms.FFmpegLog
    End Function

    Friend Function LogForm() As FFmpegLog
        Return My.Forms.FFmpegLog
    End Function

    Friend Function SettingsForm() As SettingsForm
        Return My.Forms.SettingsForm
    End Function
End Class
End Namespace
