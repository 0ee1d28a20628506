' frm_Caja's handlers and the members its files call.
Imports System.Data.OleDb

Partial Public Class frm_Caja

    Private clienteVenta As New Cliente
    Private tipoTop As String = "P"
    Private dtInicioResaltoTB As Date

#Region "Arranque"

    ''' <summary>Colours, sizes and translates the window, and readies the licence reader.</summary>
    Private Sub lanzarPrincipal()
        objColoreado = cUtilidades
        objColorear = cUtilidades
        cUtilidades.ColorearFormulario(Me)
        Dim ancho As Integer = Me.Width
        Dim alto As Integer = Me.Height
        _redimensionar.ObtenerDimensiones(ancho, alto)
        _redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, False)
        dblAnchoAnterior = Me.Width
        dblAltoAnterior = Me.Height
        ObjConf = New Utilidades.Utilidades1(_ConexionBD, _discoconex, _procconex, _NombreBDTrabajo, Application.StartupPath)
        gIdioma = _idiomaTrad
        Traducir()
        ComprobarAvisos()
    End Sub

    ''' <summary>The reports use the till's own data file.</summary>
    Private Sub AbroConexionInformes()
        ConexionInformes = _conexion
    End Sub

    Private Function obtenerNombreBD() As String
        Return _ConexionBD.obtenerNombreBD()
    End Function

    ''' <summary>This machine's disk and processor codes (037's VariablesIniciales).</summary>
    Private Sub RecuperarRutaDisco(ByRef disco As String, ByRef proc As String)
        Dim vi As New Utilidades.VariablesIniciales
        Dim azure As String = ""
        disco = vi.Codis()
        proc = vi.localizarProcesador(azure)
    End Sub

    ''' <summary>Where the till starts: 008's update reminder and promotion of the day.</summary>
    Private Sub ComprobarAvisos()
        Dim actualizacion As New RenbeDex.ComprobarActualizacion(_conexion, _discoconex, _procconex)
        If actualizacion.EsDiaDeActualizacion() Then actualizacion.MostrarActualizcion(Posicion(), Tamaño())
        Dim promocion As New RenbeDex.ComprobarPromocion(_conexion, _discoconex, _procconex, "")
        promocion.EsDiaPromocion(Date.Now)
        If promocion.HayPromocionActiva() Then
            frPromoAzure.Visible = True
            tmr_Promo_1.Enabled = True
        End If
    End Sub

    ''' <summary>A copy of the open sale into the data file on closing (the temporary rows stay for the next start).</summary>
    Private Sub RespaldoDatosEnBD()
        If cl_Ventas Is Nothing Then Return
        _ConexionBD.GrabacionBD("UPDATE Factura_Temp SET fecha = fecha WHERE numFactura = " & cl_Ventas.NumVentaTemporal)
    End Sub

    Private Function ComprobarSiHayTicketbaisPorFacturar() As Boolean
        Return FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesTicketBai(New FacturacionElectronicaPV.ConexionNet(_conexion)) > 0
    End Function

#End Region

#Region "Pantalla"

    ''' <summary>The columns the sale writes (Venta.VentaItem) on the grid, beside the designer's ones.</summary>
    Private Sub DefinirAnchoColumnasgrid_Detalles(ByVal grid As DataGridView)
        Venta.DefinirColumnasVenta(grid)
    End Sub

    Private Sub DefinirParteFormateableDeColumnas(ByVal grid As DataGridView, ByVal decimales As Integer)
        For Each c In New String() {"gc_Precio_Det", "gc_Total_Det", "gcPrecioIva"}
            grid.Columns(c).DefaultCellStyle.Format = "N" & decimales
        Next
    End Sub

    Private Sub CargarComboVenta()
        lblFormaPago.Text = ""
    End Sub

    Private Sub CargarComboDistribuidor()
        panelSecciones.MostrarLista(CrearBotones("SELECT idSeccion, nombre FROM secciones ORDER BY nombre", AddressOf SeccionPulsada))
    End Sub

    Private Sub CargarComboProveedor()
        panelProveedores.MostrarLista(CrearBotones("SELECT idProveedor, nombre FROM proveedores ORDER BY nombre", AddressOf ProveedorPulsado))
    End Sub

    Private Function CrearBotones(ByVal sql As String, ByVal pulsado As PanelTactil.ObjetoPanel.ClickBotonEventHandler) As List(Of Object)
        Dim lista As New List(Of Object)
        For Each r As DataRow In _ConexionBD.ConsultaBD_DataTable(sql).Rows
            Dim b As PanelTactil.ObjetoPanel = CrearObjetoPanel(r(0), r(1).ToString(), "", Nothing, Nothing, Color.White, "", False)
            AddHandler b.ClickBoton, pulsado
            lista.Add(b)
        Next
        Return lista
    End Function

    Private Sub CamposEditablesSegunPermisosCliente()
        txtnomCliente.ReadOnly = Not bU_PermEditVentasCaja
    End Sub

    Private Sub MoverFrameEstadoProductoFAD(ByVal marco As Panel)
        marco.Left = grid_Detalles.Left
        marco.Top = grid_Detalles.Top + grid_Detalles.Height - marco.Height
    End Sub

    Private Sub MostrarCliente(ByVal datos As My.Vars.DatosPersona)
        If datos Is Nothing Then Return
        clienteVenta = New Cliente With {._unicoCodigo = datos.Codigo, ._nombre = datos.Nombre}
        txtnomCliente.Text = datos.Nombre
    End Sub

    Private Sub MostrarFactura(ByVal numFactura As Long)
        My.Vars.NumFactura = numFactura
        If numFactura > 0 Then lblUltimaFactura.Text = CStr(numFactura)
    End Sub

    ''' <summary>Articles under their minimum stock are offered on the minimum-stock button.</summary>
    Private Sub ComprobarArticulos()
        cmd_TopMinimos.BackColor = If(_ConexionBD.ConsultaBD_DataTable("SELECT codigo FROM articulos WHERE stock < stockMinimo").Rows.Count > 0, Color.LightCoral, cmd_Salir.BackColor)
    End Sub

    Private Sub RefrescarColores()
        PintarFondoPanelesCaja()
    End Sub

    Private Function ObtenerColorBase(ByVal configuracion As String) As String
        Return CStr(objColorear.ObtenerIndicecol())
    End Function

    Private Sub ActualizarAspecto()
        fr_Hijo.BackColor = objColorear.ObtenercolorHijo
        fr_cabecera.BackColor = objColorear.ObtenerColorPadre
    End Sub

    Private Function Posicion() As Point
        Return New Point(fr_Hijo.Left + fr_SeparacionV.Left + fr_SeparacionV.Width + 1, fr_Hijo.Top + fr_SeparacionH1.Top + fr_SeparacionH1.Height + 1)
    End Function

    Private Function Tamaño() As Size
        Return New Size(fr_Hijo.Width - (fr_SeparacionV.Left + fr_SeparacionV.Width), fr_Hijo.Height - (fr_SeparacionH1.Top + fr_SeparacionH1.Height) - 1)
    End Function

    Private Sub FocoCodigo()
        txtCod.Focus()
        If My.Vars.flagCodBarras = True Then txtCodBarras.Focus()
    End Sub

    ''' <summary>The employee selling (lbl_Empleado.Tag) as the sale's employee list.</summary>
    Private Function EmpleadosVenta() As List(Of Object)
        Dim emp As My.Vars.DatosPersona = TryCast(lbl_Empleado.Tag, My.Vars.DatosPersona)
        If emp Is Nothing Then emp = New My.Vars.DatosPersona With {.Codigo = CLng(Val(Constantes.USUARIO)), .Nombre = lbl_Empleado.Text}
        Return New List(Of Object) From {New Item_Venta(emp.Codigo, emp.Nombre)}
    End Function

#End Region

#Region "Venta"

    ''' <summary>Adds the article of a code or barcode to the sale (Venta.VentaItem), with the quantity typed.</summary>
    Private Sub VenderCodigo(ByVal caja As TextBox)
        If caja.Text.Trim() = "" Then Return
        Dim item As Item_Tienda = cl_Ventas.ObtenerItemXCodigo(_ConexionBD, caja.Text.Trim())
        If item Is Nothing Then
            lblNomProd.Text = caja.Text & " ?"
        Else
            If cl_Ventas.NumVentaTemporal = 0 Then cl_Ventas.AbrirNuevaVenta(_ConexionBD, My.Vars.NumVenta, lbl_Empleado.Text, clienteVenta._unicoCodigo)
            Dim unidades As Double = If(Val(Replace(txtCantidad.Text, ",", ".")) > 0, Val(Replace(txtCantidad.Text, ",", ".")), 1)
            cl_Ventas.VentaItem(_ConexionBD, item, EmpleadosVenta(), unidades, grid_Detalles, CajaText_Pago, "F")
            lblNomProd.Text = item.Descripcion
            txtCantidad.Text = ""
        End If
        caja.Text = ""
        caja.Focus()
    End Sub

    Private Sub txtCod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCod.KeyPress, txtCodBarras.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            VenderCodigo(CType(sender, TextBox))
        End If
    End Sub

    Private Sub txtCod_GotFocus(sender As Object, e As EventArgs) Handles txtCod.GotFocus, txtCodBarras.GotFocus, txtCantidad.GotFocus, txtnomCliente.GotFocus
        txt_act = CType(sender, TextBox)
        txt_act.BackColor = objColorear.ObtenerColor_Foco
    End Sub

    Private Sub txtCod_LostFocus(sender As Object, e As EventArgs) Handles txtCod.LostFocus, txtCantidad.LostFocus, txtnomCliente.LostFocus
        CType(sender, TextBox).BackColor = objColorear.ObtenercolorTextBox
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            FocoCodigo()
        Else
            e.KeyChar = New Utilidades.Comprobaciones().textoNumerico(e.KeyChar, sender, 3)
        End If
    End Sub

    ''' <summary>The quantity keypad (Panel1): digits and comma to the quantity, C clears, Aceptar goes back to the code.</summary>
    Private Sub TecladoCantidad_Click(sender As Object, e As EventArgs) Handles Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click
        Dim tecla As String = CType(sender, Button).Text
        If tecla = "C" Then
            txtCantidad.Text = ""
        Else
            txtCantidad.Text &= tecla
        End If
    End Sub

    Private Sub cmdAceptarNum_Click(sender As Object, e As EventArgs) Handles cmdAceptarNum.Click
        Panel1.Visible = False
        FocoCodigo()
    End Sub

    ''' <summary>A line is changed or removed in frmLupa.</summary>
    Private Sub grid_Detalles_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Detalles.CellClick
        If e.RowIndex < 0 Then Return
        cmdModificar.Visible = True
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If grid_Detalles.CurrentRow Is Nothing Then Return
        Dim lupa As New frmLupa(Posicion(), Tamaño(), grid_Detalles.CurrentRow, CajaText_Pago)
        If lupa.ShowDialog() = DialogResult.OK Then cl_Ventas.ModificarFilaVenta(_ConexionBD, Constantes.USUARIO, grid_Detalles.CurrentRow, EmpleadosVenta(), CajaText_Pago)
        FocoCodigo()
    End Sub

    Private Sub AplicarDescuento(ByVal tipo As String, ByVal titulo As String)
        Dim dto As New frmDescuento(Posicion(), Tamaño(), titulo, tipo)
        If dto.ShowDialog() <> DialogResult.Yes Then Return
        Dim total As Double = cl_Ventas.ObtenerCajaTotal(_ConexionBD, Constantes.USUARIO)
        Dim porcentaje As Double = If(tipo = Constantes.PorcentajeCode, dto.Valor, If(total <> 0, dto.Valor * 100 / total, 0))
        CF_ArregloTicket.ActualizarClienteCabeceraFacturaDescuentoGeneral(_ConexionBD, cl_Ventas.NumVentaTemporal, porcentaje, CajaText_Pago)
        lblDescuento.Text = StrCadenaTotalDto & " " & FormatNumber(porcentaje, 2) & "%"
        lblDescuento.Visible = porcentaje <> 0
    End Sub

    Private Sub cmdDescuentoXPorcentaje_Click(sender As Object, e As EventArgs) Handles cmdDescuentoXPorcentaje.Click
        AplicarDescuento(Constantes.PorcentajeCode, cmdDescuentoXPorcentaje.Text)
    End Sub

    Private Sub cmdDescuentoXImporte_Click(sender As Object, e As EventArgs) Handles cmdDescuentoXImporte.Click
        AplicarDescuento(Constantes.Importe, cmdDescuentoXImporte.Text)
    End Sub

    ''' <summary>Payment: frmCobrar with the ticket's total, customer, date and employee.</summary>
    Private Sub cmdTerminarVenta_Click(sender As Object, e As EventArgs) Handles cmdTerminarVenta.Click
        Dim emp As My.Vars.DatosPersona = TryCast(lbl_Empleado.Tag, My.Vars.DatosPersona)
        Dim empleado As New cEmpleado With {.Codigo = If(emp Is Nothing, 0, emp.Codigo), .Nombre = lbl_Empleado.Text}
        Dim cobrar As New frmCobrar(Posicion(), Tamaño(), CDbl(CajaText_Pago.Text), clienteVenta, habilitadoaplicaDeposito, dtpFechaVenta.Value, empleado)
        If cobrar.ShowDialog() = DialogResult.OK Then
            LimpiarPantalla()
            lblUltimaFactura.Text = FacturacionTemporal.ObtenerUltimoNumFacReal(MySession.Ejercicio)
        End If
        FocoCodigo()
    End Sub

    ''' <summary>The till's options; frm_Caja acts on the Accion they answer with.</summary>
    Private Sub cmdOpcionesCaja_Click(sender As Object, e As EventArgs) Handles cmdOpcionesCaja.Click
        Dim opciones As New frmOpcionesCaja(Posicion(), Tamaño(), lbl_Empleado.Tag)
        If opciones.ShowDialog() <> DialogResult.Yes Then Return
        Select Case opciones.Accion
            Case "Modificar"
                LimpiarPantalla()
                MostrarVenta(opciones.VentaModificar)
            Case "Borrar"
                cmd_Borrar_Click(cmd_Borrar, EventArgs.Empty)
            Case "CambioCliente"
                cmdBuscarCliente_Click(cmdBuscarCliente, EventArgs.Empty)
            Case "TarjetaRegalo"
                cmdTarjetaRegalo_Click(cmdTarjetaRegalo, EventArgs.Empty)
            Case "Presupuesto"
                cmdGenPresupuesto_Click(cmdGenPresupuesto, EventArgs.Empty)
            Case "Observaciones", "ValeDescuento"
                cmdTerminarVenta_Click(cmdTerminarVenta, EventArgs.Empty)
        End Select
    End Sub

    Private Sub cmd_CambioEmpleado_Click(sender As Object, e As EventArgs) Handles cmd_CambioEmpleado.Click
        Dim empleados As New frmEmpleados()
        If empleados.ShowDialog() = DialogResult.OK AndAlso empleados.Valor.Count > 0 Then
            Dim emp As objetoEmpleado = empleados.Valor(0)
            lbl_Empleado.Text = emp.Nombre & " " & emp.Apellido1
            lbl_Empleado.Tag = New My.Vars.DatosPersona With {.Codigo = emp.Codigo, .Nombre = lbl_Empleado.Text}
        End If
        FocoCodigo()
    End Sub

    ''' <summary>Money on deposit or a gift card: the amount (frmImporteDinDep) is stored for the sale's customer.</summary>
    Private Sub IngresoDeposito(ByVal esTarjetaRegalo As Boolean)
        Dim importe As New frmImporteDinDep(Posicion(), Tamaño(), esTarjetaRegalo)
        If importe.ShowDialog() <> DialogResult.OK Then Return
        Dim emp As My.Vars.DatosPersona = TryCast(lbl_Empleado.Tag, My.Vars.DatosPersona)
        Dim codEmp As Integer = If(emp Is Nothing, 0, CInt(emp.Codigo))
        If esTarjetaRegalo Then
            txtNumeroMod.Text = CStr(cl_Ventas.GuardarTarjetaRegalo(_ConexionBD, importe.Valor, 1, CInt(clienteVenta._unicoCodigo), codEmp))
        Else
            txtNumeroMod.Text = CStr(cl_Ventas.GuardarDineroDeposito(_ConexionBD, importe.Valor, 1, CInt(clienteVenta._unicoCodigo), codEmp))
        End If
        frTerminarIngresoDeposito.Visible = False
    End Sub

    Private Sub cmdAddNuevoDeposito_Click(sender As Object, e As EventArgs) Handles cmdAddNuevoDeposito.Click
        frTerminarIngresoDeposito.Visible = True
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        IngresoDeposito(False)
    End Sub

    Private Sub cmdTarjetaRegalo_Click(sender As Object, e As EventArgs) Handles cmdTarjetaRegalo.Click, btnObsPieTRegalo.Click
        IngresoDeposito(True)
    End Sub

    ''' <summary>Quote: the open ticket is kept as a parked sale marked as quote.</summary>
    Private Sub cmdGenPresupuesto_Click(sender As Object, e As EventArgs) Handles cmdGenPresupuesto.Click
        _ConexionBD.GrabacionBD("UPDATE Factura_Temp SET observaciones = 'PRESUPUESTO' WHERE numFactura = " & cl_Ventas.NumVentaTemporal)
        My.Vars.DescartarVentaTemporal()
        LimpiarPantalla()
    End Sub

    Private Sub CajaText_Pago_TextChanged(sender As Object, e As EventArgs) Handles CajaText_Pago.TextChanged
        cmdGenPresupuesto.Visible = grid_Detalles.Rows.Count > 1
    End Sub

    ''' <summary>A gift ticket: the last closed sale printed again.</summary>
    Private Sub cmdImpTicketRegalo_Click(sender As Object, e As EventArgs) Handles cmdImpTicketRegalo.Click
        Dim ft As New Ticket.ImprimirFactura(_conexion, _conexion, Point.Empty, Size.Empty, Nothing, Nothing, "", "")
        ft.CrearTicket(cl_Ventas.UltimaVentaCerrada)
    End Sub

    Private Sub cmd_Cajetin_Click(sender As Object, e As EventArgs) Handles cmd_Cajetin.Click
        CE_Cajon = True
        Cajon.Abrir()
    End Sub

    Private Sub cmd_Consumo_Click(sender As Object, e As EventArgs) Handles cmd_Consumo.Click
        Panel1.Visible = Not Panel1.Visible
    End Sub

    Private Sub cmdConversion_Click(sender As Object, e As EventArgs) Handles cmdConversion.Click
        frMoneda.Visible = Not frMoneda.Visible
    End Sub

    Private Sub chk_Moneda_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Moneda.CheckedChanged
        MySession.GridCabeceraEuros = chk_Moneda.Checked
    End Sub

    Private Sub tmrModificarVenta_Tick(sender As Object, e As EventArgs) Handles tmrModificarVenta.Tick
        frModificandoCerrada.BackColor = If(frModificandoCerrada.BackColor = Color.Yellow, fr_Hijo.BackColor, Color.Yellow)
    End Sub

    Private Sub frm_Caja_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FocoCodigo()
    End Sub

#End Region

#Region "Cliente"

    Private Sub txtnomCliente_Click(sender As Object, e As EventArgs) Handles txtnomCliente.Click
        txtnomCliente.SelectAll()
    End Sub

    Private Sub txtnomCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnomCliente.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then cmdBuscarCliente_Click(cmdBuscarCliente, EventArgs.Empty)
    End Sub

    Private Sub txtnomCliente_TextChanged(sender As Object, e As EventArgs) Handles txtnomCliente.TextChanged
        cmdClientesDeuda.Visible = txtnomCliente.Text <> ""
    End Sub

    ''' <summary>The customer's pending debt is shown a while on frDeuda.</summary>
    Private Sub MostrarDeuda()
        Dim deuda As Double
        If cl_Ventas.TieneDeuda(_ConexionBD, clienteVenta._unicoCodigo, deuda) Then
            lblNomClienteDeuda.Text = txtnomCliente.Text
            txtImporteDeuda.Text = FormatNumber(deuda, MONEDA_DECIMALES)
            frDeuda.Visible = True
            tmrfinDeuda.Enabled = True
        End If
    End Sub

    Private Sub tmrfinDeuda_Tick(sender As Object, e As EventArgs) Handles tmrfinDeuda.Tick
        tmrfinDeuda.Enabled = False
        frDeuda.Visible = False
    End Sub

#End Region

#Region "Paneles"

    Private Sub SeccionPulsada(sender As Object, boton As PanelTactil.ObjetoPanel)
        SeccionSeleccionada = CStr(boton.Valor)
        FiltrarProductos("idSeccion = " & CLng(boton.Valor))
    End Sub

    Private Sub ProveedorPulsado(sender As Object, boton As PanelTactil.ObjetoPanel)
        FiltrarProductos("idProveedor = " & CLng(boton.Valor))
    End Sub

    ''' <summary>The touch panel of products shows the articles of the filter; a click sells one unit.</summary>
    Private Sub FiltrarProductos(ByVal filtro As String)
        Dim lista As New List(Of Object)
        For Each r As DataRow In _ConexionBD.ConsultaBD_DataTable("SELECT codigo, descripcion FROM articulos WHERE " & filtro & " ORDER BY descripcion").Rows
            Dim b As PanelTactil.ObjetoPanel = CrearObjetoPanel(r("codigo"), r("descripcion").ToString(), "", Nothing, Nothing, Color.White, "", False)
            AddHandler b.ClickBoton, AddressOf ProductoPulsado
            lista.Add(b)
        Next
        panelproductos.MostrarLista(lista)
        frProductos.Visible = True
    End Sub

    Private Sub ProductoPulsado(sender As Object, boton As PanelTactil.ObjetoPanel)
        txtCod.Text = CStr(boton.Valor)
        VenderCodigo(txtCod)
    End Sub

    Private Sub cmdCambioTactil_Click(sender As Object, e As EventArgs) Handles cmdCambioTactil.Click
        frTactil.Visible = Not frTactil.Visible
        dtInicioResalto = Date.Now
        tmrResaltoTipoCaja.Enabled = True
    End Sub

    Private Sub tmrResaltoTipoCaja_Tick(sender As Object, e As EventArgs) Handles tmrResaltoTipoCaja.Tick
        cmdCambioTactil.BackColor = If(cmdCambioTactil.BackColor = Color.Yellow, objColorear.ObtenercolorFondoBoton, Color.Yellow)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frTactil.Visible = False
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        frProductos.Visible = False
    End Sub

    Private Sub cmdFiltroSecciones_Click(sender As Object, e As EventArgs) Handles cmdFiltroSecciones.Click
        panelSecciones.Visible = True
        panelProveedores.Visible = False
        lblNomFiltro.Text = cmdFiltroSecciones.Text
    End Sub

    Private Sub cmdFiltroProveedores_Click(sender As Object, e As EventArgs) Handles cmdFiltroProveedores.Click
        panelProveedores.Visible = True
        panelSecciones.Visible = False
        lblNomFiltro.Text = cmdFiltroProveedores.Text
    End Sub

    Private Sub panelproductos_ColorActivadoChanged(sender As Object, e As EventArgs) Handles panelproductos.ColorActivadoChanged, panelProveedores.ColorActivadoChanged
        gb_CambiarColor = CType(sender, PanelTactil.PanelTactil).ColorActivado
    End Sub

    Private Sub txtFiltroCod_TextChanged(sender As Object, e As EventArgs) Handles txtFiltroCod.TextChanged
        If txtFiltroCod.Text <> "" Then FiltrarProductos("codigo LIKE '" & Replace(txtFiltroCod.Text, "'", "''") & "%'")
    End Sub

    Private Sub txtFiltroNombre_TextChanged(sender As Object, e As EventArgs) Handles txtFiltroNombre.TextChanged
        If txtFiltroNombre.Text <> "" Then FiltrarProductos("descripcion LIKE '%" & Replace(txtFiltroNombre.Text, "'", "''") & "%'")
    End Sub

    Private Sub picImagen_Click(sender As Object, e As EventArgs) Handles picImagen.Click
        imgProdZoom.Image = picImagen.Image
        frImagen.Visible = True
        tmrQuitarImg.Enabled = True
    End Sub

    Private Sub imgProdZoom_Click(sender As Object, e As EventArgs) Handles imgProdZoom.Click, tmrQuitarImg.Tick
        tmrQuitarImg.Enabled = False
        frImagen.Visible = False
    End Sub

    Private Sub tmrResalto_Tick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        cmdTerminarVenta.BackColor = If(cmdTerminarVenta.BackColor = Color.Yellow, objColorear.ObtenercolorFondoBoton, Color.Yellow)
    End Sub

#End Region

#Region "Tops y stock mínimo"

    Private Sub AbrirTop(ByVal tipo As String)
        tipoTop = tipo
        lblTopInfoProductos.Visible = tipo = "P"
        lblTopInfoClientes.Visible = tipo = "C"
        frTop.Height = 0
        frTop.Visible = True
        cmdActualizarTop_Click(cmdActualizarTop, EventArgs.Empty)
        tmrTop.Enabled = True
    End Sub

    Private Sub cmd_TopProductos_Click(sender As Object, e As EventArgs) Handles cmd_TopProductos.Click
        AbrirTop("P")
    End Sub

    Private Sub cmd_TopClientes_Click(sender As Object, e As EventArgs) Handles cmd_TopClientes.Click
        AbrirTop("C")
    End Sub

    Private Sub cmdActualizarTop_Click(sender As Object, e As EventArgs) Handles cmdActualizarTop.Click
        A.ModuloLineas.RellenarGridTops(_conexion, tipoTop, dtpdesdeTop.Value, dtphastaTop.Value, gridTops)
    End Sub

    Private Sub cmdSalirTop_Click(sender As Object, e As EventArgs) Handles cmdSalirTop.Click
        tmrTopBaja.Enabled = True
    End Sub

    ''' <summary>The top panel slides down to the grid's height and back up.</summary>
    Private Sub tmrTop_Tick(sender As Object, e As EventArgs) Handles tmrTop.Tick
        frTop.Height = Math.Min(frTop.Height + 40, grid_Detalles.Height)
        If frTop.Height >= grid_Detalles.Height Then tmrTop.Enabled = False
    End Sub

    Private Sub tmrTopBaja_Tick(sender As Object, e As EventArgs) Handles tmrTopBaja.Tick
        frTop.Height = Math.Max(frTop.Height - 40, 0)
        If frTop.Height = 0 Then
            tmrTopBaja.Enabled = False
            frTop.Visible = False
        End If
    End Sub

    Private Sub cmd_TopMinimos_Click(sender As Object, e As EventArgs) Handles cmd_TopMinimos.Click
        gridStockMinimo.Rows.Clear()
        For Each r As DataRow In _ConexionBD.ConsultaBD_DataTable("SELECT codigo, descripcion, stockMinimo, stock FROM articulos WHERE stock < stockMinimo ORDER BY descripcion").Rows
            gridStockMinimo.Rows.Add(r("codigo"), r("descripcion"), Nothing, r("stockMinimo"), r("stock"), r("codigo"))
        Next
        frStockMinimo.Height = 0
        frStockMinimo.Visible = True
        tmrStockMinimo.Enabled = True
    End Sub

    Private Sub tmrStockMinimo_Tick(sender As Object, e As EventArgs) Handles tmrStockMinimo.Tick
        frStockMinimo.Height = Math.Min(frStockMinimo.Height + 40, grid_Detalles.Height)
        If frStockMinimo.Height >= grid_Detalles.Height Then tmrStockMinimo.Enabled = False
    End Sub

    Private Sub cmdSalirMinimos_Click(sender As Object, e As EventArgs) Handles cmdSalirMinimos.Click
        tmrStockMinimoBaja.Enabled = True
    End Sub

    Private Sub tmrStockMinimoBaja_Tick(sender As Object, e As EventArgs) Handles tmrStockMinimoBaja.Tick
        frStockMinimo.Height = Math.Max(frStockMinimo.Height - 40, 0)
        If frStockMinimo.Height = 0 Then
            tmrStockMinimoBaja.Enabled = False
            frStockMinimo.Visible = False
        End If
    End Sub

    Private Sub gridStockMinimo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridStockMinimo.CellClick
        If e.RowIndex < 0 Then Return
        Dim fila As DataGridViewRow = gridStockMinimo.Rows(e.RowIndex)
        lblStock.Text = CStr(fila.Cells("Stock").Value)
        lblPedido.Text = CStr(fila.Cells("StockMinimo").Value)
        frDatosStokMinimo.Visible = True
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        frDatosStokMinimo.Visible = False
    End Sub

#End Region

#Region "TicketBAI, promoción y asistente"

    Private Sub tmrSinConexion_Tick(sender As Object, e As EventArgs) Handles tmrSinConexion.Tick
        If Not ComprobarSiHayTicketbaisPorFacturar() Then
            tmrSinConexion.Enabled = False
            frSinConexion.Visible = False
        End If
    End Sub

    Private Sub cmdTicketBai_Click(sender As Object, e As EventArgs) Handles cmdTicketBai.Click
        dtInicioResaltoTB = Date.Now
        tmrResaltoTicketBai.Enabled = ComprobarSiHayTicketbaisPorFacturar()
        frSinConexion.Visible = tmrResaltoTicketBai.Enabled
    End Sub

    Private Sub tmrResaltoTicketBai_Tick(sender As Object, e As EventArgs) Handles tmrResaltoTicketBai.Tick
        cmdTicketBai.BackColor = If(cmdTicketBai.BackColor = Color.Yellow, objColorear.ObtenercolorFondoBoton, Color.Yellow)
        If DateDiff(DateInterval.Second, dtInicioResaltoTB, Date.Now) > 5 Then tmrResaltoTicketBai.Enabled = False
    End Sub

    Private Sub picInfoTB_Click(sender As Object, e As EventArgs) Handles picInfoTB.Click
        Dim aviso As New frmAvisoTicketbai(Posicion(), Tamaño())
        aviso.ShowDialog()
    End Sub

    ''' <summary>The promotion of the day (008's ComprobarPromocion) is shown in its window.</summary>
    Private Sub cmdComprarPromo_Click(sender As Object, e As EventArgs) Handles cmdComprarPromo.Click, Label33.Click
        Dim promocion As New RenbeDex.ComprobarPromocion(_conexion, _discoconex, _procconex, lblCodPromo.Text)
        promocion.MostrarPromocion(Posicion(), Tamaño())
    End Sub

    Private Sub tmr_Promo_1_Tick(sender As Object, e As EventArgs) Handles tmr_Promo_1.Tick
        Dim promocion As New RenbeDex.ComprobarPromocion(_conexion, _discoconex, _procconex, lblCodPromo.Text)
        frPromoAzure.Visible = promocion.HayPromocionActiva()
        If Not frPromoAzure.Visible Then tmr_Promo_1.Enabled = False
    End Sub

    ''' <summary>Restarts the assistant program beside the till (as 006 does).</summary>
    Private Sub cmdAsistenteIA_Click(sender As Object, e As EventArgs) Handles cmdAsistenteIA.Click
        Dim ruta As String = IO.Path.Combine(Application.StartupPath, "Asistente", "AsistenteValtevel.UI.exe")
        For Each p In Process.GetProcessesByName("AsistenteValtevel.UI")
            p.Kill()
        Next
        If IO.File.Exists(ruta) Then Process.Start(ruta)
    End Sub

#End Region

End Class
