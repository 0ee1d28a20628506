' The till's own settings (only the entries its code reads).
Namespace My

    <Global.System.Configuration.SettingsProvider(GetType(Global.System.Configuration.LocalFileSettingsProvider))>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>The till's number, written with the returns it logs.</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("1")>
        Public ReadOnly Property numCaja() As Integer
            Get
                Return CType(Me("numCaja"), Integer)
            End Get
        End Property

        ''' <summary>Whether the company sells with invoices and receipts (frmSelTipoVenta's captions).</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")>
        Public ReadOnly Property Empresa() As Boolean
            Get
                Return CType(Me("Empresa"), Boolean)
            End Get
        End Property

        ' The colouring of frmSelTipoVenta's buttons and texts, handed to Utilidades.Colorear.
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property UsuarioBotones() As Object
            Get
                Return Me("UsuarioBotones")
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property UsuarioTexto() As String
            Get
                Return CType(Me("UsuarioTexto"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property UsuarioTextoBotones() As String
            Get
                Return CType(Me("UsuarioTextoBotones"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Caja_TPV.My.MySettings
            Get
                Return Global.Caja_TPV.My.MySettings.Default
            End Get
        End Property
    End Module

    ''' <summary>The till's own resources: a blank placeholder for the missing cancel icon.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Friend ReadOnly Property iconoCancel() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(32, 32)
            End Get
        End Property
    End Module

End Namespace
