' Windows form that works over a database tree view. Each constructor gathers a database
' connection, the disk and processor strings, a Redimensionar and a Colorear, reads _code from
' obtenerNombreBD, then calls lanzarPrincipal. Only the constructor that takes a connection also
' records a language and calls ApplyTranslation.
Imports System.Data.OleDb
Imports LocucionVoz
Imports System.Security.Cryptography
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

    Dim _connection As OleDbConnection 'Para conectar a la BD
    Dim _dbAccess As ConexionBD
    Dim _disk As String
    Dim _processor As String
    Dim _resizer As Redimensionar
    Dim _code As String = ""
    Dim _currentText As String = ""
    Dim _lastText As String = ""
    Dim _colorer As Colorear
    Dim _widthRatio As Double
    Dim _heightRatio As Double
    Dim _currentLanguage As String
    Dim _languages As Idiomas 'Tipo de lenguaje a verbalizar  (clase de Locución de Voz)
    Dim _diskProcessor As String
    Dim _components As System.ComponentModel.IContainer

    Dim _dataSet As DataSet
    Dim _dataTable As DataTable
    Public lstCategoria As List(Of Categoria)
    Dim _isActive As Boolean = True
    Dim _categoryCode As Integer = 1
    Dim _messageOne As String = ""
    Dim _answerColumn As String = ""
    Dim _messageThree As String = ""
    ''' <summary>
    ''' Working table the search fills with the matching tree rows before it is shown.
    ''' </summary>
    Dim hverArbol_Nueva As String = "verArbol_Nueva"
    Dim _selectedIndex As Integer = -1
    Dim _searchKey As String = ""
    Dim _matchCount As Integer = 0
    Dim _answerType As Integer = 0
    Dim _audioText As String = ""
    Dim _clickCount As Integer = 0
    Dim _hiddenTextBox As TextBox
    Dim _nodeHistory As List(Of TreeNode) = New List(Of TreeNode)()

    ''' <summary>
    ''' Reuses the caller's open connection and Redimensionar rather than creating its own, and
    ''' keeps idiomaTrad for the translation applied last.
    ''' </summary>
    Public Sub New(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar _
                             , ByVal idiomaTrad As String)
        _connection = conexion
        _disk = disco
        _processor = proc
        _resizer = tamaño
        _currentLanguage = idiomaTrad

        ' Plain concatenation, so disk "A" with processor "B" gives "AB".
        _diskProcessor = _disk & _processor

        'abrir la conexion desde el padre
        _dbAccess = New ConexionBD(_connection)
        _code = obtenerNombreBD()
        ' The key passed is the assembly name, a dot, then this form's full type name.
        _colorer = New Colorear(_connection, _disk, _processor, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType.ToString)
        lanzarPrincipal()
        ApplyTranslation()

    End Sub

    ''' <summary>
    ''' Has no caller context, so it finds disk and processor itself and opens its own connection.
    ''' _currentLanguage and _diskProcessor are left unset here.
    ''' </summary>
    Public Sub New()

        ObtenerDisco_Procesador(_disk, _processor)

        _dbAccess = ConexionBD.AbrirConexion()
        ' Uses the ConexionBD's own connection, so the resizer and colorer share it.
        _connection = _dbAccess._conexion
        _resizer = New Redimensionar(_connection, _disk, _processor)
        _colorer = New Colorear(_connection, _disk, _processor, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType.ToString)
        _code = obtenerNombreBD()
        lanzarPrincipal()
    End Sub

End Class
