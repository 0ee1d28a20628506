' Stand-in for the MS Access database engine: OleDbDataReader over a SQLite reader, giving values in the .NET types the
' Access engine gives for the column's declared type (AccessValues.TypeOf) and wrapping SQLite's errors as OleDbException.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly _r As SqliteDataReader

        Friend Sub New(inner As SqliteDataReader)
            _r = inner
        End Sub

        Public Overrides Function Read() As Boolean
            Try
                Return _r.Read()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
        Public Overrides Function NextResult() As Boolean
            Return _r.NextResult()
        End Function
        Public Overrides Sub Close()
            _r.Close()
        End Sub
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _r.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _r.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _r.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _r.RecordsAffected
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
            Return _r.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _r.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _r.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Dim t As Type = AccessValues.FieldType(_r.GetDataTypeName(ordinal))
            If t IsNot Nothing Then Return t
            t = _r.GetFieldType(ordinal)
            Return If(t Is GetType(Long), GetType(Integer), t)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim v As Object
            Try
                v = _r.GetValue(ordinal)
            Catch ex As FormatException
                v = _r.GetString(ordinal)
            End Try
            Return AccessValues.FromStorage(v, AccessValues.FieldType(_r.GetDataTypeName(ordinal)))
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _r.IsDBNull(ordinal)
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
            Return _r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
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
            Dim t As DataTable = _r.GetSchemaTable()
            For Each row As DataRow In t.Rows
                row("DataType") = GetFieldType(CInt(row("ColumnOrdinal")))
            Next
            Return t
        End Function
    End Class
End Namespace
