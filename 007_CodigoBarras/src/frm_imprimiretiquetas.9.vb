' Builds product labels from the rows of grid_seleccion, where each row's Cantidad cell sets how
' many copies of that product are produced. ImprimirEtiquetasConFormato fills one sheet of a fixed
' grid (44, 33 or 27 slots) into a DatosListados and passes it to an RDLC report through
' ShowReport. PrintSmallLabels and PrintCenteredLabels are PrintPage handlers that draw labels
' directly on the page graphics. All three share the counters _currentRow, _columnCounter and
' _printedCount2 across calls, so a run that stops partway through a row picks up where the
' previous sheet or page ended.
Imports System.Drawing.Printing
Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one sheet slot by slot, numbering slots from 1. comenzarPor is the first slot to use,
    ''' so earlier slots on a partly used sheet stay blank.
    ''' </summary>
    Sub ImprimirEtiquetasConFormato(comenzarPor As Integer)
        Dim tabla As New List(Of DatosListados)
        Dim pvp As Double = 0
        Dim cb As String = "", texto1 As String = "", texto2 As String = "", texto3 As String = "", texto4 As String = ""
        Dim i As Integer = 1
        i = comenzarPor
        Dim contador As Integer = 0
        ' Total units to print across all rows; used below to decide when the last product has
        ' been placed.
        For Each fila As DataGridViewRow In grid_seleccion.Rows
            contador += CInt(fila.Cells("Cantidad").Value)
        Next
        Dim etiquetas As Integer = contador + i - 1
        ' i2 is the slot count of the sheet; for any other Columnas/Filas combination it stays 0,
        ' so the loop never runs and no report is opened.
        Dim i2 As Integer = 0
        'Averiguamos el total de etiquetas para controlar el bucle exterior
        If _labelFormat.Columnas = 4 And _labelFormat.Filas = 11 Then
            i2 = 44
        ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 11 Then
            i2 = 33
        ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 9 Then
            i2 = 27
        End If
        Dim d As New DatosListados

        Dim difcant As Integer
        Dim x As Integer = 1
        Do While x <= i2                                    'bucle exterior (comprueba espacio en etiqueta)
            ' Slots before comenzarPor, and every slot after the last grid row has been consumed,
            ' get empty text, code and zero price.
            If i > x Or _currentRow > grid_seleccion.Rows.Count - 1 Then 'si quedan huecos sin imprimir los pone vacios
                d.texto(x, "")
                d.codigo(x, "")
                d.numero(x, 0)
                x += 1

            Else
                Dim y As Integer = 1
                difcant = grid_seleccion.Rows(_currentRow).Cells("Cantidad").Value
                ' _columnCounter holds how many units of the current row earlier sheets already
                ' placed, so only the remainder is laid out here.
                If _columnCounter > 0 Then
                    difcant = difcant - _columnCounter
                End If
                Do Until y > difcant              'sacamos tantos productos como unidades hay que imprimir (en cada iteración repetimos la línea de producto)
                    ' Column 1 is the product text, cut to 20 characters so it fits the label.
                    texto2 = IIf(IsNothing(grid_seleccion.Rows(_currentRow).Cells(1).Value), "", (grid_seleccion.Rows(_currentRow).Cells(1).Value))
                    If texto2.Length > 0 Then           'limitamos el tamaño del string
                        If texto2.Length > 20 Then texto2 = texto2.Substring(0, 20)
                    End If
                    cb = IIf(IsNothing(grid_seleccion.Rows(_currentRow).Cells(0).Value), "", (grid_seleccion.Rows(_currentRow).Cells(0).Value))


                    ' Column 0 is the code: cut to 16 characters, zero-padded by PadBarcode, then
                    ' wrapped in asterisks, the start/stop character of Code 39.
                    If cb.Length > 16 Then cb = cb.Substring(0, 16)
                    cb = PadBarcode(cb)
                    texto1 = "*" & cb & "*"
                    ' Column 4 is the price; a null cell becomes 0.
                    pvp = IIf(IsNothing(grid_seleccion.Rows(_currentRow).Cells(4).Value), 0, (grid_seleccion.Rows(_currentRow).Cells(4).Value))
                    d.texto(x, texto2)
                    d.codigo(x, texto1)
                    d.numero(x, pvp)
                    Dim muestratallacolor As String = ""
                    If _labelFormat.Talla Then
                        texto3 = IIf(IsNothing(grid_seleccion.Rows(_currentRow).Cells(2).Value), "", (grid_seleccion.Rows(_currentRow).Cells(2).Value))
                        If texto3.Length > 0 Then
                            If texto3.Length > 10 Then texto3 = texto3.Substring(0, 10)
                            muestratallacolor = "Tal." & texto3
                        End If
                    End If
                    If _labelFormat.Color Then
                        ' texto3 is declared outside the loop and starts as "", so the comma only
                        ' appears when a size was read while Talla is on. Example: size "M",
                        ' colour "Red" gives "Tal.M, Col.Red".
                        If texto3.Length > 0 Then muestratallacolor += ", "
                        texto4 = IIf(IsNothing(grid_seleccion.Rows(_currentRow).Cells(3).Value), "", (grid_seleccion.Rows(_currentRow).Cells(3).Value))
                        If texto4.Length > 0 Then
                            If texto4.Length > 10 Then texto4 = texto4.Substring(0, 10)
                            muestratallacolor += "Col." & texto4
                        End If
                    End If
                    ' TallaColor is only set for a slot when there is something to show.
                    If muestratallacolor.Length > 0 Then d.TallaColor(x, muestratallacolor)
                    y += 1
                    x += 1
                    ' The sheet is full even if the row still has units; the count placed so far
                    ' is kept in _columnCounter for the next sheet.
                    If x > i2 Then
                        Exit Do
                    End If
                    'sacamos etiquetas quitadas de la siguiente tabla
                Loop
                ' y ends one past the units placed. Example: a row of 5 with 3 slots left leaves
                ' _columnCounter at 3, and the next sheet places the other 2.
                _columnCounter += y - 1

                If _columnCounter >= grid_seleccion.Rows(_currentRow).Cells("Cantidad").Value Then
                    ' The row only advances when the grid has more than one row; _columnCounter is
                    ' reset in either case.
                    If grid_seleccion.Rows.Count > 1 Then _currentRow += 1
                    _columnCounter = 0
                    ' Leaves the slot loop early once the running count plus this row's units
                    ' reaches the total from the grid.
                    If _printedCount2 + y - 1 >= contador Then Exit Do
                End If

            End If

        Loop
        tabla.Add(d)
        ' Counts the used slots of the sheet, not the units placed. Example: a 44-slot sheet
        ' started at slot 5 adds 40.
        If comenzarPor > 1 Then
            _printedCount2 += i2 - comenzarPor + 1
        Else
            _printedCount2 += i2
        End If
        ' control del numero de linea para poder imprimir los ultimos productos de la cesta de labels
        If _labelFormat.Talla = True Or _labelFormat.Color = True Then
            If _labelFormat.Columnas = 4 And _labelFormat.Filas = 11 Then
                ShowReport("CB5263.rdlc", tabla)
            ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 11 Then
                ShowReport("CB5163.rdlc", tabla)
            ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 9 Then
                ShowReport("CB3425.rdlc", tabla)
            End If
        Else
            If _labelFormat.Columnas = 4 And _labelFormat.Filas = 11 Then
                ShowReport("CB5263_sTC.rdlc", tabla)
            ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 11 Then
                ShowReport("CB5163_sTC.rdlc", tabla)
            ElseIf _labelFormat.Columnas = 3 And _labelFormat.Filas = 9 Then
                ShowReport("CB3425_sTC.rdlc", tabla)
            End If
        End If
    End Sub
    Private Sub ShowReport(c As String, tabla As List(Of DatosListados))
        ' The report form opens non-modally with the filled list and the embedded RDLC resource
        ' named by c.
        Dim d As New frmGrafico
        d.tabla = tabla
        d.ReportViewer1.LocalReport.ReportEmbeddedResource = c
        d.Show()
    End Sub
    Private Function PadBarcode(c As String) As String
        Dim texto As String = c
        Dim i As Integer
        ' Adds one "0" for each value from Len(c) up to 6, so shorter codes reach seven
        ' characters. Example: "123" runs i = 3..6 and becomes "0000123". Codes of seven or more
        ' characters are returned unchanged.
        For i = Len(c) To 6
            texto = "0" & texto
        Next
        Return texto
    End Function

    ''' <summary>
    ''' Draws _labelsPrinted labels in two columns. Odd label numbers go at the left edge and even
    ''' ones at half the paper width. y2 and y1 track how far down the left and right columns have
    ''' reached.
    ''' </summary>
    Private Sub PrintSmallLabels(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim indice As Integer = 0
        Dim fuente As Font = New Font("Tahoma", 9, FontStyle.Regular)
        Dim fuenteB As Font = New Font("Tahoma", 9, FontStyle.Bold)
        Dim fuenteCB As Font = New Font("CB-39", 20, FontStyle.Regular)
        Dim fuenteCBb As Font = New Font("CB-39", 20, FontStyle.Bold)
        Dim margensuperior As Single = 5
        Dim margenizquierdo As Single = 0
        Dim i As Integer = 1
        Dim y1 As Single = 5
        Dim y2 As Single = 5
        Do While i <= _labelsPrinted
            Dim total As Integer = 0
            ' Finds the grid row of the label whose zero-based number is _printedCount2, using
            ' running Cantidad totals. Example: quantities 3 and 2 with _printedCount2 = 3 give
            ' totals 3 (not greater) and 5, so row 1 is chosen. If no total exceeds it, indice
            ' keeps its last value.
            For x As Integer = 0 To grid_seleccion.Rows.Count - 1
                total += grid_seleccion.Rows(x).Cells("Cantidad").Value
                If total > _printedCount2 Then
                    indice = x
                    Exit For
                End If
            Next
            Dim codigob As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(0).Value), "", grid_seleccion.Rows(indice).Cells(0).Value)
            Dim nombre As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(1).Value), "", grid_seleccion.Rows(indice).Cells(1).Value)
            If nombre.Length > 17 Then nombre = nombre.Substring(0, 17)
            Dim pvp As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(4).Value), "", grid_seleccion.Rows(indice).Cells(4).Value)
            pvp = "W:" & pvp & "€  " & _currencySymbol
            ' Missing size or colour becomes four spaces rather than "", which keeps a measurable
            ' width for placing the colour after the size.
            Dim tallaTexto As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(2).Value), "    ", grid_seleccion.Rows(indice).Cells(2).Value)
            Dim colorTexto As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(3).Value), "    ", grid_seleccion.Rows(indice).Cells(3).Value)
            ' Each label starts at the current bottom of its own column, and every line drawn also
            ' advances that column's tracker.
            If i Mod 2 = 0 Then
                margenizquierdo = e.PageSettings.PaperSize.Width / 2
                margensuperior = y1
            Else
                margenizquierdo = 0
                margensuperior = y2
            End If

            If _labelFormat.Nombre Then
                e.Graphics.DrawString(nombre, fuente, Brushes.Black, margenizquierdo, margensuperior)
                margensuperior += e.Graphics.MeasureString(nombre, fuente).Height
                If i Mod 2 = 0 Then
                    y1 += e.Graphics.MeasureString(nombre, fuente).Height
                Else
                    y2 += e.Graphics.MeasureString(nombre, fuente).Height
                End If
            End If

            If _labelFormat.Pvp Then
                e.Graphics.DrawString(pvp, fuente, Brushes.Black, margenizquierdo, margensuperior)
                margensuperior += e.Graphics.MeasureString(pvp, fuente).Height
                If i Mod 2 = 0 Then
                    y1 += e.Graphics.MeasureString(pvp, fuente).Height
                Else
                    y2 += e.Graphics.MeasureString(pvp, fuente).Height
                End If
            End If

            If _labelFormat.Codigobarras Then
                codigob = PadBarcode(codigob)

                codigob = "*" & codigob & "*"
                e.Graphics.DrawString(codigob, fuenteCB, Brushes.Black, margenizquierdo, margensuperior)
                margensuperior += e.Graphics.MeasureString(codigob, fuenteCB).Height
                If i Mod 2 = 0 Then
                    y1 += e.Graphics.MeasureString(codigob, fuenteCB).Height
                Else
                    y2 += e.Graphics.MeasureString(codigob, fuenteCB).Height
                End If
            End If

            ' When Color is also on, the size line does not advance the cursor, because the colour
            ' is drawn on the same line.
            If _labelFormat.Talla = True Then
                e.Graphics.DrawString(tallaTexto, fuente, Brushes.Black, margenizquierdo, margensuperior)
                ' si talla se usa imprimimos; sino, saltamos a la siguiente línea
                If _labelFormat.Color = False Then
                    margensuperior += e.Graphics.MeasureString(tallaTexto, fuente).Height
                    If i Mod 2 = 0 Then
                        y1 += e.Graphics.MeasureString(tallaTexto, fuente).Height
                    Else
                        y2 += e.Graphics.MeasureString(tallaTexto, fuente).Height
                    End If
                End If
            End If
            If _labelFormat.Color = True Then
                ' The colour goes 5 units to the right of the measured width of the size text. The
                ' line height is then taken from the size text.
                margenizquierdo = margenizquierdo + e.Graphics.MeasureString(tallaTexto, fuente).Width
                e.Graphics.DrawString(colorTexto, fuente, Brushes.Black, margenizquierdo + 5, margensuperior)
                margensuperior += e.Graphics.MeasureString(tallaTexto, fuente).Height
                If i Mod 2 = 0 Then
                    y1 += e.Graphics.MeasureString(tallaTexto, fuente).Height
                Else
                    y2 += e.Graphics.MeasureString(tallaTexto, fuente).Height
                End If

            End If

            ' A blank line separates each label from the next one in the same column.
            e.Graphics.DrawString("    ", fuente, Brushes.Black, margenizquierdo, margensuperior)
            margensuperior += e.Graphics.MeasureString("    ", fuente).Height
            If i Mod 2 = 0 Then
                y1 += e.Graphics.MeasureString("    ", fuente).Height
            Else
                y2 += e.Graphics.MeasureString("    ", fuente).Height
            End If
            margenizquierdo = 0
            i += 1

            ' Advancing _printedCount2 moves the row lookup above on to the next unit.
            _printedCount2 += 1
        Loop
        ' The final blank string is placed 50 units below the left column's bottom.
        e.Graphics.DrawString("    ", fuente, Brushes.Black, 0, y2 + 50)
        fuente.Dispose()
        fuenteB.Dispose()
        fuenteCB.Dispose()
        fuenteCBb.Dispose()

    End Sub

    ''' <summary>
    ''' Draws _labelsPrinted labels one below another in a single column, each line centred. With
    ''' Alignment = Center, the x passed to DrawString is the centre point of the text, not its left
    ''' edge.
    ''' </summary>
    Private Sub PrintCenteredLabels(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim textAlignment As New StringFormat
        textAlignment.Alignment = StringAlignment.Center
        Dim indice As Integer = 0
        Dim fuente As Font = New Font("Tahoma", 10, FontStyle.Regular)
        Dim fuenteB As Font = New Font("Tahoma", 10, FontStyle.Bold)
        Dim fuenteCambiFino As Font = New Font("Tahoma", 10, FontStyle.Regular)
        Dim fuenteCambiFinoB As Font = New Font("Tahoma", 10, FontStyle.Bold)
        Dim fuenteCB As Font = New Font("CB-39", 24, FontStyle.Regular)
        Dim fuenteCBb As Font = New Font("CB-39", 24, FontStyle.Bold)
        Dim margensuperior As Single = 5
        Dim y1 As Single = 0
        Dim i As Integer = 1

        Do While i <= _labelsPrinted

            Dim total As Integer = 0
            For x As Integer = 0 To grid_seleccion.Rows.Count - 1
                total += grid_seleccion.Rows(x).Cells("Cantidad").Value
                If total > _printedCount2 Then
                    indice = x
                    Exit For
                End If
            Next
            Dim codigob As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(0).Value), "", grid_seleccion.Rows(indice).Cells(0).Value)
            Dim nombre As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(1).Value), "", grid_seleccion.Rows(indice).Cells(1).Value)
            ' Names may be up to 35 characters here, against 17 in the two-column layout.
            If nombre.Length > 35 Then nombre = nombre.Substring(0, 35)
            Dim pvp As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(4).Value), "", grid_seleccion.Rows(indice).Cells(4).Value)

            pvp = "W:" & pvp & "€  " & _currencySymbol

            Dim tallaTexto As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(2).Value), "", grid_seleccion.Rows(indice).Cells(2).Value)
            Dim colorTexto As String = IIf(IsNothing(grid_seleccion.Rows(indice).Cells(3).Value), "", grid_seleccion.Rows(indice).Cells(3).Value)

            If _labelFormat.Nombre Then
                ' y1 holds a horizontal position here. The name is centred on half the printable
                ' width, while price and barcode are centred 30 units to its right.
                y1 = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(nombre, fuente, Brushes.Black, y1, margensuperior, textAlignment)
                y1 = 0
                margensuperior += e.Graphics.MeasureString(nombre, fuente).Height

            End If
            If _labelFormat.Pvp Then
                y1 = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(pvp, fuenteB, Brushes.Black, y1 + 30, margensuperior, textAlignment)
                y1 = 0
                margensuperior += e.Graphics.MeasureString(pvp, fuenteB).Height

            End If
            If _labelFormat.Codigobarras Then
                codigob = PadBarcode(codigob)
                codigob = "*" & codigob & "*"
                y1 = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(codigob, fuenteCB, Brushes.Black, y1 + 30, margensuperior, textAlignment)
                y1 = 0
                margensuperior += e.Graphics.MeasureString(codigob, fuenteCB).Height
            End If
            If _labelFormat.Talla Then
                ' Size is centred at a quarter of the width and colour at three quarters, so both
                ' share one line when both are enabled.
                y1 = e.PageSettings.PrintableArea.Width / 4
                e.Graphics.DrawString(tallaTexto, fuenteCambiFino, Brushes.Black, y1 + 30, margensuperior, textAlignment)
                If _labelFormat.Color Then

                Else
                    ' The line only advances when size or colour has text. With both empty, the
                    ' next field is drawn at the same height.
                    If tallaTexto.Length > 0 Or colorTexto.Length > 0 Then
                        margensuperior += e.Graphics.MeasureString(tallaTexto, fuenteCambiFino).Height

                    End If
                End If
            End If

            If _labelFormat.Color Then
                y1 = e.PageSettings.PrintableArea.Width * 0.75
                e.Graphics.DrawString(colorTexto, fuente, Brushes.Black, y1, margensuperior, textAlignment)
                If tallaTexto.Length > 0 Or colorTexto.Length > 0 Then
                    ' The colour line's height is taken from the size text measured in
                    ' fuenteCambiFino.
                    margensuperior += e.Graphics.MeasureString(tallaTexto, fuenteCambiFino).Height
                End If
            End If

            ' A blank line separates labels, and _printedCount2 advances so the next pass looks up
            ' the next unit.
            e.Graphics.DrawString("    ", fuente, Brushes.Black, 0, margensuperior)
            margensuperior += e.Graphics.MeasureString("    ", fuente).Height
            y1 = 0

            i += 1
            _printedCount2 += 1

        Loop
        ' The final blank string is placed 60 units below the last label.
        e.Graphics.DrawString("    ", fuente, Brushes.Black, 0, margensuperior + 60)
        fuente.Dispose()
        fuenteB.Dispose()
        fuenteCambiFino.Dispose()
        fuenteCambiFinoB.Dispose()
        fuenteCB.Dispose()
        fuenteCBb.Dispose()
        textAlignment.Dispose()

    End Sub

End Class
