Partial Public Class frmHistorial

    ' The observation grid's columns that cmdModificarObservacion reads by name.
    Friend WithEvents ColOBS_Texto As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Texto"}
    Friend WithEvents ColOBS_Empleado As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Empleado"}
    Friend WithEvents ColOBS_Fecha_Guardado As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Fecha_Guardado"}

End Class

Partial Public Class frmHistorial

    ''' <summary>
    ''' Writes the edited text over the observation chosen with cmdModificarObservacion (txtobs.Tag holds its text,
    ''' employee and date, "333" between each).
    ''' </summary>
    Private Sub ModificarObservacion(ByVal bd As ConexionBD, ByVal txtobs As TextBox, ByVal codCliente As Long, ByVal nombreCliente As String)
        Dim partes() As String = Split(CStr(txtobs.Tag), "333")
        Using cmd As New OleDbCommand("UPDATE OBSERVACIONES SET OBSERVACION=? WHERE CODCLIENTE=? AND OBSERVACION=? AND EMPLEADO=?", bd._conexion)
            cmd.Parameters.AddWithValue("?", txtobs.Text)
            cmd.Parameters.AddWithValue("?", CStr(codCliente))
            cmd.Parameters.AddWithValue("?", partes(0))
            cmd.Parameters.AddWithValue("?", partes(1))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
