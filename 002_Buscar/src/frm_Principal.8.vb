' Builds HTML report fragments from the catalog entry controls on the main form, with one routine
' each for products, services, packs and spa items. Each routine first checks whether every input
' on its tab is blank; if so, it only moves focus to the name box. Otherwise it appends a labeled
' piece for each filled text box or selected combo. The resulting string goes to crearArchivoHtml
' along with a category label, even when it is still empty. Only the product routine normalizes
' numbers and adds barcode images.
Imports System.Threading
Imports System.Data.SqlClient
Imports Utilidades
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Product routine: the string passed on starts with the barcode block, if there is one,
    ''' followed by the details.
    ''' </summary>
    Private Sub RegistrarProducto()
        Dim cadenaReporte As String = ""
        Dim cadenaDetalles As String = ""

        ' Blank means every text box is empty and no item is picked in any of the four combos; a
        ' single filled field is enough to build the report.
        If txtNomProd.Text.Length = 0 And txtcodProd.Text.Length = 0 And txtPrecioProd.Text.Length = 0 And
            txtCodBarrasProd.Text.Length = 0 And txtSecProd.SelectedIndex = -1 And txtProvProd.SelectedIndex = -1 And
            txtTipoImpuestoProd.SelectedIndex = -1 And cbMarca.SelectedIndex = -1 Then
            txtNomProd.Focus()
        Else
            ' The name box may still show its prompt text, and clearing it keeps that prompt out
            ' of the report.
            If txtNomProd.Text = "Ingrese Nombre del Producto" Then
                txtNomProd.Text = ""
            End If
            If txtNomProd.Text <> "" Then
                cadenaDetalles &= " Nombre: " & txtNomProd.Text & "<br />" 'Esta opcion es multiline se debe utilizar <br> en vez de vbCrLF
            End If
            If txtPrecioProd.Text <> "" Then
                ' Normalizes the price to a dot decimal with no grouping. Under a comma culture,
                ' "1.234,56" drops its dots to give "1234,56" and then becomes "1234.56";
                ' otherwise "1,234.56" just drops its commas to give "1234.56".
                Dim separadorL As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim separadorD As String = txtPrecioProd.Text
                If separadorL = "," Then
                    separadorD = separadorD.Replace(".", "")
                    separadorD = separadorD.Replace(",", ".")
                Else
                    separadorD = separadorD.Replace(",", "")
                End If
                ' No break follows the price, so it shares a line with the code added next, giving
                ' for example " Precio: 5 Codigo: X<br />".
                cadenaDetalles &= " Precio: " & separadorD
            End If
            If txtCodBarrasProd.Text <> "" Then
                ' Four identical 144 by 70 image tags all use the barcode text as their source;
                ' this assigns rather than appends, and the details are added after it.
                cadenaReporte = String.Concat("<strong><u>Codigos De Producto:</u></strong><br /><br /><img src='", txtCodBarrasProd.Text, "' width='144' height='70' /><img src='" _
                                            , txtCodBarrasProd.Text, "' width='144' height='70' /><img src='" _
                                            , txtCodBarrasProd.Text, "' width='144' height='70' /><img src='" _
                                            , txtCodBarrasProd.Text, "' width='144' height='70' />")
            End If
            If txtcodProd.Text <> "" Then
                cadenaDetalles &= " Codigo: " & txtcodProd.Text & "<br />"
            End If
            ' SelectedValue is written rather than the displayed text, so the output depends on
            ' how the combo is bound.
            If txtSecProd.SelectedIndex > -1 Then
                cadenaDetalles &= " Sección: " & txtSecProd.SelectedValue
            End If
            If txtProvProd.SelectedIndex > -1 Then
                cadenaDetalles &= " Proveedor: " & txtProvProd.SelectedValue
            End If
            If txtTipoImpuestoProd.SelectedIndex > -1 Then
                Dim separadorL As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                ' The tax rate goes through the same separator normalization as the price and is
                ' wrapped in line breaks with a percent sign.
                Dim separadorD As String = CStr(txtTipoImpuestoProd.SelectedValue)
                If separadorL = "," Then
                    separadorD = separadorD.Replace(".", "")
                    separadorD = separadorD.Replace(",", ".")
                Else
                    separadorD = separadorD.Replace(",", "")
                End If
                cadenaDetalles &= "<br /> Impuesto:  " & separadorD & " %<br/>"
            End If

            If cbMarca.SelectedIndex > -1 Then
                cadenaDetalles &= " Marca: " & cbMarca.SelectedValue
            End If
            ' Two trailing breaks close the entry.
            cadenaReporte &= cadenaDetalles & "<br/><br />"
        End If

        ' Runs whether or not the form was blank; in the blank case it receives an empty string.
        crearArchivoHtml(cadenaReporte, "PRODUCTO")
    End Sub

    ''' <summary>
    ''' Same pattern as the product routine over four service inputs, with no barcode block and no
    ''' number normalization, so the price is written exactly as typed.
    ''' </summary>
    Private Sub RegistrarServicio()
        Dim contenidoReporte As String = ""
        Dim cadenaDetalles As String = ""

        If txtNomServ.Text.Length = 0 And txtCodServ.Text.Length = 0 And txtPrecioServ.Text.Length = 0 And
            txtSecServ.SelectedIndex = -1 Then
            txtNomServ.Focus()
        Else
            ' The service name box is compared against the same prompt text as the product name
            ' box.
            If txtNomServ.Text = "Ingrese Nombre del Producto" Then
                txtNomServ.Text = ""
            End If
            If txtNomServ.Text <> "" Then
                cadenaDetalles &= " Nombre: " & txtNomServ.Text & "<br />" 'Esta opcion es multiline se debe utilizar <br> en vez de vbCrLF
            End If
            If txtPrecioServ.Text <> "" Then
                cadenaDetalles &= " Precio: " & txtPrecioServ.Text
            End If
            If txtCodServ.Text <> "" Then
                cadenaDetalles &= " Código: " & txtCodServ.Text & "<br />"
            End If
            If txtSecServ.SelectedIndex > -1 Then
                cadenaDetalles &= " Sección: " & txtSecServ.SelectedValue
            End If
            contenidoReporte &= cadenaDetalles & "<br/><br />"
        End If

        crearArchivoHtml(contenidoReporte, "SERVICIO")
    End Sub


    ''' <summary>
    ''' Pack routine: the same steps over the pack inputs, passed on with the PACKS label.
    ''' </summary>
    Private Sub RegistrarPackS()
        Dim contenidoReporte As String = ""
        Dim cadenaDetalles As String = ""

        If txtNomPackS.Text.Length = 0 And txtCodigoPackS.Text.Length = 0 And txtPrecioPackS.Text.Length = 0 And
            cbSeccionPackS.SelectedIndex = -1 Then
            txtNomPackS.Focus()
        Else

            If txtNomPackS.Text = "Ingrese Nombre del Producto" Then
                txtNomPackS.Text = ""
            End If
            If txtNomPackS.Text <> "" Then
                cadenaDetalles &= " Nombre: " & txtNomPackS.Text & "<br />" 'Esta opcion es multiline se debe utilizar <br> en vez de vbCrLF
            End If
            If txtPrecioPackS.Text <> "" Then
                cadenaDetalles &= " Precio: " & txtPrecioPackS.Text
            End If
            If txtCodigoPackS.Text <> "" Then
                cadenaDetalles &= " Código: " & txtCodigoPackS.Text & "<br />"
            End If
            If cbSeccionPackS.SelectedIndex > -1 Then
                cadenaDetalles &= " Sección: " & cbSeccionPackS.SelectedValue
            End If

            contenidoReporte &= cadenaDetalles & "<br/><br />"
        End If

        crearArchivoHtml(contenidoReporte, "PACKS")
    End Sub

    ''' <summary>
    ''' Spa routine: the same steps over the spa inputs, passed on with the SPA label.
    ''' </summary>
    Private Sub RegistrarSPA()
        Dim contenidoReporte As String = ""
        Dim cadenaDetalles As String = ""

        If txtNomSPA.Text.Length = 0 And txtCodSpa.Text.Length = 0 And txtPrecioSPA.Text.Length = 0 And
            cbSeccionSPA.SelectedIndex = -1 Then
            txtNomSPA.Focus()
        Else

            If txtNomSPA.Text = "Ingrese Nombre del Producto" Then
                txtNomSPA.Text = ""
            End If
            If txtNomSPA.Text <> "" Then
                cadenaDetalles &= " Nombre: " & txtNomSPA.Text & "<br />" 'Esta opcion es multiline se debe utilizar <br> en vez de vbCrLF
            End If
            If txtPrecioSPA.Text <> "" Then
                cadenaDetalles &= " Precio: " & txtPrecioSPA.Text
            End If
            If txtCodSpa.Text <> "" Then
                cadenaDetalles &= " Código: " & txtCodSpa.Text & "<br />"
            End If
            If cbSeccionSPA.SelectedIndex > -1 Then
                cadenaDetalles &= " Sección: " & cbSeccionSPA.SelectedValue
            End If
            ' Only the fields that were filled appear; a lone section choice produces " Sección:
            ' value<br/><br />".
            contenidoReporte &= cadenaDetalles & "<br/><br />"
        End If

        crearArchivoHtml(contenidoReporte, "SPA")
    End Sub

End Class
