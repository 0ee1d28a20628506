' Discount vouchers, the voucher comment text, the boleta/receipt choice and the email-ticket
' controls for the checkout form. ExisteValeActivo fills a configured query template with card,
' amount and date values and returns the voucher's discount, days and next-purchase amount through
' its ByRef arguments. The comment panel is opened by bt_textovale, which loads text from
' COMENTARIO_VALEDESC, and saving replaces that table's row with the text split into two
' 80-character columns. The boleta option records its choice in VTS_MULTIVALOR only while Cargando
' is True, and CargarDatosCorreo sets CorreoDisponibleServidor from whether CORREOS_INTERESADOS
' has any row.
Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cargando gates whether optBoleta changes are applied and stored; CorreoDisponibleServidor is
    ''' set by CargarDatosCorreo.
    ''' </summary>
    Dim Cargando, CorreoDisponibleServidor As Boolean

    ''' <summary>
    ''' The ByRef outputs are first set from configuration, so the caller gets those defaults even
    ''' when this returns False.
    ''' </summary>
    Public Function ExisteValeActivo(ByVal IMPORTE As Double, ByRef descuento As Double, ByRef dias As Integer, ByRef proxcompra As Double) As Boolean
        Dim existe As Boolean = False
        Dim sql, FECHAFORMAT As String
        Dim dr As DataTableReader
        Dim esVale_descuentosold As Boolean
        descuento = _DATACONFIG("VALEDESCUENTO_DTO")
        dias = _DATACONFIG("VALEDESCUENTO_DIASVALIDO")
        proxcompra = _DATACONFIG("VALEDESCUENTO_IMPORTEPROXCOMPRA")

        FECHAFORMAT = "MM/dd/yyyy"
        esVale_descuentosold = _DATACONFIG("VALEDESCUENTO_ESVALEDESCUENTO")
        ' A connection string naming sqlserver or oledb switches to the SQL flag key and a
        ' year-first date format; otherwise dates are month-first.
        If _ConexionBD._conexion.ConnectionString.ToLower.Contains("sqlserver") Or _ConexionBD._conexion.ConnectionString.ToLower.Contains("oledb") Then 'Si la BD de la caja es SQLSERVER
            esVale_descuentosold = _DATACONFIG("VALEDESCUENTO_ESVALEDESCUENTO_SQL")
            FECHAFORMAT = "yyyy/MM/dd"
        End If

        ' The configured template becomes an array of text pieces; the six slots starting at
        ' PROC_NUM_PARAM are overwritten with values and the pieces are joined back into one
        ' statement.
        Dim sql_array() As String = VariosDev(_DATACONFIG("PROC_SELECT_VALEDESC"))
        ' Single quotes in the card number are doubled so it stays inside its SQL string literal.
        sql_array(_DATACONFIG("PROC_NUM_PARAM")) = Replace(FuncionesGlobales.STR_NumeroTarjeta, "'", "''")
        ' The amount's text has its dot turned into a comma, e.g. "12.5" becomes "12,5".
        sql_array(_DATACONFIG("PROC_NUM_PARAM") + 1) = Replace(IMPORTE, ".", ",")
        sql_array(_DATACONFIG("PROC_NUM_PARAM") + 2) = "0" 'aun no se ha consumido
        sql_array(_DATACONFIG("PROC_NUM_PARAM") + 3) = Format(Date.Now, FECHAFORMAT) 'que sea hoy
        sql_array(_DATACONFIG("PROC_NUM_PARAM") + 4) = "0" 'que no este anulado
        sql_array(_DATACONFIG("PROC_NUM_PARAM") + 5) = Format(Date.Now, FECHAFORMAT)
        sql = String.Concat(sql_array)
        dr = _ConexionBD.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            ' Only the first returned row is checked, and it counts only when its configured
            ' amount column is greater than IMPORTE.
            If dr(_DATACONFIG("ESVALEDESCUENTO_IMPORTE_MAYORA")) > IMPORTE Then
                existe = True
                descuento = dr(_DATACONFIG("VALEDESCUENTO_DTO"))
                dias = dr(_DATACONFIG("VALEDESCUENTO_DIASHASTA"))
                proxcompra = dr(_DATACONFIG("VALEDESCUENTO_IMPORTEPROXCOMPRA"))
                ' A null flag is read as 0, which keeps the discount as a fixed amount.
                Dim esDesc As Long = IIf(IsDBNull(dr(_DATACONFIG("VALEDESCUENTO_ESDESCUENTO"))), 0, dr(_DATACONFIG("VALEDESCUENTO_ESDESCUENTO")))
                If esDesc = 1 Then
                    'es un vale %DESCUENTO
                    descuento = IMPORTE * (descuento / 100)
                End If
            End If
        End If
        dr.Close()
        Return existe
    End Function

    Private Sub GuardarVentaValeDescuento(ByVal IMPTOTAL As Double, ByVal dtoAplicado As Double, ByVal NUMFACTURA As Long)
        ' NUMVALE is always 1; IMPTOTAL has its dot replaced by a comma, while dtoAplicado is
        ' concatenated as it is.
        Dim updtstr As String = "INSERT INTO vales_descuento (NUMVALE, IMPORTE, CONSUMIDO, FECHACONSUMICION, ANULADO, NUMTICKET,TIPO, FECHACADUCIDAD) VALUES (1, " &
                                dtoAplicado & "," & Replace(IMPTOTAL, ".", ",") & ",0,'" & Date.Now() & "',false," & NUMFACTURA & ")"
        ' The insert goes through Update_BD_Local together with the store, till and invoice
        ' number.
        _ConexionBD.Update_BD_Local(CONFIG_PVERSION_PRINCI, updtstr, _CodAlmacen, _NumCaja, NUMFACTURA, False, "", "", "", tipoabonoNormal)

    End Sub

    Private Sub bt_textovale_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_textovale.Click
        bt_aceptarcomentario.Visible = True
        bt_cancelarcomentario.Visible = True
        Panel_comentarioticket.Visible = True
        bt_textovale.Visible = False
        lblInfoVale.Visible = True
        ' Only the first comment column is loaded, so text saved in COMENTARIO2 is not shown
        ' again.
        txtComentario.Text = CargarComentariovaledescuento()
    End Sub

    ''' <summary>
    ''' Closing without saving leaves the stored comment unchanged; the next open reloads it.
    ''' </summary>
    Private Sub bt_cancelarcomentario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_cancelarcomentario.Click
        bt_aceptarcomentario.Visible = False
        bt_cancelarcomentario.Visible = False
        Panel_comentarioticket.Visible = False
        bt_textovale.Visible = True
    End Sub

    Private Sub bt_aceptarcomentario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_aceptarcomentario.Click
        GuardarComentariovaledescuento(txtComentario.Text)
        bt_aceptarcomentario.Visible = False
        bt_cancelarcomentario.Visible = False
        Panel_comentarioticket.Visible = False
        bt_textovale.Visible = True
    End Sub

    ''' <summary>
    ''' A 100-character comment is stored as its first 80 characters plus the remaining 20; up to 80
    ''' characters go entirely into COMENTARIO1.
    ''' </summary>
    Public Sub GuardarComentariovaledescuento(ByVal Comentario As String)
        Dim Comentario1 As String = ""
        Dim Comentario2 As String = ""
        If Comentario.Length > 80 Then
            Comentario1 = Comentario.Substring(0, 80)
            If Len(Comentario) > 80 Then
                Comentario2 = Comentario.Substring(80)
            End If
        Else
            Comentario1 = Comentario
        End If

        ' The delete runs first, so each save leaves exactly the one row inserted next.
        _ConexionBD.GrabacionBD("DELETE FROM COMENTARIO_VALEDESC")
        ' An empty part is written as _VACIO instead of a quoted string, and quotes inside the
        ' text are doubled.
        _ConexionBD.GrabacionBD("INSERT INTO COMENTARIO_VALEDESC (COMENTARIO1, COMENTARIO2) VALUES (" & IIf(Comentario1 = "", _VACIO, "'" & Replace(Comentario1, "'", "''") & "'") & "," & IIf(Comentario2 = "", _VACIO, "'" & Replace(Comentario2, "'", "''") & "'") & ")")
    End Sub

    Private Function CargarComentariovaledescuento() As String
        Dim dr As DataTableReader
        Dim sql As String
        Dim Comentario As String = ""
        sql = "SELECT COMENTARIO1 FROM COMENTARIO_VALEDESC"
        dr = _ConexionBD.ConsultaBD_DataTableReader(sql)
        ' An empty table yields an empty string.
        If dr.Read Then
            Comentario = dr("COMENTARIO1")
        End If
        dr.Close()

        Return Comentario
    End Function

    Private Sub txtComentario_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtComentario.TextChanged
        ' Shows the characters left before the 80-character split, e.g. 95 typed characters show
        ' -15.
        Label17.Text = 80 - txtComentario.Text.Length
    End Sub

    Private Sub optBoleta_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optBoleta.CheckedChanged
        If Cargando = True Then
            If optBoleta.Checked Then
                FacturacionElectronica.TipoFactura = "B"
                chkImprimirTicket.Text = MSG0045 & " " & MSG0095
                ' When MSG0095 is "*" the label shows MSG0045 alone.
                If MSG0095 = "*" Then chkImprimirTicket.Text = MSG0045
                frFactura.Visible = True
            Else
                FacturacionElectronica.TipoFactura = "R"
                chkImprimirTicket.Text = MSG0045 & " " & MSG0139
                frFactura.Visible = False
            End If
            ' B for boleta, R otherwise; the same letter was already given to TipoFactura above.
            Dim ValorRB As String = IIf(optBoleta.Checked, "B", "R")

            FacturacionElectronica.esBoleta = optBoleta.Checked
            ' Each change writes two rows: a marker holding the store and till code, and one keyed
            ' by FECHAHORA_SQL holding that code and the letter.
            _ConexionBD.GrabacionBD("INSERT INTO VTS_MULTIVALOR (TIPO,MULTIVALOR) VALUES ('VENTASBOLETAYFACTURA', '" & _CodAlmacen & _NumCaja & "')")
            _ConexionBD.GrabacionBD("INSERT INTO VTS_MULTIVALOR (TIPO, MULTIVALOR) VALUES " & "('" & FECHAHORA_SQL & "','" & _CodAlmacen & _NumCaja & "," & ValorRB & "')")
        End If
    End Sub

    Private Sub chkTicketEmail_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTicketEmail.CheckedChanged
        If chkTicketEmail.Checked Then

        End If
    End Sub


    Public Sub CargarDatosCorreo()
        Dim sql As String
        Dim dr As Data.DataTableReader
        lblDisponibles.Text = ""
        lblDisponibles.Visible = False
        sql = "SELECT * FROM CORREOS_INTERESADOS "
        dr = _ConexionBD.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            ' The first row's USUARIO is shown, with a null value shown as _VACIO.
            lblDisponibles.Text = IIf(IsDBNull(dr.Item("USUARIO")), _VACIO, dr.Item("USUARIO"))
            lblDisponibles.Visible = True
            CorreoDisponibleServidor = True
        Else
            ' With no rows the label shows MSG0224 and email is marked unavailable; the label is
            ' made visible in both cases.
            lblDisponibles.Text = MSG0224
            lblDisponibles.Visible = True
            CorreoDisponibleServidor = False
        End If

        dr.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' Shows or hides the label and the email check box together, placing the label at the
        ' check box's position.
        If lb_descripcionnum.Visible = False Then
            lb_descripcionnum.Visible = True
            lb_descripcionnum.Top = chkTicketEmail.Top
            lb_descripcionnum.Left = chkTicketEmail.Left

            chkTicketEmail.Visible = True

        Else
            lb_descripcionnum.Visible = False
            chkTicketEmail.Visible = False
        End If
    End Sub

    Private Sub lb_descripcionnum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lb_descripcionnum.Click
        ' Clicking the label hides both it and the email check box.
        lb_descripcionnum.Visible = False
        chkTicketEmail.Visible = False
    End Sub

End Class
