Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' What the time clock's windows share while the program runs: the connection, workstation, sizes, colours and
''' language each window stores on opening and the others read. Names from the other versions of the windows
''' (Conexion, fondo, STR_CONEXION, Disco, General, MiResolucion, Redimensionador, MiEstiloVisual ...) stand for the
''' same values.
''' </summary>
Public Class SessionData
    Public Shared Property conexionComunes As OleDbConnection
    Public Shared Property BD As ConexionBD
    Public Shared Property discoComunes As String = ""
    Public Shared Property procComunes As String = ""
    Public Shared Property tamaño As Redimensionar
    Public Shared Property cd As Colorear
    Public Shared Property idiomaTraduccion As String = REGENTRADA
    Public Shared Property idiomaReferencia As String = REGENTRADA
    Public Shared Property rutaComun As String = ""
    Public Shared Property NOMBREBD As String = ""
    Public Shared Property sGrupoUsuarios As String = ""
    Public Shared Property Permisos_predeterminados As String = ""
    Public Shared Property Width_Form_Actual As Double
    Public Shared Property Height_Form_Actual As Double
    Public Shared Property Anchura_pantalla As Integer
    Public Shared Property Altura_pantalla As Integer
    Public Shared Property ColorLetra As Color
    Public Shared Property ColorBorde As Color
    Public Shared Property Configuracion As DataTable

    Public Shared Property Conexion As OleDbConnection
        Get
            Return conexionComunes
        End Get
        Set(value As OleDbConnection)
            conexionComunes = value
        End Set
    End Property
    Public Shared ReadOnly Property fondo As OleDbConnection
        Get
            Return conexionComunes
        End Get
    End Property
    Public Shared ReadOnly Property STR_CONEXION As OleDbConnection
        Get
            Return conexionComunes
        End Get
    End Property
    Public Shared Property BaseDatos As ConexionBD
        Get
            Return BD
        End Get
        Set(value As ConexionBD)
            BD = value
        End Set
    End Property
    Public Shared Property Disco As String
        Get
            Return discoComunes
        End Get
        Set(value As String)
            discoComunes = value
        End Set
    End Property
    Public Shared Property DISCO_NUM As String
        Get
            Return discoComunes
        End Get
        Set(value As String)
            discoComunes = value
        End Set
    End Property
    Public Shared ReadOnly Property General As String
        Get
            Return discoComunes
        End Get
    End Property
    Public Shared Property Proceso As String
        Get
            Return procComunes
        End Get
        Set(value As String)
            procComunes = value
        End Set
    End Property
    Public Shared Property PROCESADOR As String
        Get
            Return procComunes
        End Get
        Set(value As String)
            procComunes = value
        End Set
    End Property
    Public Shared ReadOnly Property contenedor As String
        Get
            Return procComunes
        End Get
    End Property
    Public Shared Property Ruta As String
        Get
            Return rutaComun
        End Get
        Set(value As String)
            rutaComun = value
        End Set
    End Property
    Public Shared Property Tamano As Redimensionar
        Get
            Return tamaño
        End Get
        Set(value As Redimensionar)
            tamaño = value
        End Set
    End Property
    Public Shared ReadOnly Property MiResolucion As Redimensionar
        Get
            Return tamaño
        End Get
    End Property
    Public Shared ReadOnly Property Redimensionador As Redimensionar
        Get
            Return tamaño
        End Get
    End Property
    Public Shared ReadOnly Property MiEstiloVisual As Colorear
        Get
            Return cd
        End Get
    End Property

    ''' <summary>After the connection and workstation are stored: the folders and the reference language.</summary>
    Public Shared Sub Inicializar()
        If BD Is Nothing AndAlso conexionComunes IsNot Nothing Then BD = New ConexionBD(conexionComunes)
        inicializarDirectorios()
        idiomaReferencia = obtenerIdiomaReferencia()
    End Sub

    Public Shared Sub inicializarDirectorios()
        If rutaComun = "" Then rutaComun = discoComunes & procComunes
    End Sub

    ''' <summary>The language the main window is translated to ("CAS" when none is set).</summary>
    Public Shared Function obtenerIdiomaReferencia() As String
        Dim dr As DataTableReader = BD.ConsultaBD_DataTableReader("SELECT V_Idioma FROM NombresFormularios WHERE NomForm = 'PRINCIPAL'")
        If dr IsNot Nothing AndAlso dr.Read() AndAlso Not IsDBNull(dr("V_Idioma")) Then Return CStr(dr("V_Idioma"))
        Return REGENTRADA
    End Function

    Public Shared Function ObtenerConfiguracion() As DataTable
        Return BD.ConsultaBD_DataTable("SELECT * FROM Configuracion")
    End Function

    Public Shared Function getFechaCaducidad(bd As ConexionBD, disco As String, proc As String) As Date
        Return New Utilidades1(bd, disco, proc, NOMBREBD, Application.StartupPath).ObtenerFechaCaducidad()
    End Function

    ''' <summary>Colours the window and keeps its size as the one the resize handlers restore.</summary>
    Public Shared Sub AjustarFormulario(form As Form)
        cd.ColorearFormulario(form)
        Width_Form_Actual = form.Width
        Height_Form_Actual = form.Height
    End Sub

    ''' <summary>Translates the window that holds the language list, when a language other than the default is set.</summary>
    Public Shared Sub PonerIdioma(marco As Control)
        If idiomaTraduccion <> REGENTRADA AndAlso idiomaTraduccion <> "" Then Call New Idiomas().TraducirFormulario(conexionComunes, marco.FindForm())
    End Sub
End Class

''' <summary>The same shared values under the name frmSolicitar uses.</summary>
Public Class AppSession
    Public Class SessionData
        Inherits Global.Control_Horario.SessionData
    End Class
End Class

Public Module Constantes
    ''' <summary>The language whose texts the windows carry (no translation).</summary>
    Public Const REGENTRADA As String = "CAS"
End Module
