' Builds a variable number of numeric value fields for the cash-closing count and stores the
' entered values in the summary table, then loads the opening balance. Changing the count box
' rebuilds a two-column grid of labelled text boxes in Panel2. The fields are named by consecutive
' index, and the save and rebuild code find them by that name until an index is missing. Saving
' clears the summary table, inserts each field's text and then hands off to btnAceptarr_Click. The
' two loaders fill ct_inicial from the database, filtered by the current user.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private usuario As String

    ''' <summary>
    ''' Used as the number of decimal digits in FormatNumber and passed to the key filter for the
    ''' value fields.
    ''' </summary>
    Dim FormatoMoneda As Integer ''MOD_001-
    Dim ValCajaInicial As Double
    ''MOD_005-
    Dim R As Utilidades.Colorear
    Dim FormatoCadenas As String

    ''' <summary>
    ''' Index 0 takes txtValorAux's place, index 1 goes to its right, and each later index goes
    ''' under the field two indices before it. For example, 4 goes under 2, which is under 0.
    ''' </summary>
    Private Sub GenerarTextbox(ByVal NumeroCopias As Integer)
        Dim ValorTexto As Integer = 0
        Dim CantidadCopia As Integer = NumeroCopias - 1
        For ValorTexto = 0 To CantidadCopia Step 1

            Dim lbl As New Label
            lbl.Name = "lbl_valor" & ValorTexto
            lbl.Text = "Valor " & (ValorTexto + 1)
            lbl.Font = lbl_valorAux.Font
            lbl.AutoSize = True
            lbl.Size = lbl_valorAux.Size
            lbl.TextAlign = lbl_valorAux.TextAlign
            ''MOD_005-
            lbl.ForeColor = R.Obtenercolorletra
            Panel2.Controls.Add(lbl)


            Dim txt As New TextBox
            txt.Name = "txt_valor" & ValorTexto
            txt.Text = ""
            txt.Font = txtValorAux.Font
            Panel2.Controls.Add(txt)
            txt.Location = txtValorAux.Location

            ' This is true only for index 2 and above, and that field's same-column predecessor
            ' must already exist so Find can return it.
            If ValorTexto > 0 And ValorTexto <> 1 Then

                Dim textAntes As TextBox = Me.Controls.Find("txt_valor" & CStr(ValorTexto - 2), True)(0)
                txt.Top = textAntes.Top + textAntes.Height + 2

                txt.Left = textAntes.Left
            ElseIf ValorTexto = 1 Then

                txt.Top = txtValorAux.Top
                txt.Left = txtValorAux.Left + txtValorAux.Width + lbl_valorAux.Width + 3
            End If
            AddHandler txt.GotFocus, AddressOf ObtenerEtiquetaAcceso
            AddHandler txt.LostFocus, AddressOf RestaurarEtiquetaAcceso
            AddHandler txt.KeyPress, AddressOf textoNumerico

            lbl.Top = txt.Top
            ' Right-aligns the label against its text box by using the label's own width.
            lbl.Left = txt.Left - lbl.Width

        Next

    End Sub

    Private Sub txtNumMonedas_TextChanged(ByVal sender As System.Object, e As System.EventArgs) Handles txtNumMonedas.TextChanged

        ''MOD_021-
        Dim nombremoneda As String = "txt_valor"

        Dim i As Integer = 0


        ' Removes the text box and label pairs from index 0 up to the first missing index.
        Do While Me.Controls.Find(nombremoneda & CStr(i), True).Count > 0
            Panel2.Controls.Remove(Me.Controls.Find(nombremoneda & CStr(i), True)(0))
            Panel2.Controls.Remove(Me.Controls.Find("lbl_valor" & CStr(i), True)(0)) ' label del lado del control
            i = i + 1
        Loop

        ' An empty or non-integer entry leaves no fields after the removal above.
        If txtNumMonedas.Text.Length > 0 Then
            Dim numeroCampos As Integer
            If Integer.TryParse(txtNumMonedas.Text, numeroCampos) Then
                GenerarTextbox(numeroCampos)
            End If
        End If
    End Sub

    Private Sub btnSalirSinCambiar_Click(ByVal sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Panel1.Visible = True
        Panel2.Visible = True
        ' Panel2 shares Panel1's place: this button brings the coin and note values forward.
        Panel2.BringToFront()
    End Sub

    Private Sub textoNumerico(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Dim Comprobar As New Utilidades.Comprobaciones
        ' The filtered character returned by the check replaces the typed one, so the check
        ' decides what reaches the field.
        e.KeyChar = Comprobar.textoNumerico(e.KeyChar, sender, FormatoMoneda)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ''MOD_008

        Dim numregistro As Integer
        Dim ContadorReal As Integer

        ' Empties the summary table first, so each save holds only the current field values.
        numregistro = cn.GrabacionBD("DELETE CONCil_CierreCaja_Resumen")

        ContadorReal = 0
        Do While Me.Controls.Find("txt_valor" & CStr(ContadorReal), True).Count > 0

            ' An empty field stops the save. The table is emptied again, which removes any rows
            ' already inserted, and btnAceptarr_Click is skipped.
            If Me.Controls.Find("txt_valor" & CStr(ContadorReal), True)(0).Text.Length > 0 Then

                numregistro = cn.GrabacionBD("INSERT INTO CONCIL_CierreCaja_Resumen (camval_valorCaja) " &
                                             "values('" & Replace(Controls.Find("txt_valor" & CStr(ContadorReal), True)(0).Text, "'", "''") & "')")

                ContadorReal = ContadorReal + 1

            Else
                MsgBox("Ingrese valores", , Principal.NombreBoxes)
                numregistro = cn.GrabacionBD("DELETE CONCil_CierreCaja_Resumen")
                Exit Sub
            End If
        Loop

        ' This point is reached only when every field had text, or when there were no fields at
        ' all.
        btnAceptarr_Click()

        Panel2.Visible = True
        Panel1.BringToFront()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ''MOD_005
        ''MOD_0046

        txtNumMonedas.Text = ""

        Panel2.Visible = True
        Panel1.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Empties the summary table and continues without saving any values.
        cn.GrabacionBD("DELETE CONCil_CierreCaja_Resumen")
        btnAceptarr_Click()
    End Sub

    Public Sub CargarCajaInicial()
        ''Muestra caja inicial del dia nuevamente
        Dim CadenaSql As String = "SELECT top 1 * FROM CONCil_CierreCaja WHERE CAST(CamCod_Fecha AS DATE) = '" & Format(DateTime.Now, FormatoCadenas) & "' AND Tmv_Codigo = '9' AND usu_CodigoIngreso='" & Replace(usuario, "'", "''") & "' ORDER BY CamCod_Codigo DESC"

        Dim dtr As DataTableReader
        dtr = cn.ConsultaBD_DataTableReader(CadenaSql)
        If dtr.Read Then
            ct_inicial.Text = FormatNumber(dtr("CamCav_ValorCaja"), FormatoMoneda, TriState.UseDefault, TriState.UseDefault, TriState.True)
        Else
            ' This fallback shows a zero balance when the user has no such movement today.
            ct_inicial.Text = "0,00"
        End If
        dtr.Close()

    End Sub


    Public Sub cargardatosconteo()
        Dim sql As String

        sql = "SELECT SUM(SaldoIni) SaldoInicial," &
              " SUM(totalIngresos) totalIngresos," &
              " SUM(totalEgresos) totalEgresos," &
              " SUM(totalSobrante) totalSobrantes, " &
              " SUM(totalAveria) totalAverias, " &
              " SUM(totalFaltante) totalFaltante, " &
              " SUM(totalSaldoFinal) SaldoFinal " &
              " FROM ConFac_ConteoCierreCaja " &
              " WHERE Fac_NumFacturaEmpresa='" & Replace(usuario, "'", "''") & "'"


        Dim Saldo_Inicial As Double = 0.0
        Dim totalIngresos As Double = 0.0
        Dim totalEgresos As Double = 0.0
        Dim totalSobrantes As Double = 0.0
        Dim totalAverias As Double = 0.0
        Dim totalFaltante As Double = 0.0
        Dim SaldoFinal As Double = 0.0

        Dim odata As DataTableReader
        odata = cn.ConsultaBD_DataTableReader(sql)
        If odata.Read = True Then

            ' SUM gives NULL when no rows match, and in that case the balance stays 0.0. The other
            ' totals are selected but not read.
            If Not IsDBNull(odata("SaldoInicial")) Then
                Saldo_Inicial = odata("SaldoInicial")
            End If

        End If

        odata.Close()


        ValCajaInicial = Saldo_Inicial


        ' Shows the balance as a plain number-to-text conversion, not through FormatNumber as
        ' CargarCajaInicial does.
        ct_inicial.Text = Saldo_Inicial


    End Sub

End Class
