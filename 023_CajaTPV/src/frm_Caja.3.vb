' Prepares the checkout form for a new sale and provides two click handlers that open outside
' content. PantallaInicial sizes and formats the detail grid, fills the combos, and loads the
' colour scheme through PintarFondoPanelesCaja. It then creates a fresh client record and sets the
' sale date, currency frame and header buttons from the session settings. The colours and the
' original discount label text are kept in variables that the form's other code can read later.
Imports Utilidades
Imports ConfRegional
Imports System.IO
Imports System.Math

Partial Public Class frm_Caja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copy of lblDescuento's text, taken by PantallaInicial.
    ''' </summary>
    Dim StrCadenaTotalDto As String
    Dim objColoreado As Utilidades.Colorear

    Public Sub PantallaInicial()
        Call DefinirAnchoColumnasgrid_Detalles(grid_Detalles)
        Call DefinirParteFormateableDeColumnas(grid_Detalles, MySession.ParteFormateable)
        Me.lblUltimaFactura.Text = FacturacionTemporal.ObtenerUltimoNumFacReal(MySession.Ejercicio)
        Call CargarComboVenta()
        Call CargarComboDistribuidor()
        Call CargarComboProveedor()
        Call PintarFondoPanelesCaja()
        ' Payment starts at 1. MySession.ParteEnteraFormateable is passed as the number of decimal
        ' places, with no leading zero, no parentheses and no digit grouping.
        Me.CajaText_Pago.Text = FormatNumber("1", MySession.ParteEnteraFormateable, TriState.False, TriState.False, TriState.False)
   
        NuevoCliente = Clientes.LlenarNuevoClienteDeBD(MySession.Ejercicio)

        Call CamposEditablesSegunPermisosCliente()


        ' Needs NuevoCliente to be loaded first, so the client field carries the new client's
        ' tariff id.
        txtnomCliente.Tag = NuevoCliente.idTarifa
        Me.cmdConversion.Visible = IIf(SiTieneConversorMoneda, True, False)
        Call MoverFrameEstadoProductoFAD(Frame4)
        StrCadenaTotalDto = Me.lblDescuento.Text
        Me.lblInfoTarifa.Visible = IIf(SiNoTarifaInformar, True, False)
        ' A positive OmitirPrimeraColumna indexes Arr_Tarifas. It swaps the "X" placeholder for
        ' that tariff's name, and Mostrar_lblTotalTarifa2 replaces the earlier visibility choice.
        If MySession.OmitirPrimeraColumna > 0 Then
            Me.lblInfoTarifa.Text = Replace(Me.lblInfoTarifa.Text, "X", MySession.Arr_Tarifas(MySession.OmitirPrimeraColumna).nombreTarifa)
            Me.lblInfoTarifa.Visible = IIf(Mostrar_lblTotalTarifa2, True, False)
        End If

        Me.chk_Moneda.Checked = MySession.GridCabeceraEuros
        Me.frMoneda.Visible = IIf(SiTieneConversorMoneda, True, False)
        ' With euro headers, NoGridCabeceraEuros overrides the visibility set just above.
        If MySession.GridCabeceraEuros = True Then
            Me.frMoneda.Visible = NoGridCabeceraEuros
        End If
        ' Places the new-product frame directly under the cajetin button, separated by the
        ' configured gap.
        Me.frNuevoProducto.Top = Me.cmd_Cajetin.Top + Me.cmd_Cajetin.Height + InterlineadoNuevoProducto
        Me.frNuevoProducto.Left = Me.cmd_Cajetin.Left


        '***ASIGNA FECHA VENTA
        If MySession.NuevaFechaConfiguracion Then
            Me.dtpFechaVenta.Value = Date.Now
            Me.dtpFechaVenta.Enabled = FechaConfiguracion
            ' Narrows the date picker so the info picture, placed at its right edge below, fits in
            ' the same row.
            Me.dtpFechaVenta.Width = Me.dtpFechaVenta.Width - Me.picInfoTB.Width - AjusteFechaCabecera
            Me.picInfoTB.Top = Me.dtpFechaVenta.Top
            Me.picInfoTB.Left = Me.dtpFechaVenta.Left + Me.dtpFechaVenta.Width + PosicionInfoFechaX
            Me.picInfoTB.Visible = SiMostrarFechaInformativa
        Else
            ' The date comes from the exercise data, and the picker is editable only when the
            ' permission equals DTP_Enabled.
            Me.dtpFechaVenta.Value = FacturacionTemporal.AsignarDiaVenta(MySession.Ejercicio, MySession.Conexion)
            Me.dtpFechaVenta.Enabled = (PermitirCambiarFechaVenta = DTP_Enabled)
        End If
        DiasVentaDia = CONST_ninguno

        Me.cmd_TopMinimos.Visible = (MySession.CP_ver_TopMinimos = True)
        If MySession.CP_ver_TopMinimos = True Then
            ' Both buttons share the grid width, for example 600 / 3 = 200 each, and TopClientes
            ' is placed immediately after TopProductos.
            Me.cmd_TopProductos.Width = Me.grid_Detalles.Width / NumPartesCabecera
            Me.cmd_TopClientes.Width = Me.grid_Detalles.Width / NumPartesCabecera
            Me.cmd_TopClientes.Left = Me.cmd_TopProductos.Left + Me.cmd_TopProductos.Width

        End If
        For Each colum As DataGridViewColumn In Me.grid_Detalles.Columns
            ' The IIf only turns GridCabeceraEuros into 1 or 0, so the cantidad header is
            ' left-aligned exactly when that flag is True.
            If colum.Name = "cantidad" And IIf(GridCabeceraEuros = True, 1, 0) > 0 Then
                colum.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopLeft
            End If
        Next

    End Sub

    Private Sub PintarFondoPanelesCaja()

        'definiremos la variable sin Alfa con el color por defecto
        ColorPanel = objColoreado.ObtenercolorZoom1
        ' Each colour is read into shared variables so the rest of the form paints with one
        ' scheme.
        ColorPestana = objColoreado.ObtenercolorZoom2
        ColorPest_MouseOver = objColoreado.ObtenercolorZoom3
        ColorPest_PorEncima = objColoreado.ObtenercolorZoom4

        ColorLetraHora = Me.lblHora.ForeColor 'Si se modifica, cambiar la rutina de configuración

        ColorBordeBoton = Me.cmd_Salir.FlatAppearance.BorderColor
        ColorBorde_Foco = objColoreado.ObtenerColor_Foco
        ColorPest_Hijos = objColoreado.ObtenercolorHijo
        ColorLabelControles = objColoreado.ObtenerColor_Color_Letra_Boton_Panel

    End Sub

    Private Sub cmd_DireccionWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the startup folder's index.htm with its associated program and does nothing if the
        ' file is absent. Using releases only the Process object.
        If File.Exists(Application.StartupPath & "\index.htm") Then
            Using callFile As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\index.htm")
            End Using
        End If
    End Sub

    Private Sub cmd_TiendaWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.Click
        ' Opens the main form without blocking, passing it the session's global values.
        Dim nuevo As New frm_Principal(gPass, annoEjercicio, gNombreTienda, ConexionBBDD, gFs_Libre)
        nuevo.Show()
    End Sub

End Class
