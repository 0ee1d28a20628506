Imports System.Data.OleDb

' Show and save of the fields the book and textile windows share with the product file (FMFamilia),
' by column name: the grid's current row into the controls, the controls back into the table.
Friend Module FichaProducto

    Friend Function Celda(fila As DataGridViewRow, columna As String, nulo As Object) As Object
        If fila Is Nothing OrElse Not fila.DataGridView.Columns.Contains(columna) Then Return nulo
        Dim v As Object = fila.Cells(columna).Value
        Return If(v Is Nothing OrElse IsDBNull(v), nulo, v)
    End Function

    ' Fills the controls from the current row (the first one when none is current); Nothing when the grid is empty.
    Friend Function Mostrar(grid As DataGridView, campos As Dictionary(Of String, Control)) As DataGridViewRow
        If grid.Rows.Count = 0 Then Return Nothing
        Dim fila As DataGridViewRow = If(grid.CurrentRow, grid.Rows(0))
        For Each campo In campos
            Dim v As Object = Celda(fila, campo.Key, Nothing)
            If TypeOf campo.Value Is CheckBox Then
                DirectCast(campo.Value, CheckBox).Checked = v IsNot Nothing AndAlso CBool(v)
            ElseIf TypeOf campo.Value Is ComboBox AndAlso DirectCast(campo.Value, ComboBox).DataSource IsNot Nothing Then
                DirectCast(campo.Value, ComboBox).SelectedValue = If(v, "")
            Else
                campo.Value.Text = If(v Is Nothing, "", CStr(v))
            End If
        Next
        Return fila
    End Function

    Private Function Leer(c As Control) As Object
        If TypeOf c Is CheckBox Then Return If(DirectCast(c, CheckBox).Checked, 1, 0)
        If TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DataSource IsNot Nothing Then Return If(DirectCast(c, ComboBox).SelectedValue, "")
        Return c.Text
    End Function

    ' Updates the row whose key is id, or adds it when there is none.
    Friend Sub Guardar(con As OleDbConnection, tabla As String, clave As String, id As Long, campos As Dictionary(Of String, Control))
        Dim nombres As List(Of String) = campos.Keys.ToList()
        Dim abierta As Boolean = con.State = ConnectionState.Open
        If Not abierta Then con.Open()
        Try
            Dim existe As Boolean
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM " & tabla & " WHERE " & clave & " = ?", con)
                cmd.Parameters.AddWithValue("?", id)
                existe = CInt(cmd.ExecuteScalar()) > 0
            End Using
            Dim sql As String
            If existe Then
                sql = "UPDATE " & tabla & " SET " & String.Join(", ", nombres.Select(Function(n) n & " = ?")) & " WHERE " & clave & " = ?"
            Else
                sql = "INSERT INTO " & tabla & " (" & String.Join(", ", nombres) & ", " & clave & ") VALUES (" & String.Join(", ", nombres.Select(Function(n) "?")) & ", ?)"
            End If
            Using cmd As New OleDbCommand(sql, con)
                For Each n As String In nombres
                    cmd.Parameters.AddWithValue("?", Leer(campos(n)))
                Next
                cmd.Parameters.AddWithValue("?", id)
                cmd.ExecuteNonQuery()
            End Using
        Finally
            If Not abierta Then con.Close()
        End Try
    End Sub

End Module
