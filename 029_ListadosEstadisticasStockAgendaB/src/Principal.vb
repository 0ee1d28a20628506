' Shared lookup helpers for the report classes. Each one builds a SQL string from its arguments
' and runs it through ConexionBD.ConsultaBD. It reads the first row, or every row when building a
' list, closes the reader and returns a default value when nothing matches. String arguments have
' single quotes doubled; numeric ones are concatenated directly. HayDatos is what Listados_Stock
' uses to choose between showing a report and showing the no-data form.
Imports System.Windows.Forms.Application
Imports System.Windows.Forms.ComboBox

Imports Utilidades
Imports Utilidades.ConexionBD
Imports Utilidades.Colorear
Imports Utilidades.Redimensionar
Imports Microsoft.Reporting.WinForms

Imports System.Reflection

Imports Microsoft.Win32

Public Module Principal

    ''' <summary>
    ''' Chooses the table whose seccion column links the item to Seccion, e.g. "CB" maps to
    ''' Servicios and "CBF" to Familias; returns "" when no row matches, and an unmatched code
    ''' leaves the table name empty.
    ''' </summary>
    Friend Function ObtenerSeccionxItem(bd As ConexionBD, codigo As Int64, tipo_venta As String) As String
        Dim nomSeccion As String = ""
        Dim tabla As String = ""
        Select Case tipo_venta
            Case "P"
                tabla = "Productos"
            Case "S"
                tabla = "Servicios"
            Case "B", "SF", "CB", "CSF", "CPSPA"
                tabla = "Servicios"
            Case "BF", "F", "CBF"
                tabla = "Familias"
            Case "PSPA"
                tabla = "Cabecera_pack_spa"
        End Select

        Dim sSQL As String = "Select Seccion.Nombre " & _
                                "  from seccion inner join " & tabla & " on seccion.codigo = " & tabla & ".seccion " & _
                                " where " & tabla & ".codigo = " & codigo
        Dim drwSeccion As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwSeccion.Read = True Then
            nomSeccion = drwSeccion("nombre")
        End If
        drwSeccion.Close()


        Return nomSeccion

    End Function

    ''' <summary>
    ''' A codprodTextil of "-1" means the plain product, so the cost comes from productos; any other
    ''' value looks up the size/colour variant in productostextil by parent and child code. Returns
    ''' 0 when no row is found.
    ''' </summary>
    Friend Function obtenerCosteProdxCodigo_textil(bd As ConexionBD, codProducto As Int64, codprodTextil As String) As Double

        obtenerCosteProdxCodigo_textil = 0
        Dim sSQL As String = "Select coste from productos " & _
                                "  where codigo = " & codProducto
        If codprodTextil <> "-1" Then
            sSQL = "Select coste from productostextil" & _
            "  where codigopadre = " & codProducto & _
            "   and codigohijo = '" & Replace(codprodTextil, "'", "''") & "'"
        End If

        Dim drwProducto As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwProducto.Read Then
            obtenerCosteProdxCodigo_textil = drwProducto("coste")
        End If
        drwProducto.Close()

    End Function


    ''' <summary>
    ''' Returns the payment method name, or "" when the code is not found or the name is null.
    ''' </summary>
    Friend Function obtenerNomFormaPagoXCodigo(bd As ConexionBD, codigo As Int64) As String

        obtenerNomFormaPagoXCodigo = ""
        Dim sSQL As String = "Select nombre from formapago" & _
                        "  where codigo = " & codigo

        Dim drwFormaPago As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwFormaPago.Read Then
            obtenerNomFormaPagoXCodigo = IIf(IsDBNull(drwFormaPago("nombre")), "", drwFormaPago("nombre"))
        End If
        drwFormaPago.Close()
    End Function

    ''' <summary>
    ''' Same lookup as obtenerCosteProdxCodigo_textil with "-1": returns 0 when the product does not
    ''' exist.
    ''' </summary>
    Friend Function ObtenerCosteProdXCodigo(bd As ConexionBD, codProducto As Int64) As Double

        ObtenerCosteProdXCodigo = 0
        Dim sSQL As String = "Select coste from productos " & _
                                "  where codigo = " & codProducto
        Dim drwProducto As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwProducto.Read Then
            ObtenerCosteProdXCodigo = drwProducto("coste")
        End If
        drwProducto.Close()

    End Function

    ''' <summary>
    ''' Returns 0 when the invoice has no cabecera_Bonos row.
    ''' </summary>
    Friend Function ObtenerNumSesionesBono(bd As ConexionBD, numfactura As Int64) As Integer

        ObtenerNumSesionesBono = 0
        Dim sSQL As String = "Select num_sesiones from cabecera_Bonos where num_factura= " & numfactura
        Dim drwBono As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwBono.Read Then
            ObtenerNumSesionesBono = drwBono("num_sesiones")
        End If
        drwBono.Close()

    End Function

    ''' <summary>
    ''' True when any discount voucher records this invoice as the one it was applied to.
    ''' </summary>
    Friend Function ValeDescuentoAplicado(bd As ConexionBD, numFactura As Int64) As Boolean
        ValeDescuentoAplicado = False
        Dim sSQL As String = "Select num_factura_aplicado from Vales_descuento where num_factura_aplicado = " & numFactura
        Dim DrwVale As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If DrwVale.Read Then
            ValeDescuentoAplicado = True
        End If
        DrwVale.Close()

    End Function

    ''' <summary>
    ''' Lists the employees sharing the sale line, ordered by name, as first name plus the first
    ''' letter of the surname; a null surname leaves nothing after the space, and the trailing comma
    ''' is removed.
    ''' </summary>
    Friend Function ObtenerEmpleadosVentaCompartida(bd As ConexionBD, numFactura As Int64, codDetalle As Int64, tipo_venta As String) As String
        ObtenerEmpleadosVentaCompartida = ""
        Dim sSQL As String = "Select nombre, apellidos " & _
                                "  from ventas_compartidas inner join empleados on ventas_compartidas.cod_empleado = empleados.codigo" & _
                                " where num_factura = " & numFactura & _
                                "   and cod_detalle = " & codDetalle & _
                                "   and tipo_venta = '" & Replace(tipo_venta, "'", "''") & "' " & _
                                " order by nombre"
        Dim drwEmp As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        While drwEmp.Read
            ObtenerEmpleadosVentaCompartida = ObtenerEmpleadosVentaCompartida & drwEmp("nombre") & " " & _
                                                Strings.Left(IIf(IsDBNull(drwEmp("apellidos")), "", drwEmp("apellidos")), 1) & ","
        End While
        drwEmp.Close()
        If ObtenerEmpleadosVentaCompartida.Length > 0 Then
            ObtenerEmpleadosVentaCompartida = ObtenerEmpleadosVentaCompartida.Substring(0, ObtenerEmpleadosVentaCompartida.Length - 1)
        End If

    End Function

    ''' <summary>
    ''' Returns employee codes ordered by code, comma-joined; names go to cadenaNombres in the same
    ''' order. Codes 3 and 7 build ",3,7", which Mid(...,2) turns into "3,7". With no rows it
    ''' returns "-1" and an empty name string.
    ''' </summary>
    Friend Function ObtenerCodigoEmpleadosVentaCompartida(bd As ConexionBD, numFactura As Int64,
                                                      codDetalle As Int64, tipo_venta As String,
                                                      ByRef cadenaNombres As String) As String
        cadenaNombres = ""
        Dim cadenaCodigos As String = ""

        Dim sSQL As String = "Select cod_empleado, empleados.nombre & ' ' & empleados.apellidos as nomEmpleado " & _
                                "  from ventas_compartidas inner join empleados on empleados.codigo = ventas_compartidas.cod_empleado" & _
                                " where num_factura = " & numFactura & _
                                "   and cod_detalle = " & codDetalle & _
                                "   and tipo_venta = '" & Replace(tipo_venta, "'", "''") & "' " & _
                                " order by ventas_compartidas.cod_empleado"
        Dim drwEmp As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        While drwEmp.Read
            cadenaCodigos = cadenaCodigos & "," & drwEmp("cod_empleado")
            cadenaNombres = cadenaNombres & "," & drwEmp("nomEmpleado")
        End While
        drwEmp.Close()

        If cadenaCodigos.Length > 0 Then
            cadenaCodigos = Mid(cadenaCodigos, 2)
            cadenaNombres = Mid(cadenaNombres, 2)
        Else
            cadenaCodigos = "-1"
        End If

        Return cadenaCodigos

    End Function

    ''' <summary>
    ''' True when a cabecera_pago row exists for the invoice; importeDeuda is set only then (null
    ''' becomes 0), otherwise the caller's value is left unchanged.
    ''' </summary>
    Friend Function tiene_deuda(bd As ConexionBD, numFactura As Int64, ByRef importeDeuda As Double) As Boolean
        tiene_deuda = False
        Dim sSQL As String = "Select importe from cabecera_pago where num_factura = " & numFactura
        Dim DrwDeuda As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If DrwDeuda.Read Then
            tiene_deuda = True
            importeDeuda = IIf(IsDBNull(DrwDeuda("importe")), 0, DrwDeuda("importe"))
        End If
        DrwDeuda.Close()

    End Function

    ''' <summary>
    ''' Price of the first credit-note line for this product code on this invoice; 0 when there is
    ''' none or it is null.
    ''' </summary>
    Friend Function ImporteAbono(bd As ConexionBD, num_fac As Int64, cod As Int64) As Double
        ImporteAbono = 0
        Dim sSQL As String = "select detalle_abono.precio " & _
                                "  from cabecera_abono inner join detalle_abono on detalle_abono.num_abono = cabecera_abono.numero " & _
                                " where detalle_abono.codigo = " & cod & _
                                "   and cabecera_abono.num_factura = " & num_fac
        Dim drwAbono As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwAbono.Read Then
            ImporteAbono = IIf(IsDBNull(drwAbono("precio")), 0, drwAbono("precio"))
        End If
        drwAbono.Close()

    End Function

    ''' <summary>
    ''' Joins the invoice's product names with " / ". Mid(...,4) drops the leading three-character
    ''' separator, so " / A / B" becomes "A / B"; with no rows the result stays "". The like '%x'
    ''' filter matches tienda values ending in tiendaSel.
    ''' </summary>
    Friend Function obtenerDescripcionDeudaxNumFac(bd As ConexionBD, factura As Int64, tiendaSel As String) As String

        obtenerDescripcionDeudaxNumFac = ""
        Dim sSQL As String = "Select producto  " & _
                                " from detalle_factura " & _
                                " where num_factura = " & factura
        If tiendaSel <> "" Then
            sSQL = sSQL & " and tienda like '%" & Replace(tiendaSel, "'", "''") & "'"
        End If
        Dim drwDescDeuda As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        While drwDescDeuda.Read
            obtenerDescripcionDeudaxNumFac = obtenerDescripcionDeudaxNumFac & " / " & drwDescDeuda("producto")
        End While
        drwDescDeuda.Close()
        obtenerDescripcionDeudaxNumFac = Mid(obtenerDescripcionDeudaxNumFac, 4)

    End Function

    ''' <summary>
    ''' SUM yields null when there are no payment lines, which is returned as 0.
    ''' </summary>
    Friend Function obtenerTotalPagadoDeudaxNumPago(bd As ConexionBD, pago As Int64) As Double
        obtenerTotalPagadoDeudaxNumPago = 0
        Dim sSQL As String = "Select sum(importe) as totalPagado from detalle_pago where num_pago = " & pago
        Dim drwPagado As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwPagado.Read Then
            obtenerTotalPagadoDeudaxNumPago = IIf(IsDBNull(drwPagado("totalPagado")), 0, drwPagado("totalPagado"))
        End If
        drwPagado.Close()

    End Function

    ''' <summary>
    ''' Latest payment date for the payment; when there are none, MAX yields null and a fixed
    ''' fallback date is returned.
    ''' </summary>
    Public Function obtenerUltimoPagoxNumPago(bd As ConexionBD, pago As Int64) As Date
        obtenerUltimoPagoxNumPago = "1/1/2000"
        Dim sSQL As String = "Select max(fecha) as ultimoPago " & _
                                " from detalle_pago " & _
                                " where num_pago = " & pago
        Dim drwPagado As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwPagado.Read Then
            obtenerUltimoPagoxNumPago = IIf(IsDBNull(drwPagado("ultimoPago")), "1/1/2000", drwPagado("ultimoPago"))
        End If
        drwPagado.Close()

    End Function


    ''' <summary>
    ''' Uses the same server-connection date-format switch as Listados_Stock. True when the client
    ''' has any invoice dated exactly fecha; the query does not filter on servicio.
    ''' </summary>
    Friend Function CitaUtilizada(bd As ConexionBD, codcliente As Int64, fecha As DateTime, servicio As Int64) As Boolean

        CitaUtilizada = False
        Dim formatoFecha As String = "MM/dd/yyyy"
        If LCase(bd._conexion.ConnectionString).Contains("tcp:") Or _
      LCase(bd._conexion.ConnectionString).Contains("server=") Then
            formatoFecha = "yyyyMMdd"
        End If


        Dim sSQL As String = "Select numero " & _
                                "  from cabecera_factura " & _
                                " where cabecera_factura.cliente = " & codcliente & _
                                "   and fechaventa = #" & Strings.Format(fecha, formatoFecha) & "#"
        Dim drwCita As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwCita.Read Then
            CitaUtilizada = True
        End If
        drwCita.Close()

    End Function

    ''' <summary>
    ''' True only for the four program types that sell services.
    ''' </summary>
    Function ProgramaConServicios(tipo_programa As String) As Boolean
        If tipo_programa = "PELUQUERIA" Or _
           tipo_programa = "ESTETICA" Or _
           tipo_programa = "CLINICAS" Or _
           tipo_programa = "SPA" Then
            ProgramaConServicios = True
        Else
            ProgramaConServicios = False
        End If

    End Function

    ''' <summary>
    ''' Counts the rows in informes on the reports connection; true when there is at least one.
    ''' </summary>
    Public Function HayDatos(bdinformes As ConexionBD) As Boolean
        HayDatos = False
        Dim drw As OleDb.OleDbDataReader = bdinformes.ConsultaBD("Select count(*) as cantidad from informes")
        If drw.Read Then
            If drw("cantidad") > 0 Then
                HayDatos = True
            End If
        End If
        drw.Close()

    End Function

    ''' <summary>
    ''' Returns "size / colour" for the variant and its cost through the coste argument; with no
    ''' match, coste is 0 and the result is "".
    ''' </summary>
    Friend Function ObtenerDescTallaColorXCodigoyCoste(bd As ConexionBD, codpadre As Int64, codhijo As String, ByRef coste As Double) As String
        coste = 0
        ObtenerDescTallaColorXCodigoyCoste = ""
        Dim sSQL As String = "Select tallas.descripcioncorta, colorestextil.nombre, productostextil.coste " & _
                                "  from (productostextil inner join tallas on productostextil.talla = tallas.codigo) " & _
                                "       inner join colorestextil on productostextil.color = colorestextil.codigo" & _
                                " where productostextil.codigopadre = " & codpadre & _
                                "   and productostextil.codigohijo = '" & Replace(codhijo, "'", "''") & "'"

        Dim drwTC As OleDb.OleDbDataReader = bd.ConsultaBD(sSQL)
        If drwTC.Read Then
            ObtenerDescTallaColorXCodigoyCoste = drwTC("descripcioncorta") & " / " & drwTC("nombre")
            coste = drwTC("coste")
        End If
        drwTC.Close()

    End Function


End Module
