' Declares the fields of a Windows Forms form and its constructor. The constructor wraps the given
' OLE DB connection in a ConexionBD and stores the strings and resize helper it receives. It then
' runs its setup calls in a fixed order and finally inspects the connection string to choose a
' connection mode and a status text.
Imports LocucionVoz
Imports CodigoBarras.ConexionBD
Imports System.ComponentModel
Imports System.Data.OleDb


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    Private _connection As OleDbConnection
    Private _reportConnection As OleDbConnection
    Private _resizer As Redimensionar
    Private _colorizer As Colorear
    Private _diskSerial As String
    Private _processName As String
    Private _horizontalScale As Double
    Private _originalHeight As Double
    Private _languageCode As String
    ''' <summary>
    ''' Built in the constructor as _diskSerial followed by _processName, with no separator; for
    ''' example "A" and "B" give "AB".
    ''' </summary>
    Private _connectionKey As String
    Private _databaseName As String
    Private _languages As Idiomas
    ''' <summary>
    ''' Defaults to 0, then is set to -1 only after all of the constructor's setup calls have run.
    ''' </summary>
    Private _pendingLabelIndex As Int64
    Private _currentPage As Integer
    ''' <summary>
    ''' Keeps this table text unless the constructor's connection-string check matches, which
    ''' replaces it together with setting _isLegacyConnection.
    ''' </summary>
    Private _statusMessage As String = BarcodeApp.StringTable.ReadString(23475)
    Private _isLegacyConnection As Boolean = False
    Private _isFirstLoad As Boolean = True
    Private Shared _activeForm As frm_imprimiretiquetas
    Private _canModify As Boolean = True

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents cantidad_sel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodigoPrograma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Borrar2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CodigoInterno_sel As System.Windows.Forms.DataGridViewTextBoxColumn

    Private _database As ConexionBD
    Private _dataSet As New DataSet
    Private _isDirty As Boolean = False
    Private _lastValue As String = ""
    ''' <summary>
    ''' Starts at -1 rather than the Long default of 0.
    ''' </summary>
    Private _selectedLabelId As Long = -1
    Private _lastScannedCode As String
    Private _printedCount As Long = 0
    Private _currentSequence As String
    Private _selectedRow As Integer
    Private _sortOrder As String
    Private _lastSearchCode As String
    Private _cutCommand As String
    Private _labelCountText As String
    Private _labelFormat As Etiqueta
    Private _pageNumber As Integer = 1
    Private _halfTotal As Integer = 0
    Private _columnCount As Integer = 1
    Private _currentRow2 As Integer = 0
    Private _labelsPrinted As Integer = 0
    Private _printOffset As Integer = 0
    Private _fontName As String
    Private _imagePath As String
    Friend _labelOrigin As Point
    Friend _labelSize As Size
    Private _cutMode As String = ""
    Private _printedCount2 As Integer = 0
    Private _lastRow As Integer = 0
    Private _currencySymbol As String = BarcodeApp.StringTable.ReadString(31327)
    Friend WithEvents objpanel_Imp As ObjetoPanel
    Private _currentRow As Integer = 0
    Private _columnCounter As Integer = 0
    ''' <summary>
    ''' Public, so code outside the form can assign it directly; it starts as an empty string.
    ''' </summary>
    Public secuenciaCorte As String = ""
    Public puerto As String = ""

    ''' <summary>
    ''' All fields are assigned before AbroConexionInformes, obtenerNombreBD, lanzarPrincipal and
    ''' ApplyLanguage run, so those calls see them already set. _databaseName takes
    ''' obtenerNombreBD's return value.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        _connection = conexion
        _database = New ConexionBD(_connection)
        _diskSerial = disco
        _processName = proc
        _resizer = tamaño
        _languageCode = idiomaTrad
        _connectionKey = _diskSerial & _processName
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()
        ApplyLanguage()
        _pendingLabelIndex = -1
        ' LCase makes the match ignore letter case. Because Or does not short-circuit, both
        ' Contains checks always run, and a match on either one is enough.
        If LCase(_database._conexion.ConnectionString).Contains(BarcodeApp.StringTable.ReadString(7465)) Or LCase(_database._conexion.ConnectionString).Contains(BarcodeApp.StringTable.ReadString(7474)) Then
            _isLegacyConnection = True
            _statusMessage = BarcodeApp.StringTable.ReadString(23496)
        End If
    End Sub

End Class
