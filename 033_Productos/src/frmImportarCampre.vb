' Lets the user pick a Campre spreadsheet of price changes, match each change against the
' articulos table, and apply only the changes that match exactly one product. LeerCambios reads
' the file and builds an index of existing products keyed by normalised ISBN/EAN/barcode codes and
' references. It then classifies every change and fills the grid, and btnAplicar_Click writes the
' changes marked updatable. The change list, the status list and the grid rows share one index, so
' applying depends on LeerCambios having filled all three in the same order. A failed read resets
' the changes to RetornoNulo, which blocks applying.
Imports System.ComponentModel
Imports System.Globalization

Public Class frmImportarCampre

    Private ReadOnly conexion As OleDb.OleDbConnection
    Private ReadOnly bd As Utilidades.ConexionBD
    ''' <summary>
    ''' The shop name and migration flag are only passed through to Update_BD_Local when a price is
    ''' written.
    ''' </summary>
    Private ReadOnly nombreTienda As String
    Private ReadOnly migracion As Boolean
    Private ReadOnly redimensionar As Utilidades.Redimensionar
    Private ReadOnly colores As Utilidades.Colorear

#Region "Constructor de la clase"
    Public Sub New(ByVal conexionActual As OleDb.OleDbConnection, ByVal baseDatosActual As Utilidades.ConexionBD, ByVal tienda As String, ByVal migracion As Boolean, ByVal redimensionarActual As Utilidades.Redimensionar, ByVal colorearActual As Utilidades.Colorear, ByVal imagenTituloActual As Image)

        ' Llamada requerida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        conexion = conexionActual
        bd = baseDatosActual
        nombreTienda = tienda
        Me.migracion = migracion

        redimensionar = redimensionarActual
        colores = colorearActual

        ' Le damos a la interfaz los colores corporativos
        btnMarca.Image = imagenTituloActual
        colores.ColorearFormulario(Me)

        ' Obtenemos las dimensiones en las que está definido el formulario y redimensionamos la interfaz
        Dim anchuraOriginal As Double = 23868
        Dim alturaOriginal As Double = 23876

        redimensionar.ObtenerDimensiones(anchuraOriginal, alturaOriginal)

        redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, anchuraOriginal, alturaOriginal, True)

        ' Places the label 40 units to the left of the path box and centres it vertically with
        ' integer division: a box 30 high and a label 20 high give a top offset of 5.
        lblRuta.Left = txtRuta.Left - lblRuta.Width - 40
        lblRuta.Top = txtRuta.Top + ((txtRuta.Height - lblRuta.Height) \ 2)

    End Sub
#End Region

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        'Obtenemos el fichero con las actualizaciones a aplicar
        Using selector As OpenFileDialog = New OpenFileDialog()
            selector.Title = "Seleccionar las actualizaciones de Campre"
            selector.Filter = "Ficheros xls|*.xls;*.xlsx"

            If selector.ShowDialog(Me) = DialogResult.OK Then

                ' Con la selección actualizamos la caja de texto de la ruta del fichero
                txtRuta.Text = selector.FileName

                ' Choosing a file reads it straight away; btnLeer re-reads whatever path is typed
                ' in the box.
                LeerCambios()
            End If
        End Using
    End Sub

    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click
        LeerCambios()
    End Sub

    Private Sub LeerCambios()
        'Leemos el fichero que nos ha pasado campre
        Try
            Dim textoValidezTarifa As String = ""
            Dim fechaActivacionTarifa As Date = Nothing
            Dim estadoActivacionTarifa As String = ""
            ' The three variables declared above are used afterwards only for the summary label
            ' and the activation-date checks.
            cambiosCampre = Sinli.LectorCampreV03.Leer(txtRuta.Text, textoValidezTarifa, fechaActivacionTarifa, estadoActivacionTarifa)

            ' Both lists are cleared before refilling so that status index i, grid row i and
            ' cambiosCampre(i) keep referring to the same change.
            mensajesCambios.Clear()
            dgvCambios.Rows.Clear()

            ' Cargamos la información de los productos existentes
            Dim productosExistentes As Dictionary(Of String, List(Of InformacionProductoBasica)) = LeerProductos()

            ' Almacenamos los Isbn/Eans repetidos
            Dim posiblesIsbnIncorrectos As New Dictionary(Of String, Boolean)(System.StringComparer.OrdinalIgnoreCase)
            ' Counts how many change rows contain each normalised code. ObtenerListadoCodigos
            ' removes duplicates within a row, so a count above 1 means two different rows share
            ' the code.
            Dim codigosRepetidos As New Dictionary(Of String, Integer)(System.StringComparer.OrdinalIgnoreCase)

            ' Almacenamos todos los posibles Isbn/Ean repetidos
            For Each fila As Sinli.CambioPrecioSinli In cambiosCampre
                For Each isbnEan As String In ObtenerListadoCodigos(fila)
                    If codigosRepetidos.ContainsKey(isbnEan) Then
                        codigosRepetidos(isbnEan) += 1
                    Else
                        codigosRepetidos.Add(isbnEan, 1)
                    End If
                Next
            Next

            Dim cambiosAplicables As Integer = 0
            Dim falloLecturas As Integer = 0

            ' Obtenemos las actualizacion a realizar, a partir de la información que hemos leido
            For Each cambioPrecio As Sinli.CambioPrecioSinli In cambiosCampre

                ' Almacenamos los productos existentes a los que afecta el cambio
                Dim productosOriginales As New List(Of InformacionProductoBasica)

                ' Obtenemos el listado de posibles códigos del Isbn/Ean de la nueva lista. Realmente el código debería estar entre ellos.
                Dim isbnEans As List(Of String) = ObtenerListadoCodigos(cambioPrecio)

                ' Identificamos si alguno de los números está repetido
                Dim isbnRepetido As Boolean = False

                For Each isbnEan As String In isbnEans
                    If codigosRepetidos(isbnEan) > 1 Then isbnRepetido = True
                    ' A code marked at the end of an earlier iteration also flags this row as
                    ' repeated.
                    If posiblesIsbnIncorrectos.ContainsKey(isbnEan) Then isbnRepetido = True

                    If productosExistentes.ContainsKey(isbnEan) Then
                        For Each producto As InformacionProductoBasica In productosExistentes(isbnEan)
                            ' A product reached through several keys (ISBN, EAN and reference) is
                            ' added once, compared by Codigo.
                            If ObtenerCambios(productosOriginales, producto.Codigo) = False Then productosOriginales.Add(producto)
                        Next
                    End If
                Next

                Dim estado As String
                ' Status precedence is repeated code, then no match, then several matches, then
                ' future activation, so only a unique, unrepeated match on an active tariff counts
                ' as applicable.
                If isbnRepetido Then
                    estado = "Error en Isbn/Ean repetido"
                ElseIf productosOriginales.Count = 0 Then
                    estado = "Producto no existente"
                ElseIf productosOriginales.Count > 1 Then
                    estado = "Existe mas de un producto"
                ElseIf Date.Compare(fechaActivacionTarifa.Date, Date.Today) > 0 Then
                    estado = "Tarifa no activa"
                Else
                    estado = "Atualizable"
                    cambiosAplicables += 1
                End If

                For Each isbnEan As String In isbnEans
                    ' Marks this row's codes only after it has been classified, so the row does
                    ' not flag itself.
                    posiblesIsbnIncorrectos(isbnEan) = True
                Next

                Dim codigo As String = ""
                Dim nombre As String = ""
                Dim precio As String = ""

                ' The current price is shown only for a single match; with several matches the
                ' code column shows a count such as "2 productos" instead.
                If productosOriginales.Count = 1 Then
                    codigo = productosOriginales(0).Codigo
                    nombre = productosOriginales(0).Nombre
                    ' A PVP change is compared with the tax-inclusive retail price; any other type
                    ' is compared with the supplier price without tax.
                    Dim precioActual As Decimal = If(cambioPrecio.TipoPrecio = "PVP", productosOriginales(0).PvpConIvaSinDecimales, productosOriginales(0).PrecioSinIvs)
                    precio = precioActual.ToString("N2")
                ElseIf productosOriginales.Count > 1 Then
                    codigo = productosOriginales.Count.ToString & " productos"
                End If

                mensajesCambios.Add(estado)

                Dim precioNuevo As Decimal = If(cambioPrecio.TipoPrecio = "PVP", cambioPrecio.PrecioConIva, cambioPrecio.PrecioSinIva)

                ' Values follow the grid column order: status, ISBN, product code, name, current
                ' price, new price, price type.
                Dim indiceActual As Integer = dgvCambios.Rows.Add(estado, cambioPrecio.Isbn, codigo, nombre, precio, precioNuevo.ToString("N2"), If(cambioPrecio.TipoPrecio = "PVP", "Pvp", "Proveedor"))

                ' Every status other than "Atualizable" counts as erroneous in the summary.
                If estado <> "Atualizable" Then falloLecturas += 1
            Next

            lblResumen.Text = cambiosCampre.Count.ToString & " cambios detectados. " & cambiosAplicables.ToString & " aplicables. " & falloLecturas.ToString & " erróneos. Válida: " & textoValidezTarifa & " (tarifa" & If(estadoActivacionTarifa = "Infantil", " infantil", " familiar") & ", activa desde " & fechaActivacionTarifa.ToString("dd/MM/yyyy") & ")"

            ' Applying is allowed only when at least one row is updatable.
            btnAplicar.Enabled = cambiosAplicables > 0

            If Date.Compare(fechaActivacionTarifa.Date, Date.Today) > 0 Then
                lblResumen.Text &= " (no activo)"
            End If

        Catch ex As Exception
            ' Resetting to RetornoNulo lets btnAplicar_Click detect a failed read by reference
            ' comparison.
            cambiosCampre = Productos.Sinli.LectorCampreV03.RetornoNulo
            mensajesCambios.Clear()
            dgvCambios.Rows.Clear()
            btnAplicar.Enabled = False
            lblResumen.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Reads every articulo once and indexes each one under every key derived from its isyn, ean,
    ''' codigobarras and referencia columns. A key can therefore point to several products, which
    ''' LeerCambios reports as "Existe mas de un producto".
    ''' </summary>
    Private Function LeerProductos() As Dictionary(Of String, List(Of InformacionProductoBasica))
        Dim productosExistentes As New Dictionary(Of String, List(Of InformacionProductoBasica))(System.StringComparer.OrdinalIgnoreCase)

        Dim lectorProductos As DataTableReader = bd.ConsultaBD_DataTableReader("select codigo, nombre, pvpconiva, precio, isyn, ean, codigobarras, referencia from articulos")

        While lectorProductos.Read = True
            Dim producto As New InformacionProductoBasica
            producto.Codigo = If(IsDBNull(lectorProductos!codigo) = False, lectorProductos!codigo.ToString, "")
            producto.Nombre = If(IsDBNull(lectorProductos!nombre) = True, "", lectorProductos!nombre.ToString)
            producto.PvpConIvaSinDecimales = If(IsDBNull(lectorProductos!pvpconiva) = True, 0, Convert.ToDecimal(lectorProductos!pvpconiva))
            producto.PrecioSinIvs = If(IsDBNull(lectorProductos!precio) = True, 0, Convert.ToDecimal(lectorProductos!precio))

            AgregarCodigoProducto(productosExistentes, If(IsDBNull(lectorProductos!isyn) = True, "", lectorProductos!isyn.ToString), producto)
            AgregarCodigoProducto(productosExistentes, If(IsDBNull(lectorProductos!ean) = True, "", lectorProductos!ean.ToString), producto)
            AgregarCodigoProducto(productosExistentes, If(IsDBNull(lectorProductos!codigobarras) = True, "", lectorProductos!codigobarras.ToString), producto)
            ' References get a "REF:" prefixed key, so they never collide with the purely numeric
            ' barcode keys.
            AgregarReferenciaProducto(productosExistentes, If(IsDBNull(lectorProductos!referencia) = True, "", lectorProductos!referencia.ToString), producto)

        End While

        lectorProductos.Close()

        Return productosExistentes
    End Function

    ''' <summary>
    ''' A code that yields no numeric key, for example one containing a hyphen, adds nothing to the
    ''' index.
    ''' </summary>
    Private Sub AgregarCodigoProducto(ByVal productosExistentes As Dictionary(Of String, List(Of InformacionProductoBasica)), ByVal codigoNormal As String, ByVal producto As InformacionProductoBasica)
        For Each codigo As String In ObtenerCodigosNumericos(codigoNormal)
            If productosExistentes.ContainsKey(codigo) = False Then productosExistentes.Add(codigo, New List(Of InformacionProductoBasica))
            If ObtenerCambios(productosExistentes(codigo), producto.Codigo) = False Then productosExistentes(codigo).Add(producto)
        Next
    End Sub

    Private Sub AgregarReferenciaProducto(ByVal productosExistentes As Dictionary(Of String, List(Of InformacionProductoBasica)), ByVal codigoBarras As String, ByVal producto As InformacionProductoBasica)
        Dim codigoOk As String = LimpiarCodigoBarra(codigoBarras)

        If codigoOk.Length = 0 Then Return

        If productosExistentes.ContainsKey(codigoOk) = False Then productosExistentes.Add(codigoOk, New List(Of InformacionProductoBasica))
        If ObtenerCambios(productosExistentes(codigoOk), producto.Codigo) = False Then productosExistentes(codigoOk).Add(producto)
    End Sub

    ''' <summary>
    ''' Builds the keys for one change in the same way LeerProductos builds them for products, so a
    ''' lookup succeeds when both sides normalise to the same string.
    ''' </summary>
    Private Function ObtenerListadoCodigos(ByVal precio As Sinli.CambioPrecioSinli) As List(Of String)
        Dim listado As New List(Of String)

        For Each codigoBarras As String In {precio.Isbn, precio.Ean}
            For Each codigoNormal As String In ObtenerCodigosNumericos(codigoBarras)
                If listado.Contains(codigoNormal) = False Then listado.Add(codigoNormal)
            Next
        Next

        Dim referencia As String = LimpiarCodigoBarra(precio.Referencia)
        If referencia.Length > 0 AndAlso listado.Contains(referencia) = False Then listado.Add(referencia)

        Return listado
    End Function

    ''' <summary>
    ''' Trims and uppercases the reference, so matching ignores case and surrounding spaces; empty
    ''' or Nothing gives "" and no key.
    ''' </summary>
    Private Function LimpiarCodigoBarra(ByVal codigoBarras As String) As String
        Dim codigoNormalizado As String = If(codigoBarras, "").Trim.ToUpperInvariant
        If codigoNormalizado.Length = 0 Then Return ""

        Return "REF:" & codigoNormalizado
    End Function

    ''' <summary>
    ''' Turns one barcode into at most one 12-digit key. Digits are kept, "A" becomes "10", a hyphen
    ''' or whitespace returns an empty list, and any other character is skipped. Blocks of 10 or 11
    ''' characters are treated as ISBN-10 and converted to the 978 prefix, and only blocks that end
    ''' up with 12 or 13 digits produce a key.
    ''' </summary>
    Private Function ObtenerCodigosNumericos(ByVal codigoBarras As String) As List(Of String)
        ' Almacenamos todos los códigos numericos posibles
        Dim listado As New List(Of String)

        Dim bloque As New System.Text.StringBuilder
        Dim bloqueReducido As String

        ' Vamos leyendo cada carácter del codigo de barras
        For Each caracter As Char In If(codigoBarras, "")
            If Char.IsDigit(caracter) = True Then
                ' Si es un número lo almacenamos.
                bloque.Append(caracter)

            ElseIf Char.ToUpperInvariant(caracter) = "A"c Then
                ' En la lectura de los Isbn de Campre utilizan la A como número equivalente a usar 10.
                bloque.Append("10")

            ElseIf caracter = "-"c OrElse Char.IsWhiteSpace(caracter) = True Then
                ' Si tenemos un carácter de división, terminamos sin retornar ningún código
                Return listado
            End If
        Next

        ' Si hemos llegado hasta aquí, tenemos un bloque completo de números
        bloqueReducido = bloque.ToString

        ' Si el Isbn de diez dígitos terminaba en A, descartamos el dígito de control sobrante
        If bloqueReducido.Length = 11 Then bloqueReducido = bloqueReducido.Substring(0, 10)

        ' Convertimos el Isbn de diez dígitos en un Ean de trece, calculando su dígito de control como en los códigos de Ean
        If bloqueReducido.Length = 10 Then
            ' Worked example: "847654321A" becomes "84765432110", 11 characters, which is cut to
            ' "8476543211". That gives "978847654321", with a weighted sum of 126 and a control
            ' digit of 4.
            Dim codigoBarras13 As String = "978" & bloqueReducido.Substring(0, 9)
            Dim calculo As Integer = 0

            For indice As Integer = 0 To 11
                ' Sumamos los primeros doce dígitos, alternando su peso (uno o tres)
                calculo = calculo + (Int32.Parse(codigoBarras13.Substring(indice, 1), CultureInfo.InvariantCulture) * If(indice Mod 2 = 0, 1, 3))
            Next

            ' The outer Mod 10 turns a sum already ending in 0 into a control digit of 0 instead
            ' of 10.
            Dim digitoControl As Integer = (10 - (calculo Mod 10)) Mod 10
            bloqueReducido = codigoBarras13 & digitoControl.ToString(CultureInfo.InvariantCulture)
        End If

        If bloqueReducido.Length = 12 OrElse bloqueReducido.Length = 13 Then
            ' The last digit is dropped, so "9788476543214" is stored as "978847654321". The
            ' ISBN-10 and EAN-13 forms of the same code then share a key, and the control digit
            ' never affects matching.
            Dim bloqueReducido12 As String = If(bloqueReducido.Length = 13, bloqueReducido.Substring(0, 12), bloqueReducido)
            If listado.Contains(bloqueReducido12) = False Then listado.Add(bloqueReducido12)
        End If

        Return listado
    End Function

    ''' <summary>
    ''' Returns True when the list already holds a product with this Codigo; every caller uses it to
    ''' avoid adding the same product twice.
    ''' </summary>
    Private Function ObtenerCambios(ByVal productosExistentes As List(Of InformacionProductoBasica), ByVal codigoNuevo As String) As Boolean
        For Each producto As InformacionProductoBasica In productosExistentes
            If producto.Codigo = codigoNuevo Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        ' Does nothing after a failed read.
        If cambiosCampre Is Productos.Sinli.LectorCampreV03.RetornoNulo Then Exit Sub

        Dim indice As Integer = 0

        Try
            For indiceCambio As Integer = 0 To cambiosCampre.Count - 1

                ' Rows already "Modificado" or not updatable are skipped, so applying again does
                ' not repeat a write.
                If mensajesCambios(indiceCambio) <> "Atualizable" Then Continue For

                Dim cambio As Productos.Sinli.CambioPrecioSinli = cambiosCampre(indiceCambio)
                ' The code is taken from the grid cell filled with the single matching product's
                ' Codigo, which relies on grid rows matching cambiosCampre indices.
                Dim codigo As String = dgvCambios.Rows(indiceCambio).Cells("colCodigo").Value.ToString
                Dim precioNuevo As Decimal = If(cambio.TipoPrecio = "PVP", cambio.PrecioConIva, cambio.PrecioSinIva)
                Dim campo As String = If(cambio.TipoPrecio = "PVP", "pvpconiva", "precio")

                ' Actualizamos
                Dim actualizacion As String = campo & "=" & precioNuevo.ToString(CultureInfo.CurrentCulture) & ", iva='" & cambio.PorcentajeIva.ToString(CultureInfo.CurrentCulture).Replace("'", "''") & "'"

                ' Each change is written on its own, so an exception leaves earlier rows already
                ' updated.
                bd.Update_BD_Local("articulos", actualizacion, nombreTienda, migracion, "where codigo=" & codigo, False, CStr(0), "Codigo", "", 0L)
                ' The status list and the grid cell are both updated so they stay in step with
                ' what was written.
                mensajesCambios(indiceCambio) = "Modificado"

                dgvCambios.Rows(indiceCambio).Cells("colEstado").Value = "Modificado"

                indice += 1
            Next

            btnAplicar.Enabled = False
            lblResumen.Text = "Aplicados " & indice.ToString & " cambios"

            ' Setting DialogResult closes the form when it was shown modally and tells the caller
            ' that prices changed.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            lblResumen.Text = "Aplicados " & indice.ToString & " cambios. Error: " & ex.Message
            ' After a partial failure the count of applied changes is shown, and OK is returned
            ' only if at least one write succeeded.
            If indice > 0 Then DialogResult = DialogResult.OK
        End Try
    End Sub

#Region "Clase auxiliares"

    ''' <summary>
    ''' Holds the fields of one articulos row needed for matching and for showing the current price.
    ''' </summary>
    Private Class InformacionProductoBasica
        Public Codigo As String
        Public Nombre As String
        Public PvpConIvaSinDecimales As Decimal
        Public PrecioSinIvs As Decimal
    End Class

    ''' <summary>
    ''' Filled by LeerCambios and read by btnAplicar_Click, in the same order as the grid rows.
    ''' </summary>
    Private cambiosCampre As List(Of Productos.Sinli.CambioPrecioSinli)
    ''' <summary>
    ''' Holds one status per change at the same index; btnAplicar_Click checks and updates these
    ''' entries.
    ''' </summary>
    Private mensajesCambios As New List(Of String)

#End Region

End Class
