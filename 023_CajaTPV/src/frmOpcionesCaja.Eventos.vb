' frmOpcionesCaja's handlers and DimensionarBotones. As in cmdModificacion_Click, an option either opens the window
' meant or sets Accion and answers Yes to frm_Caja.
Partial Public Class frmOpcionesCaja

    Private Sub frmOpcionesCaja_Load(sender As Object, e As EventArgs) Handles Me.Load
        oUtiles = New Utilidades.Utilidades1(_ConexionBD, _discoconex, _procconex, _NombreBDTrabajo, Application.StartupPath)
        chkBalanza.Checked = LeerOpcion("Balanza")
        chkLineaXProducto.Checked = LeerOpcion("LineaXProducto")
        chkPideCantidad.Checked = LeerOpcion("PideCantidad")
        chkPwdCambioEmpleado.Checked = LeerOpcion("PwdCambioEmpleado")
        optNombre.Checked = LeerOpcion("OrdenPorNombre")
        optPosicion.Checked = Not optNombre.Checked
    End Sub

    ''' <summary>The option buttons share the panel's width and are stacked in their order.</summary>
    Private Sub DimensionarBotones()
        Dim botones() As Button = {cmdCajaInicial, cmdDevolucion, cmdModificacion, cmdCierreCaja, cmdGastos, cmdTarjetasRegalo, cmdValeDescuento, cmdPresupuesto, cmdObservaciones, cmdCambioCliente, cmdBorrar}
        Dim ancho As Integer = botones.Max(Function(b) b.Width)
        For Each b In botones
            b.Width = ancho
        Next
    End Sub

    Private Function LeerOpcion(ByVal opcion As String) As Boolean
        Dim dt As DataTable = _ConexionBD.ConsultaBD_DataTable("SELECT Valor FROM CajeroUtilidades WHERE Opcion = '" & opcion & "'")
        Return dt.Rows.Count > 0 AndAlso dt.Rows(0)("Valor").ToString() = "SI"
    End Function

    Private Sub GuardarOpcion(ByVal opcion As String, ByVal activa As Boolean)
        _ConexionBD.GrabacionBD("DELETE FROM CajeroUtilidades WHERE Opcion = '" & opcion & "'")
        _ConexionBD.GrabacionBD("INSERT INTO CajeroUtilidades (Opcion, Valor) VALUES ('" & opcion & "', '" & If(activa, "SI", "NO") & "')")
    End Sub

    Private Sub chkBalanza_CheckedChanged(sender As Object, e As EventArgs) Handles chkBalanza.CheckedChanged
        GuardarOpcion("Balanza", chkBalanza.Checked)
    End Sub

    Private Sub chkLineaXProducto_CheckedChanged(sender As Object, e As EventArgs) Handles chkLineaXProducto.CheckedChanged
        GuardarOpcion("LineaXProducto", chkLineaXProducto.Checked)
    End Sub

    Private Sub chkPideCantidad_CheckedChanged(sender As Object, e As EventArgs) Handles chkPideCantidad.CheckedChanged
        GuardarOpcion("PideCantidad", chkPideCantidad.Checked)
    End Sub

    Private Sub chkPwdCambioEmpleado_CheckedChanged(sender As Object, e As EventArgs) Handles chkPwdCambioEmpleado.CheckedChanged
        GuardarOpcion("PwdCambioEmpleado", chkPwdCambioEmpleado.Checked)
    End Sub

    Private Sub optNombre_CheckedChanged(sender As Object, e As EventArgs) Handles optNombre.CheckedChanged, optPosicion.CheckedChanged
        GuardarOpcion("OrdenPorNombre", optNombre.Checked)
    End Sub

    Private Sub Responder(ByVal accion As String)
        Me.Accion = accion
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cmdBorrar_Click(sender As Object, e As EventArgs) Handles cmdBorrar.Click
        Responder("Borrar")
    End Sub

    Private Sub cmdCambioCliente_Click(sender As Object, e As EventArgs) Handles cmdCambioCliente.Click
        Responder("CambioCliente")
    End Sub

    Private Sub cmdObservaciones_Click(sender As Object, e As EventArgs) Handles cmdObservaciones.Click
        Responder("Observaciones")
    End Sub

    Private Sub cmdPresupuesto_Click(sender As Object, e As EventArgs) Handles cmdPresupuesto.Click
        Responder("Presupuesto")
    End Sub

    Private Sub cmdTarjetasRegalo_Click(sender As Object, e As EventArgs) Handles cmdTarjetasRegalo.Click
        Responder("TarjetaRegalo")
    End Sub

    Private Sub cmdValeDescuento_Click(sender As Object, e As EventArgs) Handles cmdValeDescuento.Click
        Responder("ValeDescuento")
    End Sub

    Private Sub cmdCajaInicial_Click(sender As Object, e As EventArgs) Handles cmdCajaInicial.Click
        Dim caja As New frmCajaInicial(Me.Location, Me.Size, Empleado.DeMpersonal(xCodTrabajador))
        caja.ShowDialog()
    End Sub

    ''' <summary>A return: the closed sale is chosen, its lines moved in frmAbonoVenta, and the new sale shown.</summary>
    Private Sub cmdDevolucion_Click(sender As Object, e As EventArgs) Handles cmdDevolucion.Click
        Dim seleccion As New frmSeleccionVentasCerradas(Me.Location, Me.Size, sender.Text)
        If seleccion.ShowDialog() <> DialogResult.OK Then Return
        Dim abono As New frmAbonoVenta(Me.Location, Me.Size, New modGeneral.Empleado With {.Codigo = xCodTrabajador}, seleccion.tipoVenta = CType(TipoTicketVenta, enumTipoVentana))
        abono.obj_Venta = cl_Ventas
        abono.FacturaAbonar = seleccion.Valor
        If abono.ShowDialog() = DialogResult.OK Then
            Me.VentaModificar = cl_Ventas.NumVentaTemporal
            Responder("Modificar")
        End If
    End Sub

    Private Sub cmd_Ayuda_Click(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        _redimensionar.AbrirAyuda("", Me.Text)
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
