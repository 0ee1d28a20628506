Imports System.Data.OleDb

' The price list's own work: the name and period, the products to pick
' (with their size and colour), the new prices, and saving the list in Promo and DetPromo.
Partial Public Class frmAltaTarifa
    Inherits System.Windows.Forms.Form

    ' The filter the lists are made with (from Promo_Filtro) and the view the products are read from.
    Dim TipoFiltro As Integer
    Dim NombreVista As String = "VistaProductosTarifa"

    ' The suppliers' buttons: one to filter the products by each supplier.
    Private Sub CargarCombos()
        Dim lista As New List(Of Object)()
        Dim dr As DataTableReader = gConexionBD.ConsultaBD_DataTableReader("SELECT codigo, nombre FROM proveedores ORDER BY nombre")
        While dr.Read
            objpanel_Prov = New PanelTactil.ObjetoPanel()
            objpanel_Prov.TextoBoton = dr("nombre").ToString
            objpanel_Prov.Valor = dr("codigo").ToString
            AddHandler objpanel_Prov.ClickBoton, AddressOf objpanel_Prov_ClickBoton
            lista.Add(objpanel_Prov)
        End While
        panelProveedores.MostrarLista(lista)
    End Sub

    Private Sub objpanel_Prov_ClickBoton(sender As Object, e As PanelTactil.ObjetoPanel)
        If bindingArticulos IsNot Nothing Then bindingArticulos.Filter = "Proveedor = '" & Replace(e.Valor, "'", "''") & "'"
    End Sub

    ' Runs on mThreadCarga: the grid is set on the form's thread.
    Private Sub CargarProductosGrid()
        Dim tabla As New DataTable
        Dim da As New OleDbDataAdapter("SELECT * FROM " & NombreVista & " ORDER BY NOMBRE", gConexion)
        da.Fill(tabla)
        If gridProductos.InvokeRequired Then
            gridProductos.Invoke(Sub() MostrarProductos(tabla))
        Else
            MostrarProductos(tabla)
        End If
    End Sub

    Private Sub MostrarProductos(tabla As DataTable)
        bindingArticulos = New BindingSource(tabla, "")
        gridProductos.AutoGenerateColumns = False
        gridProductos.DataSource = bindingArticulos
    End Sub

    ' The products the list may hold.
    Private Sub CargarCategorias()
        CargarProductosConEspera()
    End Sub

    ' A list being modified: its name, period and the variants it holds with their prices.
    Private Sub CargarVariantes()
        If tgIDTarifa = 0 Then Exit Sub
        Dim dr As DataTableReader = gConexionBD.ConsultaBD_DataTableReader("SELECT NombrePromo, Desde, Hasta FROM Promo WHERE identificador = " & tgIDTarifa)
        If dr.Read Then
            txtNomTarifa.Text = dr("NombrePromo").ToString
            dtpDesde.Value = dr("Desde")
            dtpHasta.Value = dr("Hasta")
        End If
        gridSeleccionados.Rows.Clear()
        dr = gConexionBD.ConsultaBD_DataTableReader("SELECT CODIGO_INTERNO, NOMBRE, CODIGO_TALLA, CODIGO_COLOR, PRECIO_VENTA, CODIGO_PRODUCTO, hijo FROM DetPromo WHERE identificador = " & tgIDTarifa)
        While dr.Read
            gridSeleccionados.Rows.Add(dr("CODIGO_INTERNO"), dr("NOMBRE"), dr("CODIGO_TALLA"), dr("CODIGO_COLOR"), dr("PRECIO_VENTA"), dr("CODIGO_PRODUCTO"), dr("hijo"))
        End While
        contlinias = gridSeleccionados.Rows.Count
    End Sub

    ' With a filter (final customer, supplier or brand) the products are shown without their parent and child codes.
    Private Sub ocultarColumnas()
        gridProductos.Columns("CODIGO_CLIENTE_HIJO").Visible = False
        gridProductos.Columns("CODIGO_CLIENTE_PADRE").Visible = False
        gridProductos.Columns("codhijo").Visible = False
        gridSeleccionados.Columns("codhijoSeleccionado").Visible = False
    End Sub

    Private Sub cmdAceptarNombre_Click(sender As Object, e As EventArgs) Handles cmdAceptarNombre.Click
        lblNomTarifa.Text = txtNomTarifa.Text
        MostrarPeriodo()
        frHijo.Visible = False
        frProductos.Visible = True
    End Sub

    Private Sub MostrarPeriodo()
        lblDesde.Text = dtpDesde.Value.ToShortDateString
        lblHasta.Text = dtpHasta.Value.ToShortDateString
    End Sub

    Private Sub cmdCancelarNombre_Click(sender As Object, e As EventArgs) Handles cmdCancelarNombre.Click, cmdCancelarDescuento.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frHijo.Visible = False
        frProductos.Visible = True
    End Sub

    Private Sub cmdCambiarFechas_Click(sender As Object, e As EventArgs) Handles cmdCambiarFechas.Click
        dtpDesdeAux.Value = dtpDesde.Value
        dtpHastaAux.Value = dtpHasta.Value
        dtpDesdeAux.Visible = True
        dtpHastaAux.Visible = True
        cmdAceptarFechas.Visible = True
    End Sub

    Private Sub cmdAceptarFechas_Click(sender As Object, e As EventArgs) Handles cmdAceptarFechas.Click
        dtpDesde.Value = dtpDesdeAux.Value
        dtpHasta.Value = dtpHastaAux.Value
        MostrarPeriodo()
        dtpDesdeAux.Visible = False
        dtpHastaAux.Visible = False
        cmdAceptarFechas.Visible = False
    End Sub

    ' A product picked: its new price is asked for.
    Private Sub gridProductos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridProductos.CellClick
        If e.RowIndex < 0 Then Exit Sub
        seleccionado = e.RowIndex
        Dim fila As DataGridViewRow = gridProductos.Rows(e.RowIndex)
        lblCodProducto.Text = fila.Cells("CODIGO_INTERNO").Value.ToString
        lblNomProducto.Text = fila.Cells("NOMBRE").Value.ToString
        lblTalla.Text = fila.Cells("CODIGO_TALLA").Value.ToString
        lblColor.Text = fila.Cells("CODIGO_COLOR").Value.ToString
        frTallas.Visible = lblTalla.Text <> "" Or lblColor.Text <> ""
        txtPrecioStandar.Text = fila.Cells("PRECIO_VENTA").Value.ToString
        txtNuevoPrecio.Text = txtPrecioStandar.Text
        frNuevoProducto.Visible = True
        txtNuevoPrecio.Focus()
    End Sub

    Private Sub cmdAceptarProducto_Click(sender As Object, e As EventArgs) Handles cmdAceptarProducto.Click
        Dim fila As DataGridViewRow = gridProductos.Rows(seleccionado)
        gridSeleccionados.Rows.Add(fila.Cells("CODIGO_INTERNO").Value, fila.Cells("NOMBRE").Value, fila.Cells("CODIGO_TALLA").Value,
                                   fila.Cells("CODIGO_COLOR").Value, CDbl(txtNuevoPrecio.Text), fila.Cells("codInterno").Value, fila.Cells("codhijo").Value)
        contlinias = gridSeleccionados.Rows.Count
        frNuevoProducto.Visible = False
    End Sub

    Private Sub cmdCancelarProducto_Click(sender As Object, e As EventArgs) Handles cmdCancelarProducto.Click
        frNuevoProducto.Visible = False
    End Sub

    ' A product of the list clicked: it leaves the list.
    Private Sub gridSeleccionados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridSeleccionados.CellClick
        If e.RowIndex < 0 Then Exit Sub
        gridSeleccionados.Rows.RemoveAt(e.RowIndex)
        contlinias = gridSeleccionados.Rows.Count
    End Sub

    ' The list is saved: a new one takes the next identificador; its lines are written again.
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If tgIDTarifa = 0 Then
            Dim dr As DataTableReader = gConexionBD.ConsultaBD_DataTableReader("SELECT MAX(identificador) AS ultimo FROM Promo")
            ultimocod = 0
            If dr.Read AndAlso Not IsDBNull(dr("ultimo")) Then ultimocod = dr("ultimo")
            tgIDTarifa = ultimocod + 1
            Ejecutar("INSERT INTO Promo (identificador, NombrePromo, Desde, Hasta, nProd) VALUES (?, ?, ?, ?, ?)",
                     tgIDTarifa, txtNomTarifa.Text, dtpDesde.Value.Date, dtpHasta.Value.Date, contlinias)
        Else
            Ejecutar("UPDATE Promo SET NombrePromo = ?, Desde = ?, Hasta = ?, nProd = ? WHERE identificador = ?",
                     txtNomTarifa.Text, dtpDesde.Value.Date, dtpHasta.Value.Date, contlinias, tgIDTarifa)
            Ejecutar("DELETE FROM DetPromo WHERE identificador = ?", tgIDTarifa)
        End If
        For Each fila As DataGridViewRow In gridSeleccionados.Rows
            Ejecutar("INSERT INTO DetPromo (identificador, CODIGO_INTERNO, NOMBRE, CODIGO_TALLA, CODIGO_COLOR, PRECIO_VENTA, CODIGO_PRODUCTO, hijo) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                     tgIDTarifa, fila.Cells(0).Value, fila.Cells(1).Value, fila.Cells(2).Value, fila.Cells(3).Value, fila.Cells(4).Value, fila.Cells(5).Value, fila.Cells(6).Value)
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cmd As New OleDbCommand(sql, gConexion)
            For Each v In valores
                cmd.Parameters.AddWithValue("?", If(v, DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub frHijo_Paint(sender As Object, e As PaintEventArgs) Handles frHijo.Paint

    End Sub

End Class
