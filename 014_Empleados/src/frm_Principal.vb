Imports System.Data.OleDb
Imports Utilidades
Imports BotonAyuda
Imports ConfRegional
Imports Avisos
Imports Buscar
Imports Recuperar
Imports Comisiones

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Principal
    'Variables para utilizar en los métodos para los botones de navegacion,nuevo,modificar,eliminar,etc...
    Inherits System.Windows.Forms.Form
    Dim obj_Utilidades As Utilidades1

    ''' <summary>
    ''' Dim at class level is Private. These flags are separate Booleans, so nothing here stops both
    ''' from being True at once.
    ''' </summary>
    Dim blnModificar As Boolean             'Esta variable nos indica si el usuario a pulsado el boton modificar blnModificar = True
    Dim blnNuevo As Boolean                 'Esta variable nos indica si el usuario a pulsado el boton nuevo blnNuevo = True
    Dim blnEnterCodigo As Boolean           'Esta varaible nos sirve para controlar cuando se pulsa el boton Enter en el campo "Código"  

    Dim con_datos As ConexionBD
    Dim DsEmpleados As DataSet      'Dataset donde se guardara los datos a modificar,añadir al navegar en la grid
    Dim blnCargando As Boolean      'Cuando el programa se esta arrancado
    Dim strAnterior As String

    ''' <summary>
    ''' A Long is 64-bit, so the position never overflows for any grid row count. The grid's own row
    ''' indexes are Integer, so values must be converted when moving between them.
    ''' </summary>
    Dim lngPosicion As Long         'Esta varible sirve para localizar la posicon del usuario al pulsar los botones(>>,<,<<,>>>)
    ''' <summary>
    ''' Holds a String despite the lng prefix, so any comparison against it is text, not numeric.
    ''' </summary>
    Dim lngConfirmar As String 'Esta se utilizara como confirmacion en algunos procesos para saber los datos no se han guardado.

    Dim blnCancelarCumple As Boolean        'Esta varibles las utilizaremos para controlar los eventos de las checkbox
    Dim blnCancelarFechaAlta As Boolean
    ''' <summary>
    ''' Starts at 0, like every Long field, until a search assigns it.
    ''' </summary>
    Dim lngBuscar_CodEmpleado As Long

    ''' <summary>
    ''' Like every String field here it starts as Nothing. VB's = operator treats Nothing as equal
    ''' to "", but calling a method on it such as Trim or Length throws.
    ''' </summary>
    Dim strNif As String            'ESta varible servira para controlar si se a cambiado el codigo de la Ficha del Empleado.
    Dim STRCOMPANIA As String       'Esta varible se utiliza para saber a que Compania inica el programa

    ''' <summary>
    ''' VB names are case-insensitive, so inside this class this Boolean hides the imported
    ''' Comisiones namespace. Types from that namespace must be reached through Global.Comisiones
    ''' here.
    ''' </summary>
    Dim comisiones As Boolean

    ' Variables para guardar locacion
    Private strAuxColor As String
    ''' <summary>
    ''' Because it is WithEvents, assigning a new ObjetoPanel moves every Handles-clause handler to
    ''' the new object. The previous panel stops raising into this form, and setting the field to
    ''' Nothing detaches them all.
    ''' </summary>
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' Nothing is assigned here. Both connections are Nothing until set elsewhere, and each one is
    ''' opened and closed on its own.
    ''' </summary>
    Private gconHR As OleDbConnection
    Private gconSi As OleDbConnection
    Private m_redimensionar As Redimensionar
    Private obj_Colorear As Utilidades.Colorear

    Private obj_ConfVariablesIniciales As VariablesIniciales
    Private strAuxImagen As String

    Private Pr_strCaptionColumna As String

    ''' <summary>
    ''' Kept as Double so scaling by the zoom factor keeps fractions until the size is applied to a
    ''' control.
    ''' </summary>
    Private Pr_dblAltoImagenTitulo As Double
    Private Pr_dblAnchoImagenTitulo As Double

    Private Pr_strXML_FormRef As String
    Private Pr_strPath_FormRef As String
    Private Pr_strPreficheroIdioma_FormRef As String

    Private Pr_Idiomas As Utilidades.Idiomas

    ''' <summary>Instancia estática del formulario</summary>
    Private Shared _miInstancia As frm_Principal

#Region " Código generado por el Diseñador de Windows Forms "

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'El Diseñador de Windows Forms requiere los siguientes controles
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    ''' <summary>
    ''' Friend lets other classes in the same assembly reach these controls. Because they are
    ''' WithEvents, replacing any of them rewires its Handles-clause handlers to the new instance.
    ''' </summary>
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
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents chkAgenda As System.Windows.Forms.CheckBox
    Friend WithEvents dpFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbSexo As System.Windows.Forms.ComboBox
    Friend WithEvents dpCumpleaños As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNIF As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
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
    Friend WithEvents txtTlfMovil As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtapellidos As System.Windows.Forms.TextBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grid_Empleados As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdContConfi As System.Windows.Forms.Button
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
    Friend WithEvents chkCaja As System.Windows.Forms.CheckBox
    Friend WithEvents chkComercial As System.Windows.Forms.CheckBox
    Friend WithEvents dpFechaBaja As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSS As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CodigoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apellidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdQuitarColor As System.Windows.Forms.Button
    Friend WithEvents cmdQuitarFoto As System.Windows.Forms.Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents chkControlHorario As System.Windows.Forms.CheckBox
    Friend WithEvents lblDll As System.Windows.Forms.Label
    Friend WithEvents chkNivelAcceso As System.Windows.Forms.CheckBox

#End Region

End Class
