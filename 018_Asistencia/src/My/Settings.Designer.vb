Namespace My

    ''' <summary>
    ''' The part's settings (Asistencia.exe.config may override them): only the entries its code reads. The services
    ''' point at this machine; the secret, IP fragments, tenant, commune and rut are the site's own and ship empty.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Data file of New(): its Equipo row (disk, processor) and the main connection.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\Asistencia.accdb")>
        Public ReadOnly Property CadenaConexionAsistencia() As String
            Get
                Return CType(Me("CadenaConexionAsistencia"), String)
            End Get
        End Property

        ''' <summary>Call-centre service: takes a query (POST) and lists them (GET ?rut=); stubs/CallCenter on this machine.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8095/ServicioCallcenter.asmx")>
        Public ReadOnly Property UrlCallCenter() As String
            Get
                Return CType(Me("UrlCallCenter"), String)
            End Get
        End Property

        ''' <summary>Token service that updates or deletes a query's record; stubs/CallCenter on this machine.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8095/api/token")>
        Public ReadOnly Property UrlToken() As String
            Get
                Return CType(Me("UrlToken"), String)
            End Get
        End Property

        ''' <summary>Host pinged to tell whether there is a network before the testimonial mail is sent.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public ReadOnly Property HostComprobacionRed() As String
            Get
                Return CType(Me("HostComprobacionRed"), String)
            End Get
        End Property

        ''' <summary>The rut of the employee who sends the queries (empty: the code asks for it).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property RutFuncionario() As String
            Get
                Return CType(Me("RutFuncionario"), String)
            End Get
        End Property

        ''' <summary>The commune code sent with each query.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property codigoComuna() As String
            Get
                Return CType(Me("codigoComuna"), String)
            End Get
        End Property

        ''' <summary>First part of the local IP sent with each query.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ipLocalParte1() As String
            Get
                Return CType(Me("ipLocalParte1"), String)
            End Get
        End Property

        ''' <summary>Second part of the local IP sent with each query.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ipLocalParte2() As String
            Get
                Return CType(Me("ipLocalParte2"), String)
            End Get
        End Property

        ''' <summary>Tenant the token service is asked for.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property TenantId() As String
            Get
                Return CType(Me("TenantId"), String)
            End Get
        End Property

        ''' <summary>First part of the token service's secret.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property secretoParte1() As String
            Get
                Return CType(Me("secretoParte1"), String)
            End Get
        End Property

        ''' <summary>Second part of the token service's secret.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property secretoParte2() As String
            Get
                Return CType(Me("secretoParte2"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Asistencia.My.MySettings
            Get
                Return Global.Asistencia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
