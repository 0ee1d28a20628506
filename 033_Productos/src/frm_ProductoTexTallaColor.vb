' Holds the state of a Windows Forms window: two OleDb connections, a current code string,
' Utilidades helper objects, base width and height values, a shared instance reference and three
' touch-panel objects declared WithEvents, so Handles clauses can bind to their events.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_ProductoTexTallaColor
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"
    Private _dbConnection As System.Data.OleDb.OleDbConnection
    Private _reportConnection As System.Data.OleDb.OleDbConnection
    Private _currentCode As String

    Private _languages As Utilidades.Idiomas
    Private _resizer As Utilidades.Redimensionar

    Private _diskId As String
    Private _loginPassword As String
    Private _baseWidth As Double
    Private _baseHeight As Double
    Private _processorKey As String
    Private _companyCode As String

    ''' <summary>
    ''' Shared, so one reference serves every instance of the form.
    ''' </summary>
    Private Shared _instance As frm_ProductoTexTallaColor
#End Region

    Private _components As System.ComponentModel.IContainer

    Private _licenseManager As Utilidades.Utilidades1
    Private _segundoImpuesto As Boolean
    Private _nomPrimerImpuesto As String
    Private _selectedCodeText As String

    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves its Handles-clause handlers onto that
    ''' object.
    ''' </summary>
    Friend WithEvents objpanel_Prov As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_SeccF As PanelTactil.ObjetoPanel
    Friend WithEvents objpanel_Secc As PanelTactil.ObjetoPanel

    ''' <summary>
    ''' Color is a structure, so this field holds Color.Empty until it is assigned.
    ''' </summary>
    Private _selectedColor As System.Drawing.Color

End Class
