' Stand-in for the MS Access database engine: OleDbDataReader over the rows of a SQLite reader, giving values in the .NET
' types the Access engine gives for the column's declared type (AccessValues.FieldType).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader
        ' The rows are read at once and SQLite's reader is closed: a reader the code leaves open then holds no statement
        ' open, which in SQLite would keep later writes of the connection from being committed.
        Private ReadOnly _command As SqliteCommand
        Private ReadOnly _names As String()
        Private ReadOnly _types As Type()
        Private ReadOnly _rows As New List(Of Object())
        Private ReadOnly _recordsAffected As Integer
        Private ReadOnly _closeWith As OleDbConnection
        Private _position As Integer = -1
        Private _closed As Boolean

        Friend Sub New(command As SqliteCommand, behavior As CommandBehavior, connection As OleDbConnection)
            _command = command
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then _closeWith = connection
            Using r As SqliteDataReader = command.ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
                Dim n As Integer = r.FieldCount
                ReDim _names(n - 1) : ReDim _types(n - 1)
                Dim declared(n - 1) As Type
                For i As Integer = 0 To n - 1
                    _names(i) = r.GetName(i)
                    declared(i) = AccessValues.FieldType(r.GetDataTypeName(i))
                    _types(i) = declared(i)
                Next
                While (behavior And CommandBehavior.SchemaOnly) = 0 AndAlso r.Read()
                    Dim row(n - 1) As Object
                    For i As Integer = 0 To n - 1
                        row(i) = AccessValues.FromStorage(Raw(r, i), declared(i))
                        If declared(i) Is Nothing AndAlso Not TypeOf row(i) Is DBNull Then _types(i) = Widest(_types(i), row(i).GetType())
                    Next
                    _rows.Add(row)
                End While
                For i As Integer = 0 To n - 1
                    If _types(i) Is Nothing Then _types(i) = If(r.GetFieldType(i) Is GetType(Long), GetType(Integer), r.GetFieldType(i))
                Next
                _recordsAffected = r.RecordsAffected
            End Using
        End Sub

        Private Shared Function Raw(r As SqliteDataReader, i As Integer) As Object
            Try
                If r.GetFieldType(i) Is GetType(Single) AndAlso Not r.IsDBNull(i) Then Return r.GetDouble(i) ' REAL: Mono.Data.Sqlite gives it as Single
                Return r.GetValue(i)
            Catch ex As Exception ' a text SQLite can't read as the declared type (a date in another form)
                Return r.GetString(i)
            End Try
        End Function
        Private Shared Function Widest(known As Type, seen As Type) As Type
            If known Is Nothing OrElse known Is seen Then Return seen
            If (known Is GetType(Integer) OrElse known Is GetType(Long)) AndAlso (seen Is GetType(Integer) OrElse seen Is GetType(Long)) Then Return GetType(Long)
            Return GetType(Object)
        End Function
        Private ReadOnly Property Current As Object()
            Get
                If _closed OrElse _position < 0 OrElse _position >= _rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return _rows(_position)
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            If _closed Then Throw New InvalidOperationException("The reader is closed.")
            If _position < _rows.Count Then _position += 1
            Return _position < _rows.Count
        End Function
        Public Overrides Function NextResult() As Boolean
            _position = _rows.Count
            Return False
        End Function
        Public Overrides Sub Close()
            If _closed Then Return
            _closed = True
            _command.Dispose()
            If _closeWith IsNot Nothing Then _closeWith.Close()
        End Sub
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _names.Length
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _recordsAffected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides Function GetName(ordinal As Integer) As String
            Return _names(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i As Integer = Array.FindIndex(_names, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _types(ordinal).Name
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _types(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return Current(ordinal)
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf Current(ordinal) Is DBNull
        End Function
        Private Function Field(ordinal As Integer) As Object
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("The value is DBNull.")
            Return v
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(Field(ordinal))
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(Field(ordinal))
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(Field(ordinal))
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(Field(ordinal))
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(Field(ordinal))
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(Field(ordinal))
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(Field(ordinal))
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return New Guid(Field(ordinal).ToString())
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(Field(ordinal))
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(Field(ordinal))
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(Field(ordinal))
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(Field(ordinal))
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Dim b As Byte() = CType(Field(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Dim s As String = GetString(ordinal)
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        ' SQLite's schema, with the column types this reader gives (the command builder and DataAdapter.FillSchema read it).
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As DataTable
            Using r = _command.ExecuteReader(CommandBehavior.SchemaOnly Or CommandBehavior.KeyInfo)
                t = r.GetSchemaTable()
            End Using
            For Each row As DataRow In t.Rows
                row("DataType") = _types(CInt(row("ColumnOrdinal")))
            Next
            Return t
        End Function
    End Class
End Namespace
