' Declares the fields of a partial Windows Forms form class. These include a shared slot typed as
' the form itself, Boolean and Integer state, a component container, and many buttons on one
' panel. Four grid text columns and a panel control from the PanelTactil namespace are also
' declared. Every control field uses WithEvents, so a Handles clause in any part of the partial
' class can bind to its events. The fields are only declared here and are given no values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmEmpleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Shared, this one field is common to every instance of the form, not held per window,
    ''' and it is Nothing until assigned.
    ''' </summary>
    Private Shared _defaultInstance As frmEmpleados
    ''' <summary>
    ''' Boolean fields start as False, so this flag and the next are False until some code sets
    ''' them.
    ''' </summary>
    Private _isInitializing As Boolean
    Private _isLoaded As Boolean
    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private _currentPage As Integer
    ''' <summary>
    ''' This container is only declared, so it stays Nothing until some code creates it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because of WithEvents, assigning a new control to this field moves any Handles bindings from
    ''' the old control to the new one.
    ''' </summary>
    Friend WithEvents Panel_teclado As System.Windows.Forms.Panel
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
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
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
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
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' These four fields hold DataGridView text column objects, not cell values.
    ''' </summary>
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numObservacion As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " parámetros"
    Private _hasPendingChanges As Boolean
    ''' <summary>
    ''' This TextBox reference is Nothing until assigned, so code reading it must allow for that.
    ''' </summary>
    Private _pendingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
    ''' <summary>
    ''' As a Color structure, this field starts as Color.Empty rather than Nothing.
    ''' </summary>
    Private _accentColor As System.Drawing.Color
    Private _panelIndex As Integer
    Private _dragStartX As Integer
    Private _dragStartY As Integer
    Private _scrollOffset As Integer
    Private _isDragging As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string.
    ''' </summary>
    Private _currentEmployeeName As String
    Private _isEnabledState As Boolean
    ''' <summary>
    ''' This Object field can hold a value of any type and starts as Nothing.
    ''' </summary>
    Private _selectedTag As Object
    Private _selectedCode As String
    Private _searchText As String
    Private _selectedRowIndex As Integer
#End Region

End Class
