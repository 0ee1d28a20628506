Option Strict On
Option Explicit On


Imports CodigoBarras
Namespace Global.BarcodeApp

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module AppSettingsModule

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.CodigoBarras.My.MySettings
            Get
                Return Global.CodigoBarras.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
