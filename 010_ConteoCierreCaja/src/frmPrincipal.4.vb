' Computes the "otros" total shown in ct_Otros for the current warehouse by running several
' queries through cnPrincipal. Each query is filtered by CodigoAlmacen and by dates up to the
' present moment, formatted with Formato_de_Fecha. Only the first row of each grouped result is
' used. Each value is rounded to DecimalesMoneda digits and combined into one Double: the third
' query's value is subtracted and the others are added. CargarTotalOtros reads the fields without
' checking them, so they must be set before it is called.
Imports Utilidades.Configurar
Imports Utilidades.Extensiones
Imports Utilidades.Varios

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Database connection used for every query in CargarTotalOtros, so it must be assigned before
    ''' that method runs.
    ''' </summary>
    Dim cnPrincipal As Utilidades.ConexionBD

    ''' <summary>
    ''' Number of decimal digits used both when rounding each query value and when formatting the
    ''' displayed total.
    ''' </summary>
    Dim DecimalesMoneda As Integer
    ''' <summary>
    ''' Warehouse code placed into each query as a text literal, with single quotes doubled so the
    ''' literal stays closed.
    ''' </summary>
    Dim CodigoAlmacen As String
    ''' <summary>
    ''' Format string that turns the current date into the cutoff text, which is compared with each
    ''' query's fecha column.
    ''' </summary>
    Dim Formato_de_Fecha As String

    ''' <summary>
    ''' Builds the total from six reads. A read contributes only when its first row holds a non-null
    ''' value above zero, so null, zero, negative or empty results leave the sum unchanged.
    ''' </summary>
    Public Sub CargarTotalOtros()
        Dim TotalOtros As Double = 0
        Dim dt As DataTableReader


        ' This first query sets the starting total. Rows are grouped by co_formaPago, but dt.Read
        ' is called only once, so only the first group's value counts.
        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocal LEFT JOIN Vt_Ventas ON vt_pagoVentaLocal.CodigoVenta=Vt_Ventas.co_venta LEFT JOIN Art_Almacen ON Art_Almacen.co_Art=vt_pagoVentaLocal.co_art WHERE Art_Almacen.Lotes_Activo" & " AND Art_almacen.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "' AND fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "' GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    ' FormatNumber returns text, which is converted back to Double here. With
                    ' DecimalesMoneda = 2, a value of 12.345 becomes "12.35" and then 12.35, so
                    ' each part is rounded before it is summed.
                    TotalOtros = FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If


        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(vt_pagoVentaLocal_Detallado.fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocal_Detallado LEFT JOIN Vt_Ventas ON vt_pagoVentaLocal_Detallado.CodigoVenta=Vt_Ventas.co_venta LEFT JOIN Art_Almacen ON Art_Almacen.co_Art=vt_pagoVentaLocal_Detallado.co_art WHERE Art_Almacen.Lotes_Activo" & " AND Art_almacen.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "' AND vt_pagoVentaLocal_Detallado.fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "' GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    TotalOtros += FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If

        ' This value is subtracted. For example, 100 and 30 from the first two queries, minus 20
        ' here, give 110 before the later additions.
        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocal WHERE CodigoVenta IN (SELECT co_Venta FROM Vt_Ventas WHERE EsDinero='N' AND vt_Ventas.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "') AND actualizado='1' AND fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "' GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    TotalOtros -= FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If

        ' Adds the value linked to delivery notes whose inventory movement reason is not NORMAL.
        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocal WHERE CodigoVenta IN (SELECT Vt_ventas.co_venta FROM vt_Ventas INNER JOIN vt_notaEntrega ON vt_Ventas.numeroNE=vt_Notaentrega.numero_Not_Ent LEFT JOIN mov_inventarios ON vt_Notaentrega.Co_mov=mov_inventarios.co_mov LEFT JOIN mov_inventarios_detalle ON vt_Notaentrega.co_mov=mov_inventarios_detalle.co_mov WHERE mov_inventarios.motivo<>'NORMAL' AND Art_Almacen.Lotes_Activo" & " AND mov_inventarios.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "' AND vt_Notaentrega.fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "') GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    TotalOtros += FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If

        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocalIndefinido WHERE CodigoVenta IN (SELECT co_Venta FROM Vt_Ventas WHERE EsDinero='N' AND vt_Ventas.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "') AND actualizado='1' AND fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "' GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    TotalOtros += FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If

        ' This last query matches CodigoVenta against inventory movement codes with concept 'VU'
        ' instead of sale codes.
        dt = cnPrincipal.ConsultaBD_DataTableReader("SELECT MAX(fecha) AS Fecha,co_formaPago FROM vt_pagoVentaLocalIndefinido WHERE CodigoVenta IN (SELECT co_Movimiento FROM mov_Inventarios WHERE mov_Inventarios.co_Concepto='VU' AND mov_inventarios.actualizado='1' AND mov_inventarios.co_almacen='" & Replace(CodigoAlmacen, "'", "''") & "') AND fecha<='" & Format(Date.Now.AddDays(0), Formato_de_Fecha) & "' GROUP BY co_formaPago")
        If dt.Read Then
            If IsDBNull(dt.Item("Fecha")) = False Then
                If dt.Item("Fecha") > 0 Then
                    TotalOtros += FormatNumber(dt.Item("Fecha"), DecimalesMoneda)
                End If
            End If
        End If

        ' The total is rounded again and shown as text. If no query contributed, the box shows
        ' zero with DecimalesMoneda decimals, for example 0.00.
        ct_Otros.Text = FormatNumber(TotalOtros, DecimalesMoneda)


    End Sub

End Class
