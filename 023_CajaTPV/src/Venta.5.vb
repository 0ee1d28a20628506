Imports Utilidades.Cadenas
Imports Ticket

Partial Public Class Venta

    ''' <summary>
    ''' Connection user passed to each Insert_BD_Local call in this file, together with _replicar as
    ''' the replication flag.
    ''' </summary>
    Private _usuarioConexion As String
    Private _replicar As Boolean

#Region "Eliminar Venta Temporal"

    ''' <summary>
    ''' Copies one row of the sale into another table with the given reason. It then keeps that
    ''' row's invoice number, store code and date in numFac_Boleta, _codTienda and dFecha for later
    ''' incident records, such as the ones BorrarVentaTemporal writes.
    ''' </summary>
    Friend Sub GuardarVentaBorrada(ByVal bd As Utilidades.ConexionBD, ByVal codVenta As Long, ByVal motivo As String, ByVal esTemporal As Boolean)

        Dim sqlInsert As String
        Dim lector As System.Data.DataTableReader
        Dim sql As String = "" & CStr(codVenta)
        ' The query depends on esTemporal. When modifications are in use and the sale's latest
        ' modification number is above zero, the modification query replaces both.
        If esTemporal Then sql = "" & CStr(codVenta)
        If usarModificaciones Then
            Dim importe As Double = 0
            ' importe is also handed to ObtenerNumUltimaModificacion; only the returned number is
            ' used here.
            Dim ultimaModificacion As Long = modificaciones.ObtenerNumUltimaModificacion(bd, codVenta, importe)
            If ultimaModificacion > 0 Then sql = "" & CStr(codVenta) & "" & CStr(ultimaModificacion)
        End If

        lector = bd.ConsultaBD_DataTableReader(sql)
        ' Only the first row read is used. With no row, nothing is inserted and the three fields
        ' keep their previous values.
        If lector.Read() Then
            ' Doubling single quotes keeps the reason from ending the SQL string literal, so
            ' O'Brien becomes O''Brien.
            sqlInsert = "" & Replace(motivo, "'", "''") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            ' Null columns are written as 0 so that the concatenated statement still has a value
            ' in that position.
            sqlInsert = sqlInsert & "" & IIf(IsDBNull(lector("")), 0, lector("")) & ""
            sqlInsert = sqlInsert & "" & IIf(IsDBNull(lector("")), 0, lector("")) & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & IIf(IsDBNull(lector("")), 0, lector("")) & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & IIf(IsDBNull(lector("")), 0, lector("")) & ""
            ' The deletion time comes from the local clock at the moment of the copy.
            sqlInsert = sqlInsert & "" & Format(Now, "") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            ' Any value other than 1 is written as 0, so this column becomes a strict 0/1 flag.
            sqlInsert = sqlInsert & "" & IIf(lector("") = 1, 1, 0) & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & IIf(lector("") = 1, 1, 0) & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert = sqlInsert & "" & lector("") & ""
            sqlInsert &= ""
            sqlInsert &= ""
            sqlInsert &= ""
            sqlInsert &= ""
            sqlInsert &= ""
            sqlInsert &= ""
            Dim vacio As String = ""
            sqlInsert = sqlInsert & "" & vacio & ""
            sqlInsert = sqlInsert & "" & vacio & ""
            sqlInsert = sqlInsert & "" & vacio & ""
            sqlInsert &= ""
            bd.Insert_BD_Local("", sqlInsert, _usuarioConexion, _replicar, "")
            ' CLng, CStr and CDbl raise an error here if these columns are null.
            numFac_Boleta = CLng(lector(""))
            _codTienda = CStr(lector(""))
            dFecha = CDbl(lector(""))
        End If
        lector.Close()

    End Sub

    ''' <summary>
    ''' Records an annulation row for the sale, holding the sale code, the acting employee and three
    ''' columns read from the sale.
    ''' </summary>
    Private Sub GuardarAnulacionVenta(ByVal bd As Utilidades.ConexionBD, ByVal codVenta As Long, ByVal codEmpleado As Long, ByVal fecha As Date, ByVal esTemporal As Boolean)

        Dim sql As String = "" & CStr(codVenta)
        If esTemporal Then sql = "" & CStr(codVenta)
        Dim lector As System.Data.DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        If lector.Read() Then
            Dim valores As String = "" & CStr(codVenta) & ""
            valores = valores & "" & CStr(codEmpleado) & ""
            valores = valores & "" & lector("") & ""
            valores = valores & "" & lector("") & ""
            valores = valores & "" & lector("") & ""
            ' esTemporal is written in its CStr form, True or False.
            valores = valores & "" & CStr(esTemporal) & ""
            bd.Insert_BD_Local("", valores, _usuarioConexion, _replicar, "")
        End If
        lector.Close()

    End Sub

    ''' <summary>
    ''' The detail and header are first annulled and then deleted, with the detail handled before
    ''' the header in both steps.
    ''' </summary>
    Public Sub BorrarVentaTemporal(ByVal bd As Utilidades.ConexionBD, ByVal numVentaTemporal As Long, ByVal disco_num As String, _
                                   ByVal esBoleta As Boolean, Optional ByVal codEmpBorra As Long = -1)

        AnularDetalle_Factura_Temp(bd, numVentaTemporal, 0, "", 0, 0)

        AnularCabecera_Factura_Temp(bd, disco_num, numVentaTemporal, codEmpBorra)

        BorrarDetalle_Factura_Temp(bd, numVentaTemporal, 0, "", 0, 0)

        BorrarCabecera_Factura_Temp(bd, numVentaTemporal)

        ' Empleado starts at 0 and is passed to VentaYaCerrada. Its value after that call is used
        ' for the update, the article incident check and the incident record.
        Dim Empleado As Long = 0
        If VentaYaCerrada(bd, numVentaTemporal, Empleado, True) Then
            bd.Update_BD_Local("TPV_Ventas", "" & CStr(Empleado) & "" & CStr(esBoleta) & "", usuario, False, "" & CStr(numVentaTemporal), False, "", "", "", -1)
            ComprobarIncidenciaArticulo(bd, Empleado)
            If esBoleta Then
                ' dFecha, numFac_Boleta and _codTienda hold whatever the last successful
                ' GuardarVentaBorrada call on this instance stored.
                bd.GuardarIncidenciaModificacionEliminacion("Venta borrada", CStr(Empleado), CStr(dFecha), "Venta borrada", "TPV_Ventas", numFac_Boleta, _codTienda)
            Else
                bd.GuardarIncidenciaModificacionEliminacion("Venta borrada", CStr(Empleado), CStr(dFecha), "Venta borrada", "TPV_Ventas", numFac_Boleta, _codTienda)
            End If
        End If

    End Sub

#End Region

End Class
