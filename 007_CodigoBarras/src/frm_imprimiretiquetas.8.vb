' Lays out and prints labels for the rows selected in grid_seleccion and grid_seleccion_2 through
' two PrintPage handlers. One handler stacks labels down a single page; the other fills a sheet of
' columns, twelve rows per page, and asks for more pages until every slot is out. Both handlers
' read the next label slot from the shared _printedCount2 counter and the enabled sections from
' _labelFormat, and both turn references into barcode text for the "Free 3 of 9 Extended" font
' with PadBarcode and asterisks. DrawWrappedText breaks descriptions into at most two lines for
' the first handler. LoadCutSettings stores a printer name and port for the current key, and
' CortarTicket turns a space-separated list of numbers into characters sent raw to a printer.
Imports System.Drawing.Printing
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ' para el corte:

    Private Sub PrintPriceLabels(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs)

        '#inicio de etiqueta
        Dim fuente8 As New Font("Calibri", 10, FontStyle.Regular)
        ' Prints _labelsPrinted labels one under another. cont is the running y and is not reset
        ' between labels, and HasMorePages is never set, so the whole batch must fit on one page.
        ' Each label's grid row is found from _printedCount2, which advances by one per label.
        Dim fuente10 As New Font("Calibri", 15, FontStyle.Regular)
        Dim fuente11 As New Font("Calibri", 15, FontStyle.Bold)
        Dim fuente22N As New Font("Calibri", 30, FontStyle.Bold)
        Dim fuente6 As New Font("Calibri", 10, FontStyle.Regular)
        Dim fuente7 As New Font("Calibri", 10, FontStyle.Bold)
        Dim fuente_cb As New Font("Free 3 of 9 Extended", 20, FontStyle.Regular)
        Dim fuente_cbN As New Font("Free 3 of 9 Extended", 20, FontStyle.Bold)
        Dim cont As Single = 5
        Dim incremento As Single = 0
        Dim cont2 As Integer = 1
        Dim pos As Integer = 0

        Do While cont2 <= _labelsPrinted

            Dim sumaprod As Integer = 0
            ' Finds the first row whose running total of numero_etiquetas_seleccion exceeds the
            ' printed count. With counts 2 and 3, counts 0–1 give row 0 and counts 2–4 give row 1.
            ' Past the total no row qualifies, so pos keeps the previous label's row.
            For i = 0 To grid_seleccion.Rows.Count - 1
                sumaprod += grid_seleccion.Rows(i).Cells("numero_etiquetas_seleccion").Value
                If sumaprod > _printedCount2 Then
                    pos = i
                    Exit For
                End If
            Next
            Dim referencia As String = IIf(IsNothing(grid_seleccion.Rows(pos).Cells(0).Value), "", grid_seleccion.Rows(pos).Cells(0).Value)
            Dim descripcion As String = IIf(IsNothing(grid_seleccion.Rows(pos).Cells(1).Value), "", grid_seleccion.Rows(pos).Cells(1).Value)
            Dim pvp As String = IIf(IsNothing(grid_seleccion.Rows(pos).Cells(4).Value), "", grid_seleccion.Rows(pos).Cells(4).Value)
            ' An empty price prints as zero, and FormatNumber then gives two decimals followed by
            ' _currencySymbol.
            If pvp.Length = 0 Then pvp = "0,00"
            pvp = FormatNumber(pvp, 2) & " " & _currencySymbol

            If _labelFormat.Nombre Then
                ' The description wraps at 37 characters, and the returned y becomes the top of
                ' the next section.
                cont = DrawWrappedText(e.Graphics, descripcion, fuente10, incremento, cont, 37)
            End If
            If _labelFormat.Pvp Then
                e.Graphics.DrawString(pvp, fuente22N, Brushes.Black, incremento + 70, cont)
                cont += e.Graphics.MeasureString(pvp, fuente22N).Height
            End If
            If _labelFormat.Codigobarras Then
                referencia = PadBarcode(referencia)
                ' Code 39 barcode fonts need asterisks as the start and stop characters around the
                ' data.
                referencia = "*" & referencia & "*"

                e.Graphics.DrawString(referencia, fuente_cb, Brushes.Black, incremento + 70, cont)
                cont += e.Graphics.MeasureString(referencia, fuente_cb).Height
            End If
            If _labelFormat.Nombre = True OrElse _labelFormat.Pvp = True OrElse _labelFormat.Codigobarras = True Then
                Dim texto As String = "*"

                ' A "*" at the left edge closes each label that drew any section, and its height
                ' spaces the label from the next one.
                e.Graphics.DrawString(texto, fuente8, Brushes.Black, 0, cont)
                cont += e.Graphics.MeasureString(texto, fuente8).Height
            End If
            '#fin de la etiqueta

            incremento = 0
            cont2 = cont2 + 1
            _printedCount2 = _printedCount2 + 1

        Loop
        ' After the loop, a fixed text is drawn 60 units below the last label.
        e.Graphics.DrawString("vfvoj", fuente10, Brushes.Black, 0, cont + 60)
        fuente8.Dispose() : fuente10.Dispose() : fuente11.Dispose() : fuente22N.Dispose() : fuente6.Dispose() : fuente7.Dispose() : fuente_cb.Dispose() : fuente_cbN.Dispose()
    End Sub
    ''' <summary>
    ''' Greedy word wrap: words join a line while the trimmed line stays within strLenMax, so a word
    ''' longer than the limit gets a line of its own and is never cut. Only the first two lines are
    ''' drawn, and the rest are dropped. Example with a limit of 10 and "ab cde fghij kl": "ab cde"
    ''' fits, adding "fghij" makes 12, so the lines are "ab cde" and "fghij kl". The function
    ''' returns y moved down by each drawn line's measured height.
    ''' </summary>
    Private Function DrawWrappedText(ByVal f_graphics As System.Drawing.Graphics, ByVal descripcion As String, ByVal font As System.Drawing.Font, ByVal x As Single, ByVal y As Single, ByVal strLenMax As Integer) As Single

        Dim piezas() = descripcion.Split(" "c)
        ''Si es menor o igual a 37 guion 1 sino superior guion 2
        Dim linea As String = ""
        Dim lineas As New List(Of String)
        Dim strLen As Integer
        For Each pieza As String In piezas
            If (linea & " " & pieza).Trim.Length <= strLenMax Then
                linea = linea & " " & pieza
            Else
                ' This check keeps an empty line out of the list when the very first word already
                ' overflows.
                If linea.Trim.Length > 0 Then lineas.Add(linea.Trim)
                linea = pieza
            End If
        Next
        If linea.Trim.Length > 0 Then
            lineas.Add(linea.Trim)
        End If
        strLen = 0
        For Each lineaDibujo As String In lineas
            ' strLen counts the drawn lines, and the loop exits once two have been drawn.
            If strLen > 1 Then
                Exit For
            End If
            f_graphics.DrawString(lineaDibujo, font, Brushes.Black, x, y)
            y += f_graphics.MeasureString(lineaDibujo, font).Height
            strLen += 1
        Next
        Return y
    End Function
    Private Sub LoadCutSettings()
        ' The query looks up the row for _connectionKey, with single quotes doubled so the key
        ' stays inside the SQL literal. Null columns become empty strings, and with no matching
        ' row both fields keep their earlier values.
        Dim tmp As DataTableReader = _database.ConsultaBD_DataTableReader("SELECT nombre,puerto FROM dbcert.publicar_impresoras WHERE pc='" & Replace(_connectionKey, "'", "''") & "'")
        If tmp.Read Then
            secuenciaCorte = IIf(IsDBNull(tmp("nombre")), "", tmp("nombre"))
            puerto = IIf(IsDBNull(tmp("puerto")), "", tmp("puerto"))
        End If
    End Sub
    ''' <summary>
    ''' Splits secuencia on spaces and reads up to five numeric tokens by position. Each token goes
    ''' through Val and then Chr. A token that is not taken stays "" and sends nothing. Tokens
    ''' after the fifth are ignored.
    ''' </summary>
    Public Sub CortarTicket(ByVal impresora As String, ByVal secuencia As String, ByVal puerto As String)
        Dim f1 As String = ""
        Dim f2 As String = ""
        Dim f3 As String = ""
        Dim f4 As String = ""
        Dim f5 As String = ""
        ' Each Split rescans secuencia. An empty secuencia yields one empty token, so nothing is
        ' added to cadenaCorte. Consecutive spaces give empty tokens that still use up one of the
        ' five slots.
        If UBound(Split(secuencia, " ")) >= 0 Then
            f1 = Split(secuencia, " ")(0)
        End If
        If UBound(Split(secuencia, " ")) >= 1 Then
            f2 = Split(secuencia, " ")(1)
        End If
        If UBound(Split(secuencia, " ")) >= 2 Then
            f3 = Split(secuencia, " ")(2)
        End If
        If UBound(Split(secuencia, " ")) >= 3 Then
            f4 = Split(secuencia, " ")(3)
        End If
        If UBound(Split(secuencia, " ")) >= 4 Then
            f5 = Split(secuencia, " ")(4)
        End If
        Dim cadenaCorte As String = ""
        For Each parte As String In New String() {f1, f2, f3, f4, f5}
            ' Val reads the leading number of each token, so "65 66" gives "AB". A token with no
            ' leading digits reads as 0 and adds Chr(0).
            If parte <> "" Then cadenaCorte &= Chr(Val(parte))
        Next
        Dim cnt = RawPrinterHelper.SendStringToPrinter(impresora, cadenaCorte)
    End Sub
    ''' <summary>
    ''' Fills one page of a column sheet per call. Slots are numbered from 0, and slots before the
    ''' start number in txt_empezar stay blank, so printing can begin partway into a sheet. Each
    ''' sheet row draws up to four bands across numcol columns: name, barcode, price and
    ''' size/colour. _printedCount2 must hold the page's first slot when the handler is called.
    ''' </summary>
    Private Sub PrintLabelGrid(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs)


        ' cont2, c4 and c2 count the slots drawn in the name, barcode and size/colour bands, so
        ' each band stops at contAcum on its own. c3 walks the current row's slots and is rewound
        ' to o before each band.
        Dim cont2 As Integer = _printedCount2
        Dim c2 As Integer = _printedCount2
        Dim c3 As Integer = _printedCount2
        Dim c4 As Integer = _printedCount2
        Dim colortalla As String
        Dim contAcum As Integer = 0 'acumula el total de etiqueta y el total de los numero de etiquetas
        Dim contX As Single = 0


        Dim altoCelda As Single
        Dim fuente10 As Single = 10
        Dim aumentoFila As Single = 25

        Dim contInicio As Integer = 1
        ' Any value below 1, including non-numeric text that Val reads as 0, starts at slot 1.
        contInicio = Val(txt_empezar.Text)
        If contInicio < 1 Then contInicio = 1

        '#inicio de etiqueta
        'Medidas del papel y de las etiqeutas 
        Dim numcol As Integer
        Dim altoFila As Integer
        Dim anchoFila As Integer
        Dim margenX As Integer
        Dim separaCol As Integer
        Dim margen_Sup As Integer
        Dim margenInterior As Integer
        Dim anchoPapel As Integer
        Dim ancho_margenSuperior As Integer
        Dim anchoColumna As Double
        ' Each setting is scaled by 3.78. altoFila is used as the left x where every row starts,
        ' and separaCol as the gap between columns.
        margenX = _labelFormat.GapY * 3.78
        altoFila = _labelFormat.OffsetX * 3.78
        anchoFila = _labelFormat.GapX * 3.78
        margen_Sup = _labelFormat.PaddingY * 3.78
        separaCol = _labelFormat.OffsetY * 3.78
        margenInterior = _labelFormat.PaddingX * 3.78
        anchoPapel = _labelFormat.Anchopapel * 3.78
        Dim texto As String
        numcol = _labelFormat.Columnas
        ancho_margenSuperior = (_labelFormat.Anchopapel - _labelFormat.OffsetX - (numcol - 1) * _labelFormat.OffsetY) / numcol / 2
        ' Example: paper 210, OffsetX 5, GapY 5, OffsetY 3 and 3 columns convert to 794, 19, 19
        ' and 11. That gives (794 - 19 - 19 - 2*11)/3 ≈ 244.7 per column.
        anchoColumna = (anchoPapel - altoFila - margenX - (numcol - 1) * separaCol) / numcol


        ' Column width picks the text size and the barcode size (aumentoFila) from three bands:
        ' under 150, 150 to 300, and above 300. The 244.7 example falls in the middle band and
        ' keeps barcode size 25.
        If anchoColumna >= 150 Then
            altoCelda += anchoFila
            fuente10 = "4.5"
        Else
            If anchoColumna < 150 Then
                altoCelda += anchoFila
                fuente10 = "4"
                aumentoFila = "22"
            End If
        End If
        If anchoColumna > 300 Then
            altoCelda += anchoFila
            fuente10 = "6.5"
            aumentoFila = "20"
            ancho_margenSuperior -= 10
        End If

        Dim fuente8 As New Font("Calibri", fuente10, FontStyle.Regular)
        Dim fuente8N2 As New Font("Calibri", fuente10 - 2, FontStyle.Regular)
        Dim fuente8N As New Font("Calibri", fuente10 - 2, FontStyle.Bold)
        Dim fuente10N As New Font("Calibri", fuente10, FontStyle.Bold)
        Dim fuente10NRei As New Font("Free 3 of 9 Extended", aumentoFila, FontStyle.Regular)
        Dim fuente10NRei2 As New Font("Free 3 of 9 Extended", aumentoFila, FontStyle.Bold)


        ' The first band starts one text-line height below the top of the page.
        altoCelda = fuente8.GetHeight(e.Graphics)
        Dim nombre As String = ""
        Dim referencia As String = ""
        Dim pvp As String = ""
        Dim tallaTexto As String = ""
        Dim colorTexto As String = ""
        Dim pos As Integer = 0
        Dim contacumtal As Integer = 0
        For Each fila As DataGridViewRow In grid_seleccion.Rows
            Dim totalX As Integer = fila.Cells("numero_etiquetas_seleccion").Value
            contacumtal += totalX
        Next
        ' contAcum is one past the last slot. Counts 2 and 3 with start 4 give 5 + 4 - 1 = 8, so
        ' slots run 0–7, and slots 0–2 are blank.
        contAcum = contacumtal + contInicio - 1
        Dim x As Integer = 0

        Dim j As Double = 0

        j = 12
        ' At most 12 sheet rows go on a page, and the loop stops early once the printed count
        ' reaches contAcum.
        While x < j And _printedCount2 < contAcum

            Dim formato = New StringFormat
            formato.LineAlignment = StringAlignment.Center
            contX = 0 + altoFila
            Dim o As Integer = c3
            For i = 1 To numcol
                If c3 < contAcum Then

                    ' pos maps a slot straight to a grid_seleccion_2 row: with start 4, slot 3
                    ' maps to row 0. A negative pos marks a blank lead-in slot.
                    pos = c3 - contInicio + 1
                    If pos < 0 Then
                        nombre = ""

                    Else

                        nombre = IIf(IsNothing(grid_seleccion_2.Rows(pos).Cells(1).Value), "", grid_seleccion_2.Rows(pos).Cells(1).Value)

                    End If

                    If cont2 < contAcum Then
                        '### NOMBRE ###
                        If _labelFormat.Nombre Then
                            Dim texto__ As String = nombre
                            If texto__.Length > 0 Then
                                ' Names are cut to 20 characters.
                                If texto__.Length > 20 Then
                                    texto__ = texto__.Substring(0, 20)
                                End If
                            End If
                            If _labelFormat.Nombre_negrita = True Then
                                e.Graphics.DrawString(texto__, fuente10N, Brushes.Black, contX, altoCelda)

                            Else

                                e.Graphics.DrawString(texto__, fuente8, Brushes.Black, contX, altoCelda)
                            End If
                            ' The x position moves to the next column only when this band draws
                            ' something.
                            contX = (contX + anchoColumna + separaCol)
                            cont2 = (cont2 + 1)
                        End If
                    End If
                End If


                ' c3 still advances for every column, keeping it in step with the column index.
                c3 = (c3 + 1)
            Next
            c3 = o
            altoCelda += 20
            contX = altoFila
            If _labelFormat.Codigobarras Then
                For i = 1 To numcol
                    If c3 < contAcum Then
                        pos = c3 - contInicio + 1
                        If pos < 0 Then
                            referencia = ""
                            texto = ""
                        Else

                            referencia = IIf(IsNothing(grid_seleccion_2.Rows(pos).Cells(0).Value), "", grid_seleccion_2.Rows(pos).Cells(0).Value)

                            ' The reference is cut to 16 characters before padding.
                            If referencia.Length > 16 Then
                                referencia = referencia.Substring(0, 16)
                            End If
                            referencia = PadBarcode(referencia)
                            texto = "*" & referencia & "*"
                        End If


                        If c4 < contAcum Then
                            If _labelFormat.Codigobarras_negrita = True Then


                                e.Graphics.DrawString(texto, fuente10NRei2, Brushes.Black, contX, altoCelda)
                            Else

                                e.Graphics.DrawString(texto, fuente10NRei, Brushes.Black, contX, altoCelda)
                            End If

                            contX = (contX + anchoColumna + separaCol)
                            c4 += 1
                        End If

                    End If
                    c3 = (c3 + 1)
                Next
            End If
            c3 = o
            If aumentoFila = 15 Then
                altoCelda += 35
                contX = 0 + altoFila
            Else
                altoCelda += 40
                contX = 0 + altoFila
            End If
            If _labelFormat.Pvp Then
                For i = 1 To numcol
                    If c3 < contAcum Then

                        pos = c3 - contInicio + 1
                        If pos < 0 Then

                            pvp = ""

                        Else

                            pvp = IIf(IsNothing(grid_seleccion_2.Rows(pos).Cells(4).Value), "", grid_seleccion_2.Rows(pos).Cells(4).Value)
                        End If


                        ' Only the price band advances _printedCount2, once per column. If prices
                        ' are off, it advances by the row's columns at once. This counter alone decides
                        ' HasMorePages.
                        If _printedCount2 < contAcum Then
                            ' An empty price, including one from a blank lead-in slot, draws
                            ' nothing but still takes its column and counts as printed.
                            If pvp.Length > 0 Then
                                pvp = FormatNumber(pvp, 2) & " " & _currencySymbol
                                If _labelFormat.Pvp_negrita = True Then
                                    If pos < 0 Then
                                        e.Graphics.DrawString(pvp, fuente10N, Brushes.Black, contX + 50, altoCelda)

                                    Else
                                        e.Graphics.DrawString(pvp, fuente10N, Brushes.Black, contX + 50, altoCelda)

                                    End If

                                Else

                                    If pos < 0 Then
                                        e.Graphics.DrawString(pvp, fuente10N, Brushes.Black, contX + 50, altoCelda)
                                    Else
                                        e.Graphics.DrawString(pvp, fuente8, Brushes.Black, contX + 50, altoCelda)

                                    End If


                                End If
                            End If
                            contX = (contX + anchoColumna + separaCol)
                            _printedCount2 = (_printedCount2 + 1)
                        End If
                    End If
                    c3 = (c3 + 1)
                Next
            Else
                _printedCount2 = Math.Min(_printedCount2 + numcol, contAcum)

            End If
            c3 = o
            altoCelda += 15
            contX = 0 + altoFila
            ' The size/colour band is drawn when either size or colour is enabled.
            If _labelFormat.Talla = True Or _labelFormat.Color = True Then
                For i = 1 To numcol
                    colortalla = ""
                    If c3 < contAcum Then
                        pos = c3 - contInicio + 1
                        If pos < 0 Then
                            tallaTexto = ""
                            colorTexto = ""
                        Else
                            tallaTexto = IIf(IsNothing(grid_seleccion_2.Rows(pos).Cells(2).Value), "", grid_seleccion_2.Rows(pos).Cells(2).Value)
                            colorTexto = IIf(IsNothing(grid_seleccion_2.Rows(pos).Cells(3).Value), "", grid_seleccion_2.Rows(pos).Cells(3).Value)
                        End If


                        If _labelFormat.Talla = True Then
                            If pos < 0 Then
                                colortalla = ""

                            Else

                                If tallaTexto.Length > 0 Then
                                    colortalla = tallaTexto
                                End If

                            End If
                        Else
                            colortalla = ""
                        End If
                        If _labelFormat.Color = True Then
                            If pos < 0 Then
                                colortalla = ""

                            Else

                                If colorTexto.Length > 0 Then
                                    ' Colour is appended after a space, so "M" and "Rojo" give "M
                                    ' Rojo". With size off or empty, the text starts with a space.
                                    colortalla = colortalla & " " & colorTexto

                                End If

                            End If

                        End If

                        If c2 < contAcum Then

                            ' The text is drawn bold if either bold flag is set.
                            If _labelFormat.Talla_negrita = True Or _labelFormat.Color_negrita = True Then


                                e.Graphics.DrawString(colortalla, fuente8N, Brushes.Black, contX + 40, altoCelda)
                            Else

                                e.Graphics.DrawString(colortalla, fuente8N2, Brushes.Black, contX + 40, altoCelda)
                            End If

                            contX = (contX + anchoColumna + separaCol)
                            c2 += 1
                        End If

                    End If
                    c3 += 1
                Next
            End If
            altoCelda += 20
            ' The next row starts numcol slots further on, whatever was drawn in this row.
            c3 = o + numcol
            x += 1

        End While
        ' Asks for another page while slots are left. The next call lays out the page from the
        ' next slot.
        If _printedCount2 < contAcum Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The fonts are created fresh on each page call and disposed here before the call returns.
        fuente8.Dispose() : fuente8N2.Dispose() : fuente8N.Dispose() : fuente10N.Dispose() : fuente10NRei.Dispose() : fuente10NRei2.Dispose()

    End Sub


End Class
