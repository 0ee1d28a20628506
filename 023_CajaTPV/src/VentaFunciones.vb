Imports Utilidades

Partial Public Class Venta

    ''' <summary>
    ''' Device identifier passed unchanged to both Insert_BD_Local and Update_BD_Local; nothing in
    ''' this method assigns it.
    ''' </summary>
    Dim idDispositivoBD As String
    ''' <summary>
    ''' Flag passed through to the same local insert and update calls as idDispositivoBD.
    ''' </summary>
    Dim migracion As Boolean

    ''' <summary>
    ''' Turns one grid row into a comma-separated list of "campo = valor" pairs, then writes it to
    ''' the sales-lines table as an insert or an update, and logs an incidencia when the sale is
    ''' already closed.
    ''' </summary>
    Private Sub GenerarInsertGrid(ByVal bdTemporal As ConexionBD, ByVal fila As DataGridViewRow, ByVal esNuevaLinea As Boolean)
        '#2847. Sentencias INs siempre con campos explícitos
        Dim Valores As String = ""
        Valores = "idTiendaBD = " & Estado.TiendaBD & ", "
        Valores = Valores & "idFormaVenta = " & fila.Cells("idFormaVenta").Value & ", "
        ' With idTipoUso "1" the colons are stripped from hora, so "10:30:15" becomes "103015";
        ' other usage types keep the cell text as it is.
        If fila.Cells("idTipoUso").Value = "1" Then
            Valores = Valores & "hora = " & Replace(CStr(fila.Cells("hora").Value), ":", "") & ", "
        Else
            Valores = Valores & "hora = " & fila.Cells("hora").Value & ", "
        End If
        Valores = Valores & "unidades = " & fila.Cells("unidades").Value & ", "
        Valores = Valores & "precioCD = " & fila.Cells("CD_prec").Value & ", "
        Valores = Valores & "Detalle = " & fila.Cells("Detalle").Value & ", "
        Valores = Valores & "pvpCD = " & fila.Cells("CD_PVP").Value & ", "
        Valores = Valores & "pvpSIva_CD = " & fila.Cells("CD_PVPsiva").Value & ", "
        ' Only ImporteDto and TipoIva go through CDbl and Estado.NumeroBD; a cell that can't
        ' convert to Double throws here, before anything is written.
        Valores = Valores & "ImporteDto = " & Estado.NumeroBD(CDbl(fila.Cells("ImporteDto").Value)) & ", "
        Valores = Valores & "importeDtoCD = " & fila.Cells("CD_ImporteDto").Value & ", "
        Valores = Valores & "Fecha = " & fila.Cells("Fecha").Value & ", "
        Valores = Valores & "idArticulo = " & fila.Cells("idArticulo").Value & ", "
        ' The test reads the idArticulo cell; when it equals CONST_SIN_PROMOCION, IIf yields empty
        ' text and nothing follows "IdPromocion = ".
        Valores = Valores & "IdPromocion = " & IIf(fila.Cells("idArticulo").Value = Constantes.CONST_SIN_PROMOCION, "", fila.Cells("idPromocion").Value) & ", "
        Valores = Valores & "IdTipoUso = " & fila.Cells("idTipoUso").Value & ", "
        Valores = Valores & "TipoIva = " & Estado.NumeroBD(CDbl(fila.Cells("TipoIva").Value)) & ", "
        Valores = Valores & "idTipoIva = " & fila.Cells("idTipoIva").Value & ", "
        Valores = Valores & "idTipoMoneda = " & fila.Cells("idMonedaBD").Value & ", "
        Valores = Valores & "idLinea = " & fila.Cells("idLinea").Value & ", "
        ' Amount handed over and change are fixed at zero for every line this method writes.
        Valores = Valores & "importeEntregadoCD = 0, "
        Valores = Valores & "Cambio = 0, "
        Valores = Valores & "CambioCD = 0, "
        ' GETDATE() is evaluated by the database, so this entry takes the server clock rather than
        ' a grid value.
        Valores = Valores & "Fecha = GETDATE(), "
        Valores = Valores & "MantenerPrecio = " & fila.Cells("MantenerPrecio").Value & ", "
        Valores = Valores & "idDependienta = " & fila.Cells("idDependienta").Value & ", "

        If esNuevaLinea Then
            bdTemporal.Insert_BD_Local(Constantes.CONST_NombreTabla_LINEAS_VENTA, Valores, idDispositivoBD, migracion, "")

            ' Starts as ID_DESCONOCIDO; its value after VentaYaCerrada returns is used as the
            ' CAJAS key and inside the incidencia text.
            Dim IdFormaVenta_a_Comprobar As Long = ID_DESCONOCIDO
            If VentaYaCerrada(bdTemporal, Estado.TiendaBD, IdFormaVenta_a_Comprobar, False) Then
                ' The description joins the dates field name, VENTA_S3 with the sale id, the SQL
                ' "today" function, the colon-free hora and the line detail.
                bdTemporal.GenerarIncidencia(Constantes.CONST_NombreTabla_CAJAS, Constantes.CONST_PK_CAJAS & "=" & IdFormaVenta_a_Comprobar, "", "", Constantes.CONST_ACCION_INSERT,
                                                            CLng(fila.Cells("idArticulo").Value),
                                                            Constantes.CONST_NombreCampo_FECHAS_OPERACION & ", " & Constantes.VENTA_S3 & IdFormaVenta_a_Comprobar & ", " & Constantes.CONST_FUNCION_SQL_HOY & ", " &
                                                                Replace(CStr(fila.Cells("hora").Value), ":", "") & "," &
                                                                Constantes.CONST_NombreCampo_LINEAS_VENTA & fila.Cells("Detalle").Value)
            End If
        Else
            ' The filter matches on store and idLinea, so the row changed is the one in the
            ' current store whose idLinea equals this row's.
            bdTemporal.Update_BD_Local(Constantes.CONST_NombreTabla_LINEAS_VENTA, Valores, idDispositivoBD, migracion, "idTiendaBD = " & Estado.TiendaBD & " AND idLinea = " & fila.Cells("idLinea").Value, False, "", "", "", 0)

            Dim IdFormaVenta_a_Comprobar As Long = ID_DESCONOCIDO
            If VentaYaCerrada(bdTemporal, Estado.TiendaBD, IdFormaVenta_a_Comprobar, False) Then
                ' Same record as on insert, but with CONST_ACCION_UPDATE and "(modificada)" in the
                ' text, so edits can be told apart from additions.
                bdTemporal.GenerarIncidencia(Constantes.CONST_NombreTabla_CAJAS, Constantes.CONST_PK_CAJAS & "=" & IdFormaVenta_a_Comprobar, "", "", Constantes.CONST_ACCION_UPDATE,
                                                            CLng(fila.Cells("idArticulo").Value),
                                                            Constantes.CONST_NombreCampo_FECHAS_OPERACION & ", " & Constantes.VENTA_S3 & IdFormaVenta_a_Comprobar & ", " & Constantes.CONST_FUNCION_SQL_HOY & ", (modificada), " &
                                                                Replace(CStr(fila.Cells("hora").Value), ":", "") & "," &
                                                                Constantes.CONST_NombreCampo_LINEAS_VENTA & fila.Cells("Detalle").Value)
            End If
        End If

    End Sub

End Class
