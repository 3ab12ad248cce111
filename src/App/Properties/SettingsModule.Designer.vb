Option Strict On
Option Explicit On


Imports Word实用工具箱
Namespace Global.App.Properties
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module SettingsModule

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Properties.AppSettings
            Get
                Return Global.Properties.AppSettings.Default
            End Get
        End Property

    End Module
End Namespace
