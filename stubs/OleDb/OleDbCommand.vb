' Stand-in for the MS Access database engine: OleDbCommand and its parameters, run by SQLite after AccessSql has turned
' the Access (or T-SQL) statement text into SQLite's. Parameters bind by position, as OLE DB binds them.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbCommand
        Inherits DbCommand
        Implements ICloneable

        Private _connection As OleDbConnection
        Private _transaction As OleDbTransaction
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText : _connection = connection
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection) : _transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property
        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(value As OleDbTransaction)
                _transaction = value
            End Set
        End Property
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = CType(value, OleDbTransaction)
            End Set
        End Property
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property
        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As New OleDbCommand(CommandText, _connection, _transaction)
            c.CommandType = CommandType
            For Each p As OleDbParameter In _parameters
                c.Parameters.Add(CType(p.Clone(), OleDbParameter))
            Next
            Return c
        End Function

        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub

        ' The SQLite command for this statement: text rewritten, parameters bound as @p0, @p1... in the order given.
        Private Function Build() As SqliteCommand
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            End If
            Dim text As String = CommandText
            If CommandType = CommandType.TableDirect Then text = "SELECT * FROM [" & text & "]"
            Dim count As Integer
            Dim sc As SqliteCommand = _connection.Inner.CreateCommand()
            sc.CommandText = AccessSql.Rewrite(text, _connection.IsTSql, _connection.DateColumns, count)
            If _transaction IsNot Nothing Then sc.Transaction = _transaction.Inner
            For i As Integer = 0 To count - 1
                Dim v As Object = DBNull.Value
                If i < _parameters.Count Then v = AccessValues.ToStorage(_parameters(i).Value, _parameters(i).OleDbType)
                sc.Parameters.Add(New SqliteParameter("@p" & i, v))
            Next
            Return sc
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using sc = Build()
                    Return sc.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function
        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function
        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Try
                Return New OleDbDataReader(Build(), behavior, _connection)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter
        Implements ICloneable

        Private _oleDbType As OleDbType = OleDbType.VarWChar
        Private _value As Object

        Public Sub New()
        End Sub
        Public Sub New(name As String, value As Object)
            ParameterName = name : Me.Value = value
        End Sub
        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name : OleDbType = dataType
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer)
            Me.New(name, dataType) : Me.Size = size
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer, srcColumn As String)
            Me.New(name, dataType, size) : SourceColumn = srcColumn
        End Sub
        Public Sub New(parameterName As String, dbType As OleDbType, size As Integer, direction As ParameterDirection, precision As Byte, scale As Byte,
                       sourceColumn As String, sourceVersion As DataRowVersion, sourceColumnNullMapping As Boolean, value As Object)
            Me.New(parameterName, dbType, size, sourceColumn)
            Me.Direction = direction : Me.Precision = precision : Me.Scale = scale
            Me.SourceVersion = sourceVersion : Me.SourceColumnNullMapping = sourceColumnNullMapping : Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _oleDbType
            End Get
            Set(value As OleDbType)
                _oleDbType = value
            End Set
        End Property
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Shadows Property Precision As Byte
        Public Shadows Property Scale As Byte
        Public Overrides Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
            End Set
        End Property
        Public Overrides Sub ResetDbType()
        End Sub
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbParameter(ParameterName, OleDbType, Size, Direction, Precision, Scale, SourceColumn, SourceVersion, SourceColumnNullMapping, Value)
        End Function
        Public Overrides Function ToString() As String
            Return ParameterName
        End Function
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _items As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            _items.Add(value) : Return value
        End Function
        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function
        Public Overloads Function Add(name As String, dataType As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size))
        End Function
        Public Overloads Function Add(name As String, dataType As OleDbType, size As Integer, sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size, sourceColumn))
        End Function
        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function
        Public Overloads Overrides Function Add(value As Object) As Integer
            _items.Add(CType(value, OleDbParameter)) : Return _items.Count - 1
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(value As OleDbParameter)
                _items(index) = value
            End Set
        End Property
        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                Return _items(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                _items(IndexOf(name)) = value
            End Set
        End Property
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property
        Public Overrides Sub Clear()
            _items.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub Remove(value As Object)
            _items.Remove(CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = CType(value, OleDbParameter)
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    Public Enum OleDbType
        Empty = 0 : SmallInt = 2 : [Integer] = 3 : [Single] = 4 : [Double] = 5 : Currency = 6 : [Date] = 7 : BSTR = 8
        IDispatch = 9 : [Error] = 10 : [Boolean] = 11 : [Variant] = 12 : IUnknown = 13 : [Decimal] = 14 : TinyInt = 16
        UnsignedTinyInt = 17 : UnsignedSmallInt = 18 : UnsignedInt = 19 : BigInt = 20 : UnsignedBigInt = 21 : Filetime = 64
        Guid = 72 : Binary = 128 : [Char] = 129 : WChar = 130 : Numeric = 131 : DBDate = 133 : DBTime = 134 : DBTimeStamp = 135
        PropVariant = 138 : VarNumeric = 139 : VarChar = 200 : LongVarChar = 201 : VarWChar = 202 : LongVarWChar = 203
        VarBinary = 204 : LongVarBinary = 205
    End Enum
End Namespace
