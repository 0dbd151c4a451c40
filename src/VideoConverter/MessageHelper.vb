Namespace VideoConverter
''' <summary>
''' The program's saved settings, kept with the Visual Basic run-time under one application name.
''' </summary>
Friend NotInheritable Class MessageHelper

    Private Const AppName As String = "VideoConverter"

    Friend Shared Function readConfigData(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Return GetSetting(AppName, section, key, defaultValue)
    End Function

    Friend Shared Sub registerConfigData(ByVal section As String, ByVal key As String, ByVal value As String)
        SaveSetting(AppName, section, key, value)
    End Sub

    Friend Shared Function es(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Return readConfigData(section, key, defaultValue)
    End Function

    Friend Shared Sub WriteSetting(ByVal section As String, ByVal key As String, ByVal value As String)
        registerConfigData(section, key, value)
    End Sub
End Class
End Namespace
