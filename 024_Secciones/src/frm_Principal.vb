' Builds the program's main form, taking its database connection, disk and processor strings,
' resizing helper and default language from the caller, or working them out itself. Both
' constructors follow the same sequence. They fill strDisco and strProcesador, join them into
' strBd, call AbroConexionInformes, store the result of obtenerNombreBD in strbdadmitida, and
' finish with lanzarPrincipal and then iniciacionObjetos. The private fields hold the editing,
' search, language, colour and sizing state that the rest of the partial class shares.
Imports Utilidades.Declaraciones
Imports Utilidades.Cadenas
Imports Utilidades.Traductor
Imports Utilidades.Tablas

Imports System.IO.Path
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Principal
    Inherits Form
#Region "Declaraciones Propiedades Objeto"
    'Variables de Configuración y Traducción
    Private objGestion As Utilidades.Utilidades1
    Private blnIdi_Principal As Boolean
    Private blnIdi_exactificador As Boolean
    Private blnIdi_Avisos As Boolean
    Private blnDiasDeLaSemana As Boolean
    Private strLanguage As String
    Private intFila As Integer
    Private objCon As Utilidades.ConexionBD
    ''' <summary>
    ''' Field initializers run before either constructor body, so this DataSet and the BindingSource
    ''' below already exist when the setup calls start.
    ''' </summary>
    Private dta As New DataSet
    Private boolAdjuntar As Boolean
    Private soloUnaLectura As String = ""
    Private intCodigo As Long
    Private strIdioma As String = ""
    Private blnEditado As Boolean
    Private blnNuevo As Boolean
    Private lonRestaurar As Long
    Private strRestaurar As String
    Private strBuscar As String = ""
    Private strOpcionBuscar As String
    Private lonCodigoMaximo As Long
    Private colorElegido As Color

    Friend WithEvents objpanel_Seccion As PanelTactil.ObjetoPanel
    Private bindingSource As New BindingSource
    Private conexion As OleDb.OleDbConnection
    Private connect As OleDb.OleDbConnection
    Private objTamaño_objetos As Utilidades.Redimensionar
    Private objcolores As Utilidades.Colorear
    Private objConstantes As New Utilidades.VariablesIniciales
    Private strDisco As String
    Private strProcesador As String
    Private dblAnchoForm As Double
    Private dblAltoForm As Double
    Private strIdiomaDefecto As String
    Private strBd As String
    Private strbdadmitida As String
    Private idiomas As Utilidades.Idiomas
    ''' <summary>
    ''' Being Shared, this is one slot for the whole class, not one per form, so every frm_Principal
    ''' instance reads and writes the same reference.
    ''' </summary>
    Private Shared instanciaOpciones As frm_Principal

    Private components As System.ComponentModel.IContainer
    Friend WithEvents tmrIdiomas As Timer
    Friend WithEvents LblInfo_Zoom3 As Label
    Friend WithEvents LblInfo_Zoom4 As Label
    Friend WithEvents LblInfo_Zoom1 As Label
    Friend WithEvents lblInfo_bandera As Label
    Friend WithEvents LblInfo_Zoom2 As Label
    Friend WithEvents frHijo As Panel
    Friend WithEvents txtnombre As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtcodigo As TextBox
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents lblCodigo As Label
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Bandera As PictureBox
    Friend WithEvents fr_botones As Panel
    Friend WithEvents fm_boton As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents lblMensajeEliminar As Label
    Friend WithEvents cmdEliminar As Button
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents cmdNuevo As Button
    Friend WithEvents cmdRecuperar As Button
    Friend WithEvents cmdUltimo As Button
    Friend WithEvents cmdSiguiente As Button
    Friend WithEvents cmdAnterior As Button
    Friend WithEvents cmdPrimero As Button
    Friend WithEvents cmd_Ayuda As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents Frame4 As Panel
    Friend WithEvents lbIdiomas As ListBox
    Friend WithEvents fr_Zoom4 As Button
    Friend WithEvents fr_Zoom3 As Button
    Friend WithEvents fr_Zoom2 As Button
    Friend WithEvents fr_Zoom1 As Button
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents panelSecciones As PanelTactil.PanelTactil
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblPos As Label
    Friend WithEvents bt_botonSig As Button
    Friend WithEvents bt_botonAnt As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdColor As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents fr_Separacion2 As Panel
    Friend WithEvents fr_Separacion1 As Panel
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents lblDll As Label

#End Region

#Region "Constructor Clase"
    ''' <summary>
    ''' Caller-supplied constructor: the connection, path strings, resizing helper and default
    ''' language all come from the arguments, so nothing here has to discover them.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)
        Me.conexion = conexion
        strDisco = disco
        strProcesador = proc
        objTamaño_objetos = tamaño
        strIdiomaDefecto = idiomaTrad

        ' Plain string join with no separator inserted, so whatever divider the two parts need
        ' must already be inside disco or proc.
        strBd = strDisco & strProcesador

        AbroConexionInformes()
        ' In this constructor the report connection opened just above is left open when the
        ' database name is read.
        strbdadmitida = obtenerNombreBD()

        ' lanzarPrincipal runs before iniciacionObjetos here and in the parameterless constructor,
        ' so both ways of building the form go through the same final order.
        lanzarPrincipal()
        'Carga de Iniciación de Objetos
        iniciacionObjetos()

    End Sub

    ''' <summary>
    ''' Self-configuring constructor: it finds the disk and processor strings itself instead of
    ''' taking them as arguments.
    ''' </summary>
    Public Sub New()
        ' strDisco and strProcesador are passed as the fields themselves, and everything below reads
        ' them, so this call must stay first.
        ObtenerDisco_Procesador(strDisco, strProcesador)
        strBd = strDisco & strProcesador

        AbroConexionInformes()
        ' Unlike the other constructor, this one closes the connection straight after opening it,
        ' before obtenerNombreBD is called.
        cerrarconexion()

        strbdadmitida = obtenerNombreBD()

        ' The resizing helper is created here from the conexion field and the two path strings;
        ' the other constructor receives a ready-made one instead.
        objTamaño_objetos = New Utilidades.Redimensionar(conexion, strDisco, strProcesador)

        lanzarPrincipal()
        'Carga de Iniciación de Objetos
        iniciacionObjetos()

    End Sub
#End Region
End Class
