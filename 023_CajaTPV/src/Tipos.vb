' Data classes, holders and constants the till's files use (only the members they call).

Public Class Cliente
    Public _unicoCodigo As Long
    Public _nombre As String = ""
    Public _apellido1 As String = ""
    Public idTarifa As Long

    Public Property Nombre As String
        Get
            Return _nombre
        End Get
        Set(value As String)
            _nombre = value
        End Set
    End Property

    Public Property Apellidos As String
        Get
            Return _apellido1
        End Get
        Set(value As String)
            _apellido1 = value
        End Set
    End Property
End Class

Public Class cEmpleado
    Public Codigo As Long
    Public Nombre As String = ""
    Public Apellidos As String = ""
End Class

''' <summary>An employee of mpersonal as the opening-cash window shows it.</summary>
Public Class Empleado
    Public Codigo As Long
    Public id_emp As Long
    Public nombre As String = ""
    Public Categoria As String = ""

    Public Shared Function DeMpersonal(ByVal codigo As Long) As Empleado
        Dim emp As New Empleado With {.Codigo = codigo, .id_emp = codigo}
        Dim dt As DataTable = _ConexionBD.ConsultaBD_DataTable("SELECT nombre, categoria FROM mpersonal WHERE codigo = " & codigo)
        If dt.Rows.Count > 0 Then
            emp.nombre = dt.Rows(0)("nombre").ToString()
            emp.Categoria = dt.Rows(0)("categoria").ToString()
        End If
        Return emp
    End Function
End Class

Public Class Trabajador
    Public Codigo As Long
    Public Nombre As String = ""
End Class

''' <summary>One payment of a sale: method and amount.</summary>
Public Class LineaPago
    Public FormaPago As Integer
    Public Importe As Double
End Class

Public Class FormaPagoVenta
    Public IdFormaPago As Integer
    Public Nombre As String = ""
    Public Importe As Double
End Class

Public Class Informe
End Class

Public Class Empresa
End Class

Public Class DatosTerminal
End Class

Public Class DatosCliente
    Public Codigo As Long
    Public Empleado As Long
    Public idBBDD As Long
End Class

Public Class ClienteFactura
    Public numcliente As Long
    Public Nombre As String = ""
End Class

Public Class Aliquota
    Public idAliquotaClientes As Long
    Public nombre As String = ""
    Public descripcion As String = ""
End Class

Public Class ConfigurarRpVenta
    Public ImporteDinDep As Double
End Class

''' <summary>An article as the sale screen sells it (table articulos).</summary>
Public Class Item_Tienda
    Public TipoItem As String = "Producto"
    Public TipoIdentificacion As FacturacionElectronicaPV.TipoIdentificacionAeat_Enum = FacturacionElectronicaPV.TipoIdentificacionAeat_Enum.NoDefinido
    Public Nif As String = ""
    Public IdProducto As Long
    Public Codigo As String = ""
    Public Descripcion As String = ""
    Public Precio As Double
    Public PrecioSinPromocion As Double
    Public Impuesto As Double
    Public RecargoEquivalencia As Double
    Public IdCategoria As Long
    Public AgruparUnidades As Boolean = True
End Class

''' <summary>An employee who takes part in a sale.</summary>
Public Class Item_Venta
    Public Codigo As Long
    Public Descripcion As String = ""

    Public Sub New(ByVal codigo As Long, ByVal descripcion As String)
        Me.Codigo = codigo
        Me.Descripcion = descripcion
    End Sub
End Class

Public Class objetoEmpleado
    Public Codigo As Long
    Public Nombre As String = ""
    Public Apellido1 As String = ""
    Public PW As String = ""
End Class

Public Class objetoTarifa
    Public NombreTarifa As String
    Public idTarifa As Long

    Public Sub New(ByVal nombre As String, ByVal id As Long)
        NombreTarifa = nombre
        idTarifa = id
    End Sub
End Class

''' <summary>A payment method button of frmCobrar's panel.</summary>
Public Class clsFPago
    Public Titulo As String
    Public TipoFpago As String
    Public Imagen As String
    Public Totalizar As String
    Public IdFormaPago As String
    Public Seleccionada As Boolean

    Public Sub New(titulo As String, tipo As String, imagen As String, totalizar As String, id As String, seleccionada As Boolean)
        Me.Titulo = titulo
        TipoFpago = tipo
        Me.Imagen = imagen
        Me.Totalizar = totalizar
        IdFormaPago = id
        Me.Seleccionada = seleccionada
    End Sub
End Class

''' <summary>Constants and switches of the sale; Entero/Doble are hidden values (App's reader).</summary>
Public NotInheritable Class Constantes
    Public Const VACIO As String = ""
    Public Const CERO As Integer = 0
    Public Const INICIO_0 As Double = 0
    Public Const PUNTO As String = "."
    Public Const Numero_100 As Double = 100
    Public Const Importe As String = "I"
    Public Const PorcentajeCode As String = "P"
    Public Const Español_RFC3066Code As String = "es-ES"
    Public Const CAMBIO_TAMAÑO_CON_PROPORCION As Boolean = True
    Public Const CONST_ACCION_INSERT As String = "INSERT"
    Public Const CONST_ACCION_UPDATE As String = "UPDATE"
    Public Const CONST_FUNCION_SQL_HOY As String = "Date()"
    Public Const CONST_NombreTabla_CAJAS As String = "Cajas"
    Public Const CONST_PK_CAJAS As String = "IdCaja"
    Public Const CONST_NombreCampo_FECHAS_OPERACION As String = "FechaOperacion"
    Public Const CONST_NombreTabla_LINEAS_VENTA As String = "detalle_factura_temp"
    Public Const CONST_NombreCampo_LINEAS_VENTA As String = "Detalle = "
    Public Const CONST_SIN_PROMOCION As Integer = 0
    Public Const VENTA_S3 As String = "S3"
    Public Shared USUARIO As String = "1"
    Public Shared INCLUYE_IVA As Boolean = True
    Public Shared ES_FACTURA_ELECTRONICA As Boolean = False
    Public Shared CONTROL_STOCK As Boolean = False
    Public Shared CUOTA_PUNTO_VERDE As Boolean = False
    Public Shared LineaNegocioFarmacia As Boolean = False
    Public Shared LineaNegocioOptica As Boolean = False
    Public Shared NumAbono As Long
    Public Shared NumLineasNegocio As Integer
    Public Shared NumCajas As Integer
    Public Shared NumUsuarios As Integer
    Public Shared NumOperarios As Integer
    Public Shared RazonSocial As String = ""

    Public Shared ReadOnly Property oConexion As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property

    Public Shared Function Entero(ByVal offset As Integer) As Integer
        Return LectorValoresOcultos.Entero(offset)
    End Function

    Public Shared Function Doble(ByVal offset As Integer) As Double
        Return LectorValoresOcultos.Doble(offset)
    End Function
End Class

Public NotInheritable Class ConstantesDB
    Public Const DescuentoAcumuladoNull As String = "NULL"
    Public Const DescVendedorNull As String = "NULL"
End Class

''' <summary>Columns of the return window's grids (sale, return) and of TbProductos.</summary>
Public NotInheritable Class Cte
    Public Const TDD_CAprod As String = "DataGridViewTextBoxColumn21"
    Public Const TD_CAprod As String = "Cod_Prod"
    Public Const TB_Es_Peso As String = "EsPeso"
End Class

Public NotInheritable Class Decimales
    Public Shared ReadOnly Property Importe As Integer
        Get
            Return MONEDA_DECIMALES
        End Get
    End Property
End Class

Public NotInheritable Class Descuento
    Public Const constSinDescuento As Double = 0
End Class

Public NotInheritable Class Estado
    Public Const MantenerReservado As Integer = 1
    Public Const ReservadoParaMantener As Integer = 1
    Public Shared TiendaBD As String = ""

    ''' <summary>A number as SQL text, with a decimal point whatever the culture.</summary>
    Public Shared Function NumeroBD(ByVal valor As Double) As String
        Return valor.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class

Public Enum EstadoBoton
    Normal
    Resaltado
End Enum

Public Enum eTIPO_PROMOCION
    NORMAL
    DESCUENTO
    PRECIO_FIJO
    MISMO_PRODUCTO
    MISMO_PRODUCTO_CESTA_PROMOCIONAL
    REGALO
End Enum

Public Enum enumTipoVentana
    TipoTicket
    TipoFactura
    TipoAlbaran
End Enum

Public NotInheritable Class CE_Usuario
    Public Shared ReadOnly Property cDecimales As Integer
        Get
            Return MONEDA_DECIMALES
        End Get
    End Property
End Class

Public NotInheritable Class Aviso
    Public Shared TituloAplicacion As String = "Caja TPV"
End Class

Public NotInheritable Class FuncionesGlobales
    Public Shared STR_NumeroTarjeta As String = ""
End Class

Public NotInheritable Class ClsVariables
    Public Shared gDecimalesTotales As Integer = 2
    Public Shared gSistemaBonoDenda As Boolean
    Public Shared gTipoApp As Integer
    Public Shared gTipoConexion As Integer
    Public Shared gTipoImpresora As Integer
    Public Shared gdbRutaFichero As String = ""
End Class

Public NotInheritable Class GENERALES
    Public Const Modo_Restaurante As String = "RESTAURANTE"
    Public Const formatFecha_mm_dd_yyyy_HH_mm_ss As String = "MM/dd/yyyy HH:mm:ss"
End Class

Public NotInheritable Class GENERALES_INI
    Public NotInheritable Class GeneralesExt
        Public Shared chkSeleccionarDocumentosPorFechaEmision As Boolean
    End Class
End Class

''' <summary>Session values of the till (company year, formats, tariffs).</summary>
Public NotInheritable Class MySession
    Public Shared Ejercicio As Integer = Date.Today.Year
    Public Shared ParteFormateable As Integer = 2
    Public Shared ParteEnteraFormateable As Integer = 2
    Public Shared OmitirPrimeraColumna As Integer
    Public Shared GridCabeceraEuros As Boolean
    Public Shared CP_ver_TopMinimos As Boolean = True
    Public Shared NuevaFechaConfiguracion As Boolean = True
    Public Shared Arr_Tarifas As objetoTarifa() = {}

    Public Shared ReadOnly Property Conexion As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
End Class

''' <summary>Shared settings the dialogs read (connection, language, resizer, discount box's decimal count).</summary>
Public NotInheritable Class Tactil
    Public Shared ReadOnly Property Login As String
        Get
            Return _discoconex
        End Get
    End Property
    Public Shared separadorDecimal As Integer = 2
    Public Shared traducirFormulario As New Utilidades.Idiomas

    Public Shared ReadOnly Property cnnConexion As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property

    Public Shared ReadOnly Property Idioma As String
        Get
            Return _idiomaTrad
        End Get
    End Property

    Public Shared ReadOnly Property objRedimensionar As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
End Class

''' <summary>Program-wide objects the debt and deposit dialogs use.</summary>
Public Class DatosGlobales
    Public UsuarioTPV As String = ""
    Public ReadOnly Property LanguageSystem As String
        Get
            Return _procconex
        End Get
    End Property
    Public LanguageForm As New Utilidades.Idiomas
    Public ReadOnly Property ImpresoraPredeterminada As String
        Get
            Return _discoconex
        End Get
    End Property
    Public LlamadasWS As New LlamadasWS.ClienteWS

    Public ReadOnly Property NDecimalesImportes As Integer
        Get
            Return MONEDA_DECIMALES
        End Get
    End Property

    Public ReadOnly Property GetDatabase As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property

    Public ReadOnly Property ApisComunes As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
End Class

''' <summary>Numbers of gift cards and deposits (counters in NumTarjetaRegalo / NumDineroDeposito).</summary>
Public NotInheritable Class Tarjetas_Regalo
    Public Shared Function ObtenerNumeroTarjetaRegalo(ByVal bd As ConexionBD) As Long
        Return SiguienteNumero(bd, "TarjetasRegalo", "numTarjeta")
    End Function

    Public Shared Function ObtenerNumeroDineroDeposito(ByVal bd As ConexionBD) As Long
        Return SiguienteNumero(bd, "DineroDeposito", "numDineroDeposito")
    End Function

    Private Shared Function SiguienteNumero(ByVal bd As ConexionBD, ByVal tabla As String, ByVal campo As String) As Long
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT MAX(" & campo & ") AS ultimo FROM " & tabla)
        Dim numero As Long = 1
        If dr.Read AndAlso Not IsDBNull(dr("ultimo")) Then numero = CLng(dr("ultimo")) + 1
        dr.Close()
        Return numero
    End Function
End Class

''' <summary>The invoice numbering of the year and the sale day.</summary>
Public NotInheritable Class FacturacionTemporal
    Public Shared Function ObtenerUltimoNumFacReal(ByVal ejercicio As Integer) As String
        Dim dr As DataTableReader = _ConexionBD.ConsultaBD_DataTableReader("SELECT MAX(num_factura) AS ultima FROM facturasentregadas")
        Dim ultima As String = ""
        If dr.Read AndAlso Not IsDBNull(dr("ultima")) Then ultima = CStr(dr("ultima"))
        dr.Close()
        Return ultima
    End Function

    Public Shared Function AsignarDiaVenta(ByVal ejercicio As Integer, ByVal bd As ConexionBD) As Date
        Return cl_Ventas.AsignarDiaVenta(bd, CStr(ejercicio))
    End Function
End Class

Public NotInheritable Class Configuracion
    Public Shared Function ValorPropiedad(ByVal formulario As String, ByVal propiedad As String) As Boolean
        Return True
    End Function
End Class

Namespace modGeneral
    Public Class Empleado
        Public Codigo As Long
        Public Nombre As String = ""
    End Class

    Public Module Colores
        Public ReadOnly Property NumColoresPredef As String
            Get
                Return _discoconex
            End Get
        End Property

        Public ReadOnly Property ColorPredefDefecto As String
            Get
                Return _procconex
            End Get
        End Property
    End Module
End Namespace

Namespace MG
    Public Class cEmpleado
        Public Codigo As Long
        Public Nombre As String = ""
        Public Apellidos As String = ""
    End Class

    ''' <summary>What the delivery dialog shares with the till: connection, language, employees.</summary>
    Public Module DatosReparto
        Public ReadOnly Property DeterminarColorFormularios As String
            Get
                Return _discoconex
            End Get
        End Property

        Public ReadOnly Property SkinActiva As String
            Get
                Return _procconex
            End Get
        End Property
        Public Idioma_BDActivo As String = "ESP"
        Public Idiomas As Utilidades.Idiomas
        Public mostrarimagen As Boolean
        Public numcopias As Integer = 1

        Public ReadOnly Property Conexion_Db As OleDb.OleDbConnection
            Get
                Return _conexion
            End Get
        End Property

        Public ReadOnly Property db_local As ConexionBD
            Get
                Return _ConexionBD
            End Get
        End Property

        ''' <summary>The active employees (table mpersonal) as panel buttons holding a cEmpleado.</summary>
        Public Function ObtenerListaEmpleados(ByVal bd As ConexionBD) As List(Of Object)
            Dim lista As New List(Of Object)
            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT codigo, nombre, apellidos FROM mpersonal WHERE Activo")
            While dr.Read
                Dim emp As New cEmpleado With {.Codigo = CLng(dr("codigo")), .Nombre = CStr(dr("nombre")), .Apellidos = dr("apellidos").ToString()}
                Dim boton As New PanelTactil.ObjetoPanel
                boton.Valor = emp
                boton.TextoBoton = emp.Nombre
                lista.Add(boton)
            End While
            dr.Close()
            Return lista
        End Function
    End Module
End Namespace

Namespace MI1
    ''' <summary>State of the ticket being paid that frmCobrar reads.</summary>
    Public Module DatosTicket
        Public bBoleta As Boolean
        Public bCajetinDefecto As Boolean
        Public bCambioNombreFacturas As Boolean
        Public bCambioValeImporteNetoDtoImportes As Boolean
        Public bFacturaMixta As Boolean
        Public bHayBonosDenda As Boolean
        Public bHayBonosRegalo As Boolean
        Public bImprimirTicketDefecto As Boolean = True
        Public bRepartoDomicilio As Boolean
        Public iDecimales As Integer = 2
        Public iLineaTicket As Long
        Public iNumBar As Integer
        Public iRepartidorID As Integer
        Public iTotalUnidadesProducto As Double
        Public sNomFactura As String = ""
        Public sRepartidorNombre As String = ""

        Public ReadOnly Property oFPagos As ConexionBD
            Get
                Return _ConexionBD
            End Get
        End Property

        Public ReadOnly Property oFuncionesVenta As Venta
            Get
                Return cl_Ventas
            End Get
        End Property

        ''' <summary>The id of a payment method by its type (table fpagos).</summary>
        Public Function ObtenerIdFPago(ByVal bd As ConexionBD, ByVal tipo As String) As String
            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT idFormaPago FROM fpagos WHERE Fpago = '" & Replace(tipo, "'", "''") & "'")
            Dim id As String = ""
            If dr.Read Then id = CStr(dr("idFormaPago"))
            dr.Close()
            Return id
        End Function

        ''' <summary>Total of the home-delivery lines of a ticket (detalle_factura_temp).</summary>
        Public Function ObtenerTotalVentaPedidoADomicilio(ByVal bd As ConexionBD, ByVal numFactura As Long) As Double
            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT SUM(total) AS t FROM detalle_factura_temp WHERE num_factura = " & numFactura)
            Dim total As Double = 0
            If dr.Read AndAlso Not IsDBNull(dr("t")) Then total = CDbl(dr("t"))
            dr.Close()
            Return total
        End Function
    End Module

    Public Class DatosPresupuesto
        Public bHayDatosDinDep As Boolean
        Public cNombre As String = ""
        Public fImporteDinDep As Double
        Public sNumDinDep As String = ""
    End Class
End Namespace

Namespace Datos2
    ''' <summary>A voucher applied to the sale being paid.</summary>
    Public Class clsVale
        Public NumVale As Long
        Public Importe As Double
        Public Sobrante As Double
        Public Valor As Double
        Public ImportePagado As Double

        Public Sub New(ByVal numVale As Long, ByVal importe As Double, ByVal sobrante As Double, ByVal valor As Double, ByVal importePagado As Double)
            Me.NumVale = numVale
            Me.Importe = importe
            Me.Sobrante = sobrante
            Me.Valor = valor
            Me.ImportePagado = importePagado
        End Sub
    End Class
    ''' <summary>The customer an invoice is made out to.</summary>
    Public Class ClienteFacturador
        Public DatosFacturacion As Object()

        Public Sub New(ByVal cadenaConexion As String, ByVal bd As ConexionBD, ByVal idCliente As Object, ByVal razonSocial As Object, ByVal nombre As Object, ByVal cifNif As Object, ByVal potencial As Object, ByVal tipoIva As Object)
            DatosFacturacion = New Object() {idCliente, razonSocial, nombre, cifNif, potencial, tipoIva}
        End Sub
    End Class
End Namespace

''' <summary>The electronic document of the sale being paid: whether it is on, its type and whether it is a receipt.</summary>
Public Class DocumentoElectronico
    Public Activo As Boolean
    Public TipoFactura As String = ""
    Public esBoleta As Boolean

    Public Shared Operator Or(ByVal d As DocumentoElectronico, ByVal otro As Boolean) As Boolean
        Return d.Activo Or otro
    End Operator
End Class

Partial Public Module Globales
    Public FacturacionElectronica As New DocumentoElectronico
End Module

Public NotInheritable Class FacturaElectronicaPV
    Public Shared Function EsBoleta() As Boolean
        Return FacturacionElectronica.esBoleta
    End Function
End Class

''' <summary>Sets the customer and the general discount of the open ticket's header (Factura_Temp).</summary>
Public NotInheritable Class CF_ArregloTicket
    Public Shared Sub AsignarClienteCabeceraFactura(ByVal bd As ConexionBD, ByVal numFactura As Long, ByVal datosCliente As Object())
        bd.GrabacionBD("UPDATE Factura_Temp SET cliente = " & CLng(datosCliente(0)) & " WHERE numFactura = " & numFactura)
    End Sub

    Public Shared Sub ActualizarClienteCabeceraFacturaDescuentoGeneral(ByVal bd As ConexionBD, ByVal numFactura As Long, ByVal porcentaje As Double, ByVal cajaTotal As TextBox)
        bd.GrabacionBD("UPDATE Factura_Temp SET descuento = " & Estado.NumeroBD(porcentaje) & " WHERE numFactura = " & numFactura)
        Dim total As Double = cl_Ventas.ObtenerCajaTotal(bd, Constantes.USUARIO)
        cajaTotal.Text = FormatNumber(total - total * porcentaje / 100, MONEDA_DECIMALES)
    End Sub
End Class
