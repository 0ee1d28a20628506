' Builds a client search query from the filter text boxes and two date pickers, runs it, and hands
' the chosen row's postal code and code back to the caller through DialogResult. Pr_Validar
' assembles the SQL and passes it to EjecutarComando. The grid double-click fills codigo_longitud
' and closes the form. The remaining handlers manage text box focus colours through the shared
' ClsColor and Space fields, and send on-screen keyboard clicks to EscribirTeclado.
Imports System.Data.OleDb
Imports Utilidades.Conversiones
Imports Utilidades.Validadores
Imports Utilidades.Colorear
Imports Utilidades.Extraer_Datos

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the most recently focused text box. Each grouped GotFocus handler below overwrites it
    ''' with its sender.
    ''' </summary>
    Private Space As TextBox
    ''' <summary>
    ''' Filled only on a valid grid double-click, as postal code, a dash, then code (for example
    ''' "28001" and "15" give "28001-15"), just before the form closes with OK.
    ''' </summary>
    Private codigo_longitud As String

    ''' <summary>
    ''' Every focus handler dereferences this, so it must be assigned before any text box can
    ''' receive focus.
    ''' </summary>
    Private ClsColor As Utilidades.Colorear

    ''' <summary>
    ''' Used as the ToString format for both date bounds, which Pr_Validar places between #
    ''' delimiters as date literals.
    ''' </summary>
    Private FormatoFecha As String


#Region "Metodos Generales"
    ''' <summary>
    ''' Builds the query in two steps: it leaves without querying when nothing is filled in, and
    ''' otherwise adds one condition per filled field, then the order clause.
    ''' </summary>
    Private Sub Pr_Validar()
        Dim Comando As String
        Cargaridentificacionregional()

        '1 Paso. Comprobar si los campos clientes están vacíos. Si lo están, ignoramos el Where.
        '2 Paso. Preparar el Where según que en los clientes alguno no esté vacío.

        '1 Paso. Comprobar si los campos clientes están vacíos. Si lo están, ignoramos el Where.
        Comando = "select * from BuscarClientes "
        ' Both pickers still on today's date count as no date filter. Only in that case, with
        ' every box empty, does it return early and put focus on txtNombre.
        If txtNombre.Text.Length = 0 And
           txtApellidos.Text.Length = 0 And
           txtTelefono.Text.Length = 0 And
           txtMovil.Text.Length = 0 And
           txtCodigo.Text.Length = 0 And
           txtEmail.Text.Length = 0 And
           txtDNI.Text.Length = 0 And
           fechaDesde.Value.Date = Date.Now.Date And
           fechaHasta.Value.Date = Date.Now.Date Then
            txtNombre.Focus()
            Return
        Else
            ' Clears the literal placeholder "Nombre" so it is not searched for. If that
            ' placeholder is the only non-empty field, the early exit was skipped, so the query
            ' runs with just 1=1 and returns every row.
            If txtNombre.Text <> "Nombre" Then
            Else
                txtNombre.Text = ""
            End If
            '2 Paso: preparar el WHERE.
            Comando = Comando & " Where 1=1"
            ' Each filled box adds a substring match. For example, "Ana" in Nombre and "123" in
            ' DNI give "Where 1=1 And Cliente like '%Ana%' And DNI like '%123%'". Note that
            ' txtCodigo filters the CodPostal column.
            If txtNombre.Text <> "" Then Comando = Comando & " And Cliente like '%" & Escapar(txtNombre.Text) & "%'"
            If txtApellidos.Text <> "" Then Comando = Comando & " And Apellidos like '%" & Escapar(txtApellidos.Text) & "%'"
            If txtTelefono.Text <> "" Then Comando = Comando & " And Telefono like '%" & Escapar(txtTelefono.Text) & "%'"
            If txtMovil.Text <> "" Then Comando = Comando & " And Movil like '%" & Escapar(txtMovil.Text) & "%'"
            If txtEmail.Text <> "" Then Comando = Comando & " And Email like '%" & Escapar(txtEmail.Text) & "%'"
            If txtCodigo.Text <> "" Then Comando = Comando & " And CodPostal like '%" & Escapar(txtCodigo.Text) & "%'"
            If txtDNI.Text <> "" Then Comando = Comando & " And DNI like '%" & Escapar(txtDNI.Text) & "%'"
            ' A range is added when either picker differs from today, and the untouched picker
            ' keeps today as its bound. For example, Desde set to 1990-01-01 with Hasta left alone
            ' gives births from that date up to today.
            If fechaDesde.Value.Date <> Date.Now.Date Or
           fechaHasta.Value.Date <> Date.Now.Date Then
                ' In VB, dd(5) declares six slots, 0 to 5, matching the six pieces joined below.
                Dim dd(5) As String
                dd(0) = Comando
                dd(1) = " And FecNac Between #"
                dd(2) = fechaDesde.Value.ToString(FormatoFecha)
                dd(3) = "# And #"
                dd(4) = fechaHasta.Value.ToString(FormatoFecha)
                dd(5) = "#"

                Comando = String.Concat(dd)

            End If
        End If

        ' Reached only when a query is actually built, because the empty case returned earlier.
        Comando = Comando & " order by CodPostal "

        ' Passes the finished SQL together with the tag "B".
        EjecutarComando(Comando, "B")
    End Sub

    ''' <summary>
    ''' Doubles each single quote so that a value such as O'Brien becomes O''Brien and stays inside
    ''' its quoted literal. The % and _ characters are left unchanged, so they keep their LIKE
    ''' meaning.
    ''' </summary>
    Private Function Escapar(ByVal texto As String) As String
        Return texto.Replace("'", "''")
    End Function

    Private Sub grid_resultado_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_resultado.CellDoubleClick

        ' Double-clicking a header gives RowIndex -1. That index, or any index past the last row,
        ' falls back to row 0.
        Dim fila As Long = e.RowIndex

        If fila < 0 Or Not fila < grid_resultado.Rows.Count Then
            fila = 0
        End If

        ' Stops here when the grid is empty, before row 0 is indexed.
        If grid_resultado.Rows.Count = 0 Then Return

        ' Convert.ToString turns Nothing or DBNull into an empty string, so a row with no postal
        ' code is ignored and the form stays open.
        If Convert.ToString(grid_resultado.Rows(CInt(fila)).Cells(B6_cod_postal).Value).Length > 0 Then
            codigo_longitud = grid_resultado.Rows(CInt(fila)).Cells(B6_cod_postal).Value.ToString & "-" & grid_resultado.Rows(CInt(fila)).Cells(B7_cod).Value.ToString

            ' Setting DialogResult before Close lets the caller tell a selection apart from a
            ' plain close, and then read codigo_longitud.
            DialogResult = DialogResult.OK
            Close()
        End If

    End Sub
#End Region

#Region "Includes"
#Region "TextBox"

    ''' <summary>
    ''' Client boxes record themselves in Space and take the focus colour. The employee, supplier,
    ''' product, breed and service groups below do the same for their own boxes.
    ''' </summary>
    Private Sub TxtClientes_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombre.GotFocus,
        txtDNI.GotFocus,
        txtEmail.GotFocus,
        txtCodigo.GotFocus,
        txtMovil.GotFocus,
        txtTelefono.GotFocus,
        txtApellidos.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub TxtEmpleados_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDNIEmp.GotFocus,
        txtCodEmp.GotFocus,
        txtMovilEmp.GotFocus,
        txtTlfEmp.GotFocus,
        txtApeEmp.GotFocus,
        txtNomEmp.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub TxtProveedores_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNIFProv.GotFocus,
        txtCodProv.GotFocus,
        txtContactoProv.GotFocus,
        txtTlfProv.GotFocus,
        txtNomProv.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub TxtProductos_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodBarrasProd.GotFocus,
        txtcodProd.GotFocus,
        txtNomProd.GotFocus,
        txtPrecioProd.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub TxtRaza_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNomRaza.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub TxtServicios_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodServ.GotFocus,
        txtNomServ.GotFocus,
        txtPrecioServ.GotFocus
        Space = DirectCast(sender, TextBox)
        Space.BackColor = ClsColor.ObtenerColor_Foco
    End Sub
#End Region

#End Region

#Region "ClicksTeclado"

    ''' <summary>
    ''' Every on-screen key button shares this handler and passes the clicked button itself to
    ''' EscribirTeclado.
    ''' </summary>
    Private Sub Click_Tecla(ByVal sender As Object, ByVal e As EventArgs) Handles bt_letra8.Click,
        bt_letra13.Click,
        bt_letra32.Click,
        bt_letra48.Click,
        bt_letra49.Click,
        bt_letra50.Click,
        bt_letra51.Click,
        bt_letra52.Click,
        bt_letra53.Click,
        bt_letra54.Click,
        bt_letra55.Click,
        bt_letra56.Click,
        bt_letra57.Click,
        bt_letra44.Click,
        bt_letra65.Click,
        bt_letra66.Click,
        bt_letra67.Click,
        bt_letra68.Click,
        bt_letra69.Click,
        bt_letra70.Click,
        bt_letra71.Click,
        bt_letra72.Click,
        bt_letra73.Click,
        bt_letra74.Click,
        bt_letra75.Click,
        bt_letra76.Click,
        bt_letra77.Click,
        bt_letra78.Click,
        bt_letra79.Click,
        bt_letra80.Click,
        bt_letra81.Click,
        bt_letra82.Click,
        bt_letra83.Click,
        bt_letra84.Click,
        bt_letra85.Click,
        bt_letra86.Click,
        bt_letra87.Click,
        bt_letra88.Click,
        bt_letra89.Click,
        bt_letra90.Click,
        bt_letra209.Click

        EscribirTeclado(sender)

    End Sub

#End Region

#Region "LostFocus"
    ''' <summary>
    ''' Restores the normal text box colour when a client box loses focus, undoing its GotFocus
    ''' highlight. The groups that follow do the same for their own boxes.
    ''' </summary>
    Private Sub Col_txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNombre.LostFocus,
        txtDNI.LostFocus,
        txtEmail.LostFocus,
        txtCodigo.LostFocus,
        txtMovil.LostFocus,
        txtTelefono.LostFocus,
        txtApellidos.LostFocus

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.BackColor = ClsColor.ObtenercolorTextBox
    End Sub

    Private Sub Col_txtEmpleados_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDNIEmp.LostFocus,
        txtCodEmp.LostFocus,
        txtMovilEmp.LostFocus,
        txtTlfEmp.LostFocus,
        txtApeEmp.LostFocus,
        txtNomEmp.LostFocus

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.BackColor = ClsColor.ObtenercolorTextBox
    End Sub

    Private Sub Col_txtProveedores_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNIFProv.LostFocus,
        txtCodProv.LostFocus,
        txtContactoProv.LostFocus,
        txtTlfProv.LostFocus,
        txtNomProv.LostFocus

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.BackColor = ClsColor.ObtenercolorTextBox
    End Sub

    Private Sub Col_txtProductos_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodBarrasProd.LostFocus,
        txtcodProd.LostFocus,
        txtNomProd.LostFocus,
        txtPrecioProd.LostFocus

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.BackColor = ClsColor.ObtenercolorTextBox
    End Sub

    Private Sub Col_txtServicios_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodServ.LostFocus,
        txtNomServ.LostFocus,
        txtPrecioServ.LostFocus

        Dim t As TextBox = DirectCast(sender, TextBox)
        t.BackColor = ClsColor.ObtenercolorTextBox
    End Sub

#End Region

#Region "GotFocus"
    ''' <summary>
    ''' Unlike the grouped handlers, this one and the next paint their own box directly and leave
    ''' Space unchanged.
    ''' </summary>
    Private Sub Privat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecServ.GotFocus
        txtSecServ.BackColor = ClsColor.ObtenerColor_Foco
    End Sub

    Private Sub Private_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecProd.GotFocus
        txtSecProd.BackColor = ClsColor.ObtenerColor_Foco

    End Sub

#End Region


End Class
