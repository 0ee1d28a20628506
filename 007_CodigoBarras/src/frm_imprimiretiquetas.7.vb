' Prints product labels and a summary sheet from the selection grids on this form. PrintLabelsPage
' is a page handler that lays labels out in rows of `_labelFormat.Columnas` columns. It takes
' per-label data from grid_seleccion_2 and quantities from grid_seleccion, and sets HasMorePages
' until every label is placed. PrintSummaryPage writes one stacked block per label on a single
' page and calls ObtenerUnidadesMedidayPrecio for a unit-price line. Both handlers read and
' advance the form field `_printedCount2`, so its value when a print job starts decides which
' label comes first.
Imports System.Drawing.Printing
Imports BarcodeApp

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of labels. Each outer loop pass is one row, built in up to four sweeps (name,
    ''' barcode, price, size/colour) over the same label indices. Index i counts label slots on the
    ''' sheet, so slots before the chosen start position map to a negative fila and are left blank.
    ''' </summary>
    Private Sub PrintLabelsPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim contador As Integer = 0
        Dim item As Integer = 0
        Dim item2 As Integer = 0
        Dim cont3 As Integer = 0

        Dim tres As String
        Dim limit_item As Integer = 0 'controlar que no excede el numero de etiquetas
        Dim linea_vertical As Single = 0
        Dim punto As Single

        Dim punto_salto_linea As Single = 8
        Dim punto_salto_linea_codigobarras As Single = 17
        Dim empezar_numemuestra As Integer = 1
        ' Val returns 0 for non-numeric text, which the clamp turns into 1. A value of 4 leaves
        ' the first three label slots of the job empty.
        empezar_numemuestra = Val(txt_empezar.Text)
        If empezar_numemuestra < 1 Then empezar_numemuestra = 1
        Dim x1 As Integer
        Dim x2 As Integer
        Dim x3 As Integer
        Dim xfinal As Integer
        Dim ancho_total_columnas As Integer
        Dim relleno_x As Integer
        Dim ancho_papel As Integer
        ' Every format measurement is multiplied by 3.78 and rounded into an Integer on
        ' assignment. GapY supplies the left margin, OffsetX the first column's x, and OffsetY the
        ' gap between columns, as the trailing comments state.
        x1 = _labelFormat.GapY * 3.78  'margen izquierdo del papel
        x2 = _labelFormat.OffsetX * 3.78 'x de inicio de la primera columna
        x3 = _labelFormat.GapX * 3.78
        xfinal = _labelFormat.PaddingY * 3.78 'ESTO NO SE USA
        ancho_total_columnas = _labelFormat.OffsetY * 3.78 'separacion entre columnas
        relleno_x = _labelFormat.PaddingX * 3.78 'ESTO NO SE USA

        ancho_papel = _labelFormat.Anchopapel * 3.78 'anchura del papel donde se imprimen columnas hasta final de papel
        Dim codigo_impreso As String
        Dim cuantasColumnas As Integer = _labelFormat.Columnas

        Dim espacio_seguridad As Integer
        espacio_seguridad = ((_labelFormat.Anchopapel - _labelFormat.OffsetX) - ((cuantasColumnas - 1) * _labelFormat.OffsetY)) / cuantasColumnas / 2

        'anchura de cada columna
        Dim reflexion_columnas As Double
        ' Usable width is split evenly between columns, so Columnas must be at least 1. Example:
        ' paper 794, first column 38, margin 0, 3 columns with gap 19 gives (794-38-0-38)/3 =
        ' 239.33, and each column then starts 258.33 to the right of the previous one.
        reflexion_columnas = (ancho_papel - x2 - x1 - ((cuantasColumnas - 1) * ancho_total_columnas)) / cuantasColumnas

        'REGULO EL TAMAÑO DE LA FUENTE EN FUNCION DEL ANCHO DE LAS COLUMNAS
        If reflexion_columnas >= 150 Then
            punto += x3
            ' The font size comes from a string-table entry converted implicitly to Single.
            ' Columns 150 units or wider get one size and narrower ones the other; the two smaller
            ' fonts below are this size minus 2.
            punto_salto_linea = StringTable.ReadString(4410)
        ElseIf reflexion_columnas < 150 Then
            punto += x3
            punto_salto_linea = StringTable.ReadString(4404)
        End If
        If reflexion_columnas > 300 Then
            punto += x3
            espacio_seguridad = espacio_seguridad - 10
        End If

        ' All six fonts created here are disposed at the end of the method.
        Dim arial10 As New Font(StringTable.ReadString(21090), punto_salto_linea, FontStyle.Regular)
        Dim arial8 As New Font(StringTable.ReadString(21090), punto_salto_linea - 2, FontStyle.Regular)
        Dim arial8_negrita As New Font(StringTable.ReadString(21090), punto_salto_linea - 2, FontStyle.Bold)
        Dim arial10_negrita As New Font(StringTable.ReadString(21090), punto_salto_linea, FontStyle.Bold)

        ' This size stays 17 throughout the method, so the gap added after the barcode row is
        ' always 25.
        Dim codigo_barras_tamaño_pequeno As New Font(StringTable.ReadString(21105), punto_salto_linea_codigobarras, FontStyle.Regular)
        Dim codigo_barras_tamaño_pequeno_negrita As New Font(StringTable.ReadString(21105), punto_salto_linea_codigobarras, FontStyle.Bold)

        ' punto is the y cursor for the current row. It starts one main-font line height down and
        ' moves down after each sweep.
        punto = arial10.GetHeight(e.Graphics)

        Dim nombre As String = ""
        Dim codbarra As String = ""
        Dim pvp As String = ""
        Dim altura As String = ""
        Dim anchura As String = ""

        Dim fila As Integer = 0
        Dim counter_item As Integer = 0 'suma de las cantidades de etiquetas de cada producto
        Dim i As Integer
        Dim starting_item As Integer
        Dim j As Integer
        Dim lineas_por_pagina As Double
        ' Total label count is the sum of the quantity cells of grid_seleccion; a cell with no
        ' value converts to 0.
        For Each fila_grid As DataGridViewRow In grid_seleccion.Rows
            Dim cantidad As Integer = fila_grid.Cells(StringTable.ReadString(33876)).Value
            counter_item = counter_item + cantidad
        Next
        ' Last slot index plus one. Example: quantities 3 and 2 with start 4 give 5+4-1 = 8, so
        ' slots 0–2 are blank and slots 3–7 read grid_seleccion_2 rows 0–4. grid_seleccion_2
        ' therefore needs one row per label.
        limit_item = counter_item + empezar_numemuestra - 1
        item2 = 0
        item = 0
        cont3 = 0
        ' Resuming from `_printedCount2` makes each new page continue after the last label counted
        ' on the previous page.
        i = _printedCount2
        j = 0
        lineas_por_pagina = 0
        ' A page always holds at most 20 label rows, whatever the paper height.
        lineas_por_pagina = 20


        ' `_printedCount2` only advances in the price sweep, or by a whole row when prices are
        ' off, so that sweep drives loop termination.
        Do While j < lineas_por_pagina And _printedCount2 < limit_item
            Dim formato As StringFormat = New StringFormat()
            formato.LineAlignment = StringAlignment.Center

            linea_vertical = 0 + x2

            ' Each sweep resets i to this value so all four lines of a row read the same labels.
            starting_item = i

            For contador = 1 To cuantasColumnas  ' 1 TO 3 si son tres columnas
                If i < limit_item Then
                    'nombre
                    fila = i - empezar_numemuestra + 1
                    If fila < 0 Then
                        nombre = ""
                    Else
                        ' Cell 1 of the per-label grid holds the text printed on the first line.
                        nombre = IIf(IsNothing(grid_seleccion_2.Rows(fila).Cells(1).Value), "", grid_seleccion_2.Rows(fila).Cells(1).Value)
                    End If
                    If item < limit_item Then

                        If _labelFormat.Nombre = True Then
                            'imprimimos el nombre, como maximo 20 caracteres
                            Dim texto_parapintar As String = nombre
                            ' Names longer than 20 characters are cut to their first 20.
                            If texto_parapintar.Length > 0 Then
                                If texto_parapintar.Length > 20 Then
                                    texto_parapintar = texto_parapintar.Substring(0, 20)
                                End If

                            End If
                            If _labelFormat.Nombre_negrita = True Then
                                e.Graphics.DrawString(texto_parapintar, arial10_negrita, Brushes.Black, linea_vertical, punto)
                            Else
                                e.Graphics.DrawString(texto_parapintar, arial10, Brushes.Black, linea_vertical, punto)
                            End If
                            ' The x position only moves on when a name is drawn, keeping columns
                            ' aligned at the same step as the other sweeps.
                            linea_vertical = linea_vertical + reflexion_columnas + ancho_total_columnas
                            item = item + 1
                        End If
                    End If
                End If
                i = i + 1
            Next

            i = starting_item

            punto = punto + 10


            linea_vertical = x2
            'codigo barras
            If _labelFormat.Codigobarras = True Then
                For contador = 1 To cuantasColumnas
                    If i < limit_item Then

                        'codigo barras
                        fila = i - empezar_numemuestra + 1
                        If fila < 0 Then
                            codbarra = ""
                            codigo_impreso = ""
                        Else
                            codbarra = IIf(IsNothing(grid_seleccion_2.Rows(fila).Cells(0).Value), "", grid_seleccion_2.Rows(fila).Cells(0).Value)

                            ' The code is cut to 16 characters and passed through PadBarcode. The
                            ' result is then wrapped on both sides with the same string-table text
                            ' before being drawn in the barcode font.
                            If codbarra.Length > 16 Then codbarra = codbarra.Substring(0, 16)
                            codbarra = PadBarcode(codbarra)
                            codigo_impreso = StringTable.ReadString(31208) + codbarra + StringTable.ReadString(31208)
                        End If
                        ' item2 counts barcodes drawn on this page and starts at 0 on each page.
                        If item2 < limit_item Then
                            If _labelFormat.Codigobarras_negrita = True Then

                                e.Graphics.DrawString(codigo_impreso, codigo_barras_tamaño_pequeno_negrita, Brushes.Black, linea_vertical, punto)
                            Else
                                e.Graphics.DrawString(codigo_impreso, codigo_barras_tamaño_pequeno, Brushes.Black, linea_vertical, punto)
                            End If
                            linea_vertical = linea_vertical + reflexion_columnas + ancho_total_columnas
                            item2 = item2 + 1

                        End If
                    End If
                    i = i + 1
                Next
            End If
            i = starting_item
            If punto_salto_linea_codigobarras = 15 Then

                punto = punto + 20
                linea_vertical = 0 + x2
            Else
                punto = punto + 25
                linea_vertical = 0 + x2
            End If


            'precio
            If _labelFormat.Pvp = True Then

                For contador = 1 To cuantasColumnas
                    If i < limit_item Then

                        fila = i - empezar_numemuestra + 1
                        If fila < 0 Then
                            pvp = ""
                        Else
                            ' Cell 4 holds the price. It is formatted only when non-empty;
                            ' FormatNumber needs text it can read as a number.
                            pvp = IIf(IsNothing(grid_seleccion_2.Rows(fila).Cells(4).Value), "", grid_seleccion_2.Rows(fila).Cells(4).Value)
                        End If

                        If _printedCount2 < limit_item Then
                            If pvp.Length > 0 Then

                                ' Two decimals, then a string-table separator, then the form's
                                ' currency symbol.
                                pvp = FormatNumber(pvp, 2) + StringTable.ReadString(2888) + _currencySymbol
                                If _labelFormat.Pvp_negrita = True Then
                                    If fila < 0 Then
                                        ' Prices are drawn 30 units right of the column start.
                                        e.Graphics.DrawString(pvp, arial10_negrita, Brushes.Black, linea_vertical + 30, punto)
                                    Else
                                        e.Graphics.DrawString(pvp, arial10_negrita, Brushes.Black, linea_vertical + 30, punto)
                                    End If
                                Else
                                    If fila < 0 Then
                                        e.Graphics.DrawString(pvp, arial10_negrita, Brushes.Black, linea_vertical + 30, punto)
                                    Else
                                        e.Graphics.DrawString(pvp, arial10, Brushes.Black, linea_vertical + 30, punto)
                                    End If

                                End If

                            End If
                            linea_vertical = linea_vertical + reflexion_columnas + ancho_total_columnas
                            ' Within the price pass the counter advances once per price drawn;
                            ' with price printing off it advances by the labels in the row instead.
                            _printedCount2 = _printedCount2 + 1
                        End If
                    End If
                    i = i + 1
                Next

            Else
                ' Math.Min stops the count passing limit_item on the last row. Example: limit 8,
                ' row starting at 6, 3 columns adds 2, reaching 8.
                _printedCount2 = _printedCount2 + Math.Min(cuantasColumnas, limit_item - starting_item)
            End If
            i = starting_item
            punto = punto + 10

            linea_vertical = 0 + x2
            'tercera linea meto la talla  color
            If _labelFormat.Talla = True Or _labelFormat.Color = True Then

                For contador = 1 To cuantasColumnas
                    ' tres is cleared for every column so a blank slot never repeats the previous
                    ' label's text.
                    tres = ""
                    If i < limit_item Then
                        'talla y color

                        fila = i - empezar_numemuestra + 1
                        If fila < 0 Then
                            altura = ""
                            anchura = ""
                        Else
                            ' Cells 2 and 3 hold the size and colour texts.
                            altura = IIf(IsNothing(grid_seleccion_2.Rows(fila).Cells(2).Value), "", grid_seleccion_2.Rows(fila).Cells(2).Value)
                            anchura = IIf(IsNothing(grid_seleccion_2.Rows(fila).Cells(3).Value), "", grid_seleccion_2.Rows(fila).Cells(3).Value)
                        End If
                        If _labelFormat.Talla = True Then
                            If fila < 0 Then
                                tres = ""
                            Else
                                If altura.Length > 0 Then tres = altura

                            End If
                        Else
                            tres = ""
                        End If
                        If _labelFormat.Color = True Then
                            If fila < 0 Then
                                tres = ""
                            Else
                                ' Colour is appended after a string-table separator. With size
                                ' printing off, tres is empty, so the text begins with the
                                ' separator.
                                If anchura.Length > 0 Then tres = tres + StringTable.ReadString(46860) + anchura
                            End If

                        Else
                            tres = tres
                        End If

                        If cont3 < limit_item Then
                            ' One bold flag is enough to draw the whole combined size/colour line
                            ' in bold.
                            If _labelFormat.Talla_negrita = True Or _labelFormat.Color_negrita = True Then
                                e.Graphics.DrawString(tres, arial8_negrita, Brushes.Black, linea_vertical + 30, punto)
                            Else
                                e.Graphics.DrawString(tres, arial8, Brushes.Black, linea_vertical + 30, punto)
                            End If
                            linea_vertical = linea_vertical + reflexion_columnas + ancho_total_columnas
                            cont3 = cont3 + 1
                        End If
                    End If
                    i = i + 1
                Next

            End If

            punto = punto + 10
            ' Moves to the first slot of the next row, one full row of columns further on.
            i = starting_item + cuantasColumnas ' aumenta el contador de los registros
            contador = 1

            j = j + 1

        Loop
        ' While labels remain, the print system raises PrintPage again and this method resumes
        ' from `_printedCount2`.
        If _printedCount2 < limit_item Then    'es mas de una pagina
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        arial10.Dispose()
        arial8.Dispose()
        arial8_negrita.Dispose()
        arial10_negrita.Dispose()
        codigo_barras_tamaño_pequeno.Dispose()
        codigo_barras_tamaño_pequeno_negrita.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one block per label, `_labelsPrinted` times, all stacked down a single page; it never
    ''' sets HasMorePages. Each block reads grid_seleccion directly: cell 0 is the barcode, cell 1
    ''' the printed name, cell 4 the price and cell 6 the product code.
    ''' </summary>
    Private Sub PrintSummaryPage(ByVal sender As Object, ByVal args As PrintPageEventArgs)
        Dim registro_inicial As Integer = 0

        Dim font7 As Font = New Font(StringTable.ReadString(21090), 7, FontStyle.Regular)
        Dim font10 As Font = New Font(StringTable.ReadString(21090), 10, FontStyle.Regular)
        Dim font20 As Font = New Font(StringTable.ReadString(21090), 20, FontStyle.Regular)
        Dim font20bold As Font = New Font(StringTable.ReadString(21090), 20, FontStyle.Bold)
        Dim font30bold As Font = New Font(StringTable.ReadString(21090), 30, FontStyle.Bold)
        Dim font10numero As Font = New Font(StringTable.ReadString(21090), 10, FontStyle.Regular)
        Dim font10numerobold As Font = New Font(StringTable.ReadString(21090), 10, FontStyle.Bold)
        Dim codigo_barras As Font = New Font(StringTable.ReadString(21105), 20, FontStyle.Regular)
        Dim codigo_barras_negrita As Font = New Font(StringTable.ReadString(21105), 20, FontStyle.Bold)
        Dim y As Single = 5
        Dim x As Single = 0
        Dim i As Integer = 1
        ' Each pass advances `_printedCount2` by one, so the row lookup below moves through the
        ' quantities label by label.
        Do While i <= _labelsPrinted
            Dim suma_cantidades As Integer = 0
            'busco cual es el numero del reg fila que necesitamos para empezar la numeracion
            'de los codigos en funcion de la suma de cantidades
            For fila As Integer = 0 To grid_seleccion.Rows.Count - 1
                suma_cantidades = suma_cantidades + grid_seleccion.Rows(fila).Cells(StringTable.ReadString(33876)).Value
                ' Picks the first row whose running quantity total exceeds the labels already
                ' counted. Example: quantities 3 and 2 with `_printedCount2` = 3 give sums 3 and
                ' then 5, so row 1 is chosen. If no sum exceeds it, the previous row index is
                ' kept, starting at 0.
                If suma_cantidades > _printedCount2 Then
                    registro_inicial = fila
                    Exit For
                End If
            Next
            Dim nombre As String = IIf(IsNothing(grid_seleccion.Rows(registro_inicial).Cells(0).Value), "", grid_seleccion.Rows(registro_inicial).Cells(0).Value)
            Dim referencia As String = IIf(IsNothing(grid_seleccion.Rows(registro_inicial).Cells(1).Value), "", grid_seleccion.Rows(registro_inicial).Cells(1).Value)
            Dim pvp As String = IIf(IsNothing(grid_seleccion.Rows(registro_inicial).Cells(4).Value), "", grid_seleccion.Rows(registro_inicial).Cells(4).Value)
            ' An empty price is replaced by a string-table default so the FormatNumber call below
            ' has text to format.
            If pvp.Length = 0 Then
                pvp = StringTable.ReadString(3437)
            End If
            pvp = FormatNumber(pvp, 2) + StringTable.ReadString(2888) + _currencySymbol
            If _labelFormat.Nombre Then
                ' DrawWrappedText draws the name at width 35 and returns the y position below it.
                y = DrawWrappedText(args.Graphics, referencia, font20, x, y, 35)
            End If
            If _labelFormat.Pvp = True Then
                args.Graphics.DrawString(pvp, font30bold, Brushes.Black, x + 70, y)
                y = y + args.Graphics.MeasureString(pvp, font30bold).Height 'bajamos la altura cada vez que imprimimos
            End If
            Dim precioxmedida As Double = 0
            Dim unidades As String = ""
            ' The cell 6 value is converted implicitly to Long for the lookup.
            If Not IsNothing(grid_seleccion.Rows(registro_inicial).Cells(6).Value) Then
                unidades = ObtenerUnidadesMedidayPrecio(grid_seleccion.Rows(registro_inicial).Cells(6).Value, precioxmedida)
                If unidades.Length > 0 And precioxmedida > 0 Then
                    If unidades.ToLower <> StringTable.ReadString(46867) Then
                        ' The price per measure is followed by a string-table joiner and the units
                        ' text minus its last character; the length check above keeps that
                        ' Substring valid.
                        Dim nombre2 As String = FormatNumber(precioxmedida, 2) + StringTable.ReadString(2888) + _currencySymbol + StringTable.ReadString(46884) + unidades.Substring(0, unidades.Length - 1)
                        args.Graphics.DrawString(nombre2, font7, Brushes.Black, x + 70, y)
                        y = y + args.Graphics.MeasureString(nombre2, font7).Height 'bajamos la altura cada vez que imprimimos
                    End If
                End If
            End If
            If _labelFormat.Codigobarras = True Then
                nombre = PadBarcode(nombre)
                nombre = StringTable.ReadString(31208) + nombre + StringTable.ReadString(31208)
                args.Graphics.DrawString(nombre, codigo_barras, Brushes.Black, x + 70, y)
                y = y + args.Graphics.MeasureString(nombre, codigo_barras).Height 'bajamos la altura cada vez que imprimimos
            End If
            ' And binds tighter than Or here. The reference line prints when both name and price
            ' are off, or whenever barcodes are on.
            If _labelFormat.Nombre = False And _labelFormat.Pvp = False Or _labelFormat.Codigobarras = True Then
                Dim referencia2 As String = StringTable.ReadString(31211)
                args.Graphics.DrawString(referencia2, font10, Brushes.Black, 0, y)
                y = y + args.Graphics.MeasureString(referencia2, font10).Height 'bajamos la altura cada vez que imprimimos
            End If
            x = 0 'para bajar una fila, pongo las siguientes columnas al margen izquierdo
            i = i + 1 'si todavia tengo que imprimir otra hoja, vuelvo hacia arriba
            _printedCount2 += 1 'incremento el numero de etiquetas impresas
        Loop
        ' The closing text goes 60 units below the last block.
        args.Graphics.DrawString(StringTable.ReadString(6152), font20, Brushes.Black, 0, y + 60)
        font7.Dispose()
        font10.Dispose()
        font20.Dispose()
        font20bold.Dispose()
        font30bold.Dispose()
        font10numero.Dispose()
        font10numerobold.Dispose()
        codigo_barras.Dispose()
        codigo_barras_negrita.Dispose()
    End Sub
    ''' <summary>
    ''' Returns a units text and sets precioxMedida through ByRef. The database is queried only when
    ''' `_databaseName` equals or contains one of the listed string-table names; otherwise it
    ''' returns an empty string and 0.
    ''' </summary>
    Public Function ObtenerUnidadesMedidayPrecio(ByVal codProd As Long, ByRef precioxMedida As Double) As String
        Dim medidas As String = ""
        precioxMedida = 0
        If _databaseName = StringTable.ReadString(232) Or _databaseName.Contains(StringTable.ReadString(12743)) Or _databaseName.Contains(StringTable.ReadString(12707)) Or _databaseName.Contains(StringTable.ReadString(4507)) Or _databaseName.Contains(StringTable.ReadString(4467)) Or _databaseName.Contains(StringTable.ReadString(4486)) Or _databaseName.Contains(StringTable.ReadString(12673)) Or _databaseName.Contains(StringTable.ReadString(4598)) Then
            Dim sqlc As String
            Dim rs As DataTableReader
            ' The SQL text ends with the product code appended as its decimal digits.
            sqlc = StringTable.ReadString(46893) + CStr(codProd)
            rs = _database.ConsultaBD_DataTableReader(sqlc)
            ' Only the first row is used. A null units field falls back to a string-table default,
            ' and a null price to 0; the price is rounded to two decimals by FormatNumber and
            ' converted back to Double.
            If rs.Read Then
                medidas = IIf(IsDBNull(rs.Item(StringTable.ReadString(46972))), StringTable.ReadString(46997), rs.Item(StringTable.ReadString(46972)))
                precioxMedida = FormatNumber(IIf(IsDBNull(rs.Item(StringTable.ReadString(47014))), 0, rs.Item(StringTable.ReadString(47014))), 2)
            End If
            rs.Close()
        End If
        Return medidas
    End Function
End Class
