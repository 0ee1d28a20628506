' Stand-in for the MS Access database engine: OleDbDataAdapter and OleDbCommandBuilder on System.Data.Common's own
' DataAdapter and command builder, over the stand-in's commands.
Imports System.Data.Common

Namespace System.Data.OleDb
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

        Public Sub New()
        End Sub
        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub
        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.New(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property
        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property
        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
            QuotePrefix = "[" : QuoteSuffix = "]"
        End Sub
        Public Sub New(adapter As OleDbDataAdapter)
            Me.New() : DataAdapter = adapter
        End Sub

        Public Shadows Property DataAdapter As OleDbDataAdapter
            Get
                Return CType(MyBase.DataAdapter, OleDbDataAdapter)
            End Get
            Set(value As OleDbDataAdapter)
                MyBase.DataAdapter = value
            End Set
        End Property
        Public Shadows Function GetInsertCommand() As OleDbCommand
            Return CType(MyBase.GetInsertCommand(), OleDbCommand)
        End Function
        Public Shadows Function GetInsertCommand(useColumnsForParameterNames As Boolean) As OleDbCommand
            Return CType(MyBase.GetInsertCommand(useColumnsForParameterNames), OleDbCommand)
        End Function
        Public Shadows Function GetUpdateCommand() As OleDbCommand
            Return CType(MyBase.GetUpdateCommand(), OleDbCommand)
        End Function
        Public Shadows Function GetUpdateCommand(useColumnsForParameterNames As Boolean) As OleDbCommand
            Return CType(MyBase.GetUpdateCommand(useColumnsForParameterNames), OleDbCommand)
        End Function
        Public Shadows Function GetDeleteCommand() As OleDbCommand
            Return CType(MyBase.GetDeleteCommand(), OleDbCommand)
        End Function
        Public Shadows Function GetDeleteCommand(useColumnsForParameterNames As Boolean) As OleDbCommand
            Return CType(MyBase.GetDeleteCommand(useColumnsForParameterNames), OleDbCommand)
        End Function

        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, datarow As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub
        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function
        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return "@" & parameterName
        End Function
        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function
        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            Dim a As OleDbDataAdapter = CType(adapter, OleDbDataAdapter)
            If a Is DataAdapter Then ' called with the old adapter before the new one is set
                RemoveHandler a.RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler a.RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub
        Private Sub OnRowUpdating(sender As Object, e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class
End Namespace
