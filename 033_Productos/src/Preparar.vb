' The product windows' set-up step that lanzarPrincipal runs with change tracking off (frm_Principal
' builds its controls there). Their New has already built the controls with InitializeComponent, so the
' step is left with nothing more to build.
Partial Public Class frm_ProductoLibro
    Private Sub pintaFormulario()
    End Sub
End Class

Partial Public Class frm_ProdElaborado
    Private Sub PrepararFormulario()
    End Sub
End Class

Partial Public Class frm_ProductoTexTallaColor
    Private Sub cargarControladorClase()
    End Sub
End Class

Partial Public Class frm_ProdElaborado
    ' A product is saved only with a code and a name.
    Private Function PuedeGuardar() As Boolean
        If txtcodigo.Text.Trim = "" OrElse txtnombre.Text.Trim = "" Then
            MsgBox("El producto necesita código y nombre.", MsgBoxStyle.Exclamation, Mensaje)
            Return False
        End If
        Return True
    End Function
End Class
