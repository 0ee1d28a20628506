' Declares the state of a Windows Forms form (grid columns, a speech component, a Venta reference
' and scratch text and number fields) without any methods, so no control flow or call order is
' defined here.
Imports Ticket
Imports Utilidades
Imports Utilidades.Idioma
Imports Utilidades.ArchivoTestear
Imports VB = Microsoft.VisualBasic
Imports FacturacionElectronicaPV
Imports LocucionVoz.Voz

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAbonoVenta
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Private Utilidades_Colorear1 As Utilidades.Colorear
	Private objAuxiliar As A.ModuloLineas.LineaAuxiliar
	Private boton As Boolean
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared WithEvents, so a method with a Handles clause can bind to these columns' events;
	''' the two check box columns show a check box per row and the rest show text.
	''' </summary>
	Friend WithEvents CodMenu_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents impuesto_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents servido As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents tipoimpuesto_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents codempleado_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents tipo_venta_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents codfamilia_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents tienda As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents impuesto_2_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents tipoimpuesto_2_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents presupuesto_item As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents indice_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents NumFacturaPack_Consumo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents CodProducto As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Coste_item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents MargenComercial_Item As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
#End Region

	''' <summary>
	''' Public, so code outside the form can read or replace this Venta reference.
	''' </summary>
	Public obj_Venta As Venta
	''' <summary>
	''' Held as Long, so numbers past Integer's 2,147,483,647 limit still fit.
	''' </summary>
	Private numFactura As Long
	''' <summary>
	''' Until assigned, these strings are Nothing rather than empty, and the integers below are 0.
	''' </summary>
	Private textoAuxiliar1 As String
	Private textoAuxiliar2 As String
	Private enteroAuxiliar1 As Integer
	Private enteroAuxiliar2 As Integer

End Class
