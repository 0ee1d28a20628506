' Sets up a form over an OLE DB connection, with resize and colour helpers, and opens it through
' PantallaInicial on load. Either constructor fills conRS and con, builds cadenaConexion from
' disco_procesador plus proc_admin, and calls AbroConexionInformes. It then assigns the shared
' cnConsultar and _con, reads NombreBD, and calls lanzarPrincipal, always in that order.
' Afterwards it switches servicio to "_TD" when the connection string mentions "_td" or "_tc". The
' parameterless constructor opens its own connection and reads the main language from the Idiomas
' table. The other constructor receives the connection, resize helper and language from its
' caller.
Imports System.Data.OleDb

Imports Utilidades

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Variables globales"
    ''' <summary>
    ''' Wrapper over conRS; the Load handler replaces the instance the constructor built with a new
    ''' one over the same connection.
    ''' </summary>
    Private con As ConexionBD
    Dim numVariable As Integer = 2724
    Private obtener_ayuda As String = "" 'Obtine la ruta de la ayuda que se va a mostrar a partir de la tabla opciones.
    Dim CargarUltimaComanda As Boolean = CBool(2728)
    Dim mensajeError As String = ""
    Dim valor_servicio_aux As Double
    Private g_tarjeta As Boolean
    ''' <summary>
    ''' The OLE DB connection every helper here is built on; both constructors set it before
    ''' creating Colorear or ConexionBD.
    ''' </summary>
    Private conRS As OleDbConnection
    Private conRS_Automax As OleDbConnection
    ''' <summary>
    ''' Passed in by the caller in the first constructor, built from conRS in the parameterless one.
    ''' </summary>
    Private modoTrabajoTactil As Redimensionar
    Private modoColorear As Colorear
    Dim valorPasado As New VariablesIniciales

    ''' <summary>
    ''' Concatenated with proc_admin, with no separator, to form cadenaConexion.
    ''' </summary>
    Dim disco_procesador As String
    Dim proc_admin As String
    Dim valor_aux1 As Double
    Dim valor_aux2 As Double
    Dim tituloTraducido As Idiomas
    Dim colorFondoNave As Color
    Dim colorFondoTituloCarrito As Color
    Dim NombreBD As String
    Dim idiomaTraducido As String

    Dim pasarDll As Boolean = True
    ''' <summary>
    ''' Stays "" unless the connection string contains "_td" or "_tc".
    ''' </summary>
    Dim servicio As String = ""

    Dim cadenaConexion As String
#End Region

    Private Shared opcionMenuPrincipal As frmPrincipal

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents ct_inicial As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtNumMonedas As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lbl_valorAux As System.Windows.Forms.Label
    Friend WithEvents txtValorAux As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txt_total As System.Windows.Forms.TextBox
    Friend WithEvents lblTipo_Aux As System.Windows.Forms.Label
    Friend WithEvents txtTipo_Aux As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFactTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ct_obs As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtInicialEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ct_recuento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ct_tarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCerrarCaja As System.Windows.Forms.Button

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' _selectedInstance is cleared before Close.
        _selectedInstance = Nothing
        Me.Close()
    End Sub

#Region "Constructor de la clase"

    ''' <summary>
    ''' The caller owns the connection and the Redimensionar instance; this constructor does not
    ''' open a connection itself.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        conRS = conexion

        con = New ConexionBD(conRS)
        disco_procesador = disco
        proc_admin = proc
        'Cargamos la librería de colorear y le pasamos los parámetros
        modoColorear = New Colorear(conRS, disco_procesador, proc_admin, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())
        modoTrabajoTactil = tamaño
        idiomaTraducido = idiomaTrad

        ' Plain concatenation: a disco of "C:\App\" and a proc of "Datos" give "C:\App\Datos".
        cadenaConexion = disco_procesador & proc_admin
        AbroConexionInformes()

        ' These assignments come before obtenerNombreBD and lanzarPrincipal in both constructors.
        cnConsultar = conRS : _con = con
        NombreBD = obtenerNombreBD()

        lanzarPrincipal()

        'Si estamos en modo Td, pasamos los parámetros para pasar conforme debemos
        If LCase(con._conexion.ConnectionString).Contains("_td") Or LCase(con._conexion.ConnectionString).Contains("_tc") Then
            pasarDll = CBool(2732)
            servicio = "_TD"
        End If
    End Sub

#End Region


#Region "Constructor de la clase _ Prueba"

    'Constructor sin parámetros
    Public Sub New()
        MyBase.New()

        ObtenerDisco_Procesador(disco_procesador, proc_admin)

        ' Unlike the other constructor, this one opens its own connection and takes conRS from it.
        con = ConexionBD.AbrirConexion()

        conRS = con._conexion
        'Cargamos la librería de minimizar y le pasamos los parámetros.
        modoTrabajoTactil = New Redimensionar(conRS, disco_procesador, proc_admin)
        'Cargamos la librería de colorear y le pasamos los parámetros
        modoColorear = New Colorear(conRS, disco_procesador, proc_admin, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())

        cadenaConexion = disco_procesador & proc_admin
        AbroConexionInformes()

        cnConsultar = conRS : _con = con
        NombreBD = obtenerNombreBD()
        ' The default is used when the query returns no row or Nombre is null; only the first
        ' matching row is read.
        idiomaTraducido = "esp"
        Dim rs = con.ConsultaBD("SELECT Nombre FROM Idiomas WHERE principal = TRUE")
        If rs.Read Then
            ' IIf evaluates both branches, but only the null check decides which value is kept.
            idiomaTraducido = IIf(IsDBNull(rs!Nombre), "esp", rs!Nombre)
        End If

        lanzarPrincipal()
        ' Same "_td"/"_tc" test as the first constructor, run after lanzarPrincipal.
        If LCase(con._conexion.ConnectionString).Contains("_td") Or LCase(con._conexion.ConnectionString).Contains("_tc") Then
            pasarDll = CBool(2736)
            servicio = "_TD"
        End If
    End Sub

#End Region


    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Recreates con over the same conRS before PantallaInicial, so the screen uses a fresh
        ' wrapper rather than the constructor's instance.
        con = New ConexionBD(conRS)
        PantallaInicial()

    End Sub

End Class
