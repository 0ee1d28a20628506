Option Compare Text

Imports Utilidades
Imports System.Globalization
Imports App

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Friend WithEvents optQuitar_Punit As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Reports whether any row of the query result holds, in either of two columns, a date in the
    ''' current year. Each row is checked in the same fixed order, and the scan stops at the first
    ''' match. An empty result, null cells or text that does not parse all leave the result False.
    ''' </summary>
    Public Function ExisteAlgunaFacturaEnviadaEsteAnio() As Boolean
        Dim dtFacturas As DataTable
        Dim cadenaSQL As String
        Dim resul As Boolean
        Dim d As DateTime
        Dim cadenaComparar As String

        ' Stays False unless a parsed date's year matches, so an empty table returns False.
        ExisteAlgunaFacturaEnviadaEsteAnio = False
        cadenaSQL = EmbeddedStringReader.ReadString(5111)
        dtFacturas = _connection.ConsultaBD_DataTable(cadenaSQL)
        ' The year is read once from the local clock, so every row is compared against the same
        ' year even if the scan runs across midnight on New Year's Eve.
        Dim Año_Actual As Integer = DateTime.Now.Year

        For Each reg As DataRow In dtFacturas.Rows
            ' The DBNull check has to come before the cast, because converting DBNull to String
            ' throws.
            If (IsDBNull(reg(EmbeddedStringReader.ReadString(5228))) = False) Then
                cadenaComparar = CType(reg(EmbeddedStringReader.ReadString(5228)), String).Trim
                ' TryParseExact returns False instead of throwing, and the Trim above removes
                ' padding that the exact format would otherwise reject.
                resul = DateTime.TryParseExact(cadenaComparar, EmbeddedStringReader.ReadString(5241), CultureInfo.InvariantCulture, DateTimeStyles.None, d)
                If resul = True Then
                    If d.Year = Año_Actual Then
                        ExisteAlgunaFacturaEnviadaEsteAnio = True
                        Exit For
                    End If
                End If
            End If
            ' The second column has its own format and is reached only when the first column did
            ' not already produce a match for this row.
            If (IsDBNull(reg(EmbeddedStringReader.ReadString(5274))) = False) Then
                cadenaComparar = CType(reg(EmbeddedStringReader.ReadString(5274)), String).Trim
                resul = DateTime.TryParseExact(cadenaComparar, EmbeddedStringReader.ReadString(5287), CultureInfo.InvariantCulture, DateTimeStyles.None, d)
                If resul = True Then
                    If d.Year = Año_Actual Then
                        ExisteAlgunaFacturaEnviadaEsteAnio = True
                        Exit For
                    End If
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Saves the form's regional settings, number formats, document counters and exchange rates
    ''' through _connection. Confirmation dialogs can skip a counter change, but the method still
    ''' returns True.
    ''' </summary>
    Public Function guardar_datos() As Boolean
        Dim cadena As String = ""
        Dim mensaje As String
        Dim num_fiscal_actual As String
        Dim lResp As Integer

        ' Both branches of IIf are evaluated, and an empty fiscal id is replaced by a fixed text
        ' so the saved fragment is never blank.
        num_fiscal_actual = IIf(String.IsNullOrEmpty(txtidFiscal.Text) = True, EmbeddedStringReader.ReadString(3284), txtidFiscal.Text)
        ' The numbering pair is written only when _invoiceNumbering is set; otherwise the string
        ' starts from empty.
        If _invoiceNumbering IsNot Nothing Then
            cadena = EmbeddedStringReader.ReadString(5308) & _invoiceNumbering.First & EmbeddedStringReader.ReadString(4296)
            cadena = cadena & EmbeddedStringReader.ReadString(5323) & _invoiceNumbering.Second & EmbeddedStringReader.ReadString(4296)
        End If

        ' Each setting is written as a prefix, its value and the shared closing fragment, so the
        ' saved string is a flat run of such triples.
        cadena = cadena & EmbeddedStringReader.ReadString(5340) & Me.divisa.SelectedItem & EmbeddedStringReader.ReadString(4296)

        cadena = cadena & EmbeddedStringReader.ReadString(5355) & Me.txtSimbolo.Text & EmbeddedStringReader.ReadString(4296)

        cadena = cadena & EmbeddedStringReader.ReadString(5372) & Me.txtNomImpuesto.Text & EmbeddedStringReader.ReadString(4296)

        cadena = cadena & EmbeddedStringReader.ReadString(5405) & num_fiscal_actual & EmbeddedStringReader.ReadString(4296)

        cadena = cadena & EmbeddedStringReader.ReadString(5450) & Me.txtFormatoNumFactura.Text & EmbeddedStringReader.ReadString(4296)

        ' The Boolean is concatenated as its text form, True or False.
        cadena = cadena & EmbeddedStringReader.ReadString(5489) & optSi_SegundoImp.Checked & EmbeddedStringReader.ReadString(4296)

        cadena = cadena & EmbeddedStringReader.ReadString(5522) & IIf(opt12h.Checked = True, EmbeddedStringReader.ReadString(3374), EmbeddedStringReader.ReadString(5547)) & EmbeddedStringReader.ReadString(4296)

        ' Deleting before inserting keeps a single settings record per _userCode instead of piling
        ' up copies.
        _connection.Delete_BD_Local(EmbeddedStringReader.ReadString(5550), Me._userCode, True, "")
        _connection.Insert_BD_Local(EmbeddedStringReader.ReadString(5550), cadena, Me._userCode, True, "")

        ' The string is restarted here, because this second record is updated separately from the
        ' one inserted above.
        cadena = EmbeddedStringReader.ReadString(4484) & Me.txtNumDecimales.Text & EmbeddedStringReader.ReadString(4296)

        ' Exactly one of two fixed fragments is appended, depending on this radio button.
        If Me.optQuitar_Punit.Checked = True Then
            cadena = cadena & EmbeddedStringReader.ReadString(5593)
        Else
            cadena = cadena & EmbeddedStringReader.ReadString(5644)
        End If
        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(4511), cadena, Me._userCode, True, "", True, "", "", "", nReg)

        Dim rsDatos As DataTableReader
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2476))

        ' When the query returns no row, the invoice counter is left untouched.
        If rsDatos.Read() Then
            If rsDatos.Item(EmbeddedStringReader.ReadString(2593)) <> Me.txtFactInicial.Text Then
                ' A new starting number is applied only if it is greater than the last number
                ' already used; AndAlso keeps CLng from running on empty text, which falls to the
                ' Else warning.
                If txtFactInicial.Text <> "" AndAlso UltimoNumFactura() < CLng(txtFactInicial.Text) Then
                    ' The counter is written only when the dialog reply equals vbContinue.
                    lResp = MsgBox(EmbeddedStringReader.ReadString(5693), 20, EmbeddedStringReader.ReadString(5917))
                    If lResp = vbContinue Then
                        cadena = EmbeddedStringReader.ReadString(5960) & Me.txtFactInicial.Text & EmbeddedStringReader.ReadString(5973)
                        mensaje = EmbeddedStringReader.ReadString(5978)
                        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(6015), cadena, "", True, mensaje, True, "", "", "", nReg)
                    End If
                Else
                    ' When the typed start is empty or not above the last used number, only a
                    ' message is shown and nothing is saved.
                    lResp = MsgBox(EmbeddedStringReader.ReadString(6048), 60, EmbeddedStringReader.ReadString(6192))
                End If
            End If
        End If
        ' This repeats the invoice logic for a second counter, using its own query and its own
        ' last-number lookup.
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2604))
        If rsDatos.Read() Then
            If rsDatos.Item(EmbeddedStringReader.ReadString(2593)) <> Me.txtAlbInicial.Text Then
                If txtAlbInicial.Text <> "" AndAlso UltimoNumAlbaran() < CLng(txtAlbInicial.Text) Then
                    lResp = MsgBox(EmbeddedStringReader.ReadString(6219), 20, EmbeddedStringReader.ReadString(5917))
                    If lResp = vbContinue Then
                        cadena = EmbeddedStringReader.ReadString(5960) & Me.txtAlbInicial.Text & EmbeddedStringReader.ReadString(4296)
                        mensaje = EmbeddedStringReader.ReadString(6425)
                        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(6015), cadena, "", True, mensaje, True, "", "", "", nReg)
                    End If
                Else
                    lResp = MsgBox(EmbeddedStringReader.ReadString(6462), 8 + 48, EmbeddedStringReader.ReadString(6192))
                End If
            End If
        End If

        ' This is the same pattern for a third counter. The fallback here is a plain message whose
        ' reply is not kept.
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(2721))
        If rsDatos.Read() Then
            If rsDatos.Item(EmbeddedStringReader.ReadString(2593)) <> Me.txtBoletaInicial.Text Then
                If txtBoletaInicial.Text <> "" AndAlso UltimoNumBoleta() < CLng(txtBoletaInicial.Text) Then
                    lResp = MsgBox(EmbeddedStringReader.ReadString(6587), 20, EmbeddedStringReader.ReadString(6789))
                    If lResp = vbContinue Then
                        cadena = EmbeddedStringReader.ReadString(5960) & Me.txtBoletaInicial.Text & EmbeddedStringReader.ReadString(4296)
                        mensaje = EmbeddedStringReader.ReadString(6822)
                        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(6857), cadena, "", True, mensaje, True, "", "", "", nReg)
                    End If
                Else
                    MsgBox(EmbeddedStringReader.ReadString(6888), 16, EmbeddedStringReader.ReadString(6192))
                End If
            End If
        End If

        ' An empty rate is saved as 0. CDbl parses with the current culture, so "1,5" under a
        ' comma-decimal culture becomes 1.5 and non-numeric text throws.
        cadena = EmbeddedStringReader.ReadString(7011) & CStr(CDbl(IIf(Me.txtCotEuro.Text = "", 0, Me.txtCotEuro.Text))) & EmbeddedStringReader.ReadString(4296)
        mensaje = EmbeddedStringReader.ReadString(7024)
        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(6015), cadena, "", True, mensaje, True, "", "", "", nReg)

        cadena = EmbeddedStringReader.ReadString(7011) & CStr(CDbl(IIf(Me.txtCotDolar.Text = "", 0, Me.txtCotDolar.Text))) & EmbeddedStringReader.ReadString(4296)
        mensaje = EmbeddedStringReader.ReadString(7073)
        _connection.Update_BD_Local(EmbeddedStringReader.ReadString(6015), cadena, "", True, mensaje, True, "", "", "", nReg)

        ' Single quotes are doubled so names typed into the form stay inside the SQL literals,
        ' e.g. d'or becomes d''or. The result in lResp is not checked before returning.
        lResp = _connection.GrabacionBD(EmbeddedStringReader.ReadString(7124) & CStr(CDbl(IIf(Me.txtCotOtro.Text = "", 0, Me.txtCotOtro.Text))) & EmbeddedStringReader.ReadString(7274) & Replace(Me.txtNomMoneda.Text, "'", "''") & EmbeddedStringReader.ReadString(4296) & Replace(Me.txtSimboloOtro.Text, "'", "''") & EmbeddedStringReader.ReadString(7317))

        Return True
    End Function

    ''' <summary>
    ''' Returns the number read from the first row of its query. A missing row or a null value
    ''' yields 0, which lets any positive starting number pass the check in guardar_datos.
    ''' </summary>
    Public Function UltimoNumFactura() As Long
        Dim rsDatos As DataTableReader
        Dim miNum As Long
        miNum = 0
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(7404))
        If rsDatos.Read() Then
            If (IsDBNull(rsDatos(EmbeddedStringReader.ReadString(7505))) = True) Then
                miNum = 0
            Else
                miNum = CLng(rsDatos(EmbeddedStringReader.ReadString(7505)))
            End If
        End If
        Return (miNum)
    End Function
    ''' <summary>
    ''' This is the same lookup as UltimoNumFactura with a different query; it reads the same column
    ''' name and also falls back to 0.
    ''' </summary>
    Public Function UltimoNumAlbaran() As Long
        Dim rsDatos As DataTableReader
        Dim miNum As Long

        miNum = 0
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(7518))
        If rsDatos.Read() Then
            If (IsDBNull(rsDatos(EmbeddedStringReader.ReadString(7505))) = True) Then
                miNum = 0
            Else
                miNum = CLng(rsDatos(EmbeddedStringReader.ReadString(7505)))
            End If
        End If
        Return (miNum)
    End Function
    ''' <summary>
    ''' This is the same lookup again with a third query. CLng throws if the column holds a
    ''' non-numeric value.
    ''' </summary>
    Public Function UltimoNumBoleta() As Long
        Dim rsDatos As DataTableReader
        Dim miNum As Long

        miNum = 0
        rsDatos = _connection.ConsultaBD_DataTableReader(EmbeddedStringReader.ReadString(7629))
        If rsDatos.Read() Then
            If (IsDBNull(rsDatos(EmbeddedStringReader.ReadString(7505))) = True) Then
                miNum = 0
            Else
                miNum = CLng(rsDatos(EmbeddedStringReader.ReadString(7505)))
            End If
        End If
        Return (miNum)
    End Function
End Class
