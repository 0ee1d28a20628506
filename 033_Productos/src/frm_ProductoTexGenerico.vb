' Declares the state and the controls of a Windows Forms window as one part of a partial class, so
' every member here is visible to any other declaration of the same class. The fields cover two
' OLE DB connections, helper objects for language, resizing and coloring, machine and window-size
' values, and the grid, panels, buttons, labels, combo boxes and picture boxes the window shows.
' No code runs here, and no field has an initializer, so each starts as Nothing, zero, False or
' Color.Empty until other code of the class assigns it.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ''' <summary>
    ''' Dim at class level is Private, so this connection and the ones below are reachable only
    ''' inside this class; both connections start as Nothing and must be created and opened before
    ''' use.
    ''' </summary>
    Dim _connection As OleDbConnection
    Dim ReportsConnection As OleDbConnection
    Dim DatabaseName As String
    Dim LanguageService As Utilidades.Idiomas
    Dim _resizer As Utilidades.Redimensionar
    Dim _colorer As Utilidades.Colorear
    Private Disk As String
    Private Processor As String
    ''' <summary>
    ''' Width and height are held as Double rather than Integer, so they can keep fractional values
    ''' and start at 0.
    ''' </summary>
    Private FormWidth As Double
    Private FormHeight As Double
    Private ProcessorInfo As String
    Private SelectedLanguage As String
    ''' <summary>
    ''' Shared, so one value exists for the whole type rather than one per open window; any instance
    ''' that sets it changes what every other instance reads.
    ''' </summary>
    Private Shared _closingResult As frm_ProductoTexGenerico

#End Region

    ''' <summary>
    ''' An IContainer disposes the components added to it when it is itself disposed; it stays
    ''' Nothing until assigned.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses,
    ''' and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents fr_NuevoCodigo As System.Windows.Forms.Panel
    Friend WithEvents fr_NuevoCodigo_2 As System.Windows.Forms.Panel
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarCod As System.Windows.Forms.Button
    Friend WithEvents grid_Codigos As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Columns of grid_Codigos, declared as fields so code can refer to them by name instead of by
    ''' index.
    ''' </summary>
    Friend WithEvents codbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechacodbarras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents fm_boton As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblMensajeEliminar As System.Windows.Forms.Label
    Friend WithEvents cmdNuevoCodigo As System.Windows.Forms.Button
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
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents chMostrarEnCaja As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblEjemploColor As System.Windows.Forms.Label
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents cbMarca As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodProveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents picImagen As System.Windows.Forms.PictureBox
    Friend WithEvents lblTituloTextil As System.Windows.Forms.Label
    Friend WithEvents lblInfoEliminando As System.Windows.Forms.Label
    Friend WithEvents lblInfoModificando As System.Windows.Forms.Label
    Friend WithEvents lblInfoAlta As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbTemporada As System.Windows.Forms.ComboBox
    Friend WithEvents lblTemporada As System.Windows.Forms.Label
    Friend WithEvents cmdQuitarImagen As System.Windows.Forms.Button
    Friend WithEvents cmdImprimirEtiqueta As System.Windows.Forms.Button

#Region "Declaraciones2"

    Dim _licenseUtils As Utilidades.Utilidades1
    Dim _conexionBD As Utilidades.ConexionBD
    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Dim _segundoImpuesto As Boolean
    Dim _nomPrimerImpuesto As String
    ''' <summary>
    ''' A Long, so it holds 64-bit values; it starts at 0.
    ''' </summary>
    Dim _lastInsertId As Long
    ''' <summary>
    ''' Color is a structure, so this field is never Nothing and starts as Color.Empty.
    ''' </summary>
    Dim _selectedColor As Color
    ''' <summary>
    ''' Starts as Nothing, not as an empty string, so a comparison that calls a method on it needs a
    ''' prior assignment.
    ''' </summary>
    Dim _previousCode As String

    ''' <summary>
    ''' Six panel objects declared WithEvents, so their events can be handled the same way as the
    ''' controls above.
    ''' </summary>
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Secc As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_ColorAsignado As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Color As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_TallaAsignada As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Talla As PanelTactil.ObjetoPanel

#End Region

End Class
