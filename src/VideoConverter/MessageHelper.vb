Namespace VideoConverter
''' <summary>
''' The program's saved settings, kept with the Visual Basic run-time under one application name.
''' </summary>
Friend NotInheritable Class MessageHelper

    Private Const AppName As String = "VideoConverter"

    Friend Shared Function ReadSetting(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Return GetSetting(AppName, section, key, defaultValue)
    End Function

    ''' <summary>
    ''' ReadSetting, under the name the profile list's summaries call it by.
    ''' </summary>
    Friend Shared Function es(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Return ReadSetting(section, key, defaultValue)
    End Function

    Friend Shared Sub WriteSetting(ByVal section As String, ByVal key As String, ByVal value As String)
        SaveSetting(AppName, section, key, value)
    End Sub
End Class
End Namespace
