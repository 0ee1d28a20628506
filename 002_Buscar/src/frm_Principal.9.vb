Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "PROVEEDORES"
    ''' <summary>
    ''' Builds the supplier search string by appending one filter fragment for each non-empty box to
    ''' ConsultaProveedores, then passes it to buscarRegistros with TipoProveedor. The search is
    ''' always run, even when every box is empty. For example, name "Ana" and code "7" yield
    ''' ConsultaProveedores &amp; FiltroNombre &amp; "Ana" &amp; CierreLike &amp; FiltroCodigo &amp;
    ''' "7" &amp; CierreIgual &amp; OrdenPorNombre.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaProveedores()
        Dim mensaje As String = ConsultaProveedores
        ' VB's And evaluates all five checks. Only when every box is empty does the method skip
        ' the filters and OrdenPorNombre.
        If (txtNomProv.Text.Length = 0 And txtCodProv.Text.Length = 0 And txtTlfProv.Text.Length = 0 And txtNIFProv.Text.Length = 0 And txtContactoProv.Text.Length = 0) Then
            ' Focus returns to the name box, but execution continues, so buscarRegistros still
            ' receives the bare ConsultaProveedores with no filter or ordering.
            txtNomProv.Focus()
        Else
            ' The placeholder text in the name box is cleared so it is not used as a filter. If it
            ' was the only non-empty box, the string ends up as the base query plus
            ' OrdenPorNombre.
            If txtNomProv.Text = TextoGuiaNombre Then txtNomProv.Text = ""
            If (txtNomProv.Text <> "") Then mensaje += FiltroNombre & txtNomProv.Text & CierreLike
            If (txtContactoProv.Text <> "") Then
                ' The same contact text is placed in two filter fragments, joined by FiltroOEmail
                ' and closed by CierreLikeGrupo.
                Dim tmp() As String = {mensaje, FiltroContacto, txtContactoProv.Text, FiltroOEmail, txtContactoProv.Text, CierreLikeGrupo}
                mensaje = String.Concat(tmp)
            End If
            ' The phone text is inserted twice in the same way, joined by FiltroOMovil and closed
            ' by CierreLikeGrupo.
            If (txtTlfProv.Text <> "") Then
                Dim tmp() As String = {mensaje, FiltroTelefono, txtTlfProv.Text, FiltroOMovil, txtTlfProv.Text, CierreLikeGrupo}
                mensaje = String.Concat(tmp)
            End If
            ' The code filter closes with CierreIgual, unlike the name and NIF filters, which
            ' close with CierreLike.
            If (txtCodProv.Text <> "") Then mensaje += FiltroCodigo & txtCodProv.Text & CierreIgual
            If (txtNIFProv.Text <> "") Then mensaje += FiltroNIF & txtNIFProv.Text & CierreLike
            ' OrdenPorNombre is appended after every filter, so it must remain the last fragment.
            mensaje += OrdenPorNombre
        End If
        ' The type argument tells buscarRegistros which kind of record the string targets.
        buscarRegistros(mensaje, TipoProveedor)
    End Sub
#End Region

#Region "MARCAS"
    ''' <summary>
    ''' Follows the same pattern as suppliers, but only name and code are checked, in that order.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaMarcas()
        Dim mensaje As String = ConsultaMarcas
        If (txtNomMarca.Text.Length = 0 And txtCodMarca.Text.Length = 0) Then
            txtNomMarca.Focus()
        Else
            If txtNomMarca.Text = TextoGuiaNombre Then txtNomMarca.Text = ""
            If (txtNomMarca.Text <> "") Then mensaje += FiltroNombre & txtNomMarca.Text & CierreLike
            If (txtCodMarca.Text <> "") Then mensaje += FiltroCodigo & txtCodMarca.Text & CierreIgual
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoMarca)
    End Sub
#End Region

#Region "TALLAS"
    ''' <summary>
    ''' Name filters close with CierreLike and the short description with CierreIgual. Clearing the
    ''' placeholder happens only after the emptiness test.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaTallas()
        Dim mensaje As String = ConsultaTallas
        If (txtNombreTalla.Text.Length = 0 And txtDescCortaTalla.Text.Length = 0) Then
            txtNombreTalla.Focus()
        Else
            If txtNombreTalla.Text = TextoGuiaNombre Then txtNombreTalla.Text = ""
            If (txtNombreTalla.Text <> "") Then mensaje += FiltroNombre & txtNombreTalla.Text & CierreLike
            ' With the name left as placeholder and short description "M", the string is
            ' ConsultaTallas & FiltroDescCorta & "M" & CierreIgual & OrdenPorNombre.
            If (txtDescCortaTalla.Text <> "") Then mensaje += FiltroDescCorta & txtDescCortaTalla.Text & CierreIgual
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoTallaTextil)
    End Sub
#End Region

#Region "COLORES_TEXTIL"
    ''' <summary>
    ''' Single-box search. An empty box still triggers buscarRegistros, with the unfiltered
    ''' ConsultaColoresTextil.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaColoresTextil()
        Dim mensaje As String = ConsultaColoresTextil
        If (txtColoresTextil.Text.Length = 0) Then
            txtColoresTextil.Focus()
        Else
            ' If the box holds only the placeholder, it is cleared, the next test fails, and the
            ' string becomes ConsultaColoresTextil plus OrdenPorNombre.
            If txtColoresTextil.Text = TextoGuiaNombre Then txtColoresTextil.Text = ""
            If (txtColoresTextil.Text <> "") Then mensaje += FiltroNombre & txtColoresTextil.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoColor)
    End Sub
#End Region

#Region "SECCIONES"
    ''' <summary>
    ''' Single-box name search on the same pattern, run with TipoSeccion.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaSecciones()
        Dim mensaje As String = ConsultaSecciones
        If (txtNomSeccion.Text.Length = 0) Then
            txtNomSeccion.Focus()
        Else
            If txtNomSeccion.Text = TextoGuiaNombre Then txtNomSeccion.Text = ""
            If (txtNomSeccion.Text <> "") Then mensaje += FiltroNombre & txtNomSeccion.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoSeccion)
    End Sub
#End Region

#Region "TEMPORADAS"
    ''' <summary>
    ''' Single-box name search on the same pattern, run with TipoTemporada.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaTemporadas()
        Dim mensaje As String = ConsultaTemporadas
        If txtNomTemporada.Text.Length = 0 Then
            txtNomTemporada.Focus()
        Else
            If txtNomTemporada.Text = TextoGuiaNombre Then txtNomTemporada.Text = ""
            If (txtNomTemporada.Text <> "") Then mensaje += FiltroNombre & txtNomTemporada.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoTemporada)
    End Sub
#End Region

#Region "AUTORES"
    ''' <summary>
    ''' Author search over two boxes. The placeholder check applies only to the first-name box, not
    ''' to the surname box.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaAutores()
        Dim mensaje As String = ConsultaAutores
        If (txtNomAutor.Text.Length = 0 And txtApeAutor.Text.Length = 0) Then
            txtNomAutor.Focus()
        Else
            If txtNomAutor.Text = TextoGuiaNombre Then txtNomAutor.Text = ""
            If (txtNomAutor.Text <> "") Then mensaje += FiltroNombre & txtNomAutor.Text & CierreLike
            ' Surnames are appended after the first name, so the string always adds FiltroNombre
            ' before FiltroApellidos when both are filled.
            If (txtApeAutor.Text <> "") Then mensaje += FiltroApellidos & txtApeAutor.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoAutor)
    End Sub
#End Region

#Region "EDITORIALES"
    ''' <summary>
    ''' Single-box name search on the same pattern, run with TipoEditorial.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaEditoriales()
        Dim mensaje As String = ConsultaEditoriales
        If (txtNomEditorial.Text.Length = 0) Then
            txtNomEditorial.Focus()
        Else
            If txtNomEditorial.Text = TextoGuiaNombre Then txtNomEditorial.Text = ""
            If (txtNomEditorial.Text <> "") Then mensaje += FiltroNombre & txtNomEditorial.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoEditorial)
    End Sub
#End Region

#Region "GENEROS"
    ''' <summary>
    ''' Single-box name search on the same pattern, run with TipoGenero.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaGeneros()
        Dim mensaje As String = ConsultaGeneros
        If (txtNomGenero.Text.Length = 0) Then
            txtNomGenero.Focus()
        Else
            If txtNomGenero.Text = TextoGuiaNombre Then txtNomGenero.Text = ""
            If (txtNomGenero.Text <> "") Then mensaje += FiltroNombre & txtNomGenero.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoGenero)
    End Sub
#End Region

#Region "LENGUAS"
    ''' <summary>
    ''' Single-box name search on the same pattern, run with TipoLengua.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaLenguas()
        Dim mensaje As String = ConsultaLenguas
        If (txtNomLengua.Text.Length = 0) Then
            txtNomLengua.Focus()
        Else
            If txtNomLengua.Text = TextoGuiaNombre Then txtNomLengua.Text = ""
            If (txtNomLengua.Text <> "") Then mensaje += FiltroNombre & txtNomLengua.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoLengua)
    End Sub
#End Region

#Region "RAZAS"
    ''' <summary>
    ''' Single-box name search on the same pattern. The result is passed to buscarRegistros with
    ''' TipoRaza.
    ''' </summary>
    Private Sub fijarCriteriosBusquedaRazas()
        Dim mensaje As String = ConsultaRazas
        If (txtNomRaza.Text.Length = 0) Then
            txtNomRaza.Focus()
        Else
            If txtNomRaza.Text = TextoGuiaNombre Then txtNomRaza.Text = ""
            If (txtNomRaza.Text <> "") Then mensaje += FiltroNombre & txtNomRaza.Text & CierreLike
            mensaje += OrdenPorNombre
        End If
        buscarRegistros(mensaje, TipoRaza)
    End Sub
#End Region

End Class
