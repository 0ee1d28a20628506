' Provides a support screen where a user can send a consultation or a fault report and then follow
' earlier ones in a grid. It is built around an OleDb connection and helper objects for database
' access, colouring, resizing and translation. Two constructors prepare the same state: one takes
' an open connection, machine identifiers, a resizer and a language from the caller, while the
' other works these out itself and reads the language from the database. Both then open the
' reports connection, read the database name and call lanzarPrincipal. When the form loads,
' PantallaInicial uses that name and the colour helper to set up the first view with controls
' disabled.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private bd As Utilidades.ConexionBD
    Private Const URL_API As String = "https://soporte.example/api"
    Private bCerrando As Boolean = False
    Private cnnPrincipal As System.Data.OleDb.OleDbConnection
    Private cnnInformes As System.Data.OleDb.OleDbConnection
    Private ajusteTamaño As Utilidades.Redimensionar
    Private colores As Utilidades.Colorear
    ''' <summary>
    ''' variables is the only helper created by a field initialiser, so it already exists when
    ''' either constructor body starts.
    ''' </summary>
    Private variables As New Utilidades.VariablesIniciales()
    Private sDisco As String
    Private sProcesador As String
    Private dAncho As Double
    Private dAlto As Double
    Private sIdioma As String
    Private sDiscoProc As String
    Private sNombreBD As String
    Private traductor As Utilidades.Idiomas
    Private colorActivo As System.Drawing.Color
    Private colorInactivo As System.Drawing.Color
    Private Shared formActual As frmPrincipal
    Private components As System.ComponentModel.IContainer

    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblEmailNoValido As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents optAveria As System.Windows.Forms.RadioButton
    Friend WithEvents optConsulta As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents progreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInfoNoDatos As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDll As System.Windows.Forms.Label
    Friend WithEvents lblWhatsApp As System.Windows.Forms.Label
    Friend WithEvents lblCabeceraAzure As System.Windows.Forms.Label
    Friend WithEvents lblSubCabeceraAzure As System.Windows.Forms.Label
    Friend WithEvents pnlNuevaConsultaAzure As System.Windows.Forms.Panel
    Friend WithEvents lblNuevaConsultaAzure As System.Windows.Forms.Label
    Friend WithEvents lblNuevaConsultaInfoAzure As System.Windows.Forms.Label
    Friend WithEvents lblTipoConsultaAzure As System.Windows.Forms.Label
    Friend WithEvents lblCorreoAzure As System.Windows.Forms.Label
    Friend WithEvents lblConsultaAzure As System.Windows.Forms.Label
    Friend WithEvents lblEstadoAzure As System.Windows.Forms.Label
    Friend WithEvents pnlWhatsAzure As System.Windows.Forms.Panel
    Friend WithEvents pnlHistorialAzure As System.Windows.Forms.Panel
    Friend WithEvents lblHistorialAzure As System.Windows.Forms.Label
    Friend WithEvents lblHistorialInfoAzure As System.Windows.Forms.Label
    Friend WithEvents btnActualizarAzure As System.Windows.Forms.Button
    Friend WithEvents dgvConsultasAzure As System.Windows.Forms.DataGridView
    Friend WithEvents colIndiceAzure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFechaAzure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoraAzure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConsultaAzure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEstadoAzure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEliminarAzure As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblDetalleAzure As System.Windows.Forms.Label
    Friend WithEvents txtRespuestaAzure As System.Windows.Forms.TextBox
    Friend WithEvents tmrActualizarAzure As System.Windows.Forms.Timer

    ''' <summary>
    ''' Reuses the caller's connection and resizer instead of opening new ones. colores has to be
    ''' built after sDisco and sProcesador are assigned, because it takes them as arguments.
    ''' </summary>
    Public Sub New(conexion As System.Data.OleDb.OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idiomaTrad As String)
        cnnPrincipal = conexion
        bd = New Utilidades.ConexionBD(cnnPrincipal)
        sDisco = disco
        sProcesador = proc
        ' The helper's key combines the running assembly's name with this form's full type name,
        ' so the key differs for each form type in the assembly.
        colores = New Utilidades.Colorear(cnnPrincipal, sDisco, sProcesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "" & Me.GetType().ToString())
        ajusteTamaño = tamaño
        sIdioma = idiomaTrad
        sDiscoProc = sDisco & sProcesador
        AbroConexionInformes()
        ' sNombreBD has to be set here, before Load, because PantallaInicial calls Contains on it
        ' and a Nothing value would throw.
        sNombreBD = obtenerNombreBD()
        lanzarPrincipal()
    End Sub

    Public Sub New()
        ' The disk and processor values are obtained first because the resizer and colour helpers
        ' below are built with sDisco and sProcesador.
        ObtenerDisco_Procesador(sDisco, sProcesador)
        AbroConexionPrincipal()
        ' bd can only wrap cnnPrincipal after AbroConexionPrincipal has set it.
        bd = New Utilidades.ConexionBD(cnnPrincipal)
        ajusteTamaño = New Utilidades.Redimensionar(cnnPrincipal, sDisco, sProcesador)
        colores = New Utilidades.Colorear(cnnPrincipal, sDisco, sProcesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "" & Me.GetType().ToString())
        sDiscoProc = sDisco & sProcesador
        AbroConexionInformes()
        sNombreBD = obtenerNombreBD()
        sIdioma = ""
        Dim dr As System.Data.DataTableReader = bd.ConsultaBD_DataTableReader("")
        ' If the query returns no row, sIdioma keeps the empty value assigned above. A DBNull in
        ' the column is also turned into an empty string, so CStr never receives DBNull.
        If dr.Read() Then sIdioma = CStr(IIf(IsDBNull(dr("")), "", dr("")))
        lanzarPrincipal()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As System.EventArgs) Handles cmd_Salir.Click
        ' frPrincipal is cleared before Close, so it no longer refers to this form once the form
        ' is closed.
        frPrincipal = Nothing
        Close()
    End Sub

    Private Sub frmPrincipal_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Load replaces the constructor's bd with a new wrapper over the same cnnPrincipal, so any
        ' state held in the earlier instance is not carried over.
        bd = New Utilidades.ConexionBD(cnnPrincipal)
        PantallaInicial()
    End Sub

    Public Sub PantallaInicial()
        ' Panel4 is moved onto fr_botones' position, so both panels occupy the same place. Which
        ' one shows depends on their visibility and z-order.
        Panel4.Location = fr_botones.Location
        ' The three labels take the focus colour from colores, so they follow the colour stored
        ' under this form's key.
        Label5.BackColor = colores.ObtenerColor_Foco
        Label2.BackColor = colores.ObtenerColor_Foco
        Label4.BackColor = colores.ObtenerColor_Foco
        Dim sNumero As String = ""
        ' The WhatsApp number depends on which marker the database name contains. If neither
        ' branch matches, sNumero stays empty and the label shows only its fixed text.
        If sNombreBD.Contains("") Then
            sNumero = ""
        ElseIf sNombreBD.Contains("") Then
            sNumero = ""
        End If
        lblWhatsApp.Text = "" & sNumero
        ' Panels are prepared before the controls are disabled, so the first view starts with
        ' controls off regardless of what PrepararPaneles sets.
        PrepararPaneles()
        HabilitarControles(False)
    End Sub
End Class
