Namespace My

    ''' <summary>
    ''' The part's own settings (its settings file is not in the repository): the ten the window
    ''' reads when it is made, with plain defaults.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>A new payment method takes the next free code.</summary>
        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property Codigo_Autonumerico() As Boolean
            Get
                Return CType(Me("Codigo_Autonumerico"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Codigo_Autonumerico") = value
            End Set
        End Property

        ''' <summary>Payment methods may be deleted.</summary>
        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property Eliminar_Registros() As Boolean
            Get
                Return CType(Me("Eliminar_Registros"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Eliminar_Registros") = value
            End Set
        End Property

        ''' <summary>A payment method is saved only with a name.</summary>
        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("True")>
        Public Property Validar_Registros() As Boolean
            Get
                Return CType(Me("Validar_Registros"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Validar_Registros") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("0")>
        Public Property Autocalculo_FP() As Integer
            Get
                Return CType(Me("Autocalculo_FP"), Integer)
            End Get
            Set(value As Integer)
                Me("Autocalculo_FP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")>
        Public Property Resolucion() As Boolean
            Get
                Return CType(Me("Resolucion"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Resolucion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("21")>
        Public Property IVA() As Long
            Get
                Return CType(Me("IVA"), Long)
            End Get
            Set(value As Long)
                Me("IVA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")>
        Public Property Base_Auto() As Boolean
            Get
                Return CType(Me("Base_Auto"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Base_Auto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("False")>
        Public Property Pref_Cajas_Texto() As Boolean
            Get
                Return CType(Me("Pref_Cajas_Texto"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Pref_Cajas_Texto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public Property EmpresaPred() As String
            Get
                Return CType(Me("EmpresaPred"), String)
            End Get
            Set(value As String)
                Me("EmpresaPred") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("0")>
        Public Property CNombrePC() As Long
            Get
                Return CType(Me("CNombrePC"), Long)
            End Get
            Set(value As Long)
                Me("CNombrePC") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module SettingsAccessor
        Friend ReadOnly Property Settings() As Global.FormasPago.My.MySettings
            Get
                Return Global.FormasPago.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
