' A Windows Forms form, marked as designer-generated, that holds state for one screen. The state
' is a set of utility helper objects, two OleDb connections, numeric and text working values, and
' a Shared instance slot. It also declares the panels, buttons, grids, pickers and inputs that
' make up the screen. Every control field is declared WithEvents, so handler methods bind to it
' through Handles clauses. Reassigning such a field moves those handlers onto the new control. The
' declarations set no values, so every field starts at its type's default until something assigns
' it.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private _licencia As Utilidades.Utilidades1

#Region "Variables"

    Private _dbConnection As Utilidades.ConexionBD
    ''' <summary>
    ''' As a Long this starts at 0, so an unassigned value and a stored 0 look the same in this
    ''' field.
    ''' </summary>
    Private _clientId As Long
    ''' <summary>
    ''' A String field defaults to Nothing rather than an empty string, so calling members on it
    ''' before it is assigned throws.
    ''' </summary>
    Private _accionActual As String

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new panel object detaches Handles-clause
    ''' handlers from the old one and attaches them to the new one. Setting it to Nothing leaves
    ''' those handlers with no source.
    ''' </summary>
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' The list is not created here and stays Nothing until assigned, so Add or Count on it before
    ''' then raises NullReferenceException.
    ''' </summary>
    Private _selectedIds As List(Of Long)

    ''' <summary>
    ''' Dim at class level makes this field Private. The connection must be opened before commands
    ''' run on it and closed or disposed afterwards, because OleDbConnection holds an unmanaged
    ''' resource.
    ''' </summary>
    Dim _accessConnection As OleDb.OleDbConnection
    ''' <summary>
    ''' This is a second, independent connection object, so opening or closing one has no effect on
    ''' the other.
    ''' </summary>
    Dim _lookupConnection As OleDb.OleDbConnection

    Private _resizer As Utilidades.Redimensionar

    Private _colorizer As Utilidades.Colorear

    Private _connectionString2 As String
    Private _appDirectory As String

    ''' <summary>
    ''' These Double fields default to 0.0. Decimal amounts such as 0.1 are not held exactly in
    ''' binary floating point, so comparisons should allow a small tolerance.
    ''' </summary>
    Private _discountValue As Double
    Private _depositBalance As Double

    Private _codigoEmpresa As String
    Private _discoProcesador As String

    Private _accessRights As String

    Private _languages As Utilidades.Idiomas

    ''' <summary>
    ''' Like the other Long fields, this reads 0 until it is set.
    ''' </summary>
    Private _codigoClienteMostrar As Long

#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Shared means one value for the whole process, read and written by every frm_Principal
    ''' instance. It stays Nothing until code stores an instance in it.
    ''' </summary>
    Private Shared _instance As frm_Principal

#End Region

    ''' <summary>
    ''' The container is Nothing until assigned, so any disposal logic must check for Nothing before
    ''' calling Dispose on it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#Region "/* Definición de DESIGNER */"

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls directly, not only this
    ''' form.
    ''' </summary>
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents ChildPanel As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblCodigo As System.Windows.Forms.Label

    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button

    ' Cuadro de Redimensionar
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label

    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread and only while Enabled is True, so its
    ''' handler can touch controls without Invoke.
    ''' </summary>
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer

    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox

    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button

    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents ch_Etiquetas As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker Value always holds a valid date, so it cannot express "no date" unless
    ''' ShowCheckBox is used and Checked is read.
    ''' </summary>
    Friend WithEvents dpFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbSexo As System.Windows.Forms.ComboBox
    Friend WithEvents dpCumpleaños As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNIF As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtUltimaVisita As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAtendidoPor As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRecomendadoPor As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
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
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTlfMovil As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtapellidos As System.Windows.Forms.TextBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdHistorialClinico As System.Windows.Forms.Button
    Friend WithEvents cmdFichaTecnica As System.Windows.Forms.Button
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdSMS As System.Windows.Forms.Button
    Friend WithEvents cmddeposito As System.Windows.Forms.Button

    Friend WithEvents Label24 As System.Windows.Forms.Label

    Friend WithEvents grid_Clientes As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdContConfi As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents NewClientButton As System.Windows.Forms.Button
    Friend WithEvents cmdRecuperar As System.Windows.Forms.Button
    ''' <summary>
    ''' The field name suggests a list box, but the declared type is a DataGridView, so it is filled
    ''' and read through rows and cells.
    ''' </summary>
    Friend WithEvents lb_Observaciones As System.Windows.Forms.DataGridView
    Friend WithEvents fm_boton As System.Windows.Forms.Panel

    ' Cuando no se desea elminar
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevaObservacion As System.Windows.Forms.Button
    Friend WithEvents cmdModificarObservacion As System.Windows.Forms.Button

    ''' <summary>
    ''' A MaskedTextBox's Text may include prompt and literal characters, depending on
    ''' TextMaskFormat. Convert it to a number only after checking MaskCompleted or stripping the
    ''' mask.
    ''' </summary>
    Friend WithEvents txtDescuento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox


    Friend WithEvents frModObsCaja As System.Windows.Forms.Panel
    Friend WithEvents frModObs As System.Windows.Forms.Panel

    Friend WithEvents cmdCancelarMod As System.Windows.Forms.Button
    Friend WithEvents cmdAceptarMod As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtobs As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FrameDeposito As System.Windows.Forms.Panel
    Friend WithEvents cmdAceptarDinDep As System.Windows.Forms.Button
    Friend WithEvents lbl_desactivar As System.Windows.Forms.Label
    Friend WithEvents lbl_depositodisponible As System.Windows.Forms.Label
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents lbl_intro As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarDinDep As System.Windows.Forms.Button
    ''' <summary>
    ''' These column objects are separate fields, so renaming or removing one in code also requires
    ''' updating the grid column that uses it.
    ''' </summary>
    Friend WithEvents CodigoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apellidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdMascota As System.Windows.Forms.Button
    Friend WithEvents imgWA As System.Windows.Forms.PictureBox
    Friend WithEvents txtPiso As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPuerta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PanelCitas As System.Windows.Forms.Panel
    Friend WithEvents gridResumen As System.Windows.Forms.DataGridView
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmdWhatsApp As System.Windows.Forms.Button
    Friend WithEvents cmdEmail As System.Windows.Forms.Button
    Friend WithEvents cmdCitasPendientes As System.Windows.Forms.Button
    Friend WithEvents cmdBonos As System.Windows.Forms.Button
    ''' <summary>
    ''' dtpDesde and dtpHasta are independent controls, and nothing here keeps the first date at or
    ''' before the second.
    ''' </summary>
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdCerrarCitas As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkSMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkWA As System.Windows.Forms.CheckBox
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Servicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Duracion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numcita As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn cell changes its Value only when the edit is committed. Reading
    ''' it right after a click may still give the old state unless CommitEdit is called first.
    ''' </summary>
    Friend WithEvents enviarsms As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblDinDepActivado As System.Windows.Forms.Label
    Friend WithEvents lblSaldoDinDep As System.Windows.Forms.Label
    Friend WithEvents lblDll As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons that share a parent container are mutually exclusive on their own. Checking
    ''' rbExtranjero clears rbNacional only if both sit in the same container.
    ''' </summary>
    Friend WithEvents rbExtranjero As System.Windows.Forms.RadioButton
    Friend WithEvents rbNacional As System.Windows.Forms.RadioButton
#End Region

End Class
