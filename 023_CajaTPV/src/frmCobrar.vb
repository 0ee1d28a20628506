' Holds the state of a Windows Forms form: controls declared WithEvents, plus private amount, flag
' and identifier fields that the class's methods share.
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Imports Utilidades

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCobrar

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class-level Dim fields are Private, so these values are visible only inside this class,
    ''' across all of its partial declarations.
    ''' </summary>
    Dim cabInforme As Informe
    Dim IdFactura As Long
    Dim Tfactura As String
    Dim Llamada As Boolean
    Dim FechaPago As Date
    Dim objColor As Colorear
    Dim miTrabajador As Trabajador
    Dim tempPdf As String
    Dim bPdfGenerado As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events with a Handles
    ''' clause, and assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblDisponibles As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdPagoTarjetaRegalo As System.Windows.Forms.Button
    Friend WithEvents lblInfoTarjetaRegalo As System.Windows.Forms.Label
    Friend WithEvents btnPedidoDomicilio As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms timer raises Tick only while it is enabled, so neither timer does anything
    ''' until code starts it.
    ''' </summary>
    Friend WithEvents tmrResaltoPedidoDom As System.Windows.Forms.Timer
    Friend WithEvents tmrResaltoFormas As System.Windows.Forms.Timer
    Friend WithEvents cmbRepDom As System.Windows.Forms.ComboBox
    Friend WithEvents frEnviandoTicketBai As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents frTicketAviso As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBonoDenda As Button

    Dim IdVenta As Long
    ''' <summary>
    ''' Numeric fields start at 0 and Boolean flags at False, so a new instance begins with no
    ''' amounts and every flag cleared.
    ''' </summary>
    Dim TotalVenta As Double
    Dim Entregado As Double
    Dim VentaCobrada As Boolean
    Dim IdCliente As Long
    Dim DeudaCliente As Double
    Dim SaldoCliente As Double
    Dim ClienteConDeuda As Boolean
    Friend WithEvents objFPago As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' Without WithEvents, this field cannot be the target of a Handles clause.
    ''' </summary>
    Dim txtActivo As System.Windows.Forms.TextBox
    Dim PagoMixto As Boolean
    Dim PagoTarjeta As Boolean
    Dim PagoDinDep As Boolean
    Dim PagoVale As Boolean
    Dim ImporteVale As Double
    ''' <summary>
    ''' Lists start as Nothing, so code must assign a new list before adding to or enumerating one,
    ''' or a NullReferenceException follows.
    ''' </summary>
    Dim ListaFormasPago As List(Of Object)
    Dim NumVale As String
    Dim IdVale As Long
    Dim ValeAplicado As Boolean
    Dim ImporteTarjeta As Double
    Dim ImporteEfectivo As Double
    Dim ImporteDinDep As Double
    Dim ImporteTarjetaRegalo As Double
    Dim TarjetaRegaloAplicada As Boolean
    Dim CodTarjetaRegalo As String
    Dim EmailCliente As String
    Dim ComentarioTicket As String
    Dim EnviarEmailTicket As Boolean
    Dim NumCopias As Integer
    Dim IdRepartidor As Integer
    Dim PedidoDomicilio As Boolean
    Dim ListaPagos As List(Of FormaPagoVenta)
    Dim CodigoTicketBai As String
    Dim TicketBaiEnviado As Boolean
    Dim ResaltoActivo As Boolean
    Dim ImporteBono As Double
    Dim ImporteBonoDisponible As Double
    Dim ImporteBonoAplicado As Double
    Dim BonoAplicado As Boolean

End Class
