' Reading the change notice file (LectorLibmodV01) and showing which notices concern articles of the catalogue.
Partial Public Class frmImportarLibmod

    Private Sub LeerFichero()
        dgvAvisos.Rows.Clear()
        listaAvisos = Nothing
        Try
            Dim emisor As String = ""
            Dim inicio, fin As Date
            listaAvisos = Sinli.LectorLibmodV01.Leer(txtRuta.Text, emisor, inicio, fin)
            Dim catalogo As Dictionary(Of String, List(Of RegistroTemp)) = ObtenerCatalogoPorIsbn()
            Dim encontrados As Integer = 0
            For Each aviso As Sinli.AvisoCambioLibro In listaAvisos
                Dim isbn As String = NormalizarIsbnBD(aviso.Isbn)
                If catalogo.ContainsKey(isbn) Then
                    encontrados += 1
                    For Each registro As RegistroTemp In catalogo(isbn)
                        dgvAvisos.Rows.Add("En catálogo", aviso.Isbn, aviso.FechaModificacion.ToString("dd/MM/yyyy"), registro.Codigo, registro.Titulo)
                    Next
                Else
                    dgvAvisos.Rows.Add("No está", aviso.Isbn, aviso.FechaModificacion.ToString("dd/MM/yyyy"), "", "")
                End If
            Next
            lblResumen.Text = listaAvisos.Count & " avisos de " & emisor & " (" & inicio.ToString("dd/MM/yyyy") & " - " & fin.ToString("dd/MM/yyyy") & "). " & encontrados & " en catálogo."
        Catch ex As Exception
            listaAvisos = Nothing
            lblResumen.Text = ex.Message
        End Try
    End Sub

End Class
