Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

    Dim _dbConnection As OleDbConnection
    Dim _dbConnectionAlt As OleDbConnection
    Dim _resizer As Redimensionar
    Dim _colorTheme As Colorear
    Dim _diskName As String
    Dim _codigoFolio As String
    Dim _anchoEtiqueta As Double
    Dim _altoEtiqueta As Double
    Dim _nombreImpresora As String
    Dim _diskProcessor As String
    Dim _barcodeType As String
    Dim _idiomaSeleccionado As Idiomas
    Dim _currentRecord As Long
    Dim _indiceEtiqueta As Integer
    Private Shared _defaultInstance As frmDiseñoFolio

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents txt_a As TextBox
    Friend WithEvents check_talla_cen As CheckBox
    Friend WithEvents Group_datos As GroupBox
    Friend WithEvents check_color_cen As CheckBox
    Friend WithEvents check_codigo_cen As CheckBox
    Friend WithEvents check_pvp_cen As CheckBox
    Friend WithEvents check_nombre_cen As CheckBox
    Friend WithEvents check_talla_neg As CheckBox
    Friend WithEvents check_color_neg As CheckBox
    Friend WithEvents check_codigo_neg As CheckBox
    Friend WithEvents check_pvp_neg As CheckBox
    Friend WithEvents check_nombre_neg As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtLinea_pvp As TextBox
    Friend WithEvents txtCodBarras As TextBox
    Friend WithEvents txt_f As TextBox
    Friend WithEvents txt_e As TextBox
    Friend WithEvents txtLinea_color As TextBox
    Friend WithEvents txtLinea_talla As TextBox
    Friend WithEvents txtLinea_nombre As TextBox
    Friend WithEvents txt_d As TextBox
    Friend WithEvents txt_c As TextBox
    Friend WithEvents txt_b As TextBox
    Friend WithEvents Group_diseno As GroupBox
    Friend WithEvents Label21 As Label
    Friend WithEvents fr_horizontal As Panel
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents cmdGuardarDiseño As Button
    Friend WithEvents bt_imprimir As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents tmrIdiomas As Timer
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txt_anchoetiqueta As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_etixcol As TextBox
    Friend WithEvents txt_altoetiqueta As TextBox
    Friend WithEvents lb_impresora As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lb_codigoetiqueta As Label
    Friend WithEvents cmd_modificar As Button
    Friend WithEvents txt_nombreetiqueta As TextBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Group_impresora As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lb_nombreetiqueta As Label
    Friend WithEvents Group_tamano As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_anchopapel As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txt_altopapel As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_etiqxfila As TextBox
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents Panel_datos As Panel
    Friend WithEvents Group_margenes As GroupBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents bt_on_color As btnOnOff
    Friend WithEvents bt_on_talla As btnOnOff
    Friend WithEvents bt_on_pvp As btnOnOff
    Friend WithEvents bt_on_codigobarras As btnOnOff
    Friend WithEvents bt_on_nombre As btnOnOff
    Friend WithEvents GroupNumEtiquetas As GroupBox
    Friend WithEvents Preset40Button As Button
    Friend WithEvents Preset60Button As Button
    Friend WithEvents Preset80Button As Button
    Friend WithEvents panel_impresoras As PanelTactil.PanelTactil
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Preset33Button As Button
    Friend WithEvents Preset44Button As Button
    Friend WithEvents Preset27Button As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label

    Dim _conexionBd As ConexionBD

    Dim _anchoMarcado As Long

    Dim _fuenteTexto As String
    Dim _estiloTexto As String

    Friend WithEvents objPanel_Empleado As ObjetoPanel
    Dim _tiempoEspera As Long
    Friend WithEvents objpanel_Imp As ObjetoPanel
    Dim _mensajeEstado As String
    Dim _printerName As String

End Class
