Namespace My
    ''' <summary>
    ''' The program's settings class; SettingsAccessor hands out its one instance.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)
    End Class
End Namespace
