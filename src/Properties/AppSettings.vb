Namespace Global.Properties
    ''' <summary>The add-in's settings, read through App.Properties.Settings.</summary>
    Friend NotInheritable Class AppSettings
        Inherits System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' One shared instance for the whole add-in, wrapped by Synchronized so access from several
        ''' threads is synchronized.
        ''' </summary>
        Public Shared ReadOnly Property [Default] As AppSettings = CType(Synchronized(New AppSettings()), AppSettings)
    End Class
End Namespace
