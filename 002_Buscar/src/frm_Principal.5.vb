' Resets the search filters for the section currently shown on the main form, and runs an employee
' search. The private APartador string is the state the handlers share: the clear handler branches
' on it to choose which textboxes and combos to empty and where to put focus. The employee search
' reads six employee filter textboxes and builds a SQL string of LIKE conditions over the
' employees table, joined to the regional table for country, province and town names. It then
' passes that string to Mostrargrid tagged "Empleado".
Partial Public Class frm_Principal
    Inherits Form

    ''' <summary>
    ''' Holds the name of the active section, such as "Clientes" or "Producto"; a value matching no
    ''' Case below leaves every filter control as it was.
    ''' </summary>
    Private APartador As String

    Private Sub LimpiarFiltros_Click(sender As Object, e As EventArgs) Handles cmdLimpiar.Click
        Select Case APartador
            Case "Clientes"
                txtNombre.Text = ""
                txtApellidos.Text = ""
                txtTelefono.Text = ""
                txtMovil.Text = ""
                txtDNI.Text = ""
                txtCodigo.Text = ""
                txtEmail.Text = ""
                ' Date filters cannot be blank, so they are reset to the current moment rather
                ' than emptied.
                fechaDesde.Value = DateTime.Now
                fechaHasta.Value = DateTime.Now
                txtNombre.Focus()
            Case "Empleado"
                txtNomEmp.Text = ""
                txtApeEmp.Text = ""
                txtCodEmp.Text = ""
                txtTlfEmp.Text = ""
                txtMovilEmp.Text = ""
                txtDNIEmp.Text = ""
                txtNomEmp.Focus()
            Case "Empleado"
                txtNomProv.Text = ""
                txtContactoProv.Text = ""
                txtCodProv.Text = ""
                txtTlfProv.Text = ""
                txtNIFProv.Text = ""
                txtNomProv.Focus()
            Case "Producto"
                txtNomProd.Text = ""
                txtPrecioProd.Text = ""
                txtCodBarrasProd.Text = ""
                txtcodProd.Text = ""
                txtIsbn.Text = ""
                txtTipoImpuestoProd.Text = ""
                ' Both Text and SelectedIndex are reset because these combos can hold typed text
                ' that is not one of their items.
                txtTipoImpuestoProd.SelectedIndex = -1
                txtSecProd.SelectedIndex = -1
                txtProvProd.SelectedIndex = -1
                cbMarca.SelectedIndex = -1
                cbMarca.Text = ""
                txtNomProd.Focus()
            Case "Servicio"
                txtNomServ.Text = ""
                txtPrecioServ.Text = ""
                txtCodServ.Text = ""
                txtSecServ.SelectedIndex = -1
                txtNomServ.Focus()
            Case "PackS"
                txtNomPackS.Text = ""
                txtPrecioPackS.Text = ""
                txtCodigoPackS.Text = ""
                cbSeccionPackS.SelectedIndex = -1
            Case "SPA"
                txtNomSPA.Text = ""
                txtPrecioSPA.Text = ""
                txtCodSpa.Text = ""
                cbSeccionSPA.SelectedIndex = -1
            Case "Proveedor"
                txtNomProv.Text = ""
                txtContactoProv.Text = ""
                txtCodProv.Text = ""
                txtTlfProv.Text = ""
                txtNIFProv.Text = ""
                txtNomProv.Focus()
            Case "Marca"
                txtNomMarca.Text = ""
                txtCodMarca.Text = ""
                txtNomMarca.Focus()
            Case "Arreglo"
                txtNomArreglo.Text = ""
                txtcodArreglo.Text = ""
                txtPrecioArreglo.Text = ""
                txtNomArreglo.Focus()
            Case "TallaTextil"
                txtNombreTalla.Text = ""
                txtDescCortaTalla.Text = ""
                txtNombreTalla.Focus()
            Case "Color"
                txtColoresTextil.Text = ""
                txtColoresTextil.Focus()
            Case "Prenda"
                txtNomProd.Text = ""
                txtPrecioProd.Text = ""
                txtCodBarrasProd.Text = ""
                txtcodProd.Text = ""
                txtIsbn.Text = ""
                txtSecProd.SelectedIndex = -1
                txtProvProd.SelectedIndex = -1
                txtTipoImpuestoProd.Text = ""
                txtTipoImpuestoProd.SelectedIndex = -1
                cbMarca.SelectedIndex = -1
                cbMarca.Text = ""
                txtNomProd.Focus()
            Case "Seccion"
                txtNomSeccion.Text = ""
                txtNomSeccion.Focus()
            Case "FormaDePago"
                txtNomFormaPago.Text = ""
                txtNomFormaPago.Focus()
            Case "Temporada"
                txtNomTemporada.Text = ""
                txtNomTemporada.Focus()
            Case "Autor"
                txtNomAutor.Text = ""
                txtApeAutor.Text = ""
                txtNomAutor.Focus()
            Case "Editorial"
                txtNomEditorial.Text = ""
                txtNomEditorial.Focus()
            Case "Genero"
                txtNomGenero.Text = ""
                txtNomGenero.Focus()
            Case "Lengua"
                txtNomLengua.Text = ""
                txtNomLengua.Focus()
            Case "Raza"
                txtNomRaza.Text = ""
                txtNomRaza.Focus()
        End Select
        ' This runs after every branch, even when APartador matched no case, so the results grid
        ' is always reset.
        grid_resultado.DataSource = myConjuntoDatos
        grid_resultado.Rows.Clear()

    End Sub

    Private Sub Empleado_Click()

        ' Called before the empty-filter check, so it runs even when no search follows.
        Cargaridentificacionregional()

        ' The regional table is joined three times, once each for country, province and town,
        ' under different aliases. Style 103 formats the hire date as dd/mm/yyyy. The string ends
        ' in "Where", so a condition must always be appended after it.
        Dim sqlCadena = "select *,reg.nombre as pais,pro.nombre as provincia,pob.nombre as poblaciones,convert(varchar(10),fecha_alta,103) as FechaAltaEmpleado From " _
             & " empleados emp left join regional reg" _
             & " on reg.id_regional=emp.id_pais " _
             & " left join regional pro " _
             & " on emp.id_provincia=pro.id_regional" _
             & " left join regional pob " _
             & " on emp.id_poblacion=pob.id_regional Where"

        ' With all six filters empty, the method stops without searching and puts the cursor on
        ' the name box.
        If txtNomEmp.Text.Length = 0 And txtApeEmp.Text.Length = 0 And txtTlfEmp.Text.Length = 0 And txtCodEmp.Text.Length = 0 And txtMovilEmp.Text.Length = 0 And txtDNIEmp.Text.Length = 0 Then
            txtNomEmp.Focus()
            Exit Sub
        Else

            ' The literal name "Blanco" is cleared here, after the empty check has passed. If it
            ' was the only filter, the query becomes "Where 1=1;" and matches every employee.
            If txtNomEmp.Text = "Blanco" = True Then
                txtNomEmp.Text = ""
            End If

            ' The first clause is either the name or "1=1", so each later clause can start with "
            ' and". For example, surname "Gar" alone gives "Where 1=1 and emp.apellidos LIKE
            ' 'Gar%'". Doubling quotes turns O'Neil into 'O''Neil%'.
            If txtNomEmp.Text <> "" Then sqlCadena = sqlCadena & " emp.nombre LIKE '" & txtNomEmp.Text.Replace("'", "''") & "%'" Else sqlCadena = sqlCadena & " 1=1"
            If txtApeEmp.Text <> "" Then sqlCadena = sqlCadena & " and emp.apellidos LIKE '" & txtApeEmp.Text.Replace("'", "''") & "%'"
            If txtTlfEmp.Text <> "" Then sqlCadena = sqlCadena & " and emp.tlf_particular LIKE '" & txtTlfEmp.Text.Replace("'", "''") & "%'"
            If txtMovilEmp.Text <> "" Then sqlCadena = sqlCadena & " and emp.movil LIKE '" & txtMovilEmp.Text.Replace("'", "''") & "%'"
            If txtCodEmp.Text <> "" Then sqlCadena = sqlCadena & " and emp.cod_empleado LIKE '" & txtCodEmp.Text.Replace("'", "''") & "%'"
            ' Unlike the other prefix matches, the DNI filter matches the text anywhere in
            ' DNI_DOC.
            If txtDNIEmp.Text <> "" Then sqlCadena = sqlCadena & " and emp.DNI_DOC LIKE '%" & txtDNIEmp.Text.Replace("'", "''") & "%'"

            sqlCadena = sqlCadena & ";"
        End If
        ' The section tag lets Mostrargrid tell this query apart from the other sections' queries.
        Mostrargrid(sqlCadena, "Empleado")

    End Sub

End Class
