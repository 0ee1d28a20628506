' Declares the fields of a Windows Forms partial class: text boxes, labels, date pickers, panels,
' a button, two sets of grid columns and two help buttons, along with private counters, a binding
' source and a thread field. Every control field is declared Friend WithEvents, so event handlers
' in the class can attach to it with Handles clauses. System.Threading is imported so the Thread
' type resolves.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAltaTarifa
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ''' <summary>
    ''' Dim at class level makes these Integer fields private to the form, and each starts at zero
    ''' until assigned.
    ''' </summary>
    Dim contlinias As Integer
    Dim seleccionado As Integer
#End Region

    ''' <summary>
    ''' The component container is Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtNuevoPrecio As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecioStandar As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblNomProducto As System.Windows.Forms.Label
    Friend WithEvents cmdAceptarFechas As System.Windows.Forms.Button
    Friend WithEvents dtpHastaAux As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeAux As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCodProducto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents frTallas As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblTalla As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    ''' <summary>
    ''' These columns end in Seleccionado and the next set has no suffix; each column field stays
    ''' Nothing until created and assigned.
    ''' </summary>
    Friend WithEvents codCliSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombreSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tallaSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColorSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precioSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codhijoSeleccionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodigoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents talla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codInterno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codhijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Proveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codClienteHijo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codClientePadre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents BotonAyuda2 As BotonAyuda.BotonAyuda

#Region "Variables Privadas"
    ''' <summary>
    ''' Private Long field that starts at zero.
    ''' </summary>
    Dim ultimocod As Long
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' This field is declared without WithEvents, so its events can only be handled with
    ''' AddHandler.
    ''' </summary>
    Dim bindingArticulos As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' A thread started from this field runs off the UI thread, so any form controls it touches
    ''' need marshalling through Invoke.
    ''' </summary>
    Friend WithEvents mThreadCarga As Thread
#End Region

End Class
