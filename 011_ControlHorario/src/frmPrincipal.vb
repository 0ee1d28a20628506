' Declares the main form's controls and the private state it keeps for user selections, language,
' zoom, paging and keyboard visibility. Being Partial, these declarations merge with any other
' Partial frmPrincipal declaration into one class. The controls are declared WithEvents so that
' Handles clauses can bind event handlers to them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    ''' <summary>
    ''' Because it is Shared, one reference is held for the frmPrincipal type as a whole, not one
    ''' per form object, and it stays Nothing until code assigns it.
    ''' </summary>
    Private Shared _defaultInstance As frmPrincipal

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' If a new control is assigned to a WithEvents field, Visual Basic unhooks Handles-clause
    ''' handlers from the old control and hooks them to the new one, so handlers follow whatever the
    ''' field currently refers to.
    ''' </summary>
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents frHijo As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so Tick handlers can change
    ''' controls such as lbIdiomas or Bandera without marshalling calls.
    ''' </summary>
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents lb_seleccion As System.Windows.Forms.Label
    Friend WithEvents Panel_empleados As System.Windows.Forms.Panel
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents cmdAyudaHtml As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_salida As System.Windows.Forms.Button
    Friend WithEvents bt_entrada As System.Windows.Forms.Button
    Friend WithEvents Panel_teclado As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each numbered button is a separate field that is reached by name, and no array or collection
    ''' here groups them.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Group_control As System.Windows.Forms.GroupBox
    Friend WithEvents Panel_contras As System.Windows.Forms.Panel
    Friend WithEvents txtClaveEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblEmpSeleccionado As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents cmdAsistenteIA As System.Windows.Forms.Button
    Friend WithEvents lblDll As System.Windows.Forms.Label

    ''' <summary>
    ''' A Boolean field starts as False, so nothing appears to be loading until code sets this flag.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' This field is not declared WithEvents, so Handles clauses cannot bind to the TextBox it
    ''' refers to.
    ''' </summary>
    Private _inputTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike the other fields in this group, this one is Friend and WithEvents, so code elsewhere
    ''' in the assembly can reach it and Handles clauses can bind to its events.
    ''' </summary>
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' Until assigned, this holds the default Color structure, Color.Empty, whose IsEmpty is True
    ''' and which is not equal to Color.Black.
    ''' </summary>
    Private _accentColor As System.Drawing.Color
    ''' <summary>
    ''' Integer fields start at 0, so the zoom level reads as 0 before any code sets it.
    ''' </summary>
    Private _currentZoom As Integer
    ''' <summary>
    ''' Its starting value of 0 is the index of a first item, not the -1 that a ListBox uses to mean
    ''' nothing is selected, so 0 alone cannot tell that no choice was made.
    ''' </summary>
    Private _selectedIndex As Integer
    Private _languageIndex As Integer
    Private _pageIndex As Integer
    ''' <summary>
    ''' Starts as False, so code that reads this flag sees no employee selected until it is set.
    ''' </summary>
    Private _isEmployeeSelected As Boolean
    ''' <summary>
    ''' Starts as Nothing rather than an empty string, so String.IsNullOrEmpty covers both unset and
    ''' cleared codes.
    ''' </summary>
    Private _selectedCode As String
    Private _isKeyboardVisible As Boolean
    ''' <summary>
    ''' Typed as Object and initially Nothing, so a value must be cast before members of its real
    ''' type are used.
    ''' </summary>
    Private _selectedItem As Object
    ''' <summary>
    ''' Starts as Nothing until a language name is stored.
    ''' </summary>
    Private _selectedLanguageName As String
#End Region

End Class
