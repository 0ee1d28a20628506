' The part's own settings (the entries its code reads).
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' The same file that frm_Principal.AbroConexionInformes fills: Informes\Informes.accdb beside the program.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\Informes\Informes.accdb")>
        Public ReadOnly Property InformesConnectionString() As String
            Get
                Return CType(Me("InformesConnectionString"), String)
            End Get
        End Property

        ' Date format of queries on an Access database.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MM/dd/yyyy")>
        Public ReadOnly Property Formato_Fecha() As String
            Get
                Return CType(Me("Formato_Fecha"), String)
            End Get
        End Property

        ' Date format of queries on the server database.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("yyyyMMdd")>
        Public ReadOnly Property Formato_Fecha_departamento() As String
            Get
                Return CType(Me("Formato_Fecha_departamento"), String)
            End Get
        End Property

        ' Folder of XML.mdb, under the program's folder.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\Informes\")>
        Public ReadOnly Property rutaBDInformes() As String
            Get
                Return CType(Me("rutaBDInformes"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Clientes.My.MySettings
            Get
                Return Global.Clientes.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
