' Declares the state and controls of a Windows Forms form class. Private fields hold working
' values: a parent panel, a pressed panel, a current text box, starting amount and quantity
' figures, date values, flags and a binding source. WithEvents fields hold four touch panels plus
' labels, text boxes, buttons, timers, date pickers and a grid, so Handles clauses can attach
' their events.
Imports PanelTactil.ObjetoPanel
Imports System.Threading
Imports Utilidades.Fechas
Imports Utilidades.Strings
Imports Utilidades.Vb6
Imports Utilidades.Geografia
Imports Utilidades.Utilidades_Varias
Imports System.Math
Imports LocucionVoz.LocucionVoz

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Caja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One statement declares three fields of different types; each stays Nothing until assigned.
    ''' </summary>
    Private var_global As Utilidades.Utilidades1, var_ventas As String, utildepvar As frmUltimaVenta
    Private fr_parent As Panel
    Private llamadoEmpleado As Boolean
    Private IDvar As String
    Private accionAsumir As Boolean
    Private cmd_Pressed As Panel
    ''' <summary>
    ''' As WithEvents fields, assigning a new ObjetoPanel moves every Handles-bound handler from the
    ''' old object to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Secc As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Item As PanelTactil.ObjetoPanel
    Private bindingDatos As System.Windows.Forms.BindingSource
    Private txt_act As TextBox
    ''' <summary>
    ''' Despite the name, this holds a DateTime, so it defaults to DateTime.MinValue.
    ''' </summary>
    Private num_ped_act As DateTime
    Private idventa_mod_act As Long
    Private habilitadoaplicaDeposito As Boolean
    Private lbl_sel As Boolean
    ''' <summary>
    ''' The amount is a Decimal, exact in base ten, while the two quantities below are Double values
    ''' that can carry binary rounding.
    ''' </summary>
    Private importe_ini As Decimal
    Private cant_ini As Double
    Private cant_cons_ini As Double
    Private fecha_act As DateTime
    Private colorear As Utilidades.Colorear
    ''' <summary>
    ''' Shared, so one reference serves the whole class rather than each form, and it is Nothing
    ''' until assigned.
    ''' </summary>
    Private Shared defaultInstance As frm_Caja
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
    ''' directly; this holds for the three timers below too.
    ''' </summary>
    Friend WithEvents tmrHora As System.Windows.Forms.Timer
    Friend WithEvents fr_Hijo As System.Windows.Forms.Panel
    Friend WithEvents txtnomCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionV As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH2 As System.Windows.Forms.Panel
    Friend WithEvents CajaText_Pago As System.Windows.Forms.TextBox
    Friend WithEvents cmdNuevoCliente As System.Windows.Forms.Button
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Empleado As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdDescuentoXPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdDescuentoXImporte As System.Windows.Forms.Button
    Friend WithEvents cmd_Consumo As System.Windows.Forms.Button
    Friend WithEvents cmdTerminarVenta As System.Windows.Forms.Button
    Friend WithEvents frTop As System.Windows.Forms.Panel
    Friend WithEvents lblTopInfoServ As System.Windows.Forms.Label
    Friend WithEvents dtpdesdeTop As System.Windows.Forms.DateTimePicker
    Friend WithEvents gridTops As System.Windows.Forms.DataGridView
    Friend WithEvents cmdActualizarTop As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dtphastaTop As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdSalirTop As System.Windows.Forms.Button
    Friend WithEvents tmrTop As System.Windows.Forms.Timer
    Friend WithEvents tmrTopBaja As System.Windows.Forms.Timer
    Friend WithEvents lblTopInfoClientes As System.Windows.Forms.Label
    Friend WithEvents lblTopInfoProductos As System.Windows.Forms.Label
    Friend WithEvents frDeuda As System.Windows.Forms.Panel
    Friend WithEvents tmrfinDeuda As System.Windows.Forms.Timer
    Friend WithEvents txtImporteDeuda As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdClientesDeuda As System.Windows.Forms.Button
    Friend WithEvents lblNomClienteDeuda As System.Windows.Forms.Label
End Class
