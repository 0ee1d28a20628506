' frmImporteDinDep's keypad (its Button1_Click hands every key to EscribirTeclado).
Partial Public Class frmImporteDinDep

    ''' <summary>The key's digit or decimal comma goes into the amount box; C clears it.</summary>
    Private Sub EscribirTeclado(ByVal sender As Object)
        Dim tecla As String = CType(sender, Button).Text
        If tecla = "" Then tecla = CType(sender, Button).Tag & ""
        If tecla = "C" Then
            txtImporte.Text = ""
        Else
            txtImporte.Text &= tecla
        End If
    End Sub

End Class
