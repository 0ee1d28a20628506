' Globals of the till that its files use.
' Several names stand for one thing (the data connection, the resizer, the sale object, this machine's disk and
' processor codes that Colorear keys its settings on): they are properties that hand on to the one the till
' holds, so every caller works on the same value.
Imports System.Data.OleDb

Partial Public Module Globales

    Public cl_Ventas As Venta
    Public objColorear As Utilidades.Colorear
    Public _NombreBDTrabajo As String = ""
    Public _idiomaTrad As String = ""
    Public _ventanaidioma As String = ""
    ' Column of mpersonal that holds the employee's language, and its value when none is set.
    Public s_idioma As String = "idiomas"
    Public s_slash As String = "\"
    Public gForzarFacturaCliente As String = ""
    Public filtroTop As String = ""
    Public wFormasPago As New List(Of Object)
    Public objGlobal As New DatosGlobales

    Public AjusteFechaCabecera As Integer
    Public ReadOnly Property BD As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property BD_Local As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public BD_ModoOffline As Boolean
    Public BD_pass As String = ""
    Public Boleta As Boolean
    Public BoletaElectronica As Boolean
    Public CE_Cajon As Boolean
    Public ReadOnly Property CE_ConsultaBD1 As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public CE_ImprimirTicket As Boolean
    Public CONFIG_PVERSION_PRINCI As String = ""
    Public CONST_ninguno As Integer
    Public ReadOnly Property CP_Tienda As String
        Get
            Return _procconex
        End Get
    End Property
    Public CadenaConexionConPwd As String = ""
    Public CadenaConexion_LocaloDATA As String = ""
    Public CajaImporte As Double
    Public CambiarNombreImpresoras As String = ""
    Public CodEmpleadoCambio As Integer
    Public CodEmpleadoLogado As Integer
    Public CodTrabajadorNuevo As Integer
    Public Cod_Empresa As Integer
    Public CodigoPaso As Integer
    Public CodigoUsuario As Integer
    Public ColorBordeBoton As Color
    Public ColorBorde_Foco As Color
    Public ColorLabelControles As Color
    Public ColorLetraHora As Color
    Public ColorPanel As Color
    Public ColorPest_Hijos As Color
    Public ColorPest_MouseOver As Color
    Public ColorPest_PorEncima As Color
    Public ColorPestana As Color
    Public ColumnaFacturasEntregadasDia As String = "dia"
    Public ColumnaVentasNumFacturaQueCierraVenta As String = "numFacturaQueCierraVenta"
    Public ReadOnly Property ConSettings As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public ReadOnly Property ConSettingsPos As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property Conexion As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ConexionBBDD As String = ""
    Public ReadOnly Property ConfRegional As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public ConfigFPagosMostrarIcono As Boolean
    Public DEFAULT_DECIMALNUMBER As Integer = 2
    Public DIMENSION_HORIZ_AUTOMATICO As Boolean
    Public DTP_Enabled As Boolean
    Public DecimalesCantidades As Integer = 2
    Public DiasDuracionTarjeta As Double
    Public DiasVentaDia As Integer
    Public EsFe As Boolean
    Public EsVt As Boolean
    Public FECHAHORA_SQL As String = ""
    Public FORMATO_FECHA_SEGUNDOS As String = ""
    Public FacturarConVariosPrecios As Boolean
    Public FechaConfiguracion As Boolean
    Public Folio_Doble_Proveedor_Partida As Boolean
    Public FormasPagoEstaActivado As Boolean
    Public GRAVEDAD_INCIDENCIA_NO_CRITICA As Integer
    Public GridCabeceraEuros As Boolean
    Public ID_DESCONOCIDO As Integer
    Public ReadOnly Property IdEmpresa As String
        Get
            Return _discoconex
        End Get
    End Property
    Public ReadOnly Property IdTerminal As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property IdUsuario As String
        Get
            Return _procconex
        End Get
    End Property
    Public Id_Usuario_Accion As Integer
    Public InterlineadoNuevoProducto As Integer
    Public ReadOnly Property NumeroEmpresa As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property LocalConexion_LocaloDATA_Ticket As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property MM As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public MONEDA_DECIMALES As Integer = 2
    Public MSG0045 As String = ""
    Public MSG0095 As String = ""
    Public MSG0139 As String = ""
    Public MSG0224 As String = ""
    Public ReadOnly Property MiBase As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ModoFormacion As Integer
    Public ModoOffline As Integer
    Public Modo_DEBUG As Boolean
    Public ModuloCajaRapida As Integer
    Public Mostrar_lblTotalTarifa2 As Boolean
    Public NCaja As Integer
    Public NDecimales As Integer = 2
    Public NO_Utilizada As Boolean
    Public NRepartidor As Integer
    Public NULL_VALUE As String = ""
    Public NULO As Integer
    Public NoGridCabeceraEuros As Boolean
    Public NombreTerminal As String = ""
    Public ReadOnly Property NombreTienda As String
        Get
            Return _discoconex
        End Get
    End Property
    Public NuevoCliente As Cliente
    Public NumCopiasImprimir As Integer
    Public NumPartesCabecera As Integer

    Public PermitirCambiarFechaVenta As Boolean
    Public PosicionInfoFechaX As Integer
    Public RESERVA_ELIMINADA As Integer
    Public RESERVA_REALIZADA As Integer
    Public ReadOnly Property Redimensionador As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public RedimensionarVentanas As Boolean
    Public RepartidoraDomicilio As String = ""
    Public RutaInformeTicket As String = ""
    Public SEPARADOR As String = ""
    Public SSTipo As Integer
    Public Secuencia_Conexion_BD As Integer
    Public SiMostrarFechaInformativa As Boolean
    Public SiNoTarifaInformar As Boolean
    Public SiTieneConversorMoneda As Boolean
    Public TICKET_BAI As Boolean
    Public TIPO_INCIDENCIA_ERROR As Integer
    Public TipoPedido As String = ""
    Public TipoTicketVenta As Integer
    Public Traductor As New Utilidades.Idiomas
    Public UsarConexionDATA_Local As Boolean
    Public Usuario As String = ""
    Public UsuarioBD As String = ""
    Public VERIFACTU As Boolean
    Public _CodAlmacen As Integer
    Public ReadOnly Property _ConexionTABLAS As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public _ERROR As String = ""
    Public _FastFood As Boolean
    Public _NumCaja As Integer
    Public _VACIO As String = ""
    Public ReadOnly Property _baseDatos As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public _codTienda As String = ""
    Public _codigopos As Boolean
    Public _conversor As String = ""
    Public _idioma As String = ""
    Public ReadOnly Property _redimensionador As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public _ticketBai As Boolean
    Public _tipoLectorCodigo As Integer
    Public _traductor As New Utilidades.Idiomas
    Public a_FPagoVal As String = ""
    Public annoEjercicio As Integer
    Public bDatosTicketBaiObligatorio As Boolean
    Public bDatosVeriFactuObligatorio As Boolean
    Public bFueDeuda As Boolean
    Public modoNegocio As String = ""
    Public ReadOnly Property cArchivoRegistro As String
        Get
            Return _procconex
        End Get
    End Property
    Public cCampoFechaCadVale As String = ""
    Public cCaracterComa As String = ""
    Public cClienteConIva As String = ""
    Public ReadOnly Property cConexion As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property cFicheroConfiguracion As String
        Get
            Return _discoconex
        End Get
    End Property
    Public cFormatoFechaCadVale As String = ""
    Public cIdioma As String = ""
    Public cIdiomas As New Utilidades.Idiomas
    Public cLongObserVenta As Integer
    Public cMsgCaducoEl As String = ""
    Public cMsgCaducoFin As String = ""
    Public cMsgEsteVale As String = ""
    Public cMsgValeYaAplicado As String = ""
    Public cMsgValeYaPagado As String = ""
    Public cPuntoDecimal As Integer = 2
    Public cSQLCadenaVacio As String = ""
    Public cSQLCaracterPto As String = ""
    Public cSQLClientesEspFac As String = ""
    Public cSQLImporteDescuentoMov As String = ""
    Public cSQLVusarValeEntregado As String = ""
    Public cSQLVusarValeFecha As String = ""
    Public cSQLVusarValeImpEntr As String = ""
    Public cSQLVusarValeNum As String = ""
    Public cTituloPasarVale As String = ""
    Public cValeNoEfectivoCobro As String = ""
    Public c_idEmp_Lansatix As Integer
    Public cltClientesSeleccionado As Boolean
    Public ReadOnly Property cn As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public constCONTEXTOCajaAceptarEscandalloPendiente As String = ""
    Public constNuloInt As Integer
    Public constNuloString As String = ""
    Public constPerfilAdministrador As String = ""
    Public constSmsgbTitleAdvertencia As String = ""
    Public dFecha As Double
    Public ReadOnly Property datos As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property dbConecSqlOledb As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property db_local As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public dblAltoAnterior As Double
    Public dblAnchoAnterior As Double
    Public dblTotalFac As Double
    Public dtInicioResalto As Date
    Public ReadOnly Property enlacebase As String
        Get
            Return _discoconex
        End Get
    End Property
    Public ReadOnly Property enlacebasepos As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property enlacebaseposicion As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public formatofechaBD As String = ""
    Public frmCobrar_KeyDown As String = ""
    Public gBolFactura As String = ""
    Public gCajonDeVenta As Boolean
    Public gClave As String = ""
    Public gClaveAvisos As String = ""
    Public ReadOnly Property gClsVentas As Venta
        Get
            Return cl_Ventas
        End Get
    End Property
    Public gColorBase As String = ""
    Public gColorConfig As String = ""
    Public gColorFondo As Color
    Public ReadOnly Property gConOleDb As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property gConexion As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public gDecimales As Integer = 2
    Public gDeudaYa As Boolean
    Public gEstaEnRed As Boolean
    ' Payment type codes (fpagos.Fpago): 1 mixed (SeleccionFPago, CalcularDeuda, CalcularCambio, FinalizarVenta), 2 cash paid exact (SeleccionFPago, Entrega_Exacta).
    Public gFPagoEfectivo As Integer = 2
    Public gFPagoMixto As Integer = 1
    Public ReadOnly Property gFacturacion As Venta
        Get
            Return cl_Ventas
        End Get
    End Property
    Public gFs_Libre As String = ""
    Public gHayMultiproductosAsociados As Boolean
    Public gHayPaquetesEnVenta As Boolean
    Public ReadOnly Property gIdConexionGestion As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property gIdConexionGestionAlb As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property gIdConexionTpv As String
        Get
            Return _discoconex
        End Get
    End Property
    Public gIdDispensador As Integer
    Public gIdioma As String = ""
    Public gIdiomas As New Utilidades.Idiomas
    Public gModoTrabajo As Integer
    Public gModulosCaducados As String = ""
    Public gNombreTienda As String = ""
    Public gNumAplicacion As Integer
    Public gNumDecimales As Integer = 2
    Public gNumTicket As Integer
    Public gPass As String = ""
    Public gPuertoCentral As String = ""
    Public gPuertoOpinion As String = ""
    Public gPuestoTrabajo As Integer
    Public ReadOnly Property gResolucion As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public gRutaSQL As String = ""
    Public gServidor As String = ""
    Public ReadOnly Property gTamaños As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public gTemporalVenta As String = ""
    Public gTipoFPagoVenta As String = ""
    Public gTipoHOSTALIA As Integer
    Public gTraduccion As New Utilidades.Idiomas
    Public gVenta As Integer
    Public ReadOnly Property gVentas As Venta
        Get
            Return cl_Ventas
        End Get
    End Property
    Public ReadOnly Property g_AdminInternas As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public g_Empresa As Integer
    Public g_EstableceTamaño As Boolean
    Public g_Idioma As Integer
    Public g_LineaTicket As Long
    Public ReadOnly Property g_conn4 As String
        Get
            Return _discoconex
        End Get
    End Property
    Public ReadOnly Property g_conn5 As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property g_conn6 As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public gb_CambiarColor As Boolean
    Public gb_SecuenciaConexionBD As Integer
    Public gb_SerieEquipo As String = ""
    Public gb_idTarifa As Integer
    Public ReadOnly Property gc_AplicarSeguridadBD As String
        Get
            Return _procconex
        End Get
    End Property
    Public gc_Clientes As String = ""
    Public ReadOnly Property gc_Conexion As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property gc_ConexionBDLocal As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public gc_Idioma As String = ""
    Public gc_ImagenNoVisible As String = ""
    Public ReadOnly Property gc_SeguridadBD As String
        Get
            Return _discoconex
        End Get
    End Property
    Public gc_TarifaCajaPC As objetoTarifa
    Public gc_TipoBotonCaja As String = ""
    Public gc_blnSumarImporteDisponible As Boolean
    Public gc_strClave As String = ""
    Public gc_strProveedor As String = ""
    Public gi_Idioma As New Utilidades.Idiomas
    Public ReadOnly Property gsBaseCentralizada As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public mOrigenPedido As Integer
    Public manejador As String = ""
    Public ReadOnly Property miTamaño As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public miTraductor As New Utilidades.Idiomas
    ' The invoice customer's search (002's Buscar.Clientes) and registration (005's frmAltaClientesCaja) are handed
    ' the till's connection, disk and processor codes and language under these names.
    Public ReadOnly Property nCodCliente As OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public ReadOnly Property nNumAlbaran As String
        Get
            Return _idiomaTrad
        End Get
    End Property
    Public ReadOnly Property nNumFactura As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property nNumSerie As String
        Get
            Return _discoconex
        End Get
    End Property
    Public numFac_Boleta As Integer
    Public ReadOnly Property oBD_Local As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property oConexion As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property oVenta As Venta
        Get
            Return cl_Ventas
        End Get
    End Property
    Public objIdiomas As New Utilidades.Idiomas
    Public ReadOnly Property objRedimensionar As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public ReadOnly Property objUtilidades As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public ReadOnly Property pro As Venta
        Get
            Return cl_Ventas
        End Get
    End Property
    Public sECliente As String = ""
    Public sTicketAlbaran As String = ""
    Public tipoabonoNormal As Integer
    Public usarModificaciones As Boolean
    Public wCodTipoPago As Integer
    Public wDevolucion As Double
    Public wEntrega As Double
    Public wFueAbono As Boolean
    Public wNroTicket As Integer
    Public wNumeroFacturaReal As Integer

    ''' <summary>Rounds an amount to the currency's decimals.</summary>
    Public Function CalcularImporte(ByVal importe As Double) As Double
        Return Math.Round(importe, MONEDA_DECIMALES)
    End Function

    Public Function redondearValores(ByVal valor As Double) As Double
        Return Math.Round(valor, MONEDA_DECIMALES)
    End Function

    ''' <summary>Today as the yyyyMMdd number the sale tables keep.</summary>
    Public Function ObtenerFechaDBInt() As Long
        Return CLng(Date.Today.ToString("yyyyMMdd"))
    End Function

    Public Function ObtenerDiaMasUno(ByVal dia As Long) As Long
        Return CLng(Date.ParseExact(CStr(dia), "yyyyMMdd", Nothing).AddDays(1).ToString("yyyyMMdd"))
    End Function

    ''' <summary>A setting of this shop's PC (table PCs_Tienda); the default when it has none.</summary>
    Public Function PCs_Tienda(ByVal clave As String, Optional ByVal defecto As Object = Nothing) As Object
        Dim valor As Object = LeerValorConfig("PCs_Tienda", clave)
        Return If(valor Is Nothing, defecto, valor)
    End Function

    ''' <summary>An entry of the till's data configuration (table DataConfig).</summary>
    Public Function _DATACONFIG(ByVal clave As String) As Object
        Return LeerValorConfig("DataConfig", clave)
    End Function

    Private Function LeerValorConfig(ByVal tabla As String, ByVal clave As String) As Object
        If _conexion Is Nothing Then Return Nothing
        If _conexion.State = ConnectionState.Closed Then _conexion.Open()
        Using cmd As New OleDbCommand("SELECT Valor FROM " & tabla & " WHERE Clave = ?", _conexion)
            cmd.Parameters.AddWithValue("@clave", clave)
            Dim valor As Object = cmd.ExecuteScalar()
            Return If(IsDBNull(valor), Nothing, valor)
        End Using
    End Function

    ''' <summary>Splits a stored statement into its pieces (separator |), so callers fill the parameter slots.</summary>
    Public Function VariosDev(ByVal plantilla As Object) As String()
        Return Split(CStr(plantilla), "|")
    End Function

    ''' <summary>The three pieces of a Jet connection string to a password-protected data file.</summary>
    Public Function cadenaConexionBDConPass(ByVal ruta As String, ByVal pass As String) As String()
        Return New String() {"Provider=Microsoft.Jet.OLEDB.4.0;", "Data Source=" & ruta & ";", "Jet OLEDB:Database Password=" & pass & ";"}
    End Function

    Public Sub Insert_BD_Local(ByVal Tabla As String, ByVal Campos_Valores As String, ByVal tienda As String, ByVal Migracion As Boolean, Optional ByVal condicion As String = "")
        _ConexionBD.Insert_BD_Local(Tabla, Campos_Valores, tienda, Migracion, condicion)
    End Sub

End Module

Partial Public Module Globales

    ''' <summary>A touch-panel button holding a value (an employee, a tariff, a payment method).</summary>
    Public Function CrearObjetoPanel(ByVal valor As Object, ByVal texto As String, ByVal imagen As Object, ByVal puesto As Object, ByVal aplicacion As Object, ByVal color As Color, ByVal etiqueta As String, ByVal mostrarEtiqueta As Boolean) As PanelTactil.ObjetoPanel
        Dim boton As New PanelTactil.ObjetoPanel
        boton.Valor = valor
        boton.TextoBoton = texto
        boton.ColorBoton = color
        boton.TextoLabel = etiqueta
        boton.MostrarImagen = mostrarEtiqueta
        Return boton
    End Function

End Module

Namespace Global.Clientes
    ''' <summary>The till's default customer for a new sale.</summary>
    Public Module ClientesCaja
        ''' <summary>The customer marked as default for the till (clientes.PorDefecto), or an empty one.</summary>
        Public Function LlenarNuevoClienteDeBD(ByVal ejercicio As Integer) As Global.Caja_TPV.Cliente
            Dim cliente As New Global.Caja_TPV.Cliente
            Dim dt As DataTable = Global.Caja_TPV._ConexionBD.ConsultaBD_DataTable("SELECT codigo, nombre, apellidos, idTarifa FROM clientes WHERE PorDefecto")
            If dt.Rows.Count > 0 Then
                cliente._unicoCodigo = CLng(dt.Rows(0)("codigo"))
                cliente._nombre = dt.Rows(0)("nombre").ToString()
                cliente._apellido1 = dt.Rows(0)("apellidos").ToString()
                cliente.idTarifa = If(IsDBNull(dt.Rows(0)("idTarifa")), 0, CLng(dt.Rows(0)("idTarifa")))
            End If
            Return cliente
        End Function
    End Module
End Namespace

Partial Public Module Globales
    ''' <summary>The connection the till's reports read.</summary>
    Public ConexionInformes As OleDbConnection
End Module

''' <summary>The cash drawer: opened with the ESC/POS pulse sent raw to the ticket printer (the system's default one).</summary>
Public NotInheritable Class Cajon
    Public Shared Sub Abrir()
        Using doc As New Printing.PrintDocument
            Dim impresora As String = doc.PrinterSettings.PrinterName
            Dim pulso() As Byte = {27, 112, 0, 25, 250}
            Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "cajon.bin")
            IO.File.WriteAllBytes(ruta, pulso)
            If impresora <> "" AndAlso IO.File.Exists("/usr/bin/lp") Then
                Process.Start("/usr/bin/lp", "-d """ & impresora & """ -o raw """ & ruta & """")
            End If
        End Using
    End Sub
End Class
