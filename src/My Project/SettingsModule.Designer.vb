Option Strict On
Option Explicit On


Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module SettingsModule

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.App.Configuration.AppSettings
            Get
                Return Global.App.Configuration.AppSettings.Default
            End Get
        End Property
    End Module
End Namespace
