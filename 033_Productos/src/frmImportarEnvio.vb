Imports System.Globalization
Imports System.Text

''' <summary>
''' Form that loads a Sinli shipment file and matches each shipment line to exactly one row of the
''' pedidos table by normalised ISBN/EAN or reference. For each match it inserts a lineasPedido row
''' and rewrites that pedido's totals.
''' </summary>
Public Class frmImportarEnvio
    Private ReadOnly conexionBaseDatos As OleDb.OleDbConnection
    Private ReadOnly baseDatos As Utilidades.ConexionBD
    Private ReadOnly tienda As String
    Private ReadOnly migracion As Boolean
    Private ReadOnly redimensionar As Utilidades.Redimensionar
    Private ReadOnly colorear As Utilidades.Colorear

    ''' <summary>
    ''' Parsed shipment, Nothing until a file has been read; btnImportar_Click returns at once while
    ''' it is Nothing.
    ''' </summary>
    Private lineasEnvio As Sinli.EnvioSinli
    ''' <summary>
    ''' One status per shipment line, indexed like lineasEnvio.Lineas. An empty string means
    ''' pending; any other text, such as "Importada" or "No detectada", makes the import skip that
    ''' line.
    ''' </summary>
    Private resultadoLineas As List(Of String) = New List(Of String)

    Public Sub New(conexionActual As OleDb.OleDbConnection,
                   baseDatosActual As Utilidades.ConexionBD,
                   tienda As String,
                   migracion As Boolean,
                   redimensionarActual As Utilidades.Redimensionar,
                   colorearActual As Utilidades.Colorear,
                   imagenTituloActual As Image)

        InitializeComponent()

        Me.conexionBaseDatos = conexionActual
        Me.baseDatos = baseDatosActual
        Me.tienda = tienda
        Me.migracion = migracion
        Me.redimensionar = redimensionarActual
        Me.colorear = colorearActual
        btnMarca.Image = imagenTituloActual

        ' Forzamos que se redimensione el formulario si es preciso
        colorear.ColorearFormulario(Me)

        Dim vAnchoFrm As Double = 1024
        Dim vAltoFrm As Double = 768

        redimensionar.ObtenerDimensiones(vAnchoFrm, vAltoFrm)
        redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, vAnchoFrm, vAltoFrm, True)

        ' Placed after CambiarTamaño so the label follows the resized text box: 15 pixels to its
        ' left and vertically centred using integer division.
        lblRuta.Left = txtRuta.Left - lblRuta.Width - 15
        lblRuta.Top = txtRuta.Top + (txtRuta.Height - lblRuta.Height) \ 2

    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        ' Create an instance of the open file dialog box.
        Dim openFD As OpenFileDialog = New OpenFileDialog()

        Try
            ' Set filter options and filter index.
            openFD.Title = "Seleccionar fichero de envío de Sinli"
            openFD.Filter = "Fichero XML|*.xml"

            ' Call the ShowDialog method to show the dialog box.
            Dim userClickedOK As Boolean = openFD.ShowDialog(Me) = DialogResult.OK

            ' Process input if the user clicked OK.
            If userClickedOK = True Then
                ' The path is stored before LeerFichero runs, so the box always shows the file
                ' that was just chosen.
                txtRuta.Text = openFD.FileName
                LeerFichero()
            End If
        Finally
            ' Disposal sits in Finally so the dialog is released even if reading the file throws.
            openFD?.Dispose()
        End Try
    End Sub

    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click
        LeerFichero()
    End Sub

    ''' <summary>
    ''' Builds a lookup from normalised code to candidate pedido rows by reading the whole pedidos
    ''' table. Keys compare case-insensitively, which matters for the "979-" reference keys and a
    ''' trailing X.
    ''' </summary>
    Private Function ObtenerLineasFactura() As Dictionary(Of String, List(Of DatosLineaCompra))
        Dim lineasFacturaPorIsbn As New Dictionary(Of String, List(Of DatosLineaCompra))(StringComparer.OrdinalIgnoreCase)

        Dim datosReaderParaDatosLineaCompraInfo = baseDatos.ConsultaBD_DataTableReader("SELECT * FROM pedidos")

        While datosReaderParaDatosLineaCompraInfo.Read()
            ' Column mapping as the code reads it: IDFactura gives numFactura and disIva gives
            ' isbn; iva, precioIvaMin and ncantidad feed cantidadEnvio, cantidadVenta and
            ' cantidad. DBNull becomes "" or 0.
            Dim datosLineaCompraInfo As New DatosLineaCompra() With {
                                                                    .numFactura = If(IsDBNull(datosReaderParaDatosLineaCompraInfo("IDFactura")), "", datosReaderParaDatosLineaCompraInfo("IDFactura").ToString()),
                                                                    .isbn = If(IsDBNull(datosReaderParaDatosLineaCompraInfo("disIva")), "", datosReaderParaDatosLineaCompraInfo("disIva").ToString())
                                                                }

            datosLineaCompraInfo.cantidadEnvio = If(IsDBNull(datosReaderParaDatosLineaCompraInfo("iva")), 0D, Convert.ToDecimal(datosReaderParaDatosLineaCompraInfo("iva")))
            datosLineaCompraInfo.cantidadVenta = If(IsDBNull(datosReaderParaDatosLineaCompraInfo("precioIvaMin")), 0D, Convert.ToDecimal(datosReaderParaDatosLineaCompraInfo("precioIvaMin")))
            datosLineaCompraInfo.cantidad = If(IsDBNull(datosReaderParaDatosLineaCompraInfo("ncantidad")), 0D, Convert.ToDecimal(datosReaderParaDatosLineaCompraInfo("ncantidad")))

            ' Guardamos el isbn asociado a esa linea de factura
            AnadirIsbnLineaFactura(lineasFacturaPorIsbn,
                                   If(IsDBNull(datosReaderParaDatosLineaCompraInfo("disReferencia")), "", datosReaderParaDatosLineaCompraInfo("disReferencia").ToString()),
                                   datosLineaCompraInfo)

            ' The same DatosLineaCompra instance is stored under every key derived from
            ' disReferencia, nCodigo, disreferenciaAlb and criReferencia. Changes made to it
            ' during import are therefore seen through all of its keys.
            AnadirIsbnLineaFactura(lineasFacturaPorIsbn,
                                   If(IsDBNull(datosReaderParaDatosLineaCompraInfo("nCodigo")), "", datosReaderParaDatosLineaCompraInfo("nCodigo").ToString()),
                                   datosLineaCompraInfo)

            ' Guardamos el isbn asociado a esa linea de factura
            AnadirIsbnLineaFactura(lineasFacturaPorIsbn,
                                   If(IsDBNull(datosReaderParaDatosLineaCompraInfo("disreferenciaAlb")), "", datosReaderParaDatosLineaCompraInfo("disreferenciaAlb").ToString()),
                                   datosLineaCompraInfo)

            AnadirIsbnLineaCompraPrefijoAdicional(lineasFacturaPorIsbn,
                                   If(IsDBNull(datosReaderParaDatosLineaCompraInfo("criReferencia")), "", datosReaderParaDatosLineaCompraInfo("criReferencia").ToString()),
                                   datosLineaCompraInfo)
        End While

        ' The reader is closed only after the loop; an exception inside the loop leaves it open.
        datosReaderParaDatosLineaCompraInfo.Close()

        Return lineasFacturaPorIsbn
    End Function

    ''' <summary>
    ''' Adds the row under each normalised form of the code, creating the list on first use. Within
    ''' one key, only the first row for a given numFactura is kept.
    ''' </summary>
    Private Sub AnadirIsbnLineaFactura(lineasCompraPorIsbn As Dictionary(Of String, List(Of DatosLineaCompra)),
                                         isbnInicial As String,
                                         datosLineaCompra As DatosLineaCompra)

        For Each isbn As String In ObtenerIsbnValoresPosibles(isbnInicial)

            If Not lineasCompraPorIsbn.ContainsKey(isbn) Then
                lineasCompraPorIsbn.Add(isbn, New List(Of DatosLineaCompra))
            End If

            If Not ExisteFacturaEnLista(lineasCompraPorIsbn(isbn), datosLineaCompra.numFactura) Then
                lineasCompraPorIsbn(isbn).Add(datosLineaCompra)
            End If
        Next
    End Sub

    Private Sub AnadirIsbnLineaCompraPrefijoAdicional(lineasCompraPorIsbn As Dictionary(Of String, List(Of DatosLineaCompra)),
                                     isbnInicial As String,
                                     datosLineaCompra As DatosLineaCompra)
        Const isbn979 As String = "979-"
        Dim aBuscar As String = If(isbnInicial, "")
        ' The "979-" prefix with a hyphen can never equal the digit-only keys from
        ' ObtenerIsbnValoresPosibles, so references only match references. ObtenerCodigosLinea
        ' builds the same form from the line's Referencia. An empty or null value gives just
        ' "979-" and is skipped.
        Dim isbnAnadir As String = isbn979 & aBuscar.Trim().ToUpperInvariant()
        If isbnAnadir <> isbn979 Then
            If Not lineasCompraPorIsbn.ContainsKey(isbnAnadir) Then
                lineasCompraPorIsbn.Add(isbnAnadir, New List(Of DatosLineaCompra))
            End If

            If Not ExisteFacturaEnLista(lineasCompraPorIsbn(isbnAnadir), datosLineaCompra.numFactura) Then
                lineasCompraPorIsbn(isbnAnadir).Add(datosLineaCompra)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects every lookup key for a shipment line, the ISBN and EAN normalised plus the prefixed
    ''' reference, without duplicates. These keys are probed against the ObtenerLineasFactura index.
    ''' </summary>
    Private Function ObtenerCodigosLinea(datosLineaEnvio As Sinli.LineaEnvioSinli) As List(Of String)
        Dim codigos As New List(Of String)

        Dim valoresIniciales As String() = New String(1) {}
        valoresIniciales(0) = datosLineaEnvio.Isbn
        valoresIniciales(1) = datosLineaEnvio.Ean

        For Each valorInicial As String In valoresIniciales
            For Each codigo As String In ObtenerIsbnValoresPosibles(valorInicial)
                If Not codigos.Contains(codigo) Then
                    codigos.Add(codigo)
                End If
            Next
        Next

        Dim referencia As String = "979-" & If(datosLineaEnvio.Referencia, "").Trim().ToUpperInvariant()
        If referencia <> "979-" AndAlso Not codigos.Contains(referencia) Then
            codigos.Add(referencia)
        End If

        Return codigos
    End Function

    ''' <summary>
    ''' Normalises a code to a single comparison key, or to an empty list if it cannot be one.
    ''' Example: "0-306-40615-2" gives digits 0306406152, which become "978030640615" plus check
    ''' digit 7, "9780306406157", and finally "0306406157". The input "9780306406157" reduces to the
    ''' same key, so ISBN-10 and ISBN-13 forms of one book match.
    ''' </summary>
    Private Function ObtenerIsbnValoresPosibles(inicial As String) As List(Of String)
        Dim resultado As New List(Of String)
        Dim numerosIsbnPosibles As New StringBuilder

        For Each caracter As Char In If(inicial, "")
            If Char.IsDigit(caracter) Then
                numerosIsbnPosibles.Append(caracter)
            ElseIf Char.ToUpperInvariant(caracter) = "X"c AndAlso numerosIsbnPosibles.Length = 9 Then
                numerosIsbnPosibles.Append("X"c)
            ElseIf caracter = "-"c OrElse Char.IsWhiteSpace(caracter) Then
                ' Nada: ignoramos el caracter si es un guio o un espacio en blanco
            Else
                ' Any other character, such as a letter or a dot, makes the whole code unusable
                ' rather than being stripped.
                Return resultado
            End If
        Next

        Dim numerosPosibles As String = numerosIsbnPosibles.ToString()

        ' Si el numero que tenemos incluye el prefijo 978 lo eliminamos porque en
        ' la bd puede esta totalmente.
        If numerosPosibles.Length = 13 AndAlso numerosPosibles.StartsWith("978", StringComparison.Ordinal) Then
            ' Only a 978 prefix is removed; 979 and other 13-digit codes stay as they are and are
            ' returned whole.
            numerosPosibles = numerosPosibles.Substring(3, 10)
        End If

        ' si esta formado por 10 digitos, verificamos si esta bien formado
        If numerosPosibles.Length = 10 Then
            ' The original tenth character is discarded, so an ISBN-10 check digit, including X,
            ' is replaced by a recomputed EAN-13 check digit.
            Dim numeroOrigen As String = "978" & numerosPosibles.Substring(0, 9)

            Dim sumaIsbn10 As Integer = 0
            For i = 0 To 11
                ' EAN-13 weighting: the twelve digits alternate weights 1 and 3, starting with 1
                ' on the first 9.
                sumaIsbn10 += Integer.Parse(numeroOrigen.Substring(i, 1), CultureInfo.InvariantCulture) * (If(i Mod 2 = 0, 1, 3))
            Next

            ' Gives the digit that brings the sum to a multiple of ten; the outer Mod maps 10 to
            ' 0, for example a sum of 90 gives 0 and a sum of 93 gives 7.
            Dim resto As Integer = (10 - (sumaIsbn10 Mod 10)) Mod 10

            Dim sumaTotal = numeroOrigen & resto.ToString(CultureInfo.InvariantCulture)
            numerosPosibles = sumaTotal
        End If

        If numerosPosibles.Length = 13 OrElse numerosPosibles.Length = 10 Then
            ' Lengths other than 10 and 13 produce no key at all. After the step above, a 978 code
            ' is always returned as its 10-character body.
            resultado.Add(If(numerosPosibles.Length = 13 AndAlso numerosPosibles.StartsWith("978", StringComparison.Ordinal), numerosPosibles.Substring(3, 10), numerosPosibles))
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Matching is by exact numFactura text, so "" equals "" and all rows without IDFactura count
    ''' as a single invoice.
    ''' </summary>
    Private Function ExisteFacturaEnLista(listaFacturasParaUnIsbn As List(Of DatosLineaCompra), numFactura As String) As Boolean
        For Each datosLineaCoompra In listaFacturasParaUnIsbn
            If datosLineaCoompra.numFactura = numFactura Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Function ExisteLineaEnviosSinli(datosLineaEnvio As Sinli.LineaEnvioSinli) As Boolean

        ' Checks for an existing lineasPedido row using the same cleaned registro key the import
        ' writes to isbn. It depends on lineasEnvio already being loaded.
        Dim isbn As String = LimpiarIsbnParaMostrar(ObtenerIsbnParaRegistro(datosLineaEnvio))
        Dim readerExisteLineaEnvio = baseDatos.ConsultaBD_DataTableReader(String.Concat("SELECT isbn FROM lineasPedido WHERE isbn = '", isbn, "'"))

        Dim resultado As Boolean = readerExisteLineaEnvio.Read()
        readerExisteLineaEnvio.Close()

        Return resultado
    End Function

    Private Function ObtenerIsbnParaRegistro(datosLineaEnvio As Sinli.LineaEnvioSinli) As String

        Dim isbnPartes As String() = New String(7) {}
        isbnPartes(0) = "BEGIN" ' Solo por estetica en la exportacion
        isbnPartes(1) = lineasEnvio.Proveedor.Trim()
        isbnPartes(2) = "'"
        isbnPartes(3) = lineasEnvio.NumeroAlbaran.Trim()
        isbnPartes(4) = "'"
        isbnPartes(5) = lineasEnvio.FechaDocumento.ToString("yyyyMMdd")
        isbnPartes(6) = "'"
        isbnPartes(7) = datosLineaEnvio.NumeroLinea.ToString(CultureInfo.InvariantCulture)

        Dim isbnSecuencial As String = String.Concat(isbnPartes)

        Dim isbnCompletoSecuencial As String() = New String(4) {}

        isbnCompletoSecuencial(0) = isbnSecuencial
        isbnCompletoSecuencial(1) = "'"
        isbnCompletoSecuencial(2) = lineasEnvio.TipoEnvio
        isbnCompletoSecuencial(3) = " DEV"
        isbnCompletoSecuencial(4) = datosLineaEnvio.Novedad

        isbnSecuencial = String.Concat(isbnCompletoSecuencial)

        If datosLineaEnvio.FechaDevolucion.HasValue Then
            isbnSecuencial = String.Concat(isbnSecuencial, " (", datosLineaEnvio.FechaDevolucion.Value.ToString("yyyyMMdd"))
        End If

        If datosLineaEnvio.CodigoPedido.Length() > 0 Then
            isbnSecuencial = String.Concat(isbnSecuencial, " Pedido:", datosLineaEnvio.CodigoPedido)
        End If

        Return isbnSecuencial
    End Function

    ''' <summary>
    ''' Turns each apostrophe into a hyphen and "BEGIN" into "·", so the example key is stored as
    ''' "·P1-A7-&lt;yyyyMMdd&gt;-3-V DEVN". This also keeps quotes out of the SQL text built around
    ''' it.
    ''' </summary>
    Private Function LimpiarIsbnParaMostrar(isbn As String) As String
        Return If(isbn, "").Replace("'", "-").Replace("BEGIN", "·")
    End Function

    ''' <summary>
    ''' Maps a Sinli operation letter to a Spanish label; an unknown letter is returned unchanged.
    ''' </summary>
    Private Function ObtenerCodigoEstado(operacionSinli As String) As String

        Select Case operacionSinli

            Case "C"
                Return "Envío Consigna"

            Case "V"
                Return "Venta"

            Case "P"
                Return "Pedido"

            Case "D"
                Return "Devolución"

            Case Else
                Return operacionSinli

        End Select

    End Function

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        If lineasEnvio Is Nothing Then
            Return
        End If

        Dim registrosImportados As Integer = 0
        Dim texto As String = "Procesando datos..."

        Try
            ' The index is rebuilt from the database on every click, so a second run sees the
            ' totals written by the first.
            Dim lineaFacturaPorIsbn As Dictionary(Of String, List(Of DatosLineaCompra)) = ObtenerLineasFactura()

            For i As Integer = 0 To lineasEnvio.Lineas.Count() - 1
                ' Skipping marked lines lets the button be pressed again after an exception:
                ' imported and unmatched lines are not reprocessed.
                If resultadoLineas(i) <> "" Then
                    Continue For
                End If

                Dim linea As Sinli.LineaEnvioSinli = lineasEnvio.Lineas(i)

                Dim candidatosMasProbable As List(Of DatosLineaCompra) = New List(Of DatosLineaCompra)
                ' Candidates are merged across all of the line's codes and deduplicated by
                ' numFactura, so an ISBN and an EAN pointing at the same pedido count once.
                For Each codigoLinea As String In ObtenerCodigosLinea(linea)
                    If lineaFacturaPorIsbn.ContainsKey(codigoLinea) Then
                        For Each candidatoFactura In lineaFacturaPorIsbn(codigoLinea)
                            If Not ExisteFacturaEnLista(candidatosMasProbable, candidatoFactura.numFactura) Then
                                candidatosMasProbable.Add(candidatoFactura)
                            End If
                        Next
                    End If
                Next

                ' Zero matches and ambiguous matches, such as one ISBN found in two different
                ' pedidos, are both marked "No detectada" and left untouched.
                If candidatosMasProbable.Count() <> 1 Then
                    resultadoLineas(i) = "No detectada"
                    dgvEnvio.Rows(i).Cells("colEstado").Value = resultadoLineas(i)
                    Continue For
                End If

                Dim candidato As DatosLineaCompra = candidatosMasProbable(0)

                ' sumar historico
                Dim cantidadFacturaHistorico As Decimal = SumarHistorico(linea, lineasEnvio.TipoEnvio, candidato.cantidad)

                Dim isbnParaRegistro = ObtenerIsbnParaRegistro(linea)
                ' texto records the last stage reached, so the error summary can say where
                ' processing stopped.
                texto = String.Concat("Procesando linea ", linea.NumeroLinea.ToString())

                Dim datosInsercion As String = String.Concat("numPedido='", candidato.numFactura, "'")
                datosInsercion = String.Concat(datosInsercion, ", codigo='", LimpiarIsbnParaMostrar(candidato.isbn), "'")
                ' Numbers are formatted with the current culture, so the decimal separator in the
                ' SQL text follows the machine's regional settings.
                datosInsercion = String.Concat(datosInsercion, ", cantidad='", linea.Cantidad.ToString(CultureInfo.CurrentCulture), "'")
                datosInsercion = String.Concat(datosInsercion, ", base='", cantidadFacturaHistorico.ToString(CultureInfo.CurrentCulture), "'")
                datosInsercion = String.Concat(datosInsercion, ", isbn='", LimpiarIsbnParaMostrar(isbnParaRegistro), "'")
                datosInsercion = String.Concat(datosInsercion, ", fecha='", lineasEnvio.FechaDocumento.ToShortDateString(), "'")

                baseDatos.Insert_BD_Local("lineasPedido", datosInsercion, tienda, migracion, "")
                texto = String.Concat("Actualizando factura ", candidato.numFactura, " linea ", linea.NumeroLinea.ToString())

                ' Both running totals add the shipped quantity to the values held in memory for
                ' this pedido.
                Dim sumaTotalFacturaEnvio As Decimal = candidato.cantidadEnvio + linea.Cantidad
                Dim sumaTotalFacturaVenta As Decimal = candidato.cantidadVenta + linea.Cantidad

                Dim instruccionCabecera As String() = New String(4) {}
                instruccionCabecera(0) = "total_pedido='"
                instruccionCabecera(1) = sumaTotalFacturaVenta.ToString(CultureInfo.CurrentCulture)
                instruccionCabecera(2) = "', total_envio='"
                instruccionCabecera(3) = sumaTotalFacturaEnvio.ToString(CultureInfo.CurrentCulture)
                instruccionCabecera(4) = "'"

                Dim datosActualizacionCabeceraBD As String = String.Concat(instruccionCabecera)

                ' For sales ("V") base is left unchanged in pedidos; for other types it is
                ' overwritten with the value from SumarHistorico.
                If lineasEnvio.TipoEnvio <> "V" Then
                    datosActualizacionCabeceraBD = String.Concat(datosActualizacionCabeceraBD, ", base='", cantidadFacturaHistorico.ToString(CultureInfo.CurrentCulture), "'")
                End If

                ' Price fields are written except for TipoPrecio "C", and except for "W" unless
                ' TipoPrecioLibre is "S". The new array starts with the text built so far, so
                ' subtotal and iva are appended to it.
                If linea.TipoPrecio <> "C" AndAlso (linea.TipoPrecio <> "W" OrElse linea.TipoPrecioLibre = "S") Then
                    Dim instruccionCondicion As String() = New String(5) {}

                    instruccionCondicion(0) = datosActualizacionCabeceraBD

                    instruccionCondicion(1) = ", subtotal='"
                    instruccionCondicion(2) = linea.PrecioConIva.ToString(CultureInfo.CurrentCulture)
                    instruccionCondicion(3) = "', iva='"
                    instruccionCondicion(4) = linea.PorcentajeIva.ToString(CultureInfo.CurrentCulture)
                    instruccionCondicion(5) = "'"

                    datosActualizacionCabeceraBD = String.Concat(instruccionCondicion)
                End If

                baseDatos.Update_BD_Local("pedidos",
                                          datosActualizacionCabeceraBD,
                                          tienda,
                                          migracion,
                                          String.Concat("numPedido=", candidato.numFactura),
                                          True, CStr(0), "N", "", 0)

                ' Writing the new totals back into the shared candidate makes a later line that
                ' matches the same pedido add to them instead of to the value first read.
                candidato.cantidadEnvio = sumaTotalFacturaEnvio
                candidato.cantidadVenta = sumaTotalFacturaVenta
                candidato.cantidad = cantidadFacturaHistorico

                resultadoLineas(i) = "Importada"
                dgvEnvio.Rows(i).Cells("colEstado").Value = "Importada"

                registrosImportados += 1

            Next

            ' Reached only when every line was processed; after an exception the button stays
            ' enabled so the import can be retried.
            btnImportar.Enabled = False
            lblResumen.Text = String.Concat("Se han importado ", registrosImportados.ToString(), " ejemplares")
            If registrosImportados > 0 Then
                ' Si se han insertado nuevos registros avisamos de que se ha importado el fichero
                DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            ' Rows already written are not rolled back; the summary reports how many were
            ' imported, the last stage from texto and the error message.
            lblResumen.Text = String.Concat("Se han importado ", registrosImportados.ToString(), " ejemplares" & vbCrLf & "Ultima línea Importada: ", texto, vbCrLf, ex.Message)

            If registrosImportados > 0 Then
                ' Si se han insertado nuevos registros avisamos de que se ha importado el fichero
                DialogResult = DialogResult.OK
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Chooses the value stored as base: for "V" the candidate's current cantidad is kept, for "D"
    ''' it is 0, and for any other type it is the net price of the line.
    ''' </summary>
    Private Function SumarHistorico(lineaenvio As Sinli.LineaEnvioSinli, tipoEnvio As String, precioActual As Decimal) As Decimal
        If tipoEnvio = "V" Then
            Return precioActual
        ElseIf tipoEnvio = "D" Then
            SumarHistorico = 0D
        Else
            ' Net price after a percentage discount, for example 20.00 with Descuento 25 gives
            ' 15.00. Math.Round rounds midpoints to even by default, so 2.345 becomes 2.34.
            Return Math.Round(lineaenvio.PrecioSinIva * (1 - lineaenvio.Descuento / 100D), 2)
        End If
    End Function

    ''' <summary>
    ''' Mutable holder for one pedidos row. Its fields are overwritten during import and shared by
    ''' every index key that points to it.
    ''' </summary>
    Private Class DatosLineaCompra
        Public numFactura As String
        Public isbn As String
        Public cantidadEnvio As Decimal
        Public cantidadVenta As Decimal
        Public cantidad As Decimal
    End Class

End Class
