Imports System.Threading
Imports Buscar.frm_Principal

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Callers add the surrounding quotes.
    ''' </summary>
    Private Shared Function SqlTexto(valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with the invariant culture, so a dot is the decimal mark and commas are group marks:
    ''' "1,234.5" gives 1234.5. Input that does not parse falls back to a quoted text literal.
    ''' </summary>
    Private Shared Function SqlNumero(valor As String) As String
        Dim numero As Decimal
        If Decimal.TryParse(valor, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, numero) Then
            Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & SqlTexto(valor) & "'"
    End Function

    Private Sub btnGraba_Clik()
        Cargaridentificacionregional()
        Dim qry As String = "INSERT INTO proveedores (nombre,cod_proveedor,tlf_proveedor,nif_proveedor,contacto_proveedor) VALUES ("

        If txtNomProv.Text.Length = 0 And txtCodProv.Text.Length = 0 And txtTlfProv.Text.Length = 0 And txtNIFProv.Text.Length = 0 And txtContactoProv.Text.Length = 0 Then
            txtNomProv.Focus()
        Else
            ' The text "Proveedor" is treated as an empty name.
            If txtNomProv.Text = "Proveedor" Then txtNomProv.Text = ""
            If txtNomProv.Text > "" Then qry &= "'" & SqlTexto(txtNomProv.Text) & "'"
            If txtContactoProv.Text > "" Then qry &= ",'" & SqlTexto(txtContactoProv.Text) & "'"
            If txtTlfProv.Text > "" Then qry &= ",'" & SqlTexto(txtTlfProv.Text) & "'"
            If txtCodProv.Text > "" Then qry &= ",'" & SqlTexto(txtCodProv.Text) & "'"
            If txtNIFProv.Text > "" Then qry &= ",'" & SqlTexto(txtNIFProv.Text) & "'"

            qry &= ");"
        End If

        CommitQuery(qry, "registro del proveedor")
    End Sub

    Private Sub btnAltProd_Click()
        Dim qry As String = "INSERT INTO productos ("
        Dim values As String = ""

        ' For the combo boxes, index 0 counts as no choice, so only indexes above 0 are written.
        If txtNomProd.Text.Length = 0 And txtcodProd.Text.Length = 0 And txtPrecioProd.Text.Length = 0 And txtCodBarrasProd.Text.Length = 0 And
            txtSecProd.SelectedIndex = 0 And txtProvProd.SelectedIndex = 0 And txtIsbn.Text.Length = 0 And txtTipoImpuestoProd.SelectedIndex = 0 And
            cbMarca.SelectedIndex = 0 Then
            txtNomProd.Focus()
        Else
            ' The text "Producto" is treated as an empty name.
            If txtNomProd.Text = "Producto" Then txtNomProd.Text = ""

            If txtNomProd.Text > "" Then values &= "nombre_prod,'" & SqlTexto(txtNomProd.Text) & "'"
            If txtPrecioProd.Text > "" Then
                Dim sep As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim precio As String = txtPrecioProd.Text
                ' Remove group dots before turning the decimal comma into a dot, or the new dot
                ' would be stripped too: "1.234,50" gives "1234.50".
                If sep = "," Then
                    precio = precio.Replace(".", "")
                    precio = precio.Replace(",", ".")
                Else
                    ' With a dot decimal culture only the group commas go: "1,234.50" gives
                    ' "1234.50".
                    precio = precio.Replace(",", "")
                End If
                values &= ",precio_prod," & SqlNumero(precio)
            End If
            If txtCodBarrasProd.Text > "" Then
                ' These four catalogues store the barcode under four tax variants, including
                ' cod_barras_recar. Other catalogues store only three.
                If tipo_programa.Contains("DiscosCompactos") Or tipo_programa.Contains("DiscosDuros") Or tipo_programa.Contains("VideoJuegos") Or tipo_programa.Contains("Libros") Then
                    qry = "INSERT INTO productos (cod_barras_cred,'" & SqlTexto(txtCodBarrasProd.Text) & "',cod_barras_deb,'" & SqlTexto(txtCodBarrasProd.Text) & "',cod_barras_exenta,'" & SqlTexto(txtCodBarrasProd.Text) & "',cod_barras_recar,'" & SqlTexto(txtCodBarrasProd.Text) & "',"
                Else
                    qry = "INSERT INTO productos (cod_barras_cred,'" & SqlTexto(txtCodBarrasProd.Text) & "',cod_barras_deb,'" & SqlTexto(txtCodBarrasProd.Text) & "',cod_barras_exenta,'" & SqlTexto(txtCodBarrasProd.Text) & "',"
                End If
            End If
            If txtcodProd.Text > "" Then values &= ",cod_producto,'" & SqlTexto(txtcodProd.Text) & "'"
            If txtSecProd.SelectedIndex > 0 Then values &= ",sector," & txtSecProd.SelectedValue
            If txtProvProd.SelectedIndex > 0 Then values &= ",proveedor_principal," & txtProvProd.SelectedValue
            If txtTipoImpuestoProd.SelectedIndex > 0 Then
                Dim sep As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim impuesto As String = CStr(txtTipoImpuestoProd.SelectedValue)
                ' The tax rate is normalised the same way as the price, e.g. "21,5" gives "21.5"
                ' under a comma culture.
                If sep = "," Then
                    impuesto = impuesto.Replace(".", "")
                    impuesto = impuesto.Replace(",", ".")
                Else
                    impuesto = impuesto.Replace(",", "")
                End If
                values &= ",tipo_impuesto," & SqlNumero(impuesto)
            End If
            ' ISBN is written only for the Libros catalogue.
            If tipo_programa.Contains("Libros") Then
                If txtIsbn.Text > "" Then values &= ",isbn,'" & SqlTexto(txtIsbn.Text) & "'"
            End If
            If tipo_programa.Contains("Libros") Or tipo_programa.Contains("DiscosCompactos") Or tipo_programa.Contains("DiscosDuros") Or tipo_programa.Contains("VideoJuegos") Then
                If cbMarca.SelectedIndex > 0 Then values &= ",marca," & cbMarca.SelectedValue
            End If

            qry &= values & ");"
        End If

        CommitQuery(qry, "registro del producto")
    End Sub
End Class
