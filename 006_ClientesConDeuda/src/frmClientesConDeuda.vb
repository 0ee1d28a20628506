<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this class. Numeric fields start at
    ''' 0, Booleans at False, and object and String fields at Nothing until assigned.
    ''' </summary>
    Dim _debtTotal As Double
    ''' <summary>
    ''' As a Double this can hold fractions, and turning it into an Integer size with CInt rounds
    ''' halves to the even neighbour, so 412.5 becomes 412 while 413.5 becomes 414.
    ''' </summary>
    Dim _formHeight As Double
    Dim _colorizer As Utilidades.Colorear

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handlers declared with Handles on a WithEvents field attach when the field is assigned.
    ''' Reassigning the field detaches them from the old control and attaches them to the new one,
    ''' so replacing a control keeps its handlers wired. Friend makes these controls reachable from
    ''' any code in the assembly, not only from this form.
    ''' </summary>
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no entry is selected, so any read of
    ''' the selection must allow for that case.
    ''' </summary>
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents ChildFrame As System.Windows.Forms.Panel
    Friend WithEvents frDeudas As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged fires on every keystroke and also whenever Text is set from code, so a handler
    ''' on it runs once per character typed.
    ''' </summary>
    Friend WithEvents ct_buscar_n As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' CellClick reports a RowIndex of -1 when a column header is clicked, so row lookups made from
    ''' that event need to skip that value.
    ''' </summary>
    Friend WithEvents grid_Deudas As System.Windows.Forms.DataGridView
    Friend WithEvents frMotivos As System.Windows.Forms.Panel
    Friend WithEvents grid_Motivos As System.Windows.Forms.DataGridView
    Friend WithEvents lblNomCliente As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Motivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaMotivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmpleadoMotivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents frPagos As System.Windows.Forms.Panel
    Friend WithEvents txtPendientePago As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows.Count includes the placeholder for a new row while AllowUserToAddRows is True, so a
    ''' grid showing three payments can report four rows.
    ''' </summary>
    Friend WithEvents gridPagos As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdVerTodos As System.Windows.Forms.Button
    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected, so calling it on a hidden or
    ''' disabled button does nothing.
    ''' </summary>
    Friend WithEvents cmdCobro As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting Visible or Enabled to False on a Panel also hides or disables every control it
    ''' contains, and setting it back to True restores them together.
    ''' </summary>
    Friend WithEvents frModificarImporte As System.Windows.Forms.Panel
    Friend WithEvents cmdAceptarImporte As System.Windows.Forms.Button
    Friend WithEvents cmdCancelarImporte As System.Windows.Forms.Button
    Friend WithEvents frNuevoImporte As System.Windows.Forms.Panel
    ''' <summary>
    ''' Double.Parse takes the decimal separator from the current culture: "12,50" gives 12.5 under
    ''' a Spanish culture but 1250 under an English one, where the comma groups thousands, and
    ''' Double.TryParse follows the same rule but returns False instead of throwing.
    ''' </summary>
    Friend WithEvents txtImporteNuevo As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtPagado As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNomClienteMod As System.Windows.Forms.Label
    Friend WithEvents lblInfoModificar As System.Windows.Forms.Label
    Friend WithEvents cmdEliminarDeuda As System.Windows.Forms.Button
    Friend WithEvents cmdModificarDeuda As System.Windows.Forms.Button
    Friend WithEvents lblInfoEliminar As System.Windows.Forms.Label
    Friend WithEvents fechapago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importePagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents empleadoPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents formaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codempleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A click on an image cell carries no text to tell columns apart, so compare the event's
    ''' ColumnIndex with this column's Index to separate it from the Eliminar and Reimprimir icons
    ''' beside it.
    ''' </summary>
    Friend WithEvents Modificar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Reimprimir As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pagado As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A cell's Value is typed Object, and CInt turns Nothing into 0 but throws
    ''' InvalidCastException on DBNull.Value, which bound tables use for empty fields.
    ''' </summary>
    Friend WithEvents codCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Enviar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CmdHistoritoDeudasPagadas As System.Windows.Forms.Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents cmdAsistenteIA As System.Windows.Forms.Button
    Friend WithEvents lblDll As System.Windows.Forms.Label

    ''' <summary>
    ''' Until assigned, both dates hold the default Date value, midnight on 1 January of year 1, and
    ''' _datesFiltered starts as False.
    ''' </summary>
    Dim _fromDate As Date
    ''' <summary>
    ''' Date comparison includes the time of day, so an upper bound set to midnight drops later
    ''' times on that same day, since day 15 at 10:30 is greater than day 15 at 00:00.
    ''' </summary>
    Dim _toDate As Date
End Class
