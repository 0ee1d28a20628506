' Builds INSERT statements for the proveedores and productos tables from the form's text boxes and
' combo boxes, then hands each finished statement to CommitQuery. Each handler adds a column name
' and its value to two parallel comma-led strings, but only for fields the user filled in.
' SqlTexto and SqlNumero format every typed value as a SQL literal. Price and tax text are first
' rewritten to use a dot as the decimal mark, based on the current culture.
Imports System.Threading
Imports Buscar.frm_Principal

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the text can sit between quotes in a SQL literal; for example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Shared Function SqlTexto(valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' NumberStyles.Number with InvariantCulture accepts "1,234.5" and returns "1234.5". Input that
    ''' does not parse falls back to a quoted, escaped text literal instead of failing.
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
        Dim qry As String = "INSERT INTO proveedores ("
        Dim cols As String = ""
        Dim vals As String = ""

        ' The handler stops only when all five boxes are empty; one filled box is enough to build
        ' the statement.
        If txtNomProv.Text.Length = 0 And txtCodProv.Text.Length = 0 And txtTlfProv.Text.Length = 0 And txtNIFProv.Text.Length = 0 And txtContactoProv.Text.Length = 0 Then
            txtNomProv.Focus()
            Exit Sub
        Else
            ' A name equal to "Proveedor" is cleared, so that text is never inserted as a name.
            If txtNomProv.Text = "Proveedor" Then txtNomProv.Text = ""
            ' Every column and value gets a leading comma. TrimStart later removes only the first
            ' one, so ",nombre,nif_proveedor" becomes "nombre,nif_proveedor".
            If txtNomProv.Text > "" Then cols &= ",nombre" : vals &= ",'" & SqlTexto(txtNomProv.Text) & "'"
            If txtCodProv.Text > "" Then cols &= ",cod_proveedor" : vals &= ",'" & SqlTexto(txtCodProv.Text) & "'"
            If txtTlfProv.Text > "" Then cols &= ",tlf_proveedor" : vals &= ",'" & SqlTexto(txtTlfProv.Text) & "'"
            If txtNIFProv.Text > "" Then cols &= ",nif_proveedor" : vals &= ",'" & SqlTexto(txtNIFProv.Text) & "'"
            If txtContactoProv.Text > "" Then cols &= ",contacto_proveedor" : vals &= ",'" & SqlTexto(txtContactoProv.Text) & "'"

            qry &= cols.TrimStart(","c) & ") VALUES (" & vals.TrimStart(","c) & ");"
        End If

        CommitQuery(qry, "registro del proveedor")
    End Sub

    Private Sub btnAltProd_Click()
        Dim qry As String = "INSERT INTO productos ("
        Dim values As String = ""
        Dim cols As String = ""

        ' A combo at SelectedIndex 0 counts as no selection here, and the same index is skipped
        ' when the columns are built below.
        If txtNomProd.Text.Length = 0 And txtcodProd.Text.Length = 0 And txtPrecioProd.Text.Length = 0 And txtCodBarrasProd.Text.Length = 0 And
            txtSecProd.SelectedIndex = 0 And txtProvProd.SelectedIndex = 0 And txtIsbn.Text.Length = 0 And txtTipoImpuestoProd.SelectedIndex = 0 And
            cbMarca.SelectedIndex = 0 Then
            txtNomProd.Focus()
            Exit Sub
        Else
            If txtNomProd.Text = "Producto" Then txtNomProd.Text = ""

            If txtNomProd.Text > "" Then cols &= ",nombre_prod" : values &= ",'" & SqlTexto(txtNomProd.Text) & "'"
            If txtPrecioProd.Text > "" Then
                ' With a "," culture, "1.234,5" loses its dot and becomes "1234.5". Otherwise,
                ' "1,234.5" loses its comma. Either way SqlNumero receives invariant-style text.
                Dim sep As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim precio As String = txtPrecioProd.Text
                If sep = "," Then
                    precio = precio.Replace(".", "")
                    precio = precio.Replace(",", ".")
                Else
                    precio = precio.Replace(",", "")
                End If
                cols &= ",precio_prod"
                values &= "," & SqlNumero(precio)
            End If
            If txtCodBarrasProd.Text > "" Then
                ' The same barcode goes into three barcode columns. The fourth column,
                ' cod_barras_recar, is added only when tipo_programa names one of these four
                ' kinds.
                If tipo_programa.Contains("DiscosCompactos") Or tipo_programa.Contains("DiscosDuros") Or tipo_programa.Contains("VideoJuegos") Or tipo_programa.Contains("Libros") Then
                    cols &= ",cod_barras_cred,cod_barras_deb,cod_barras_exenta,cod_barras_recar"
                    values &= ",'" & SqlTexto(txtCodBarrasProd.Text) & "','" & SqlTexto(txtCodBarrasProd.Text) & "','" & SqlTexto(txtCodBarrasProd.Text) & "','" & SqlTexto(txtCodBarrasProd.Text) & "'"
                Else
                    cols &= ",cod_barras_cred,cod_barras_deb,cod_barras_exenta"
                    values &= ",'" & SqlTexto(txtCodBarrasProd.Text) & "','" & SqlTexto(txtCodBarrasProd.Text) & "','" & SqlTexto(txtCodBarrasProd.Text) & "'"
                End If
            End If
            If txtcodProd.Text > "" Then cols &= ",cod_producto" : values &= ",'" & SqlTexto(txtcodProd.Text) & "'"
            ' The sector and supplier SelectedValue go into the statement as they are, with no
            ' quotes and no conversion.
            If txtSecProd.SelectedIndex > 0 Then cols &= ",sector" : values &= "," & txtSecProd.SelectedValue
            If txtProvProd.SelectedIndex > 0 Then cols &= ",proveedor_principal" : values &= "," & txtProvProd.SelectedValue
            If txtTipoImpuestoProd.SelectedIndex > 0 Then
                ' The tax rate comes from the combo's SelectedValue and is normalised the same way
                ' as the price.
                Dim sep As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim impuesto As String = CStr(txtTipoImpuestoProd.SelectedValue)
                If sep = "," Then
                    impuesto = impuesto.Replace(".", "")
                    impuesto = impuesto.Replace(",", ".")
                Else
                    impuesto = impuesto.Replace(",", "")
                End If
                cols &= ",tipo_impuesto"
                values &= "," & SqlNumero(impuesto)
            End If
            ' The ISBN column is written only for Libros.
            If tipo_programa.Contains("Libros") Then
                If txtIsbn.Text > "" Then cols &= ",isbn" : values &= ",'" & SqlTexto(txtIsbn.Text) & "'"
            End If
            ' The brand column is written only for these four kinds and only when a brand other
            ' than index 0 is chosen.
            If tipo_programa.Contains("Libros") Or tipo_programa.Contains("DiscosCompactos") Or tipo_programa.Contains("DiscosDuros") Or tipo_programa.Contains("VideoJuegos") Then
                If cbMarca.SelectedIndex > 0 Then cols &= ",marca" : values &= "," & cbMarca.SelectedValue
            End If

            qry &= cols.TrimStart(","c) & ") VALUES (" & values.TrimStart(","c) & ");"
        End If

        CommitQuery(qry, "registro del producto")
    End Sub
End Class
