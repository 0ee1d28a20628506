Partial Public Class GraficosVentasEmpleados

    ' The employee whose summary is made, the last year left out of it, and whether pending sales count.
    Private idEmpleado As Long
    Private añoCondicion As Integer
    Private grabarResumenP As Boolean

    ''' <summary>
    ''' Removes the employee's earlier summary rows, so that the rows this run adds (pending sales included) replace
    ''' them when the table is updated.
    ''' </summary>
    Private Sub GrabaDatosEmpleadoPendiente(dtResumenes As DataTable)
        Using cmd As New OleDb.OleDbCommand("DELETE FROM ResumenVentasMensualesEmpleado WHERE IdEmpleado = ?", SecondaryConnection._conexion)
            cmd.Parameters.AddWithValue("IdEmpleado", idEmpleado)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
