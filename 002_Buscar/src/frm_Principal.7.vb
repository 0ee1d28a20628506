' Builds and runs COUNT queries over tbl_Productos from the main form's product search fields.
' Each method joins the filled-in filters into a WHERE clause, doubling apostrophes in quoted text
' and rewriting price and tax values to comma-decimal form. The finished SQL is then handed to
' Select_a_lista. Contar_Productos matches the barcode exactly against three columns, and its
' empty-input check also covers ISBN, tax type and brand. Contar_Productos_Parcial matches only a
' barcode prefix in one column and leaves those three fields out of its check. When every field
' its check covers is empty, neither method queries; the name box gets focus instead.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts products that match every filled-in search field, with exact barcode matching across
    ''' three barcode columns.
    ''' </summary>
    Private Sub Contar_Productos()
        Dim SQL As String
        Dim sWhere As String = ""

        SQL = "Select Count (*) as nbr from tbl_Productos"

        ' VB's And evaluates every operand. Empty text boxes and combos on entry 0 (treated as "no
        ' filter") leave nothing to search by. A name box holding the placeholder "Descripcion"
        ' has nonzero length, so it gets past this check and is cleared below.
        If (txtNomProd.Text.Length = 0) And (txtcodProd.Text.Length = 0) And (txtPrecioProd.Text.Length = 0) And (txtCodBarrasProd.Text.Length = 0) And
           (txtSecProd.SelectedIndex = 0) And (txtProvProd.SelectedIndex = 0) And (txtIsbn.Text.Length = 0) And
           (txtTipoImpuestoProd.SelectedIndex = 0) And (cbMarca.SelectedIndex = 0) Then
            txtNomProd.Focus()
            Exit Sub
        Else
            'Nombre del producto
            If (txtNomProd.Text = "Descripcion") Then txtNomProd.Text = ""
            ' The name is a prefix match: "Lap" becomes prod_nombre like 'Lap%'. This is the only
            ' clause without a leading "and", because it can only come first.
            If txtNomProd.Text <> "" Then sWhere &= " prod_nombre like '" & txtNomProd.Text.Replace("'", "''") & "%'"
            'Precio
            If txtPrecioProd.Text <> "" Then
                Dim separador As String = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim Precio As String = txtPrecioProd.Text
                ' Normalises the typed price to a comma decimal with no thousands separators.
                ' Under a "." culture, "1,234.50" drops its commas to give "1234.50", then becomes
                ' "1234,50". Otherwise "1.234,50" drops its dots to give "1234,50".
                If separador = "." Then
                    Precio = Precio.Replace(",", "")
                    Precio = Precio.Replace(".", ",")
                Else
                    Precio = Precio.Replace(".", "")
                End If
                ' The price goes into the query as a quoted literal rather than a bare number.
                sWhere &= vbCrLf & " and prod_precio8v = '" & Precio.Replace("'", "''") & "'"
            End If

            'Codigo de Barras
            If txtCodBarrasProd.Text <> "" Then
                ' A barcode matches if it equals any one of the three barcode columns. The
                ' parentheses keep the OR group as a single condition among the ANDs.
                sWhere &= vbCrLf & " and (prod_codigo_E2 = '" + txtCodBarrasProd.Text.Replace("'", "''") + "' or " &
                          "prod_codigo_14a = '" + txtCodBarrasProd.Text.Replace("'", "''") + "' or " &
                          "prod_codigo_14b = '" + txtCodBarrasProd.Text.Replace("'", "''") + "')"
            End If
            'Codigo
            If txtcodProd.Text <> "" Then sWhere &= vbCrLf & " and prod_codigo ='" & txtcodProd.Text.Replace("'", "''") & "'"

            'sección
            If txtSecProd.SelectedIndex > 0 Then sWhere &= vbCrLf & " and Seccion_id = " & txtSecProd.SelectedValue
            'marca
            If cbMarca.SelectedIndex > 0 Then sWhere &= vbCrLf & " and marc_id = " & cbMarca.SelectedValue

            'proveedor
            If txtProvProd.SelectedIndex > 0 Then sWhere &= vbCrLf & " and prov_id = '" & Convert.ToString(txtProvProd.SelectedValue).Replace("'", "''") & "'"


            ' Si es programa de Libros, tomamos en cuenta el ISBN
            If tipo_programa.Contains("Libro") Then
                'isbn
                If txtIsbn.Text <> "" Then sWhere &= vbCrLf & " and prod_isbn = '" + txtIsbn.Text.Replace("'", "''") + "'"
            End If
            'Tipo de Impuesto
            If txtTipoImpuestoProd.SelectedIndex > 0 Then
                ' Applies the same separator rewrite as the price, and the value goes into the
                ' query quoted the same way.
                Dim separador As String = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim Impto As String = txtTipoImpuestoProd.SelectedValue
                If separador = "." Then
                    Impto = Impto.Replace(",", "")
                    Impto = Impto.Replace(".", ",")
                Else
                    Impto = Impto.Replace(".", "")
                End If
                sWhere &= vbCrLf & " and prod_tipo_imp = '" & Impto.Replace("'", "''") & "'"
            End If

            ' TrimStart removes the leading CRLF and space. When no name was given, the clause
            ' then starts with "and ", which is cut off: vbCrLf & " and prod_codigo ='X'" becomes
            ' "prod_codigo ='X'".
            sWhere = sWhere.TrimStart()
            If sWhere.StartsWith("and ") Then sWhere = sWhere.Substring(4)

            SQL = SQL + vbCrLf & " where " + sWhere

            ' The finished count query is passed to Select_a_lista.
            Select_a_lista(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Counts the same way as Contar_Productos, except the barcode is a prefix match on
    ''' prod_codigo_E2 alone.
    ''' </summary>
    Private Sub Contar_Productos_Parcial()
        Dim SQL As String
        Dim sWhere As String = ""

        SQL = "Select Count (*) as nbr from tbl_Productos"


        ' This check ignores ISBN, tax type and brand. A search with only one of those set still
        ' exits here, even though each is applied below when another field is filled.
        If (txtNomProd.Text.Length = 0) And (txtcodProd.Text.Length = 0) And (txtPrecioProd.Text.Length = 0) And (txtCodBarrasProd.Text.Length = 0) And
           (txtSecProd.SelectedIndex = 0) And (txtProvProd.SelectedIndex = 0) Then
            txtNomProd.Focus()
            Exit Sub
        Else

            'Nombre del producto
            If (txtNomProd.Text = "Descripcion") Then txtNomProd.Text = ""
            If txtNomProd.Text <> "" Then sWhere &= " prod_nombre like '" & txtNomProd.Text.Replace("'", "''") & "%'"
            'Precio
            If txtPrecioProd.Text <> "" Then
                Dim separador As String = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim Precio As String = txtPrecioProd.Text
                If separador = "." Then
                    Precio = Precio.Replace(",", "")
                    Precio = Precio.Replace(".", ",")
                Else
                    Precio = Precio.Replace(".", "")
                End If
                sWhere &= vbCrLf & " and prod_precio8v = '" & Precio.Replace("'", "''") & "'"
            End If
            'Codigo de Barras
            If txtCodBarrasProd.Text <> "" Then sWhere &= vbCrLf & " and prod_codigo_E2 LIKE '" & txtCodBarrasProd.Text.Replace("'", "''") & "%'"

            'Codigo
            If txtcodProd.Text <> "" Then sWhere &= vbCrLf & " and prod_codigo ='" & txtcodProd.Text.Replace("'", "''") & "'"

            'sección
            If txtSecProd.SelectedIndex > 0 Then sWhere &= vbCrLf & " and Seccion_id = " & txtSecProd.SelectedValue
            ' Brand, like section, goes into the query unquoted as the combo's SelectedValue.
            If cbMarca.SelectedIndex > 0 Then sWhere &= vbCrLf & " and marc_id = " & cbMarca.SelectedValue


            'proveedor
            If txtProvProd.SelectedIndex > 0 Then sWhere &= vbCrLf & " and prov_id = '" & Convert.ToString(txtProvProd.SelectedValue).Replace("'", "''") & "'"


            ' Si es programa de Libros, tomamos en cuenta el ISBN
            If tipo_programa.Contains("Libro") Then
                'isbn
                If txtIsbn.Text <> "" Then sWhere &= vbCrLf & " and prod_isbn = '" + txtIsbn.Text.Replace("'", "''") + "'"
            End If

            'Tipo de Impuesto
            If txtTipoImpuestoProd.SelectedIndex > 0 Then
                ' The tax value gets the same separator rewrite as the price. For example, "21.5"
                ' under a "." culture becomes "21,5".
                Dim separador As String = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim Impto As String = txtTipoImpuestoProd.SelectedValue
                If separador = "." Then
                    Impto = Impto.Replace(",", "")
                    Impto = Impto.Replace(".", ",")
                Else
                    Impto = Impto.Replace(".", "")
                End If
                sWhere &= vbCrLf & " and prod_tipo_imp = '" & Impto.Replace("'", "''") & "'"
            End If

            ' Strips the leading "and" the same way as in Contar_Productos, so the clause is valid
            ' whichever filter comes first.
            sWhere = sWhere.TrimStart()
            If sWhere.StartsWith("and ") Then sWhere = sWhere.Substring(4)

            SQL = SQL + vbCrLf & " where " + sWhere

            Select_a_lista(SQL)
        End If
    End Sub

End Class
