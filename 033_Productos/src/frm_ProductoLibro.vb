Imports PanelTactil
Imports Utilidades
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_ProductoLibro
    Inherits System.Windows.Forms.Form

#Region "****** VARIABLES ******"

    ''' <summary>
    ''' Holds the state of a Windows Forms window for book product data: two OleDb connections, the
    ''' Idiomas, Redimensionar and Colorear helpers, user and authorization strings, a saved width
    ''' and height, the book-detail controls (ISBN, location, page count, binding, synopsis, and
    ''' author, genre, publisher and language lists), and touch-panel objects. No methods appear
    ''' here, so these fields set no call order themselves. They are the shared state that the rest
    ''' of the partial class reads and writes.
    ''' </summary>
    Dim _connection As OleDbConnection
    Dim _reportConnection As OleDbConnection
    Dim _buttonConfigKey As String

    Dim _languages As Idiomas
    Dim _resizer As Redimensionar
    Dim _colorer As Colorear
    Dim _userName As String
    Dim _authCode As String
    Dim _savedWidth As Double
    Dim _savedHeight As Double
    Dim _initialDataKey As String
    Dim _authToken As String

    Private _components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Each control is Friend WithEvents, so other code in the same assembly can reach it, and
    ''' Handles clauses stay attached when the field is reassigned.
    ''' </summary>
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents lblMensajeEliminar As Label
    Friend WithEvents cmdNuevoCodigo As Button
    Friend WithEvents cmdEliminar As Button
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents cmdNuevo As Button
    Friend WithEvents cbEditorial As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents cbGenero As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents cbAutor As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtEncuadernacion As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtNroPag As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtUbicacion As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtIsbn As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cbLengua As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtSinopsis As TextBox
    Friend WithEvents cmdQuitarImagen As Button

    Dim _licenseHelper As Utilidades.Utilidades1
    Dim _database As ConexionBD
    ''' <summary>
    ''' As a Boolean field this starts False, so _segundoImpuesto stays off until code sets it.
    ''' </summary>
    Dim _segundoImpuesto As Boolean
    Dim _nomPrimerImpuesto As String
    ''' <summary>
    ''' This is 0 until a product id is assigned.
    ''' </summary>
    Dim _currentProductId As Long
    ''' <summary>
    ''' This starts as Nothing, not an empty string, until an action is stored.
    ''' </summary>
    Dim _currentAction As String
    ''' <summary>
    ''' Unlike the plain Dim fields around them, these panel objects are declared WithEvents, so
    ''' Handles clauses on them follow any reassignment.
    ''' </summary>
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Secc As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_ColorAsignado As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Color As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_TallaAsignada As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Talla As PanelTactil.ObjetoPanel

End Class
