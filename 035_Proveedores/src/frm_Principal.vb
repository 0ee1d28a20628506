' Declares the state for a Windows Forms form that is split across partial class declarations, and
' contains no executable code. It holds private fields for two OleDb connections, several strings,
' two size values and helper objects, and a Shared reference of the form's own type. It also
' declares the Friend WithEvents controls that the other parts of the class create, lay out and
' handle events for.
Imports System.Data.OleDb
Imports Utilidades
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private _licencia As Utilidades1
    Private _conexionBd As ConexionBD
    ''' <summary>
    ''' A Long field starts at 0 and keeps that value until code assigns it, so readers of this
    ''' field never see Nothing.
    ''' </summary>
    Private _idProveedor As Long
    ''' <summary>
    ''' Like every String field here, this starts as Nothing rather than holding text, so instance
    ''' calls on it throw NullReferenceException until a value is assigned.
    ''' </summary>
    Private _statusMessage As String
    ''' <summary>
    ''' A Boolean field starts as False until assigned.
    ''' </summary>
    Private _colorSeleccionado As Boolean
    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class attach to this panel's events with
    ''' Handles clauses, and assigning a new object moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' These are two independent OleDbConnection fields, each with its own open or closed state. A
    ''' command run on either needs that particular connection opened first.
    ''' </summary>
    Private _accessConnection As OleDbConnection
    Private _reportConnection As OleDbConnection
    Private _resizer As Redimensionar
    Private _colorizer As Colorear
    Private _claveLicencia As String
    Private _licenseCode As String
    ''' <summary>
    ''' Both Double fields start at 0.0 until assigned.
    ''' </summary>
    Private _formWidth As Double
    Private _formHeight As Double
    Private _translationLanguage As String
    Private _hardwareKey As String
    Private _backupText As String
    Private _languages As Idiomas
    ''' <summary>
    ''' Because this field is Shared, one frm_Principal reference is stored for the whole class.
    ''' Every instance and every Shared member reads and overwrites the same value.
    ''' </summary>
    Private Shared _instance As frm_Principal

    ''' <summary>
    ''' This stays Nothing until some code assigns a container to it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The controls from here to the end are declared WithEvents, so Handles clauses elsewhere in
    ''' the class can bind to them. Each field is Nothing until a control is created and assigned.
    ''' </summary>
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while it is enabled.
    ''' </summary>
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents cb_portes As System.Windows.Forms.ComboBox
    Friend WithEvents txtNIF As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTlfFijo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grid_Proveedores As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblEjemploColor As System.Windows.Forms.Label
    Friend WithEvents picColor As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents bt_botonSig As System.Windows.Forms.Button
    Friend WithEvents bt_botonAnt As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a control of an external type held WithEvents, so its events can be handled through
    ''' Handles clauses like those of the standard controls.
    ''' </summary>
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents txtCuentaBancaria As System.Windows.Forms.TextBox
    Friend WithEvents lblDll As System.Windows.Forms.Label
    Friend WithEvents txtTelefono2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents imgWA As System.Windows.Forms.PictureBox

End Class
