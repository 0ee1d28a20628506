Imports System.Data.OleDb

Namespace Generated

    ''' <summary>
    ''' The e-mail module's shared state: the connection and machine keys its host hands in, the shared colour, size and
    ''' language helpers, and the texts and SQL of the sender account (table Email_Envios). The forms name several of these
    ''' under more than one name; the extra names hand on to the first.
    ''' </summary>
    Public Module Theme
        Public Conexion As OleDbConnection
        Public Disco As String = ""
        Public ProcesoSeleccionado As String = ""
        Public LibRedimension As Utilidades.Redimensionar
        Public LibIdiomas As Utilidades.Idiomas
        Public ColorPalette As Utilidades.Colorear
        Public idiomaTraducir As String = c_Espaniol
        Public anchoRedimension As Double
        Public altoRedimension As Double
        Public gRedimensionable As Boolean = True
        Public colorfuentesinfocus As Color
        Public colorbordesinfocus As Color
        Public aplicacion As String = ""
        Public base_trabajo As String = ""
        Public gCurrentCliente As String = ""
        Public parametros As New Parametros()

        Public Const c_Espaniol As String = "es-ES"
        Public Const c_DosPuntos As String = ":"
        Public Const gCERO As Integer = 0
        Public Const gNumeroCero As Integer = 0
        Public Const gTRUE As Boolean = True
        Public Const gFALSE As Boolean = False
        Public Const gVERDADERO As Boolean = True
        Public Const gStrAccessProveedor As String = "Microsoft.ACE.OLEDB.12.0"
        Public Const sCarpetaAyudas As String = "\Ayuda\"
        Public Const sEXTAyudasAyuda As String = ".html"
        Public Const sDevEmailsEnvioLOCAL As String = "envio_emails_local"

        ' The sender account: one row of Email_Envios (usuario, password).
        Public Const BD_Email_Envios As String = "Email_Envios"
        Public Const sSQL_EmailEnvios As String = "SELECT usuario, password FROM Email_Envios"
        Public Const sSQL_EmailEnvios_SET_URL As String = ""
        Public Const sSQL_Ins_Config_Usuario As String = "usuario='"
        Public Const sSQL_Ins_Config_Pass As String = ", password='"
        Public Const sSQL_Ins_Config_Proveedor As String = "INSERT INTO Email_Envios (usuario, password) VALUES ('"
        Public Const sSQL_Ins_Config_Usuario_Pass As String = "', '"
        Public Const sSQL_Ins_Config_Url As String = "')"

        Public ReadOnly Property gProveedorBD As String
            Get
                Return If(Conexion Is Nothing, "", Conexion.ConnectionString)
            End Get
        End Property

        ' Other names of the connection, the machine keys, the size and language helpers.
        Public Property Propiedad As OleDbConnection
            Get
                Return Conexion
            End Get
            Set(value As OleDbConnection)
                Conexion = value
            End Set
        End Property
        Public ReadOnly Property gFullFileNameBD As OleDbConnection
            Get
                Return Conexion
            End Get
        End Property
        Public ReadOnly Property CNR As OleDbConnection
            Get
                Return Conexion
            End Get
        End Property
        Public ReadOnly Property CadenaConexion As String
            Get
                Return Disco
            End Get
        End Property
        Public ReadOnly Property gTitulo As String
            Get
                Return Disco
            End Get
        End Property
        Public ReadOnly Property CN As String
            Get
                Return Disco
            End Get
        End Property
        Public ReadOnly Property UsuarioBD As String
            Get
                Return ProcesoSeleccionado
            End Get
        End Property
        Public ReadOnly Property gFicheroAyuda As String
            Get
                Return ProcesoSeleccionado
            End Get
        End Property
        Public ReadOnly Property nombrepc As String
            Get
                Return ProcesoSeleccionado
            End Get
        End Property
        Public ReadOnly Property Redimension As Utilidades.Redimensionar
            Get
                Return LibRedimension
            End Get
        End Property
        Public ReadOnly Property gclsAyudas As Utilidades.Redimensionar
            Get
                Return LibRedimension
            End Get
        End Property
        Public ReadOnly Property res As Utilidades.Redimensionar
            Get
                Return LibRedimension
            End Get
        End Property
        Public Property Traductor As Utilidades.Idiomas
            Get
                Return LibIdiomas
            End Get
            Set(value As Utilidades.Idiomas)
                LibIdiomas = value
            End Set
        End Property
        Public ReadOnly Property IdiomaActual As String
            Get
                Return idiomaTraducir
            End Get
        End Property
        Public ReadOnly Property gObjRegistro As String
            Get
                Return idiomaTraducir
            End Get
        End Property
        Public ReadOnly Property idioma As String
            Get
                Return idiomaTraducir
            End Get
        End Property
        Public ReadOnly Property traduccion As String
            Get
                Return idiomaTraducir
            End Get
        End Property
        Public Property AnchoEs8 As Double
            Get
                Return anchoRedimension
            End Get
            Set(value As Double)
                anchoRedimension = value
            End Set
        End Property
        Public Property AltoEs8 As Double
            Get
                Return altoRedimension
            End Get
            Set(value As Double)
                altoRedimension = value
            End Set
        End Property
        Public Property ancho As Double
            Get
                Return anchoRedimension
            End Get
            Set(value As Double)
                anchoRedimension = value
            End Set
        End Property
        Public Property alto As Double
            Get
                Return altoRedimension
            End Get
            Set(value As Double)
                altoRedimension = value
            End Set
        End Property
        Public ReadOnly Property FULLHD As Boolean
            Get
                Return gRedimensionable
            End Get
        End Property
        Public Property gColorLetrasBotones As Color
            Get
                Return colorfuentesinfocus
            End Get
            Set(value As Color)
                colorfuentesinfocus = value
            End Set
        End Property
        Public Property gColorBorde As Color
            Get
                Return colorbordesinfocus
            End Get
            Set(value As Color)
                colorbordesinfocus = value
            End Set
        End Property
        Public Property cmd_Salir_colorletra As Color
            Get
                Return colorfuentesinfocus
            End Get
            Set(value As Color)
                colorfuentesinfocus = value
            End Set
        End Property
        Public Property cmd_Salir_colorfondo As Color
            Get
                Return colorbordesinfocus
            End Get
            Set(value As Color)
                colorbordesinfocus = value
            End Set
        End Property

        ''' <summary>Help pages of the customer list.</summary>
        Public Const ayuda_html As String = "\Ayuda\listadoclientesemail.html"
        Public Const ayuda_ingles As String = "listadoclientesemail_en"
    End Module

    ''' <summary>The module's numeric parameters, read by name from the part's settings.</summary>
    Public Class Parametros
        Public Function BuscarNumero(ByVal nombre As String) As Integer
            Return CInt(Global.Emails.My.MySettings.Default(nombre))
        End Function
    End Class

End Namespace
