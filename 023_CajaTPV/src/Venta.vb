' Records money items and debts tied to a till sale. Gift cards, deposits and customer debts are
' written as new rows through ConexionBD, each identified by a number taken from a counter. The
' counter helpers read an Id from a single-row table, store Id + 1 and return the value read, and
' GenerarDeuda draws its number from one of them before inserting. Other helpers choose the
' business day of a sale from the shift's opening and closing hours, compute tax amounts, and
' check outstanding debt per customer or per invoice. Writes pass a flag derived from
' ModoFormacion, or VentaPrueba in GenerarDeuda, alongside the data.
Imports Utilidades

Partial Public Class Venta

    ''' <summary>
    ''' Extra message text passed to the insert in GenerarDeuda, in the position where the other
    ''' inserts pass an empty string.
    ''' </summary>
    Dim MensajeExtraFacturaPendiente As String
    ''' <summary>
    ''' Passed to the insert in GenerarDeuda where the other inserts pass 0 &lt;&gt; ModoFormacion.
    ''' </summary>
    Dim VentaPrueba As Boolean

    ''' <summary>
    ''' Inserts a new gift card whose full amount is still unspent and returns the card number
    ''' obtained from Tarjetas_Regalo.
    ''' </summary>
    Public Function GuardarTarjetaRegalo(ByVal bd As Utilidades.ConexionBD, ByVal importe As Double, ByVal formaPago As Integer, ByVal cliente As Integer, ByVal codEmp As Integer) As Long
        Dim numTarjeta As Long = Tarjetas_Regalo.ObtenerNumeroTarjetaRegalo(bd)

        ' Default expiry when no card duration is configured. A positive DiasDuracionTarjeta
        ' replaces it with now plus that many days, so 30 gives an expiry 30 days from today.
        Dim fechaFinal As Date = New Date(2040, 12, 31)

        If DiasDuracionTarjeta > 0 Then
            fechaFinal = Date.Now.AddDays(DiasDuracionTarjeta)
        End If

        ' Built as comma-separated column = value pairs for Insert_BD_Local. importeRestante
        ' starts equal to importe because nothing has been spent yet.
        Dim instruccion As String = ""
        instruccion &= "numTarjeta = '" & numTarjeta & "',"
        instruccion &= "importe = " & importe & ","
        instruccion &= "importeRestante = " & importe & ","
        ' ToShortDateString formats with the current culture, so the stored text follows the
        ' machine's regional date format.
        instruccion &= "fechaVenta = '" & Date.Now.ToShortDateString() & "',"
        instruccion &= "fechaFinal = '" & fechaFinal.ToShortDateString() & "',"

        instruccion &= "esPendiente = NULL,"
        instruccion &= "esAnulada = NULL,"

        instruccion &= " formaPago = " & formaPago & ","
        instruccion &= " cliente = " & cliente & ","
        instruccion &= "codEmp = " & codEmp & ","

        bd.Insert_BD_Local("TarjetasRegalo", instruccion, "", 0 <> ModoFormacion, "")

        Return numTarjeta
    End Function

    ''' <summary>
    ''' Same row layout as GuardarTarjetaRegalo, but for DineroDeposito and numbered from its own
    ''' counter. It always gets the fixed default end date, because no duration setting is applied.
    ''' </summary>
    Public Function GuardarDineroDeposito(ByVal bd As Utilidades.ConexionBD, ByVal importe As Double, ByVal formaPago As Integer, ByVal cliente As Integer, ByVal codEmp As Integer) As Long
        Dim numDineroDeposito As Long = Tarjetas_Regalo.ObtenerNumeroDineroDeposito(bd)

        Dim fechaFinal As Date = New Date(2040, 12, 31)

        Dim instruccion As String = ""
        instruccion &= "numDineroDeposito = '" & numDineroDeposito & "',"
        instruccion &= "importe = " & importe & ","
        instruccion &= "importeRestante = " & importe & ","
        instruccion &= "fechaVenta = '" & Date.Now.ToShortDateString() & "',"
        instruccion &= "fechaFinal = '" & fechaFinal.ToShortDateString() & "',"

        instruccion &= "esPendiente = NULL,"
        instruccion &= "esAnulada = NULL,"

        instruccion &= " formaPago = " & formaPago & ","
        instruccion &= " cliente = " & cliente & ","
        instruccion &= "codEmp = " & codEmp & ","

        bd.Insert_BD_Local("DineroDeposito", instruccion, "", 0 <> ModoFormacion, "")

        Return numDineroDeposito
    End Function

    ''' <summary>
    ''' Returns the date a sale is booked to, using the opening and closing hours of the shift
    ''' identified by identificador.
    ''' </summary>
    Public Function AsignarDiaVenta(ByVal bd As Utilidades.ConexionBD, ByVal identificador As String) As DateTime
        Dim consulta As String

        Dim tiempoApertura As Integer = 0
        Dim tiempoCierre As Integer = 0

        Dim tiempoActual As Integer
        Dim fecha As Date

        fecha = Date.Now
        tiempoActual = Date.Now.Hour

        ' Quotes in the identifier are doubled so the value stays inside the SQL string literal.
        consulta = "SELECT * FROM CierresCajaTurnos WHERE idTurno = '" & Replace(identificador, "'", "''") & "'"
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader(consulta)

        ' Only the hour part is compared. A missing row or null timestamps leave that hour at 0.
        If dr.Read() Then
            If IsDBNull(dr("fechaHoraApertura")) = False Then
                tiempoApertura = CDate(dr("fechaHoraApertura")).Hour
            End If

            If IsDBNull(dr("fechaHoraCierre")) = False Then
                tiempoCierre = CDate(dr("fechaHoraCierre")).Hour
            End If
        End If

        dr.Close()

        ' Only a shift with an opening hour below its closing hour can push the date forward. With
        ' opening 8, closing 22 and a current hour of 23, the sale is dated tomorrow. Equal hours,
        ' an overnight shift such as 20 to 4, or no row (0 and 0) keep today. The returned value
        ' keeps the current time of day.
        If tiempoApertura < tiempoCierre Then
            If tiempoActual > tiempoCierre Then
                fecha = fecha.AddDays(1)
            End If
        End If

        Return fecha
    End Function

    ''' <summary>
    ''' Returns the current counter value and stores the next one, so successive calls give 5, 6, 7
    ''' and so on. If the NumBono row is missing, the result is 0 and nothing is updated.
    ''' </summary>
    Public Function ObtenerNumBono(ByVal bd As ConexionBD) As Long
        Dim numVenta As Long = 0
        'Buscamos el numero de Bono
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT * FROM NumBono WHERE Identificador = 'NumBono'")
        If dr.Read Then
            numVenta = dr("Id")

            'Actualizamos el numero de Bono
            bd.Update_BD_Local("NumBono", "Id = " & CStr(numVenta + 1), "", 0 <> ModoFormacion, "Identificador = 'NumBono'", 0 <> ModoOffline, "", "", "", 0)
        End If
        dr.Close()

        Return numVenta
    End Function

    ''' <summary>
    ''' With tax included, the tax is extracted from the gross: base 121 at 21 gives 121 - 121 /
    ''' 1.21 = 21. Otherwise it is added on top: base 100 at 21 gives 21.
    ''' </summary>
    Public Function ObtenerValorImpuesto(ByVal impuestoIncluido As Boolean, ByVal base As Double, ByVal tipoImpuesto As Double) As Double
        Dim importeImpuesto As Double = 0
        If impuestoIncluido Then
            importeImpuesto = base - (base / (1 + (tipoImpuesto / 100)))
        Else
            importeImpuesto = base * (tipoImpuesto / 100)
        End If

        ' Only the tax amount is rounded here, through redondearValores from the same class.
        importeImpuesto = redondearValores(importeImpuesto)

        Return importeImpuesto
    End Function

    ''' <summary>
    ''' Reads the flag from the first ConfiguracionGeneral row. With no rows, the initial 0 converts
    ''' to False.
    ''' </summary>
    Public Function ObtenerImpuestoIncluido(ByVal bd As ConexionBD) As Boolean
        Dim impuestoIncluido As Boolean = 0
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT impuestoIncluido FROM ConfiguracionGeneral")
        If dr.Read Then
            impuestoIncluido = dr("impuestoIncluido")
        End If
        dr.Close()

        Return impuestoIncluido
    End Function

    ''' <summary>
    ''' Same read-then-increment counter as ObtenerNumBono, for NumPagoCuenta. GenerarDeuda draws
    ''' its number here.
    ''' </summary>
    Public Function ObtenerNumPagoCuenta(ByVal bd As ConexionBD) As Long
        Dim numPagoCuenta As Long = 0
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT * FROM NumPagoCuenta WHERE Identificador = 'NumPagoCuenta'")
        If dr.Read Then
            numPagoCuenta = dr("Id")

            bd.Update_BD_Local("NumPagoCuenta", "Id = " & CStr(numPagoCuenta + 1), "", 0 <> ModoFormacion, "Identificador = 'NumPagoCuenta'", 0 <> ModoOffline, "", "", "", 0)
        End If
        dr.Close()

        Return numPagoCuenta
    End Function

    ''' <summary>
    ''' Sums the customer's non-annulled debts and subtracts the non-annulled payments plus
    ''' surcharge interest. It returns whether anything remains, with the net amount handed back
    ''' through valorDeuda.
    ''' </summary>
    Public Function TieneDeuda(ByVal bd As ConexionBD, ByVal codcliente As Long, ByRef valorDeuda As Double) As Boolean
        Dim hayDeuda As Boolean = False

        'Nos informan si el cliente debe o queda debiendo..
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT SUM(deuda) AS deuda FROM Deuda_Del_Cliente WHERE cliente = " & codcliente & " AND ISNULL(deudaAnulada, 0) = 0")
        If dr.Read() Then
            ' A customer with no debt rows yields a null sum, which is read as 0.
            valorDeuda = IIf(IsDBNull(dr("deuda")), 0, dr("deuda"))
        End If
        dr.Close()

        'En el caso de que debiera alguna cuota del total se comprueban los abonos realizados
        If valorDeuda > 0 Then
            ' Payments are queried only when there is debt. For example, debts of 100 with 60 paid
            ' and 5 of interest leave 35 and return True, while debts fully covered leave 0 and
            ' return False.
            dr = bd.ConsultaBD_DataTableReader("SELECT SUM(importeDeuda) + SUM(interesesRecargo) AS deuda FROM PagosCuentas_Linea WHERE cliente = " & codcliente & " AND ISNULL(deudaAnulada, 0) = 0")
            If dr.Read Then
                Dim abonos As Double = IIf(IsDBNull(dr("deuda")), 0, dr("deuda"))
                valorDeuda = valorDeuda - abonos
            End If
            dr.Close()
        End If

        If valorDeuda > 0 Then
            hayDeuda = True
        End If

        Return hayDeuda
    End Function

    ''' <summary>
    ''' Returns True as soon as a non-annulled debt row exists for the invoice, whatever its amount,
    ''' including zero.
    ''' </summary>
    Public Function FacturaTieneDeuda(ByVal bd As ConexionBD, ByVal numFactura As Long) As Boolean
        Dim hayDeuda As Boolean = False
        Dim valor As Double = 0
        Dim cliente As Long = 0

        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT deuda, cliente FROM Deuda_Cliente_Facturas WHERE numFactura = " & CStr(numFactura) & " AND (ISNULL(deudaAnulada, 0) = 0)")
        If dr.Read Then
            valor = IIf(IsDBNull(dr("deuda")), 0, dr("deuda"))
            cliente = IIf(IsDBNull(dr("cliente")), 0, dr("cliente"))
            hayDeuda = True
        End If
        dr.Close()

        Return hayDeuda
    End Function

    ''' <summary>
    ''' Creates a Deuda_Del_Cliente row for an invoice or boleta, copying customer, employee and
    ''' total with VAT from its header. The payment-account number is drawn before the header
    ''' lookup, so the counter advances even when no header is found and nothing is inserted.
    ''' </summary>
    Public Sub GenerarDeuda(ByVal bd As ConexionBD, ByVal numfac As Long, ByVal deuda As Double, ByVal esBoleta As Boolean)
        Dim numPagoCuenta As Long = ObtenerNumPagoCuenta(bd)

        Dim porCuenta As String
        Dim instruccion As String
        Dim consulta As String = "SELECT numFactura, importeFacturaSinIva, importeFacturaConIva, cliente, codEmp FROM Cabecera_Facturas WHERE numFactura = " & numfac

        If esBoleta Then
            consulta = "SELECT numFactura, importeFacturaSinIva, importeFacturaConIva, cliente, codEmp FROM Cabecera_Boleta WHERE numFactura = " & numfac
        End If

        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader(consulta)
        If dr.Read Then
            porCuenta = ""

            instruccion = "numFacturaCuenta = " & CStr(numPagoCuenta) & ","
            instruccion &= "numFactura = " & numfac & ","
            instruccion &= "cliente = " & dr("cliente") & ","
            instruccion &= "deuda = " & deuda & ","
            instruccion &= "importeFactura = " & dr("importeFacturaConIva") & ","
            instruccion &= "esPendiente = NULL,"
            instruccion &= "codEmp = " & dr("codEmp") & ","
            instruccion &= "porCuenta = '" & porCuenta & "',"
            ' The Boolean concatenates as its text form, True or False.
            instruccion &= "esBoleta = " & esBoleta

            bd.Insert_BD_Local("Deuda_Del_Cliente", instruccion, MensajeExtraFacturaPendiente, VentaPrueba, "")
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Same read-then-increment counter for NumAbono. A missing row gives 0 and leaves the table
    ''' untouched.
    ''' </summary>
    Public Function ObtenerNumAbono(ByVal bd As ConexionBD) As Long
        Dim numPagoCuenta As Long = 0
        Dim dr As System.Data.IDataReader = bd.ConsultaBD_DataTableReader("SELECT * FROM NumAbono WHERE Identificador = 'NumAbono'")
        If dr.Read Then
            numPagoCuenta = dr("Id")

            Dim instruccion As String = "Id = " & CStr(numPagoCuenta + 1)
            Dim condicionActualizar As String = "Identificador = 'NumAbono'"

            bd.Update_BD_Local("NumAbono", instruccion, "", 0 <> ModoFormacion, condicionActualizar, 0 <> ModoOffline, "", "", "", 0)
        End If

        dr.Close()

        Return numPagoCuenta
    End Function

End Class
