' Declares one part of a Windows Forms window class: its settings-based fields, its designer
' controls and its two constructors. Many fields are filled from My.Settings as the object is
' built, before either constructor body runs. Both constructors follow the same order. They set
' the disk and processor strings and join them into ConsultaPrincipalReconstruido. They then call
' AbroConexionInformes, store the result of obtenerNombreBD in NombrePc, and call lanzarPrincipal
' and iniciarValoracion. The constructors differ in where the connection, the strings and the
' Redimensionar instance come from.
Imports Recuperar
Imports Buscar
Imports System.Windows.Forms
Imports Utilidades
Imports Avisos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Dim Utilidad As Utilidades.Utilidades1

    Dim formularioCargado As Boolean

    ''' <summary>
    ''' These field initializers read My.Settings once for each new form, so a setting changed later
    ''' does not reach a form that already exists; each value comes back as Object and is converted
    ''' to the field's declared type.
    ''' </summary>
    Dim Autonumerico As Boolean = (My.Settings("Codigo_Autonumerico"))
    Dim EliminarRegistros As Boolean = (My.Settings("Eliminar_Registros"))
    Dim Registros As Boolean = (My.Settings("Validar_Registros"))
    Dim ConsultaSQL As String
    ''' <summary>
    ''' Converted to Integer, unlike the Boolean flags around it.
    ''' </summary>
    Dim AutoCalculo As Integer = My.Settings("Autocalculo_FP")
    Dim miConexionBD As Utilidades.ConexionBD

    Dim miDataSet As New System.Data.DataSet

    Dim CargarResolucion As Boolean = My.Settings("Resolucion")
    Dim Resolucion As String = ""

    ''' <summary>
    ''' Held as Long, so a decimal setting value would be rounded when converted.
    ''' </summary>
    Dim ValorIva As Long = My.Settings("IVA")
    Dim ValorA As String = ""

    Dim Base_Insertar As Boolean = (My.Settings("Base_Auto"))
    Dim CajasTexto As Boolean = (My.Settings("Pref_Cajas_Texto"))

    Dim CodigoActual As Long
    Dim CadenaConexion As String
    Dim DiscoDura As String = ""
    ''' <summary>
    ''' Read from settings as a string.
    ''' </summary>
    Dim CodEmpresa As String = My.Settings("EmpresaPred")

    ''' <summary>
    ''' Converted to Long from settings; NombrePc is a separate String that the constructors fill
    ''' from obtenerNombreBD.
    ''' </summary>
    Dim CNombrePc As Long = My.Settings("CNombrePC")

    Friend WithEvents objpanel_FormaPago As PanelTactil.ObjetoPanel
    'codigo necesario para el panel tactil
    Dim ActivadoPanel As Boolean
    Dim ColorFondoForm As System.Drawing.Color

    ''' <summary>
    ''' Each form gets its own BindingSource.
    ''' </summary>
    Private MiBindingSource As New BindingSource
    ''' <summary>
    ''' Only the parameterized constructor assigns this connection.
    ''' </summary>
    Private conexion As System.Data.OleDb.OleDbConnection
    Private conexionInformes As System.Data.OleDb.OleDbConnection

    Dim redimensionar As Redimensionar
    Dim Colores As Colorear
    Dim variablesIniciales As New Utilidades.VariablesIniciales
    Dim DiscoPrincipalReconstruido As String
    Dim ProcPrincipalReconstruido As String
    Dim MultiplicadorTamaño As Double
    Dim MultiplicadorViewport As Double
    Dim Consulta As String
    Dim ConsultaPrincipalReconstruido As String
    Dim NombrePc As String
    Private Traducir As Utilidades.Idiomas

    Private Shared Instance As frm_Principal
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents picImagen As System.Windows.Forms.PictureBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents panelFormasPago As PanelTactil.PanelTactil
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optColores As System.Windows.Forms.RadioButton
    Friend WithEvents optImagenes As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdColor As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fr_Separacion1 As System.Windows.Forms.GroupBox
    Friend WithEvents fr_Separacion3 As System.Windows.Forms.GroupBox
    Friend WithEvents fr_Separacion2 As System.Windows.Forms.GroupBox
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents lblDll As Label

    ''' <summary>
    ''' Used when the caller already has a connection, both strings and a Redimensionar instance; it
    ''' stores them instead of deriving them, and keeps idiomaTrad in Consulta.
    ''' </summary>
    Public Sub New(conexion As System.Data.OleDb.OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        Me.conexion = conexion
        DiscoPrincipalReconstruido = disco
        ProcPrincipalReconstruido = proc
        redimensionar = tamaño
        Consulta = idiomaTrad
        ' Plain string concatenation, so disco "X1" and proc "Y2" give "X1Y2".
        ConsultaPrincipalReconstruido = DiscoPrincipalReconstruido + ProcPrincipalReconstruido
        ' Called after ConsultaPrincipalReconstruido is set and before NombrePc is filled, the
        ' same order the parameterless constructor uses.
        AbroConexionInformes()
        NombrePc = obtenerNombreBD()
        lanzarPrincipal()

        iniciarValoracion()
    End Sub

    ''' <summary>
    ''' Used when nothing is supplied; it derives the strings itself, loads the grid, and builds its
    ''' own Redimensionar.
    ''' </summary>
    Public Sub New()
        ' Both fields are still Nothing when passed, and the next line joins whatever this call
        ' leaves in them.
        ObtenerDisco_Procesador(DiscoPrincipalReconstruido, ProcPrincipalReconstruido)
        ConsultaPrincipalReconstruido = DiscoPrincipalReconstruido + ProcPrincipalReconstruido
        AbroConexionInformes()
        'Cargo los datos grid y comboBox
        cargarGrid()

        NombrePc = obtenerNombreBD()
        ' Takes the connection from the conexion field plus the two strings, where the other
        ' constructor is handed a ready Redimensionar instead.
        redimensionar = New Utilidades.Redimensionar(conexion, DiscoPrincipalReconstruido, ProcPrincipalReconstruido)

        ' Runs after redimensionar is set, matching the order in the other constructor.
        lanzarPrincipal()

        iniciarValoracion()
    End Sub
End Class
