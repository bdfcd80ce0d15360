Option Strict On
Option Explicit On

Namespace My

    ' The My.Settings property that the settings designer writes beside MySettings.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Syvafen.Fenix.SSL.Ezop.My.MySettings
            Get
                Return Global.Syvafen.Fenix.SSL.Ezop.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
