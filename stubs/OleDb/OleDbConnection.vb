' Stand-in for the MS Access database engine (Jet/ACE and SQL Server through OLE DB): System.Data.OleDb handing on to SQLite.
' The Data Source of a Jet/ACE connection string is opened as a SQLite file; a file that does not exist yet is created with
' every schema file in <folder of OleDb.dll>/schema/*.sql. A SQLNCLI11 server name goes to a local SQLite file (DataFiles).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbConnection
        Inherits DbConnection
        Implements ICloneable

        Private _connectionString As String = ""
        Friend Inner As SqliteConnection
        Friend IsTSql As Boolean
        Private _dataSource As String = ""

        Shared Sub New()
            AccessFunctions.Register()
        End Sub
        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = If(value, "")
            End Set
        End Property
        Public ReadOnly Property Provider As String
            Get
                Return DataFiles.Setting(_connectionString, "Provider")
            End Get
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return DataFiles.Setting(_connectionString, "Initial Catalog")
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                If _dataSource = "" Then Return DataFiles.Setting(_connectionString, "Data Source")
                Return _dataSource
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String
            Try
                file = DataFiles.Resolve(_connectionString, IsTSql)
                _dataSource = If(IsTSql, DataFiles.Setting(_connectionString, "Data Source"), file)
                DataFiles.EnsureCreated(file)
                Inner = New SqliteConnection("Data Source=" & file & ";Version=3;Default Timeout=10")
                Inner.Open()
            Catch ex As Exception When Not TypeOf ex Is OleDbException
                Inner = Nothing
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub
        ' The names of the Date/Time columns of the data file (a name that is a Date/Time column in every table having it).
        Private _dateColumns As HashSet(Of String)
        Friend ReadOnly Property DateColumns As HashSet(Of String)
            Get
                If _dateColumns Is Nothing Then
                    Dim dates As New HashSet(Of String), others As New HashSet(Of String)
                    Using cmd = Inner.CreateCommand()
                        cmd.CommandText = "SELECT p.name, p.type FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table', 'view')"
                        Using r = cmd.ExecuteReader()
                            While r.Read()
                                If AccessValues.FieldType(r.GetString(1)) Is GetType(Date) Then dates.Add(r.GetString(0).ToUpperInvariant()) Else others.Add(r.GetString(0).ToUpperInvariant())
                            End While
                        End Using
                    End Using
                    dates.ExceptWith(others)
                    _dateColumns = dates
                End If
                Return _dateColumns
            End Get
        End Property
        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Inner IsNot Nothing Then Inner.Dispose() : Inner = Nothing
            MyBase.Dispose(disposing)
        End Sub
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub
        ' SQLite's schema collections (Tables, Columns, DataSourceInformation for the command builder...).
        Public Overrides Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            Return Inner.GetSchema(collectionName, restrictionValues)
        End Function
        Public Overrides Function GetSchema(collectionName As String) As DataTable
            Return Inner.GetSchema(collectionName)
        End Function
        Public Overrides Function GetSchema() As DataTable
            Return Inner.GetSchema()
        End Function
        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbConnection(_connectionString)
        End Function

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Inner.BeginTransaction())
        End Function
        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            Return BeginTransaction()
        End Function
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function
        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction
        Private ReadOnly _connection As OleDbConnection
        Friend ReadOnly Inner As SqliteTransaction
        Friend Sub New(connection As OleDbConnection, inner As SqliteTransaction)
            _connection = connection : Me.Inner = inner
        End Sub
        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property
        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub
        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public NotInheritable Class OleDbException
        Inherits DbException
        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
            HResult = -2147217900 ' DB_E_ERRORSINCOMMAND, as the Access engine reports a statement it can't run
        End Sub
    End Class
End Namespace
