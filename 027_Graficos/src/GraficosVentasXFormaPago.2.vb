Partial Public Class GraficosVentasXFormaPago

    ' The temporary chart table and its columns (amount, payment name, period).
    Private Const TEMPORAL As String = "TEMPORAL_FORMASPAGO"
    Private Const SELECT___FROM As String = "SELECT * FROM "
    Private Const TIPO__PRECIO As String = "PRECIO"
    Private Const NOMBRE_TIPO_PAGO As String = "TIPOPAGO"
    Private Const AÑO_PAR As String = "PERIODO"
    Private Const SEPARADOR_METADATA As String = " / "

    ' Payments (COBROS): card payments give two rows, the card amount (MONEY_TYPE_VISA) and the amount received
    ' (NOMBRE_FORMA_PAGO_51); any other payment gives its total under its own name.
    Private Const COL_VISA As String = "FORMAPAGO"
    Private Const TIPO_PAGO_TARJETA As Integer = 2
    Private Const MONEY_TYPE_VISA As Integer = 2
    Private Const NOMBRE_FORMA_PAGO_51 As Integer = 1
    Private Const IMPOTAR As String = "IMPORTETARJETA"
    Private Const IMPORECIB As String = "IMPORTERECIBIDO"
    Private Const IMPOTOTAL As String = "IMPORTETOTAL"
    Private Const IMPOFACTURA As String = "TOTALFACTURA"

    ' One query head per kind of sale, followed by the year, then the month and kind conditions.
    Private Const CABECERA_COBROS As String = "SELECT c.*, isnull(f.nombre, '') AS RazonSocialEmpre FROM COBROS c LEFT JOIN formapago f ON c.FORMAPAGO = f.codigo WHERE year(c.FECHA) = "
    Private Const CABECERA_TABLA_VENTAS As String = CABECERA_COBROS
    Private Const CABECERA_VENTAS_TIENDA As String = CABECERA_COBROS
    Private Const CABECERA_SELECT___FROM As String = CABECERA_COBROS
    Private Const CABECERA_VENTAS_MOSTRADOR As String = CABECERA_COBROS
    Private Const CABECERA_FACTURA_DE_CLIENTE As String = CABECERA_COBROS
    Private Const CONDICION_MES_TICKET As String = " AND month(c.FECHA) = "
    Private Const CONDICION_MES_TIENDA As String = CONDICION_MES_TICKET
    Private Const CONDICION_MES_FACTURA As String = CONDICION_MES_TICKET
    Private Const CONDICION_MES_MOSTRADOR As String = CONDICION_MES_TICKET
    Private Const CONDICION_MES_GENERAL As String = CONDICION_MES_TICKET
    Private Const CONDICION_NO_ELIMINADO As String = " AND c.TIPO = 'T' AND c.ELIMINADO = 0"
    Private Const CONDICION_TIENDA As String = " AND c.TIPO = 'V'"
    Private Const IDENTIFICADOR_ALBARAN As String = " AND c.TIPO = 'A'"
    Private Const CONDICION_MOSTRADOR As String = " AND c.TIPO = 'M'"
    Private Const FILTRO_MOSTRADOR_ABONO As String = " AND c.IMPORTETOTAL < 0"
    Private Const FILTRO_MOSTRADOR_VENTA As String = " AND c.IMPORTETOTAL >= 0"
    Private Const IDENTIFICADOR_FCLIE As String = " AND c.TIPO = 'F'"

    ' The cloud copy of the sales (a data file beside the program) and the UA row that dates it.
    Private Const NUBE As String = "Nube.mdb"
    Private Const BACKSLASH As String = "\"
    Private Const FICHERO As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Private Const SEGURIDAD_INFO As String = ";Persist Security Info=False"
    Private Const UA_VENCIM_TAB As String = "VENCIMIENTOS"

    ' The run's entry in the list of charts made.
    Private Const INSERTAR_NUEVO_LISTADO As String = "INSERT INTO LISTADOSGRAFICOS (EMPRESA, PERIODO) VALUES ('"
    Private Const WHERE_FECHA As String = "', 'Desde "
    Private Const SINTAXIS_IGUAL___CONSTANTE3 As String = " hasta "
    Private Const CIERRE_LISTADO As String = "')"
    Private Const FIN_COMANDO As String = "UPDATE LISTADOSGRAFICOS SET TITULO = '"
    Private Const PRIMERA_CONSULTA3 As String = "' WHERE TITULO IS NULL"

End Class
