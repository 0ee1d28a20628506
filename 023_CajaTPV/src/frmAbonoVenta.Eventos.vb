' frmAbonoVenta's handlers and the members its files call:
' the lines of a closed sale are shown, moved to the return grid and saved as a new (negative) sale.
Partial Public Class frmAbonoVenta

    ''' <summary>The closed sale (invoice number) whose lines are returned.</summary>
    Public Property FacturaAbonar As Long
        Get
            Return numFactura
        End Get
        Set(value As Long)
            numFactura = value
        End Set
    End Property

    Private Sub frmAbonoVenta_Load(sender As Object, e As EventArgs) Handles Me.Load
        frUnidadesDevolucion.Visible = False
        If obj_Venta Is Nothing Then obj_Venta = cl_Ventas
        Dim cab As DataTable = BD.ConsultaBD_DataTable("SELECT numVenta, cliente FROM FacturasEntregadas WHERE numFactura = " & numFactura)
        mi_Cliente = New DatosCliente With {.Empleado = If(mvarEmpleado Is Nothing, 0, mvarEmpleado.Codigo)}
        If cab.Rows.Count > 0 Then
            mi_Cliente.Codigo = If(IsDBNull(cab.Rows(0)("cliente")), 0, CLng(cab.Rows(0)("cliente")))
            mi_Cliente.idBBDD = mi_Cliente.Codigo
        End If
        For Each r As DataRow In BD.ConsultaBD_DataTable("SELECT linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total FROM FacturasDetalle WHERE numFactura = " & numFactura & " ORDER BY linea").Rows
            Dim fila As DataGridViewRow = grid_Detalles.Rows(grid_Detalles.Rows.Add())
            fila.Cells("cod_Barras").Value = r("cod_art")
            fila.Cells("nombre_item").Value = r("Descripcion")
            fila.Cells("Importe").Value = r("Precio_Unitario")
            fila.Cells("Dto_Lin").Value = 0
            fila.Cells("Unidades_dev").Value = r("Cantidad")
            fila.Cells("Total_linea").Value = r("Total")
            fila.Cells("Importe_Dto").Value = 0
            fila.Cells("Importe_IVA").Value = r("PrecioIva")
            fila.Cells("Base_Imponible").Value = CDbl(r("Total")) - CDbl(r("PrecioIva"))
            fila.Cells("Num_Factura").Value = numFactura
            fila.Cells("Cod_Prod").Value = r("cod_art")
        Next
    End Sub

    ''' <summary>Units of the line that can still be returned.</summary>
    Private Function CalculaImporteTotalLinea(ByVal fila As DataGridViewRow) As Double
        Return CDbl(fila.Cells(grid_Detalles.Columns("Unidades_dev").Index).Value)
    End Function

    ''' <summary>Adds a returned line to the new sale with negative units and amounts.</summary>
    Private Sub CargarLineaTablaDetallesVenta(ByVal fila As DataGridViewRow, ByVal esAbono As Boolean)
        Dim signo As Integer = If(esAbono, -1, 1)
        Dim unidades As Double = CDbl(fila.Cells(grid_Detalles.Columns("Unidades_dev").Index).Value)
        Dim total As Double = CDbl(fila.Cells(grid_Detalles.Columns("Total_linea").Index).Value)
        Dim ultima As Object = BD.ConsultaBD_DataTable("SELECT MAX(linea) AS m FROM Detalle_Factura_Temp").Rows(0)("m")
        Dim linea As Long = If(IsDBNull(ultima), 0, CLng(ultima)) + 1
        BD.GrabacionBD("INSERT INTO Detalle_Factura_Temp (Id_Detalle_Factura, linea, cod_art, Descripcion, Cantidad, Precio_Unitario, IVA, PrecioIva, Total, tipo_item, CodEmpresa, Id_Usuario_Accion) VALUES (" &
                       mi_idVenta & ", " & linea & ", '" & Replace(CStr(fila.Cells(0).Value), "'", "''") & "', '" & Replace(CStr(fila.Cells(1).Value), "'", "''") & "', " &
                       Estado.NumeroBD(signo * unidades) & ", " & Estado.NumeroBD(CDbl(fila.Cells(2).Value)) & ", 0, " & Estado.NumeroBD(signo * CDbl(fila.Cells(grid_Detalles.Columns("Importe_IVA").Index).Value)) & ", " &
                       Estado.NumeroBD(signo * total) & ", 'A', '" & mi_Cliente.Empleado & "', '" & Replace(Constantes.USUARIO, "'", "''") & "')")
    End Sub

    Private Sub cmdAceptarUds_Click(sender As Object, e As EventArgs) Handles cmdAceptarUds.Click
        If txtUnidades.Text.Length > 0 Then
            MoverLineas(grid_Detalles, grid_Detalles_abono, mi_contador, EsPoductoConPeso(grid_Detalles.Rows(mi_contador)), CDbl(txtUnidades.Text))
        End If
        frUnidadesDevolucion.Visible = False
    End Sub

    Private Sub cmCancelarUds_Click(sender As Object, e As EventArgs) Handles cmCancelarUds.Click
        frUnidadesDevolucion.Visible = False
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub txtUnidades_GotFocus(sender As Object, e As EventArgs) Handles txtUnidades.GotFocus
        txtUnidades.BackColor = mColores.ObtenerColor_Foco()
        txtUnidades.SelectAll()
    End Sub

    Private Sub txtUnidades_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUnidades.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmdAceptarUds_Click(sender, Nothing)
        Else
            e.KeyChar = New Utilidades.Comprobaciones().textoNumerico(e.KeyChar, sender, DecimalesCantidades)
        End If
    End Sub

    Private Sub txtUnidades_LostFocus(sender As Object, e As EventArgs) Handles txtUnidades.LostFocus
        txtUnidades.BackColor = mColores.ObtenercolorTextBox()
    End Sub

End Class
