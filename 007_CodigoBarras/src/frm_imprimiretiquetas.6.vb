' Sends product labels from the selection grids to the printer named in the loaded label format.
' The click handler checks the selection and format first. It then picks a route from the cut mode
' and from the format's column and row counts. One route calls a fixed-layout printer pass after
' pass. The others wire a PrintDocument's PrintPage event to one of several page drawers, and some
' modes send a cut command afterwards. The 5-column drawer keeps its progress in _printedCount2,
' so each PrintPage call continues where the previous page stopped, and every PrintDocument route
' resets _activeForm and _currentPage and closes the form.
Imports System.Drawing.Printing
Imports BarcodeApp

Partial Public Class frm_imprimiretiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Button1. The checks are nested: either selection grid has rows, a format is loaded,
    ''' it names a printer, and Val(_imagePath) is nonzero. Each failed check shows a string-table
    ''' message and prints nothing.
    ''' </summary>
    Private Sub PrintLabels(sender As Object, e As EventArgs) Handles Button1.Click
        Dim total, startPosition, pass As Integer
        Dim halfValue As Double

        If grid_seleccion.Rows.Count > 0 Or grid_seleccion_2.Rows.Count > 0 Then
            If Not IsNothing(_labelFormat) Then
                If _labelFormat.Impresora.Length > 0 Then
                    If Val(_imagePath) = 0 Then
                        MsgBox(StringTable.ReadString(46696), MsgBoxStyle.OkOnly)
                    Else
                        ' The cut mode chooses the printing route, and the first mode hands sheet
                        ' layouts to per-format page drawers.
                        If _cutMode = StringTable.ReadString(9011) Then
                            If Not IsNothing(_labelFormat) Then
                                ' VB's And binds tighter than Or, so this matches exactly the
                                ' 4x11, 3x11 and 3x9 layouts. These are printed by repeated
                                ' ImprimirEtiquetasConFormato calls rather than a PrintDocument.
                                If _labelFormat.Columnas = 4 And _labelFormat.Filas = 11 Or _labelFormat.Columnas = 3 And _labelFormat.Filas = 11 Or _labelFormat.Columnas = 3 And _labelFormat.Filas = 9 Then
                                    ' The counters read by ImprimirEtiquetasConFormato are zeroed
                                    ' so the loop below starts from the first label.
                                    _currentRow = 0
                                    _printedCount2 = 0
                                    _columnCounter = 0
                                    total = 0
                                    For Each row As DataGridViewRow In grid_seleccion.Rows
                                        total += CInt(row.Cells(StringTable.ReadString(33876)).Value)
                                    Next
                                    startPosition = 1
                                    pass = 1
                                    ' The loop ends only when the passes have raised
                                    ' _printedCount2 to total. Only the first pass uses the start
                                    ' position typed in txt_empezar; later sheets start at
                                    ' position 1.
                                    Do While _printedCount2 < total
                                        If pass = 1 Then
                                            startPosition = CInt(Val(txt_empezar.Text))
                                        Else
                                            startPosition = 1
                                        End If
                                        ImprimirEtiquetasConFormato(startPosition)
                                        pass += 1
                                    Loop
                                Else
                                    Dim labelDocument As New PrintDocument()
                                    labelDocument.PrinterSettings.PrinterName = _labelFormat.Impresora
                                    ' Each of the 4x12, 5x12 and 6x20 layouts has its own page
                                    ' drawer, and any other layout gets no PrintPage handler.
                                    If _labelFormat.Columnas = 4 And _labelFormat.Filas = 12 Then
                                        AddHandler labelDocument.PrintPage, AddressOf PrintLabelGrid
                                    ElseIf _labelFormat.Columnas = 5 And _labelFormat.Filas = 12 Then
                                        AddHandler labelDocument.PrintPage, AddressOf DrawLabelPage
                                    ElseIf _labelFormat.Columnas = 6 And _labelFormat.Filas = 20 Then
                                        AddHandler labelDocument.PrintPage, AddressOf PrintLabelsPage
                                    End If
                                    ' Print raises PrintPage again for as long as the handler sets
                                    ' HasMorePages, so paging state held in fields carries from
                                    ' one page to the next.
                                    labelDocument.Print()
                                    ' Shared paging state is reset before the form closes.
                                    _activeForm = Nothing
                                    _currentPage = 0
                                    Close()
                                End If
                            Else
                                MsgBox(StringTable.ReadString(31048), MsgBoxStyle.Information, StringTable.ReadString(20903))
                            End If
                        ElseIf _cutMode = StringTable.ReadString(9031) Then
                            ' _labelsPrinted is added to rather than assigned, so it grows from
                            ' whatever value it already holds.
                            For Each row As DataGridViewRow In grid_seleccion.Rows
                                _labelsPrinted += CInt(row.Cells(StringTable.ReadString(33876)).Value)
                            Next
                            ' The cut sequence is loaded before printing but sent through
                            ' CortarTicket only after Print returns, so the cut follows the last
                            ' page.
                            secuenciaCorte = StringTable.ReadString(30906)
                            Dim summaryDocument As New PrintDocument()
                            summaryDocument.PrinterSettings.PrinterName = _labelFormat.Impresora
                            AddHandler summaryDocument.PrintPage, AddressOf PrintSummaryPage
                            summaryDocument.Print()
                            If secuenciaCorte.Length > 0 Then CortarTicket(_labelFormat.Impresora, secuenciaCorte, "")
                            _activeForm = Nothing
                            _currentPage = 0
                            Close()
                        ElseIf _cutMode = StringTable.ReadString(26525) Then
                            ' Same sequence as the previous mode, except that the pages are drawn
                            ' by PrintPriceLabels.
                            For Each row As DataGridViewRow In grid_seleccion.Rows
                                _labelsPrinted += CInt(row.Cells(StringTable.ReadString(33876)).Value)
                            Next
                            secuenciaCorte = StringTable.ReadString(30906)
                            Dim priceDocument As New PrintDocument()
                            priceDocument.PrinterSettings.PrinterName = _labelFormat.Impresora
                            AddHandler priceDocument.PrintPage, AddressOf PrintPriceLabels
                            priceDocument.Print()
                            If secuenciaCorte.Length > 0 Then CortarTicket(_labelFormat.Impresora, secuenciaCorte, "")
                            _activeForm = Nothing
                            _currentPage = 0
                            Close()
                        Else
                            Dim labelsDocument As New PrintDocument()
                            For Each row As DataGridViewRow In grid_seleccion.Rows
                                _labelsPrinted += CInt(row.Cells(StringTable.ReadString(33876)).Value)
                            Next
                            ' _halfTotal becomes half the label count, rounded up. For 7 labels
                            ' halfValue is 3.5, which differs from CInt(3.5) = 4, so it becomes 7
                            ' \ 2 + 1 = 4. For 8 labels halfValue is exactly 4.
                            _halfTotal = _labelsPrinted
                            halfValue = _halfTotal / 2
                            If Not (halfValue - CInt(halfValue) = 0) Then
                                _halfTotal = _labelsPrinted \ 2
                                _halfTotal += 1
                            Else
                                _halfTotal = CInt(_labelsPrinted / 2)
                            End If
                            ' Only the cut mode matching string-table entry 4383 loads a cut
                            ' sequence and cuts after printing; other modes in this branch print
                            ' without a cut.
                            If _cutMode.Length > 0 Then
                                If _cutMode = StringTable.ReadString(4383) Then secuenciaCorte = StringTable.ReadString(30906)
                            End If
                            labelsDocument.PrinterSettings.PrinterName = _labelFormat.Impresora
                            ' Two-column formats are drawn by PrintSmallLabels, and any other
                            ' column count by PrintCenteredLabels.
                            If _labelFormat.Columnas = 2 Then
                                AddHandler labelsDocument.PrintPage, AddressOf PrintSmallLabels
                            Else
                                AddHandler labelsDocument.PrintPage, AddressOf PrintCenteredLabels
                            End If
                            labelsDocument.Print()
                            If _cutMode.Length > 0 Then
                                If _cutMode = StringTable.ReadString(4383) Then
                                    If secuenciaCorte.Length > 0 Then CortarTicket(_labelFormat.Impresora, secuenciaCorte, "")
                                End If
                            End If
                            _activeForm = Nothing
                            _currentPage = 0
                            Close()
                        End If
                    End If
                Else
                    MsgBox(StringTable.ReadString(30927), MsgBoxStyle.Information, StringTable.ReadString(20903))
                End If
            Else
                MsgBox(StringTable.ReadString(31048), MsgBoxStyle.Information, StringTable.ReadString(20903))
            End If
        Else
            MsgBox(StringTable.ReadString(46779), MsgBoxStyle.Information, StringTable.ReadString(20903))
        End If
    End Sub

    ''' <summary>
    ''' PrintPage handler for the 5-column, 12-row format. Each call draws up to Filas rows. Within
    ''' a row it makes separate passes across the columns for name, barcode, price and size/colour,
    ''' resetting labelIndex to the row's first slot before each pass. Format measurements are
    ''' multiplied by 3.78 and rounded to integers.
    ''' </summary>
    Private Sub DrawLabelPage(sender As Object, e As PrintPageEventArgs)
        Dim offsetXPx, gapYPx, gapXPx, offsetYPx, paddingXPx, paddingYPx, paperWidthPx As Integer
        Dim i As Integer = 0
        Dim barcodeCount As Integer = 0
        Dim nameCount As Integer = 0
        Dim sizeColorCount As Integer = 0
        Dim sizeColorText As String
        Dim lastIndex As Integer = 0
        Dim posX As Single = 0
        Dim posY As Single
        Dim fontSize As Single = 8
        Dim barcodeFontSize As Single = 22
        Dim startPosition As Integer = 1
        ' Val returns 0 for non-numeric text, and the next line raises that to 1.
        startPosition = CInt(Val(txt_empezar.Text))
        If startPosition < 1 Then startPosition = 1
        gapYPx = CInt(_labelFormat.GapY * 3.78)
        offsetXPx = CInt(_labelFormat.OffsetX * 3.78)
        gapXPx = CInt(_labelFormat.GapX * 3.78)
        paddingYPx = CInt(_labelFormat.PaddingY * 3.78)
        offsetYPx = CInt(_labelFormat.OffsetY * 3.78)
        paddingXPx = CInt(_labelFormat.PaddingX * 3.78)
        paperWidthPx = CInt(_labelFormat.Anchopapel * 3.78)
        Dim barcodeText As String
        Dim columnCount As Integer = _labelFormat.Columnas
        Dim centerOffset As Integer = CInt((_labelFormat.Anchopapel - _labelFormat.OffsetX - (columnCount - 1) * _labelFormat.OffsetY) / columnCount / 2)
        ' labelWidth is the horizontal step per column, not counting the offsetYPx spacing added
        ' between columns. Example: paper 100, OffsetX 5, GapY 5, OffsetY 2 and 5 columns scale to
        ' 378, 19, 19 and 8, giving (378 - 19 - 19 - 4*8) / 5 = 61.6.
        Dim labelWidth As Double = (paperWidthPx - offsetXPx - gapYPx - (columnCount - 1) * offsetYPx) / columnCount
        If labelWidth >= 150 Then
            posY += gapXPx
        Else
            If labelWidth < 150 Then posY += gapXPx
        End If
        If labelWidth > 300 Then
            posY += gapXPx
            centerOffset = centerOffset - 10
        End If
        Dim nameFont As New Font(StringTable.ReadString(21090), fontSize, FontStyle.Regular)
        Dim smallFont As New Font(StringTable.ReadString(21090), fontSize - 2, FontStyle.Regular)
        Dim smallBoldFont As New Font(StringTable.ReadString(21090), fontSize - 2, FontStyle.Bold)
        Dim boldFont As New Font(StringTable.ReadString(21090), fontSize, FontStyle.Bold)
        Dim barcodeFont As New Font(StringTable.ReadString(21105), barcodeFontSize, FontStyle.Regular)
        Dim barcodeBoldFont As New Font(StringTable.ReadString(21105), barcodeFontSize, FontStyle.Bold)
        ' The first row's text starts one name-font line height below the top.
        posY = nameFont.GetHeight(e.Graphics)
        Dim productName As String = ""
        Dim barcode As String = ""
        Dim price As String = ""
        Dim size As String = ""
        Dim colorName As String = ""
        Dim gridIndex As Integer = 0
        Dim totalLabels As Integer = 0
        Dim labelIndex, rowStartIndex, rowIndex As Integer
        Dim rowCount As Double
        ' totalLabels is the sum of the quantity column of grid_seleccion, recomputed on every
        ' page.
        For Each row As DataGridViewRow In grid_seleccion.Rows
            totalLabels += CInt(row.Cells(StringTable.ReadString(33876)).Value)
        Next
        ' lastIndex is one past the last slot: the first startPosition - 1 slots stay blank and
        ' the labels follow. Example: 10 labels from position 3 give lastIndex 12; slots 0 and 1
        ' are blank, and slots 2 to 11 map to grid_seleccion_2 rows 0 to 9.
        lastIndex = totalLabels + startPosition - 1
        ' These per-line counters restart at zero on each page and only gate drawing against
        ' lastIndex; paging is decided by _printedCount2 alone.
        barcodeCount = 0
        nameCount = 0
        sizeColorCount = 0
        ' labelIndex resumes at _printedCount2, the slot reached on the previous page, so a new
        ' page continues the sequence.
        labelIndex = _printedCount2
        rowIndex = 0
        rowCount = 0
        rowCount = _labelFormat.Filas
        ' A page ends after Filas rows or once every slot has been counted.
        Do While rowIndex < rowCount And _printedCount2 < lastIndex
            Dim lineFormat As New StringFormat()
            lineFormat.LineAlignment = StringAlignment.Center
            posX = 0 + offsetXPx
            rowStartIndex = labelIndex
            For i = 1 To columnCount
                If labelIndex < lastIndex Then
                    ' gridIndex maps a slot to its row in grid_seleccion_2, one row per label, and
                    ' negative values mark the skipped leading slots. grid_seleccion_2 therefore
                    ' needs at least totalLabels rows.
                    gridIndex = labelIndex - startPosition + 1
                    If gridIndex < 0 Then
                        productName = ""
                    Else
                        productName = CStr(IIf(IsNothing(grid_seleccion_2.Rows(gridIndex).Cells(1).Value), "", grid_seleccion_2.Rows(gridIndex).Cells(1).Value))
                    End If
                    If nameCount < lastIndex Then
                        ' posX moves one column only when a name is drawn, so with Nombre off this
                        ' pass draws nothing and posX stays put. Cell 1 holds the name, and a
                        ' Nothing value becomes an empty string.
                        If _labelFormat.Nombre Then
                            Dim shownName As String = productName
                            If shownName.Length > 0 Then
                                If shownName.Length > 20 Then shownName = shownName.Substring(0, 20)
                            End If
                            If _labelFormat.Nombre_negrita Then
                                e.Graphics.DrawString(shownName, boldFont, Brushes.Black, posX, posY)
                            Else
                                e.Graphics.DrawString(shownName, nameFont, Brushes.Black, posX, posY)
                            End If
                            posX = CSng(posX + labelWidth + offsetYPx)
                            nameCount += 1
                        End If
                    End If
                End If
                ' labelIndex advances for every column even when nothing is drawn, so each slot
                ' stays paired with its column.
                labelIndex += 1
            Next
            labelIndex = rowStartIndex
            ' The barcode line sits 20 units below the name line.
            posY += 20
            posX = offsetXPx
            If _labelFormat.Codigobarras Then
                For i = 1 To columnCount
                    If labelIndex < lastIndex Then
                        gridIndex = labelIndex - startPosition + 1
                        If gridIndex < 0 Then
                            barcode = ""
                            barcodeText = ""
                        Else
                            ' Cell 0 holds the code. It is cut to 16 characters, passed through
                            ' PadBarcode and wrapped on both sides with the same string-table
                            ' entry before being drawn in the barcode font.
                            barcode = CStr(IIf(IsNothing(grid_seleccion_2.Rows(gridIndex).Cells(0).Value), "", grid_seleccion_2.Rows(gridIndex).Cells(0).Value))
                            If barcode.Length > 16 Then barcode = barcode.Substring(0, 16)
                            barcode = PadBarcode(barcode)
                            barcodeText = StringTable.ReadString(31208) & barcode & StringTable.ReadString(31208)
                        End If
                        If barcodeCount < lastIndex Then
                            If _labelFormat.Codigobarras_negrita Then
                                e.Graphics.DrawString(barcodeText, barcodeBoldFont, Brushes.Black, posX, posY)
                            Else
                                e.Graphics.DrawString(barcodeText, barcodeFont, Brushes.Black, posX, posY)
                            End If
                            posX = CSng(posX + labelWidth + offsetYPx)
                            barcodeCount += 1
                        End If
                    End If
                    labelIndex += 1
                Next
            End If
            labelIndex = rowStartIndex
            ' barcodeFontSize is set to 22 above, so the price line is placed 40 units below the
            ' barcode line.
            If barcodeFontSize = 15 Then
                posY += 35
                posX = 0 + offsetXPx
            Else
                posY += 40
                posX = 0 + offsetXPx
            End If
            If _labelFormat.Pvp Then
                For i = 1 To columnCount
                    If labelIndex < lastIndex Then
                        gridIndex = labelIndex - startPosition + 1
                        If gridIndex < 0 Then
                            price = ""
                        Else
                            price = CStr(IIf(IsNothing(grid_seleccion_2.Rows(gridIndex).Cells(4).Value), "", grid_seleccion_2.Rows(gridIndex).Cells(4).Value))
                        End If
                        ' _printedCount2 is the count that decides paging. It advances once per
                        ' label here, or by the labels of the row when the price is hidden.
                        If _printedCount2 < lastIndex Then
                            If price.Length > 0 Then
                                ' Cell 4 holds the price. It is shown with two decimals, then a
                                ' string-table separator and _currencySymbol, and drawn 50 units
                                ' right of the column start.
                                price = FormatNumber(price, 2) & StringTable.ReadString(2888) & _currencySymbol
                                If _labelFormat.Pvp_negrita Then
                                    If gridIndex < 0 Then
                                        e.Graphics.DrawString(price, boldFont, Brushes.Black, posX + 50, posY)
                                    Else
                                        e.Graphics.DrawString(price, boldFont, Brushes.Black, posX + 50, posY)
                                    End If
                                Else
                                    If gridIndex < 0 Then
                                        e.Graphics.DrawString(price, boldFont, Brushes.Black, posX + 50, posY)
                                    Else
                                        e.Graphics.DrawString(price, nameFont, Brushes.Black, posX + 50, posY)
                                    End If
                                End If
                            End If
                            ' A blank leading slot has an empty price, so nothing is drawn, but
                            ' posX and _printedCount2 still advance for it.
                            posX = CSng(posX + labelWidth + offsetYPx)
                            _printedCount2 += 1
                        End If
                    End If
                    labelIndex += 1
                Next
            Else
                ' With prices hidden, the row's slots are counted in one step, capped by the slots
                ' left. Example: 5 columns, lastIndex 12 and rowStartIndex 10 add Math.Min(5, 2) =
                ' 2.
                _printedCount2 += Math.Min(columnCount, lastIndex - rowStartIndex)
            End If
            labelIndex = rowStartIndex
            posY += 20
            posX = 0 + offsetXPx
            ' Size and colour share one line, drawn 40 units right of the column start in the
            ' small font, bold if either bold flag is set.
            If _labelFormat.Talla Or _labelFormat.Color Then
                For i = 1 To columnCount
                    sizeColorText = ""
                    If labelIndex < lastIndex Then
                        gridIndex = labelIndex - startPosition + 1
                        If gridIndex < 0 Then
                            size = ""
                            colorName = ""
                        Else
                            ' Cells 2 and 3 hold the size and the colour.
                            size = CStr(IIf(IsNothing(grid_seleccion_2.Rows(gridIndex).Cells(2).Value), "", grid_seleccion_2.Rows(gridIndex).Cells(2).Value))
                            colorName = CStr(IIf(IsNothing(grid_seleccion_2.Rows(gridIndex).Cells(3).Value), "", grid_seleccion_2.Rows(gridIndex).Cells(3).Value))
                        End If
                        If _labelFormat.Talla Then
                            If gridIndex < 0 Then
                                sizeColorText = ""
                            Else
                                If size.Length > 0 Then sizeColorText = size
                            End If
                        Else
                            sizeColorText = ""
                        End If
                        If _labelFormat.Color Then
                            If gridIndex < 0 Then
                                sizeColorText = ""
                            Else
                                ' The colour follows a string-table separator, so with Talla off
                                ' the text begins with that separator.
                                If colorName.Length > 0 Then sizeColorText = sizeColorText & StringTable.ReadString(46860) & colorName
                            End If
                        End If
                        If sizeColorCount < lastIndex Then
                            If _labelFormat.Talla_negrita Or _labelFormat.Color_negrita Then
                                e.Graphics.DrawString(sizeColorText, smallBoldFont, Brushes.Black, posX + 40, posY)
                            Else
                                e.Graphics.DrawString(sizeColorText, smallFont, Brushes.Black, posX + 40, posY)
                            End If
                            posX = CSng(posX + labelWidth + offsetYPx)
                            sizeColorCount += 1
                        End If
                    End If
                    labelIndex += 1
                Next
            End If
            ' After the four lines, the next row starts gapXPx lower and labelIndex jumps to the
            ' first slot of that row.
            posY += gapXPx
            labelIndex = rowStartIndex + columnCount
            i = 1
            rowIndex += 1
        Loop
        ' The fonts created for this page are released before the handler returns.
        nameFont.Dispose()
        smallFont.Dispose()
        smallBoldFont.Dispose()
        boldFont.Dispose()
        barcodeFont.Dispose()
        barcodeBoldFont.Dispose()
        ' While slots remain, HasMorePages makes the PrintDocument raise PrintPage again, and the
        ' next page resumes from _printedCount2.
        If _printedCount2 < lastIndex Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

End Class
