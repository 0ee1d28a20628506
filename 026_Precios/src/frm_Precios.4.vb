' Reads one migration setting row into an enabled flag and a pending message for the form, and
' closes the form from either cancel button; text comparison makes the code checks below
' case-insensitive.
Option Compare Text

Partial Public Class frm_Precios
	Inherits Form


	Public Sub CargarDatosMigracion()
		' Reset first, so no row or an unrecognised code leaves the flag off and the message
		' empty.
		_pendingMessage = ""
		_flagEnabled = False
		Dim DrGeneral As DataTableReader = _database.ConsultaBD_DataTableReader(SQLPrestashop.SQL_Cargar_Conexion(1))
		If DrGeneral.Read Then
			If IsDBNull(DrGeneral("codigo")) Then
				_flagEnabled = False
				_pendingMessage = ""
			Else
				If DrGeneral("codigo") = "" Then
					_flagEnabled = False
					_pendingMessage = ""
				End If
				If DrGeneral("codigo") = "NO" Then
					_flagEnabled = False
					_pendingMessage = DrGeneral("valor")
				End If
				' Only "SI", in any letter case, enables the flag.
				If DrGeneral("codigo") = "SI" Then
					_flagEnabled = True
					_pendingMessage = DrGeneral("valor")
				End If
			End If
		End If
	End Sub


	Private Sub OnCancelarClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click, cmd_Salir.Click
		_instance = Nothing
		Me.Close()
	End Sub

End Class
