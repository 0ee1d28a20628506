Imports System.Data.OleDb

' Writing the books read from the catalogue file: new books into T_Libros, known ones updated, with their
' author and publisher codes (T_Autores, T_Editoriales) and the chosen supplier and section.
Partial Public Class frmImportarSinli

    Private Sub btnImportar_Click(sender As Object, e As EventArgs)
        If _libros Is Nothing Then Return
        Dim importados As Integer = 0
        Dim abierta As Boolean = _conexionBD.State = ConnectionState.Open
        If Not abierta Then _conexionBD.Open()
        Try
            For i As Integer = 0 To _libros.Count - 1
                Dim estado As String = _isbnNormalizados(i)
                If estado <> "Libro nuevo" AndAlso estado <> "Libro a modificar" Then Continue For
                Dim libro As Sinli.LibroSinli = _libros(i)
                Dim isbn13 As String = NormalizarIsbn(libro.Isbn)
                Dim valores As Object() = {
                    isbn13, ObtenerIsbn10(NormalizarEan(libro.Ean)), NormalizarEan(libro.Ean),
                    Truncar(libro.Titulo, 255), Truncar(libro.Subtitulo, 255),
                    ObtenerCodigoAutor(libro.Autores), ObtenerCodigoEditorial(libro.Editorial),
                    Truncar(libro.Encuadernacion, 50), Truncar(libro.Lengua, 50),
                    FormatearFechaEdicion(libro.FechaPublicacion), NormalizarEntero(libro.NumeroPaginas),
                    If(libro.PvpConIva, 0D), If(libro.PorcentajeIva, 0D),
                    If(cboProveedor.SelectedValue, ""), If(cboSeccion.SelectedValue, "")}
                Dim sql As String
                Dim codigo As Long
                If estado = "Libro nuevo" Then
                    codigo = CalcularNuevoCodigo()
                    sql = "INSERT INTO T_Libros (Isbn, Isbn10, Isbn13, Titulo, Subtitulo, CodAutor, CodEditorial, Encuadernacion, Lengua, FechaEdicion, Paginas, Pvp, Iva, CodProveedor, CodSeccion, Codigo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                Else
                    codigo = _eanFinales(i)
                    sql = "UPDATE T_Libros SET Isbn = ?, Isbn10 = ?, Isbn13 = ?, Titulo = ?, Subtitulo = ?, CodAutor = ?, CodEditorial = ?, Encuadernacion = ?, Lengua = ?, FechaEdicion = ?, Paginas = ?, Pvp = ?, Iva = ?, CodProveedor = ?, CodSeccion = ? WHERE Codigo = ?"
                End If
                Using cmd As New OleDbCommand(sql, _conexionBD)
                    For Each v As Object In valores
                        cmd.Parameters.AddWithValue("?", v)
                    Next
                    cmd.Parameters.AddWithValue("?", codigo)
                    cmd.ExecuteNonQuery()
                End Using
                _isbnNormalizados(i) = "Importado"
                dgvLibros.Rows(i).Cells("colEstado").Value = "Importado"
                importados += 1
            Next
            lblResumen.Text = importados.ToString() & " libros importados."
            btnImportar.Enabled = False
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not abierta Then _conexionBD.Close()
        End Try
    End Sub

End Class
