' Cancels temporary sales and checks whether a sale has already been closed by an invoice, using
' ConexionBD queries and writes. AnularCabecera_Factura_Temp copies the Factura_Temp header row
' into Anula_Factura_Temp and then calls VentaYaCerrada to decide which incidence text to log.
' obtenerFechaVentaYaCerrada reads the day and payment method of the invoice that VentaYaCerrada
' reports. Each reader is closed by the method that opens it.
Imports System.Data.SqlClient
Imports Utilidades.ConexionBD, System.Math
Imports FacturacionElectronicaPV
Imports Utilidades

Partial Public Class Venta

    Public Sub AnularDetalle_Factura_Temp(ByVal bd As ConexionBD, ByVal numFactura As Long, ByVal fila As DataGridViewRow)
        ' The row is reduced to cells 3, 11, 7 and 10, in that order, and passed to the overload
        ' that takes separate values.
        AnularDetalle_Factura_Temp(bd, numFactura, fila.Cells(3).Value, fila.Cells(11).Value, fila.Cells(7).Value, fila.Cells(10).Value)
    End Sub

    Public Sub AnularCabecera_Factura_Temp(ByVal bd As ConexionBD, ByVal identificador As String, ByVal NumFactura As Long, Optional ByVal codEmpleadoElimina As Long = -1)
        Dim Anular As String
        Dim dr As DataTableReader
        Dim dia_venta As Date = AsignarDiaVenta(bd, identificador)
        ' When no row matches, nothing is inserted or logged, and the reader is still closed at
        ' the end.
        dr = bd.ConsultaBD_DataTableReader("Select * From Factura_Temp Where numFactura = " & NumFactura)
        If dr.Read() Then
            Anular = "INSERT INTO Anula_Factura_Temp VALUES("
            Anular = Anular & dr(0) & SEPARADOR
            ' Text columns go through TextoLiteralSQL so that embedded quotes stay inside the
            ' literal.
            Anular = Anular & "'" & TextoLiteralSQL(dr(1)) & "'" & SEPARADOR
            Anular = Anular & dr(2) & SEPARADOR
            Anular = Anular & dr(3) & SEPARADOR
            Anular = Anular & IIf(IsDBNull(dr(4)), NULL_VALUE, dr(4)) & SEPARADOR
            Anular = Anular & IIf(IsDBNull(dr(5)), NULL_VALUE, dr(5)) & SEPARADOR
            Anular = Anular & dr(6) & SEPARADOR
            Anular = Anular & IIf(IsDBNull(dr(7)), NULL_VALUE, dr(7)) & SEPARADOR
            Anular = Anular & IIf(IsDBNull(dr(8)), NULL_VALUE, dr(8)) & SEPARADOR
            Anular = Anular & IIf(IsDBNull(dr(9)), NULL_VALUE, dr(9)) & SEPARADOR
            Anular = Anular & "'" & DateTime.Now.ToShortDateString() & "'" & SEPARADOR
            Anular = Anular & "'" & DateTime.Now.ToShortTimeString() & "'"
            Anular = Anular & SEPARADOR & "'" & dia_venta & "'"
            Anular = Anular & SEPARADOR & dr(10)
            Anular = Anular & SEPARADOR & "'" & DateTime.Now.ToString(FORMATO_FECHA_SEGUNDOS) & "'"
            ' Only RESERVA_REALIZADA is kept as it is; any other stored state is written as
            ' RESERVA_ELIMINADA.
            Anular = Anular & SEPARADOR & IIf(dr(16) = RESERVA_REALIZADA, RESERVA_REALIZADA, RESERVA_ELIMINADA)
            Anular = Anular & SEPARADOR & "'" & TextoLiteralSQL(dr(17)) & "'"
            Anular = Anular & SEPARADOR & dr(18)
            Anular = Anular & ")"
            ' The cancellation copy is written before the closed check, so it is stored in every
            ' branch below.
            bd.GrabacionBD(Anular)
            Dim numFacturayaCerrada As Long = 0
            ' Every branch logs a non-critical error incidence for the employee; only the extra
            ' text differs.
            If VentaYaCerrada(bd, NumFactura, numFacturayaCerrada) Then
                bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "Borrado por código empleado:" & codEmpleadoElimina, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, codEmpleadoElimina, "Intentan borrar la venta: " & NumFactura & " QUE YA ESTÁ CERRADA con la factura " & dr(0))
            Else
                ' Column 13 is read as a day number and compared with the number from
                ' ObtenerFechaDBInt. A null value becomes NULO, and a value that is not above zero
                ' takes the plain incidence.
                Dim dia_venta_bd As Long = IIf(IsDBNull(dr(13)), NULO, dr(13))
                If dia_venta_bd > 0 Then
                    Dim dia_actual As Long = ObtenerFechaDBInt()
                    If dia_venta_bd <= dia_actual Then
                        ' Only a day equal to what ObtenerDiaMasUno returns for today adds the
                        ' client from column 1 to the message.
                        Dim dia_menos_uno As Long = ObtenerDiaMasUno(dia_actual)
                        If dia_venta_bd = dia_menos_uno Then
                            bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "Borrado por código empleado:" & codEmpleadoElimina, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, codEmpleadoElimina, "Intentan borrar la venta: " & NumFactura & " DÍA ANTERIOR del cliente " & dr(1))
                        Else
                            bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "Borrado por código empleado:" & codEmpleadoElimina, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, codEmpleadoElimina)
                        End If
                    Else
                        bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "Borrado por código empleado:" & codEmpleadoElimina, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, codEmpleadoElimina, "Intentan borrar la venta: " & NumFactura & " FECHA DÍA POSTERIOR DEL SERVIDOR con id de la factura " & dr(13))
                    End If
                Else
                    bd.GenerarIncidencia(TIPO_INCIDENCIA_ERROR, "Borrado por código empleado:" & codEmpleadoElimina, "", "", GRAVEDAD_INCIDENCIA_NO_CRITICA, codEmpleadoElimina)
                End If
            End If
        End If
        dr.Close()
    End Sub

    Private Shared Function TextoLiteralSQL(ByVal valor As Object) As String
        ' Concatenating with "" turns Nothing into text, and each quote is doubled, so a'b becomes
        ' a''b.
        Return ("" & valor).Replace("'", "''")
    End Function

    Public Function VentaYaCerrada(ByVal bd As ConexionBD, ByVal numVenta As Long, ByRef numFacturayaCerrada As Long, Optional ByVal esBoleta As Boolean = False) As Boolean
        Dim boletaYaCerrada As Boolean = False
        Dim strSQL As String = "Select numFacturaQueCierraVenta From Ventas Where numVenta = " & numVenta
        ' The Boolean is concatenated as its text, so the default adds esBoleta=False to the
        ' filter.
        strSQL &= " And esBoleta=" & esBoleta
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(strSQL)
        If dr.Read() Then
            ' The out value is set only when a row exists; otherwise the caller's value stays as
            ' it was.
            numFacturayaCerrada = dr(ColumnaVentasNumFacturaQueCierraVenta)
            boletaYaCerrada = True
        End If
        dr.Close()
        Return boletaYaCerrada
    End Function
    Public Function obtenerFechaVentaYaCerrada(ByVal bd As ConexionBD, ByVal numVenta As Long, ByVal numFacturayaCerrada As Long, ByRef formapago As Long) As Date
        ' Today's date is returned when no invoice row matches or when the day column is not used.
        Dim fechaVenta As Date = Date.Now.Date
        Dim strSQL As String = "Select dia, fecha, formapago, propina From FacturasEntregadas Where numVenta = " & numVenta & " And numFactura=" & numFacturayaCerrada
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(strSQL)
        If dr.Read() Then
            If IsDBNull(dr(ColumnaFacturasEntregadasDia)) = NO_Utilizada Then
                fechaVenta = dr(ColumnaFacturasEntregadasDia)
            End If
            ' A null payment method becomes NULO; when there is no row, formapago keeps the
            ' caller's value.
            formapago = IIf(IsDBNull(dr(2)), NULO, dr(2))
        End If
        dr.Close()
        Return fechaVenta
    End Function

End Class
