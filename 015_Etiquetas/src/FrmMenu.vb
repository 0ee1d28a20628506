' Main menu form for the label application. It is built either from a connection and sizing object
' supplied by the caller, or by reading the disk and processor from the reports database and
' opening its own connection. Construction builds the controls, colours and resizes them, then
' translates them. Two buttons open the label-printing screens through their shared Instance
' properties, passing on this form's connection, paths, sizing and language. Only one menu exists
' at a time: the shared field holds it until the form closes.
Imports System.Data.OleDb
Imports Utilidades
Imports System.Reflection
Partial Public Class FrmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Main data connection, used for colouring, sizing, translation, the database name and the
    ''' child screens.
    ''' </summary>
    Dim conexionIn As OleDbConnection
    ''' <summary>
    ''' Connection to the reports database, rebuilt by AbroConexionInformes from the startup path;
    ''' it is not opened in this form.
    ''' </summary>
    Dim conexionIn2 As OleDbConnection
    Dim nombreBD As String
    Dim traduccion As Idiomas
    Dim dimensiones As Redimensionar
    Dim colorBD As Colorear
    Dim colorDefault As New VariablesIniciales

    Dim discoAplicacion As String
    Dim procesadorAplicacion As String
    Dim Ancho_form As Double
    Dim Alto_form As Double
    Dim rutaImagenes As String
    Dim idiomaDefecto As String
    Dim tamanoVideoArchivo As Long
    Public codigolista As Integer
    Public codigolista1 As Integer
    Dim tituloEmpresa As String = String.Empty
    Dim terminacionTitulo As Boolean = False
    ''' <summary>
    ''' Shared single instance returned by Instance; FrmMenu_FormClosing clears it so the next call
    ''' builds a new form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FrmMenu
    Dim miBaseDatos As ConexionBD

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)
        conexionIn = conexion
        miBaseDatos = New ConexionBD(conexionIn)

        discoAplicacion = disco
        procesadorAplicacion = proc
        dimensiones = tamaño
        idiomaDefecto = idiomaTrad

        rutaImagenes = discoAplicacion & procesadorAplicacion

        AbroConexionInformes()
        nombreBD = obtenerNombreBD()
        Me.lanzarPrincipal()
        aplicarIdioma()
        tamanoVideoArchivo = -1
        ' A case-insensitive match on "dual" or "miniserver" in the connection string sets the
        ' basic-labels title; obtenerNombreBD makes the same test.
        If LCase(miBaseDatos._conexion.ConnectionString).Contains("dual") Or LCase(miBaseDatos._conexion.ConnectionString).Contains("miniserver") Then
            terminacionTitulo = True
            tituloEmpresa = "Etiquetas Básicas"
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: disk and processor must be read before rutaImagenes and Redimensionar
    ''' use them, and conexionIn must be set before obtenerNombreBD reads it.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(discoAplicacion, procesadorAplicacion)
        rutaImagenes = discoAplicacion & procesadorAplicacion

        AbroConexionInformes()
        miBaseDatos = ConexionBD.AbrirConexion()
        conexionIn = miBaseDatos._conexion
        nombreBD = obtenerNombreBD()
        dimensiones = New Redimensionar(conexionIn, discoAplicacion, procesadorAplicacion)

        Me.lanzarPrincipal()
        aplicarIdioma()
        If LCase(miBaseDatos._conexion.ConnectionString).Contains("dual") Or LCase(miBaseDatos._conexion.ConnectionString).Contains("miniserver") Then
            terminacionTitulo = True
            tituloEmpresa = "Etiquetas Básicas"
        End If
    End Sub


    ''' <summary>
    ''' Devuelve la instancia única de FrmMenu
    ''' </summary>
    ''' <returns>La instancia única de FrmMenu</returns>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As FrmMenu
        Get
            ' When a menu already exists it is only activated, so the arguments of later calls are
            ' ignored.
            If m_vb6FormDefInstance Is Nothing Then
                m_vb6FormDefInstance = New FrmMenu(conexion, disco, proc, tamaño, idiomaTrad)
            Else : m_vb6FormDefInstance.Activate()
            End If
            Return m_vb6FormDefInstance
        End Get
    End Property


    ''' <summary>
    ''' Hilo principal de ejecución
    ''' </summary>
    Public Sub lanzarPrincipal()
        Me.InitializeComponent()
        ' The colour key is the assembly name joined to this form's type name after StrConv.
        colorBD = New Colorear(conexionIn, discoAplicacion, procesadorAplicacion, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & StrConv(Me.GetType().ToString, vbLowerCase Or vbProperCase))
        colorBD.ColorearFormulario(Me)
        ' The stored width and height go to CambiarTamaño with the current size; afterwards they
        ' are replaced with the size the form actually ends up with.
        dimensiones.ObtenerDimensiones(Ancho_form, Alto_form)
        dimensiones.CambiarTamaño(Me, Me.Width, Me.Height, Ancho_form, Alto_form, True)

        Ancho_form = Me.Width
        Alto_form = Me.Height

    End Sub

    ''' <summary>
    ''' Traducimos el formulario al idioma que pertoque
    ''' </summary>
    Private Sub aplicarIdioma()

        ' Only languages other than Spanish are translated; Spanish uses the designer texts.
        If Not idiomaDefecto = constIdiomaEspanhol Then
            traduccion = New Idiomas
            traduccion.TraducirFormulario(conexionIn, Me)
        End If

    End Sub

    ''' <summary>
    ''' Tenemos q abrir la bbdd de imagenes y videos
    ''' </summary>
    Public Sub AbroConexionInformes()


        Dim cadena As String = Constantes.conexionProveedor & Application.StartupPath & Constantes.conexionInformes

        conexionIn2 = New OleDbConnection(cadena)

    End Sub


    ''' <summary>
    ''' Obtenemos el nombre de la bbdd
    ''' </summary>
    ''' <returns> nombre de la bbdd</returns>
    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""
        ' Example: a DataSource of C:\datos\Etiquetas.mdb gives the file name Etiquetas.mdb, the
        ' part before the first dot is Etiquetas, and the result is ETIQUETAS.
        Dim cad() As String = Split(IO.Path.GetFileName(conexionIn.DataSource), ".")
        nombreBD = cad(0)
        If LCase(conexionIn.ConnectionString).Contains("dual") Or LCase(conexionIn.ConnectionString).Contains("miniserver") Then
            ' For dual or miniserver connections the Database property replaces the file-based
            ' name.
            nombreBD = conexionIn.Database
        End If

        Return UCase(nombreBD)
    End Function

    ''' <summary>
    ''' Obtenemos el nombre del disco y procesador
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Cleared first so the caller gets empty strings when the paths table has no rows.
        disco = ""
        procesador = ""

        Dim cadena As String = Constantes.conexionProveedor & Application.StartupPath & Constantes.conexionInformes

        Dim conn As New OleDbConnection(cadena)
        ' Opened before the Try so the Finally block only closes a connection that did open.
        conn.Open()
        Try
            Dim miBaseDatos As New ConexionBD(conn)
            Dim aRegistro As OleDbDataReader = miBaseDatos.ConsultaBD("Select Disco,Procesador from paths")
            ' Only the first row of paths is used.
            If aRegistro.Read Then
                disco = aRegistro.Item("Disco")
                procesador = aRegistro.Item("Procesador")
            End If
        Finally
            conn.Close()
        End Try

    End Sub

    Private Sub FrmMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnuevo_Click(sender As Object, e As EventArgs) Handles btnuevo.Click
        Dim pantalla As frm_principal
        ' The child screen shares this form's connection and sizing objects instead of opening its
        ' own.
        pantalla = frm_principal.Instance(conexionIn, discoAplicacion, procesadorAplicacion, dimensiones, idiomaDefecto)
        pantalla.Show()
    End Sub

    Private Sub btnAntiguo_Click(sender As Object, e As EventArgs) Handles btnAntiguo.Click
        Dim pantalla As frm_imprimiretiquetas
        pantalla = frm_imprimiretiquetas.Instance(conexionIn, discoAplicacion, procesadorAplicacion, dimensiones, idiomaDefecto)
        pantalla.Show()
    End Sub

    Private Sub FrmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        m_vb6FormDefInstance = Nothing
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closing raises FormClosing, which releases the shared instance.
        Me.Close()
    End Sub
End Class
