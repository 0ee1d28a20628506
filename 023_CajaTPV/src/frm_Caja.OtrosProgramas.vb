' frm_Caja's handlers that open other parts' windows: 002 Buscar (customer and product search; it answers
' "postcode-code" for a customer and "code-name" for a product), 005 Clientes
' (new customer) and 006 ClientesConDeuda (customers with debt).
Partial Public Class frm_Caja

    Private Sub cmdBuscarCliente_Click(sender As Object, e As EventArgs) Handles cmdBuscarCliente.Click
        Dim buscar As New Buscar.frm_Principal(_conexion, "Clientes")
        If buscar.ShowDialog() = DialogResult.OK Then
            Dim dt As DataTable = _ConexionBD.ConsultaBD_DataTable("SELECT codigo, nombre, apellidos FROM clientes WHERE codigo = " & CLng(Val(Split(buscar.MyResultado, "-").Last())))
            If dt.Rows.Count > 0 Then
                clienteVenta = New Cliente With {._unicoCodigo = CLng(dt.Rows(0)("codigo")), ._nombre = dt.Rows(0)("nombre").ToString(), ._apellido1 = dt.Rows(0)("apellidos").ToString()}
                txtnomCliente.Text = (clienteVenta._nombre & " " & clienteVenta._apellido1).Trim()
                CF_ArregloTicket.AsignarClienteCabeceraFactura(_ConexionBD, cl_Ventas.NumVentaTemporal, New Object() {clienteVenta._unicoCodigo})
                MostrarDeuda()
            End If
        End If
        FocoCodigo()
    End Sub

    Private Sub cmdBuscarProducto_Click(sender As Object, e As EventArgs) Handles cmdBuscarProducto.Click
        Dim buscar As New Buscar.frm_Principal(_conexion, "Productos")
        If buscar.ShowDialog() = DialogResult.OK AndAlso buscar.MyResultado <> "" Then
            txtCod.Text = Split(buscar.MyResultado, "-")(0)
            VenderCodigo(txtCod)
        End If
        FocoCodigo()
    End Sub

    Private Sub cmdNuevoCliente_Click(sender As Object, e As EventArgs) Handles cmdNuevoCliente.Click
        Dim clientes As New Clientes.frm_Principal(_conexion, _discoconex, _procconex, _redimensionar, _idiomaTrad)
        clientes.ShowDialog()
        FocoCodigo()
    End Sub

    Private Sub cmdClientesDeuda_Click(sender As Object, e As EventArgs) Handles cmdClientesDeuda.Click
        Dim deudas As New ClientesConDeuda.frmClientesConDeuda(_conexion, _discoconex, _procconex, _redimensionar, _idiomaTrad, clienteVenta._unicoCodigo)
        deudas.ShowDialog()
        FocoCodigo()
    End Sub

End Class

Partial Public Class frmOpcionesCaja

    ''' <summary>Closing the till: 010's count and close window.</summary>
    Private Sub cmdCierreCaja_Click(sender As Object, e As EventArgs) Handles cmdCierreCaja.Click
        Dim cierre As New ConteoCierreCaja.frmPrincipal(_conexion, _discoconex, _procconex, _redimensionar, _idiomaTrad)
        cierre.ShowDialog()
    End Sub

    ''' <summary>Expenses: 012's window, on the till's connection (it closes it as it shuts, so it is opened again).</summary>
    Private Sub cmdGastos_Click(sender As Object, e As EventArgs) Handles cmdGastos.Click
        Dim gastos As New ControlGastos.frmPrincipal With {.con = _conexion}
        gastos.ShowDialog()
        If _conexion.State = ConnectionState.Closed Then _conexion.Open()
    End Sub

End Class
