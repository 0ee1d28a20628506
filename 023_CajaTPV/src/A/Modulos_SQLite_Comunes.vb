' Reports whether a cash sale has started by reading num_factura from the first FacturaA row,
' where "nofact" marks an unstarted sale. A null or empty number is overwritten with that marker
' so later reads find it.
Imports Caja_TPV
Namespace Global.A
    Partial Friend Module Modulos_SQLite_Comunes
        Public info_venta_contado As Utilidades.ConexionBD

        Private Function VentaContadoIniciada(ByVal info_venta_contado As Utilidades.ConexionBD) As Boolean
            Dim ventaIniciada As Boolean = False

            ' The marker doubles as the default result: it is kept unless a real number is read.
            Dim numFacturaNoIniciada As String = "nofact"

            Dim dtrResultado As DataTableReader
            dtrResultado = info_venta_contado.ConsultaBD_DataTableReader("select num_factura from FacturaA")
            If dtrResultado.Read Then
                If IsDBNull(dtrResultado("num_factura")) Then
                    info_venta_contado.Update_BD_Local("update FacturaA", "num_factura = '" & numFacturaNoIniciada & "'", "", False, "num_factura", False, "", "", "", 0)
                ElseIf dtrResultado("num_factura") = "" Then
                    info_venta_contado.Update_BD_Local("update FacturaA", "num_factura = '" & numFacturaNoIniciada & "'", "", False, "num_factura", False, "", "", "", 0)
                Else
                    numFacturaNoIniciada = dtrResultado("num_factura")
                End If
            Else
                ' With no rows, this update changes nothing and the function returns False.
                info_venta_contado.GrabacionBD("update FacturaA set num_factura = '" & numFacturaNoIniciada & "'")
            End If

            dtrResultado.Close()

            ' A stored value of exactly "nofact" also counts as not started.
            If numFacturaNoIniciada = "nofact" Then
                ventaIniciada = False
            Else
                ventaIniciada = True
            End If

            Return ventaIniciada
        End Function

    End Module
End Namespace
