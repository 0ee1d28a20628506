Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "PROVEEDORES"
    Private Sub fijarCriteriosBusquedaProveedores()
        Dim mensaje As String = _P22
        If (txtNomProv.Text.Length = 0 And txtCodProv.Text.Length = 0 And txtTlfProv.Text.Length = 0 And txtNIFProv.Text.Length = 0 And txtContactoProv.Text.Length = 0) Then
            txtNomProv.Focus()
        Else
            If txtNomProv.Text = _P6 Then txtNomProv.Text = ""
            If (txtNomProv.Text <> "") Then mensaje += _P145 & txtNomProv.Text & _P144
            If (txtContactoProv.Text <> "") Then
                Dim tmp() As String = {mensaje, _P19, txtContactoProv.Text, _P20, txtContactoProv.Text, _P21}
                mensaje = String.Concat(tmp)
            End If
            If (txtTlfProv.Text <> "") Then
                Dim tmp() As String = {mensaje, _P23, txtTlfProv.Text, _P16, txtTlfProv.Text, _P21}
                mensaje = String.Concat(tmp)
            End If
            If (txtCodProv.Text <> "") Then mensaje += _P7 & txtCodProv.Text & _P9
            If (txtNIFProv.Text <> "") Then mensaje += _P4 & txtNIFProv.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P25)
    End Sub
#End Region

#Region "MARCAS"
    Private Sub fijarCriteriosBusquedaMarcas()
        Dim mensaje As String = _P26
        If (txtNomMarca.Text.Length = 0 And txtCodMarca.Text.Length = 0) Then
            txtNomMarca.Focus()
        Else
            If txtNomMarca.Text = _P6 Then txtNomMarca.Text = ""
            If (txtNomMarca.Text <> "") Then mensaje += _P145 & txtNomMarca.Text & _P144
            If (txtCodMarca.Text <> "") Then mensaje += _P7 & txtCodMarca.Text & _P9
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P27)
    End Sub
#End Region

#Region "TALLAS"
    Private Sub fijarCriteriosBusquedaTallas()
        Dim mensaje As String = _P28
        If (txtNombreTalla.Text.Length = 0 And txtDescCortaTalla.Text.Length = 0) Then
            txtNombreTalla.Focus()
        Else
            If txtNombreTalla.Text = _P6 Then txtNombreTalla.Text = ""
            If (txtNombreTalla.Text <> "") Then mensaje += _P145 & txtNombreTalla.Text & _P144
            If (txtDescCortaTalla.Text <> "") Then mensaje += _P64 & txtDescCortaTalla.Text & _P9
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P29)
    End Sub
#End Region

#Region "COLORES_TEXTIL"
    Private Sub fijarCriteriosBusquedaColoresTextil()
        Dim mensaje As String = _P30
        If (txtColoresTextil.Text.Length = 0) Then
            txtColoresTextil.Focus()
        Else
            If txtColoresTextil.Text = _P6 Then txtColoresTextil.Text = ""
            If (txtColoresTextil.Text <> "") Then mensaje += _P145 & txtColoresTextil.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P31)
    End Sub
#End Region

#Region "SECCIONES"
    Private Sub fijarCriteriosBusquedaSecciones()
        Dim mensaje As String = _P32
        If (txtNomSeccion.Text.Length = 0) Then
            txtNomSeccion.Focus()
        Else
            If txtNomSeccion.Text = _P6 Then txtNomSeccion.Text = ""
            If (txtNomSeccion.Text <> "") Then mensaje += _P145 & txtNomSeccion.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P33)
    End Sub
#End Region

#Region "TEMPORADAS"
    Private Sub fijarCriteriosBusquedaTemporadas()
        Dim mensaje As String = _P34
        If txtNomTemporada.Text.Length = 0 Then
            txtNomTemporada.Focus()
        Else
            If txtNomTemporada.Text = _P6 Then txtNomTemporada.Text = ""
            If (txtNomTemporada.Text <> "") Then mensaje += _P145 & txtNomTemporada.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P35)
    End Sub
#End Region

#Region "AUTORES"
    Private Sub fijarCriteriosBusquedaAutores()
        Dim mensaje As String = _P36
        If (txtNomAutor.Text.Length = 0 And txtApeAutor.Text.Length = 0) Then
            txtNomAutor.Focus()
        Else
            If txtNomAutor.Text = _P6 Then txtNomAutor.Text = ""
            If (txtNomAutor.Text <> "") Then mensaje += _P145 & txtNomAutor.Text & _P144
            If (txtApeAutor.Text <> "") Then mensaje += _P150 & txtApeAutor.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P37)
    End Sub
#End Region

#Region "EDITORIALES"
    Private Sub fijarCriteriosBusquedaEditoriales()
        Dim mensaje As String = _P38
        If (txtNomEditorial.Text.Length = 0) Then
            txtNomEditorial.Focus()
        Else
            If txtNomEditorial.Text = _P6 Then txtNomEditorial.Text = ""
            If (txtNomEditorial.Text <> "") Then mensaje += _P145 & txtNomEditorial.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P39)
    End Sub
#End Region

#Region "GENEROS"
    Private Sub fijarCriteriosBusquedaGeneros()
        Dim mensaje As String = _P40
        If (txtNomGenero.Text.Length = 0) Then
            txtNomGenero.Focus()
        Else
            If txtNomGenero.Text = _P6 Then txtNomGenero.Text = ""
            If (txtNomGenero.Text <> "") Then mensaje += _P145 & txtNomGenero.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P41)
    End Sub
#End Region

#Region "LENGUAS"
    Private Sub fijarCriteriosBusquedaLenguas()
        Dim mensaje As String = _P42
        If (txtNomLengua.Text.Length = 0) Then
            txtNomLengua.Focus()
        Else
            If txtNomLengua.Text = _P6 Then txtNomLengua.Text = ""
            If (txtNomLengua.Text <> "") Then mensaje += _P145 & txtNomLengua.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P43)
    End Sub
#End Region

#Region "RAZAS"
    Private Sub fijarCriteriosBusquedaRazas()
        Dim mensaje As String = _P44
        If (txtNomRaza.Text.Length = 0) Then
            txtNomRaza.Focus()
        Else
            If txtNomRaza.Text = _P6 Then txtNomRaza.Text = ""
            If (txtNomRaza.Text <> "") Then mensaje += _P145 & txtNomRaza.Text & _P144
            mensaje += _P137
        End If
        buscarRegistros(mensaje, _P45)
    End Sub
#End Region

End Class
