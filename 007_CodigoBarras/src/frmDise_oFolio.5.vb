' Drives the label-sheet design form: it chooses which field controls are shown, shows the save
' button whenever a size box changes, fills those boxes from six fixed presets, and prints a
' sample sheet. Printing goes from PrintDesign to DrawLabelPage. DrawLabelPage reads the margin,
' gap, paper-width, column and label-count boxes, scales them into drawing units, and lays out
' name, barcode, price and size/color rows across the columns. The save button's visibility is
' shared state: UpdateFieldVisibility hides it unless _designState holds the value
' ResetDesignEditor stores, and every size handler and preset shows it again.
Imports BarcodeApp

Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

#Region "OPCIONES FORMULARIO"
#End Region

    ''' <summary>
    ''' Runs on each change of the label name. It resets the panels first and then decides which
    ''' size/color controls to show from _barcodeType.
    ''' </summary>
    Private Sub UpdateFieldVisibility(ByVal sender As Object, ByVal e As EventArgs) Handles txt_nombreetiqueta.TextChanged

        ' Hidden first so that only the _designState check at the end can bring it back.
        cmdGuardarDiseño.Visible = False
        Group_datos.Visible = True
        Group_diseno.Visible = True

        ' A match on any one of the four table strings is enough to show the size and color
        ' toggles and their bold checkboxes. The txtLinea_ fields are not touched in this branch,
        ' so they keep whatever visibility they already had.
        If _barcodeType.Contains(StringTable.ReadString(4532)) Or _barcodeType.Contains(StringTable.ReadString(4560)) Or _barcodeType.Contains(StringTable.ReadString(12728)) Or _barcodeType.Contains(StringTable.ReadString(4579)) Then
            bt_on_talla.Visible = True
            bt_on_color.Visible = True
            Label5.Visible = True
            Label11.Visible = True
            check_color_neg.Visible = True
            check_talla_neg.Visible = True
        Else
            bt_on_talla.Visible = False
            bt_on_color.Visible = False
            txtLinea_talla.Visible = False
            txtLinea_color.Visible = False
            Label5.Visible = False
            Label11.Visible = False
            check_color_neg.Visible = False
            check_talla_neg.Visible = False

        End If

        ' ResetDesignEditor stores this same table string, so once editing has been enabled,
        ' renaming the label keeps the save button visible.
        If _designState = StringTable.ReadString(19378) Then
            cmdGuardarDiseño.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Left-pads valor with the table string until the count reaches three. The loop runs from
    ''' Len(valor) up to 2, so length 0 adds three prefixes, length 1 adds two, length 2 adds one,
    ''' and length 3 or more adds none. For example, a one-character input gets two copies prefixed.
    ''' </summary>
    Private Function PadValue(ByVal valor As String) As String

        Dim NumCaracteres As Integer
        Dim columnas As String

        columnas = valor

        ' If Len(valor) is already above 2, the loop body never runs and valor is returned
        ' unchanged.
        For NumCaracteres = Len(valor) To 2

            columnas = StringTable.ReadString(3437) & columnas
        Next

        Return columnas

    End Function

    ''' <summary>
    ''' Prints a single sheet on the printer named by _printerName. All drawing is delegated to
    ''' DrawLabelPage.
    ''' </summary>
    Private Sub PrintDesign(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim p As New Printing.PrintDocument
        p.PrinterSettings.PrinterName = _printerName
        ' The handler is attached to a fresh PrintDocument on each call, so repeated prints never
        ' stack handlers on the same document.
        AddHandler p.PrintPage, AddressOf Me.DrawLabelPage
        p.Print()


    End Sub

    ''' <summary>
    ''' Draws one page of sample labels. Each pass of the While loop writes a band of four stacked
    ''' rows (name, barcode, price, size/color), with up to Etiquetas_columnas labels in each row.
    ''' Per-row counters stop the drawing once MedidaEtiquetasXfila labels of each kind have been
    ''' written.
    ''' </summary>
    Private Sub DrawLabelPage(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        Dim NCaracterNombre As Integer = 0 'CONTADOR PARA CONTROLAR EL NÚMERO DE CARACTERES QUE SOPORTA EL NOMBRE
        Dim NCaracterPVP As Integer = 0 'CONTADOR PARA CONTROLAR EL NÚMERO DE CARACTERES QUE SOPORTA EL PVP
        Dim NCaracterCodigoBarras As Integer = 0 'CONTADOR PARA CONTROLAR EL NÚMERO DE CARACTERES QUE SOPORTA EL NUMERO DE FOLIO
        Dim NCaracterNombreTalla As Integer = 0 'CONTADOR PARA CONTROLAR EL NÚMERO DE CARACTERES QUE SOPORTA EL NOMBRE QUE CONTIENE LA TALLA
        Dim v_I As Integer

        ' Although named per row, this value is compared against the counters that are never reset
        ' between bands, so it acts as the total number of labels drawn on the page.
        Dim MedidaEtiquetasXfila As Integer = Val(txt_etiqxfila.Text)
        Dim Etiquetas_columnas As Integer

        Dim posicionX As Single = 0
        Dim EscribirContenidoTalla As Boolean = True
        Dim EscribirContenidoColor As Boolean = True

        Dim LineaSep_Nombre As String

        Dim suma As Single
        Dim FuenteLetra As Single = 10
        Dim FuenteCaracterNum As Single = 25


        Dim MedidaMargen_L_Derecho As Integer
        Dim MedidaMargen_R_Izquierdo As Integer
        Dim MedidaMargen_T_Superior As Integer
        Dim MedidaMargen_B_inferior As Integer
        Dim MedidaSeparacionEntre_Filas As Integer
        Dim MedidaSeparacionEntre_Columnas As Integer
        Dim MedidaPagina_ancho As Integer

        'partiendo de que nuestra hoja A4
        MedidaMargen_L_Derecho = Val(txt_d.Text) * 3.78 'medidaseño aprox
        MedidaMargen_R_Izquierdo = Val(txt_a.Text) * 3.78 'medidaseño aprox
        MedidaMargen_T_Superior = Val(txt_c.Text) * 3.78 'medidaseño aprox
        MedidaMargen_B_inferior = Val(txt_f.Text) * 3.78 'medidaseño aprox
        MedidaSeparacionEntre_Columnas = Val(txt_b.Text) * 3.78 'medidaseño aprox
        MedidaSeparacionEntre_Filas = Val(txt_e.Text) * 3.78  'medidaseño aprox
        MedidaPagina_ancho = Val(txt_anchopapel.Text) * 3.78 'medidaseño aprox
        ' Val returns 0 for empty or non-numeric text, so a blank column box lands in the guard
        ' below.
        Etiquetas_columnas = Val(txt_etixcol.Text)

        ' This guard also ensures the While loop ends: with at least one column, each band adds at
        ' least one to NCaracterPVP.
        If Etiquetas_columnas < 1 Then
            args.HasMorePages = False
            Exit Sub
        End If

        'siemore para obtener el ancho se elimina del ancho original A4 el margen derecho, margen izquierdo
        Dim ancho_etiqueta As Double
        ' Usable width is split evenly among the columns. Example: paper 210, margins 5 and gap 5
        ' scale to 794, 19 and 19 after Integer rounding. With 3 columns that gives (794 - 19 - 19
        ' - 2*19) / 3 ≈ 239.3.
        ancho_etiqueta = (MedidaPagina_ancho - MedidaMargen_R_Izquierdo - MedidaMargen_L_Derecho - ((Etiquetas_columnas - 1) * MedidaSeparacionEntre_Columnas)) / Etiquetas_columnas

        ' Width picks the text and barcode font sizes from the table. Below 150 uses the small
        ' pair, 150 and up uses the middle pair, and above 300 the later If overrides with the
        ' large pair. The 239.3 example keeps the middle pair.
        If ancho_etiqueta >= 150 Then
            suma = suma + MedidaMargen_T_Superior
            FuenteLetra = CSng(StringTable.ReadString(4416))
            FuenteCaracterNum = CSng(StringTable.ReadString(26341))
        ElseIf ancho_etiqueta < 150 Then
            suma = suma + MedidaMargen_T_Superior
            FuenteLetra = CSng(StringTable.ReadString(4410))
            FuenteCaracterNum = CSng(StringTable.ReadString(26346))
        End If

        If ancho_etiqueta > 300 Then
            suma = suma + MedidaMargen_T_Superior
            FuenteLetra = CSng(StringTable.ReadString(4426))
            FuenteCaracterNum = CSng(StringTable.ReadString(26351))
        End If

        ' The two text fonts share one family and the two barcode fonts share another. Each size
        ' is chosen above, and all four fonts are disposed after the loop.
        Dim myFontRegular As New Font(StringTable.ReadString(21090), FuenteLetra, FontStyle.Regular)
        Dim myFontBold As New Font(StringTable.ReadString(21090), FuenteLetra, FontStyle.Bold)
        Dim myFontRegularBarras As New Font(StringTable.ReadString(21105), FuenteCaracterNum, FontStyle.Regular)
        Dim myFontBoldBarras As New Font(StringTable.ReadString(21105), FuenteCaracterNum, FontStyle.Bold)

        ' The first row starts one regular-font line height below the top margin.
        suma = MedidaMargen_T_Superior + myFontRegular.GetHeight(args.Graphics)


        ' Bands repeat until the price count reaches the label total. Example: 10 labels across 3
        ' columns gives 4 bands, and the last band draws one label per row.
        While NCaracterPVP < MedidaEtiquetasXfila
            posicionX = 0 + MedidaMargen_R_Izquierdo

            For v_I = 1 To Etiquetas_columnas

                ' When bt_on_nombre is off, neither the counter nor posicionX moves, so the row
                ' stays empty but the vertical step below still applies.
                If NCaracterNombre < MedidaEtiquetasXfila Then
                    If bt_on_nombre.Valor = True Then
                        If check_nombre_neg.Checked Then
                            args.Graphics.DrawString(StringTable.ReadString(26356), myFontBold, Brushes.Black, posicionX, suma)
                        Else
                            args.Graphics.DrawString(StringTable.ReadString(26356), myFontRegular, Brushes.Black, posicionX, suma)
                        End If

                        ' Each column starts one label width, plus a fixed 10, plus the column
                        ' gap, to the right of the previous one. The same step is used in every
                        ' row, so the columns line up vertically.
                        posicionX = posicionX + ancho_etiqueta + 10 + MedidaSeparacionEntre_Columnas

                        NCaracterNombre = NCaracterNombre + 1
                    End If


                End If

            Next

            ' Vertical offsets between rows are fixed drawing units, not scaled from the text
            ' boxes.
            suma = suma + 20
            posicionX = 0 + MedidaMargen_R_Izquierdo

            ' The barcode row is skipped entirely when its toggle is off, but the gap below it is
            ' still added.
            If bt_on_codigobarras.Valor = True Then
                For v_I = 1 To Etiquetas_columnas


                    If NCaracterCodigoBarras < MedidaEtiquetasXfila Then

                        If check_codigo_neg.Checked Then
                            args.Graphics.DrawString(StringTable.ReadString(21130), myFontBoldBarras, Brushes.Black, posicionX, suma)
                        Else
                            args.Graphics.DrawString(StringTable.ReadString(21130), myFontRegularBarras, Brushes.Black, posicionX, suma)
                        End If

                        posicionX = posicionX + ancho_etiqueta + 10 + MedidaSeparacionEntre_Columnas

                        NCaracterCodigoBarras = NCaracterCodigoBarras + 1
                    End If

                Next
            End If

            ' A barcode font size of exactly 15 gets a 35-unit step. Any other size gets 50.
            If FuenteCaracterNum = 15 Then

                suma = suma + 35
                posicionX = 0 + MedidaMargen_R_Izquierdo
            Else
                suma = suma + 50
                posicionX = 0 + MedidaMargen_R_Izquierdo
            End If


            For v_I = 1 To Etiquetas_columnas

                ' This row has no toggle, and its counter is the one that controls the While loop,
                ' so price cells are always drawn.
                If NCaracterPVP < MedidaEtiquetasXfila Then
                    If check_pvp_neg.Checked Then
                        args.Graphics.DrawString(StringTable.ReadString(26395), myFontBold, Brushes.Black, posicionX, suma)
                    Else
                        args.Graphics.DrawString(StringTable.ReadString(26395), myFontRegular, Brushes.Black, posicionX, suma)
                    End If

                    posicionX = posicionX + ancho_etiqueta + 10 + MedidaSeparacionEntre_Columnas

                    NCaracterPVP = NCaracterPVP + 1
                End If

            Next

            suma = suma + 20
            posicionX = 0 + MedidaMargen_R_Izquierdo


            ' Both flags start True and are not reassigned here, so the line is the size string
            ' followed by the color string.
            If EscribirContenidoTalla = True Or EscribirContenidoColor = True Then

                If EscribirContenidoTalla = True Then
                    LineaSep_Nombre = StringTable.ReadString(26416)
                Else
                    LineaSep_Nombre = ""
                End If

                If EscribirContenidoColor = True Then

                    LineaSep_Nombre &= StringTable.ReadString(26433)

                Else
                    LineaSep_Nombre = LineaSep_Nombre

                End If

                For v_I = 1 To Etiquetas_columnas
                    If NCaracterNombreTalla < MedidaEtiquetasXfila Then
                        ' If either bold checkbox is ticked, the whole combined line is drawn in
                        ' bold.
                        If check_talla_neg.Checked = True Or check_color_neg.Checked = True Then
                            args.Graphics.DrawString(LineaSep_Nombre, myFontBold, Brushes.Black, posicionX, suma)
                        Else
                            args.Graphics.DrawString(LineaSep_Nombre, myFontRegular, Brushes.Black, posicionX, suma)
                        End If

                        posicionX = posicionX + ancho_etiqueta + 10 + MedidaSeparacionEntre_Columnas

                        NCaracterNombreTalla = NCaracterNombreTalla + 1
                    End If
                Next

                ' Only this step adds the row gap from txt_e, so the gap separates bands, not the
                ' rows inside a band.
                suma = suma + 20 + MedidaSeparacionEntre_Filas
            End If

            v_I = 1
        End While

        ' Everything is drawn on one page, so any labels that run past the page bottom are not
        ' printed.
        args.HasMorePages = False

        myFontRegular.Dispose()
        myFontBold.Dispose()
        myFontRegularBarras.Dispose()
        myFontBoldBarras.Dispose()


    End Sub

    ''' <summary>
    ''' Despite its name, this runs when the paper height text changes and, like the handlers below,
    ''' shows the save button.
    ''' </summary>
    Private Sub OnFormShownEmpty(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_altopapel.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    ''' <summary>
    ''' Each size box has its own handler. Presets assign these boxes, so applying a preset also
    ''' fires every one of them.
    ''' </summary>
    Private Sub MarkDesignDirty1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_anchopapel.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_etiqxfila.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_etixcol.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_altoetiqueta.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_anchoetiqueta.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty6(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_a.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty7(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_b.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty8(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_c.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty9(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_d.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_e.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub MarkDesignDirty11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_f.TextChanged
        cmdGuardarDiseño.Visible = True
    End Sub

    ''' <summary>
    ''' Switches the form into edit mode. The state value stored here is what UpdateFieldVisibility
    ''' checks before showing the save button again.
    ''' </summary>
    Private Sub ResetDesignEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_modificar.Click

        EnableEditing()
        cmd_modificar.Visible = False

        cmdGuardarDiseño.Visible = True
        _designState = StringTable.ReadString(19378)

    End Sub

    Private Sub OnPanelPaintEmpty(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_datos.Paint

    End Sub

    ''' <summary>
    ''' Presets follow one pattern: clear all button highlights, set the counts from the table, set
    ''' the six spacing boxes to 5, set the label and paper sizes, then highlight the chosen button.
    ''' </summary>
    Private Sub ApplyPreset80(sender As Object, e As EventArgs) Handles Preset80Button.Click

        ' Must run before the highlight below. Calling it afterwards would reset the chosen button
        ' to the theme color as well.
        limpiarColor()

        txt_etiqxfila.Text = StringTable.ReadString(26156)
        txt_etixcol.Text = StringTable.ReadString(4404)
        ' Numeric literals are converted to text on assignment, and DrawLabelPage reads them back
        ' with Val.
        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        txt_altoetiqueta.Text = 25
        txt_anchoetiqueta.Text = 40

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset80Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True

    End Sub

    Private Sub ApplyPreset60(sender As Object, e As EventArgs) Handles Preset60Button.Click
        limpiarColor()
        txt_etiqxfila.Text = StringTable.ReadString(4426)
        txt_etixcol.Text = StringTable.ReadString(4401)
        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        txt_altoetiqueta.Text = 25
        txt_anchoetiqueta.Text = 50

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset60Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub ApplyPreset40(sender As Object, e As EventArgs) Handles Preset40Button.Click
        limpiarColor()
        txt_etiqxfila.Text = StringTable.ReadString(4426)
        txt_etixcol.Text = StringTable.ReadString(4398)

        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        txt_altoetiqueta.Text = 25
        txt_anchoetiqueta.Text = 55

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset40Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True
    End Sub

    ''' <summary>
    ''' Restores all six preset buttons to the theme background, so at most one preset appears
    ''' highlighted after any preset click.
    ''' </summary>
    Public Sub limpiarColor()
        Preset40Button.BackColor = _colorTheme.ObtenercolorFondoBoton
        Preset60Button.BackColor = _colorTheme.ObtenercolorFondoBoton
        Preset80Button.BackColor = _colorTheme.ObtenercolorFondoBoton
        Preset27Button.BackColor = _colorTheme.ObtenercolorFondoBoton
        Preset33Button.BackColor = _colorTheme.ObtenercolorFondoBoton
        Preset44Button.BackColor = _colorTheme.ObtenercolorFondoBoton

    End Sub

    Private Sub ApplyPreset27(sender As Object, e As EventArgs) Handles Preset27Button.Click
        limpiarColor()

        txt_etiqxfila.Text = StringTable.ReadString(4413)
        txt_etixcol.Text = StringTable.ReadString(4395)

        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        txt_altoetiqueta.Text = 30
        txt_anchoetiqueta.Text = 70

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset27Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub ApplyPreset44(sender As Object, e As EventArgs) Handles Preset44Button.Click
        limpiarColor()

        txt_etiqxfila.Text = StringTable.ReadString(4421)
        txt_etixcol.Text = StringTable.ReadString(4398)

        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        ' Fractional sizes are accepted. The separator they get depends on the current culture's
        ' conversion of Double to String.
        txt_altoetiqueta.Text = 25.4
        txt_anchoetiqueta.Text = 48.5

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset44Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True
    End Sub

    Private Sub ApplyPreset33(sender As Object, e As EventArgs) Handles Preset33Button.Click
        limpiarColor()


        txt_etiqxfila.Text = StringTable.ReadString(4421)
        txt_etixcol.Text = StringTable.ReadString(4395)

        txt_a.Text = 5
        txt_b.Text = 5
        txt_c.Text = 5
        txt_d.Text = 5
        txt_e.Text = 5
        txt_f.Text = 5

        txt_altoetiqueta.Text = 25.4
        txt_anchoetiqueta.Text = 70

        txt_altopapel.Text = 297
        txt_anchopapel.Text = 210

        Preset33Button.BackColor = Color.LightGreen

        cmdGuardarDiseño.Visible = True
    End Sub
    ''' <summary>
    ''' Immutable name/value pair: both strings are set only in the constructor and exposed through
    ''' read-only properties.
    ''' </summary>
    Private Class LabelField
        Private _name As String
        Private _value As String

        Sub New(ByVal x_name As String, ByVal x_value As String)

            _name = x_name
            _value = x_value

        End Sub
        Public ReadOnly Property Name() As String
            Get

                Return _name


            End Get
        End Property
        Public ReadOnly Property Value() As String
            Get

                Return _value


            End Get
        End Property

    End Class

End Class
