' Fills the history form's consumption grid for the number held in _bonoNumber, within the
' cldDesde to cldHasta date range. The grid gets three kinds of rows: sale lines where that number
' is the customer, sale lines where it is the sender, and quota history rows. RefreshConsumption
' clears the grid, adds the customer rows, calls LoadConsumptionRows(True) to append the sender
' rows in light yellow, and then appends the quota rows in yellow. On load, TieneDobleNumeracion
' must run first, because the two configuration flags it sets decide the grid layout and which
' buttons are shown. Every sales and quota table and column name is built from the trimmed
' Util.EmpresaActual code, so that value must be set before any of these queries run.
Imports Utilidades
Imports App

Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends sale lines whose sender is _bonoNumber and never clears the grid, so the caller must
    ''' clear it first. TieneVentasCompartidas is concatenated as text into the WHERE clause: True
    ''' adds "AND True", which keeps every row, and False adds "AND False", which returns no rows.
    ''' </summary>
    Private Sub LoadConsumptionRows(TieneVentasCompartidas As Boolean)
        ' The aliases given here (Fecha, NFactura, Comercial, PVP, Dto, Importe and the others)
        ' are the names the reader uses below, so renaming one here means renaming it in the loop
        ' too.
        Dim cSQL As String = "SELECT V.C" + Util.EmpresaActual.Trim + "_FECHA AS ""Fecha"", V.C" + Util.EmpresaActual.Trim + "_NUM_FACTURA AS ""NFactura"","
        cSQL += " V.C" + Util.EmpresaActual.Trim + "_ALBARAN AS Ticket, "
        cSQL += " V.C" + Util.EmpresaActual.Trim + "_RESPONSABLE_VENTA AS ""Comercial"",V.C" + Util.EmpresaActual.Trim + "_ARTICULO AS ""Articulo"","
        ' When the line has a lot number, the lot is appended to the article description, e.g.
        ' description "X" with lot "L1" becomes "X | Lote: L1"; otherwise the plain description is
        ' used.
        cSQL += " CASE WHEN V.C" + Util.EmpresaActual.Trim + "_N_LOTE is null THEN A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION ELSE concat(A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION , ' | Lote: ',V.C" + Util.EmpresaActual.Trim + "_N_LOTE ) END as ""Descripcion"","
        ' Cantidad joins quantity and unit with a space, and a null unit becomes an empty string.
        ' A null discount amount becomes 0, so Dto is never null.
        cSQL += " concat(V.C" + Util.EmpresaActual.Trim + "_CANTIDAD,' ', ifNull(V.C" + Util.EmpresaActual.Trim + "_UNIDADES,'')) as Cantidad,V.C" + Util.EmpresaActual.Trim + "_IMPORTE_VENTA ""PVP"",coalesce(v.c" + Util.EmpresaActual.Trim + "_descuento_importe,0) as ""Dto"",V.C" + Util.EmpresaActual.Trim + "_TOTAL_VENTA AS ""Importe"""
        cSQL += " ,V.C" + Util.EmpresaActual.Trim + "_ENVIADOR as ""Enviador"", vmp.Fecha_Envio"
        ' V.Compartida is 1 when the line's own shared flag is set or a shared-group row of type
        ' 'V' exists for the sale; otherwise it is null.
        cSQL += " ,case when v.c" + Util.EmpresaActual.Trim + "_venta_compartida or VCG.C" + Util.EmpresaActual.Trim + "_ID_VENTA is not null then 1 else null End as ""V.Compartida"""
        ' SEGUIMIENTO is tested in order. It is 'Venta Validada' if the printed or sent flag is
        ' 'T'. Otherwise it is 'Venta Enviada' if the status contains Preparado or Enviado and a
        ' ship date exists. Otherwise it is 'Venta Preparada Pdte. Envio' if the status is
        ' Pendiente or the latest history entry matches both text patterns. Otherwise it is an
        ' empty string.
        cSQL += ", seguimiento, case when (IFNULL(v.C" + Util.EmpresaActual.Trim + "_IMPRESA, '') = 'T' or IFNULL(v.C" + Util.EmpresaActual.Trim + "_ENVIADA, '') = 'T') then 'Venta Validada' Else case when (TES.C" + Util.EmpresaActual.Trim + "_ESTADO like '%Preparado%' OR TES.C" + Util.EmpresaActual.Trim + "_ESTADO like '%Enviado%') and not vmp.fecha_envio is null then 'Venta Enviada'  Else  case when ( TES.C" + Util.EmpresaActual.Trim + "_ESTADO = 'Pendiente' or (HISV.motivo like '%Pasado a Preparacion%' and HISV.factura_envio like '%Entregado%')) then 'Venta Preparada Pdte. Envio' Else '' end end end as ""SEGUIMIENTO""  "

        cSQL += " ,hisv.PreparadoPorYFecha "
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_VENTAS_LINEAS V "
        cSQL += " LEFT JOIN A" + Util.EmpresaActual.Trim + "_ARTICULOS as A ON V.C" + Util.EmpresaActual.Trim + "_ARTICULO=A.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " LEFT JOIN V" + Util.EmpresaActual.Trim + "_VENTAS AS VTA ON V.C" + Util.EmpresaActual.Trim + "_N_DOCUMENTO=VTA.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " LEFT JOIN V" + Util.EmpresaActual.Trim + "_VTAS_INFO_ADICIONAL as vmp on vta.c" + Util.EmpresaActual.Trim + "_codigo = vmp.id_venta "
        cSQL += "     left join V" + Util.EmpresaActual.Trim + "_ventas_compartidas_grupos vcg on vcg.C" + Util.EmpresaActual.Trim + "_ID_VENTA=vta.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += "     AND vcg.C" + Util.EmpresaActual.Trim + "_TIPO_VENTA='V' "
        cSQL += "     left join T" + Util.EmpresaActual.Trim + "_ESTADO_VENTAS TES on TES.C" + Util.EmpresaActual.Trim + "_ID_ESTADO = vta.C" + Util.EmpresaActual.Trim + "_IDESTADOTPV "

        ' The derived table joins line history to the store history in the TPV database. It keeps
        ' only the history row whose code is the maximum for some document, then gives the user
        ' and the date joined by a line feed as PreparadoPorYFecha.
        cSQL += " LEFT JOIN (" + vbCr
        cSQL += "Select IdVenta,Documento, PreparadoPorYFecha , Motivo,Factura_Envio from  "

        cSQL += "(SELECT distinct his.C" + Util.EmpresaActual.Trim + "_NUM_DOCUMENTO as IdVenta, his.C" + Util.EmpresaActual.Trim + "_DOCUMENTO as Documento,hisv.C" + Util.EmpresaActual.Trim + "_Venta_Factura_Envio as Factura_Envio, " & Chr(13)
        cSQL += " hisV.c" + Util.EmpresaActual.Trim + "_motivo Motivo, " & Chr(13)
        cSQL += " CONVERT(CONCAT(hisv.c" + Util.EmpresaActual.Trim + "_usuario, CHAR(10), his.c" + Util.EmpresaActual.Trim + "_fecha USING utf8) USING utf8) as PreparadoPorYFecha,his.C" + Util.EmpresaActual.Trim + "_CODIGO" & Chr(13)
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_HIS_VENTAS_LINEAS his" & Chr(13)
        cSQL += " join " + Util.cBaseDatosTPV + ".gt" + Util.EmpresaActual.Trim + "_tienda_hist_ventas hisv on hisV.c" + Util.EmpresaActual.Trim + "_codigo_encaja = his.c" + Util.EmpresaActual.Trim + "_codigo" & Chr(13)
        cSQL += ") historico" & Chr(13)
        ' Joining on the per-document maximum code drops older history rows, so each document
        ' contributes at most its newest entry to the outer left join.
        cSQL += "join ( " & Chr(13)
        cSQL += " Select max(c" + Util.EmpresaActual.Trim + "_codigo)as Codigo2, c" + Util.EmpresaActual.Trim + "_documento as Documento2 " & Chr(13)
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_HIS_VENTAS_LINEAS" & Chr(13)
        cSQL += "  GROUP BY c" + Util.EmpresaActual.Trim + "_documento" & Chr(13)
        cSQL += ") Codigos On codigos.Codigo2 = historico.c" + Util.EmpresaActual.Trim + "_codigo" & Chr(13)

        cSQL += ") hisv  on hisv.idVenta = VTA.c" + Util.EmpresaActual.Trim + "_codigo"

        ' Matches the sender column, not the customer column; this is the only difference in the
        ' filter from the first query in RefreshConsumption.
        cSQL += " WHERE v.C" + Util.EmpresaActual.Trim + "_ENVIADOR = " + CStr(_bonoNumber)
        ' BETWEEN includes both ends of the range, and the dates are formatted with _dateFormat so
        ' they compare against the stored date column.
        cSQL += " AND v.C" + Util.EmpresaActual.Trim + "_FECHA BETWEEN '" + Format(cldDesde.Value, _dateFormat) + "' AND '" + Format(cldHasta.Value, _dateFormat) + "' AND " + CStr(TieneVentasCompartidas)
        cSQL += " order by ""Fecha"" desc,""NFactura"",""Comercial"""

        Dim DtrLinea As DataTableReader
        Dim lInd As Integer
        Dim sComercial As String
        DtrLinea = _dbConnection.ConsultaBD_DataTableReader(cSQL)
        While DtrLinea.Read
            lInd = gridConsumo.Rows.Add()
            ' sComercial is an empty string when Comercial is null, which chooses the sign of the
            ' PVP shown below.
            sComercial = IIf(IsDBNull(DtrLinea("Comercial")), "", DtrLinea("Comercial"))

            gridConsumo.Rows(lInd).Cells("Enviador").Value = DtrLinea("Enviador")
            gridConsumo.Rows(lInd).Cells("Ticket").Value = DtrLinea("Ticket")

            gridConsumo.Rows(lInd).Cells("Fecha").Value = Format(DtrLinea("Fecha"), "dd/MM/yyyy")
            gridConsumo.Rows(lInd).Cells("NFactura").Value = DtrLinea("NFactura")
            gridConsumo.Rows(lInd).Cells("Comercial").Value = DtrLinea("Comercial")
            ' When a row has no sales person, its PVP is shown negated, e.g. a PVP of 25 with a
            ' null Comercial appears as -25.
            If sComercial <> "" Then
                gridConsumo.Rows(lInd).Cells("Pvp").Value = DtrLinea("PVP")
            Else
                gridConsumo.Rows(lInd).Cells("Pvp").Value = -DtrLinea("PVP")
            End If
            gridConsumo.Rows(lInd).Cells("Dto").Value = DtrLinea("Dto")
            gridConsumo.Rows(lInd).Cells("Importe").Value = DtrLinea("Importe")
            gridConsumo.Rows(lInd).Cells("Articulo").Value = DtrLinea("Articulo")
            gridConsumo.Rows(lInd).Cells("Descripcion").Value = DtrLinea("Descripcion")
            ' Light yellow marks rows that come from the sender query.
            gridConsumo.Rows(lInd).DefaultCellStyle.BackColor = Color.LightYellow
        End While
        DtrLinea.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole consumption grid: first the customer sale lines, then the sender lines,
    ''' then the quota rows, each from its own query.
    ''' </summary>
    Private Sub RefreshConsumption()
        _autoRefresh = True
        Dim cSQL As String = ""

        ' The grid must be emptied here because both LoadConsumptionRows and the quota loop only
        ' add rows.
        If gridConsumo.Rows.Count > 0 Then gridConsumo.Rows.Clear()
        ' The query returns Cantidad, but none of the loops write it to a cell, so the Cant column
        ' is hidden.
        gridConsumo.Columns("Cant").Visible = False

        cSQL = "SELECT V.C" + Util.EmpresaActual.Trim + "_FECHA AS ""Fecha"", V.C" + Util.EmpresaActual.Trim + "_NUM_FACTURA AS ""NFactura"","
        cSQL += " V.C" + Util.EmpresaActual.Trim + "_ALBARAN AS Ticket, "
        cSQL += " V.C" + Util.EmpresaActual.Trim + "_RESPONSABLE_VENTA AS ""Comercial"",V.C" + Util.EmpresaActual.Trim + "_ARTICULO AS ""Articulo"","
        cSQL += " CASE WHEN V.C" + Util.EmpresaActual.Trim + "_N_LOTE is null THEN A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION ELSE concat(A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION , ' | Lote: ',V.C" + Util.EmpresaActual.Trim + "_N_LOTE ) END as ""Descripcion"","
        cSQL += " concat(V.C" + Util.EmpresaActual.Trim + "_CANTIDAD,' ', ifNull(V.C" + Util.EmpresaActual.Trim + "_UNIDADES,'')) as Cantidad,V.C" + Util.EmpresaActual.Trim + "_IMPORTE_VENTA ""PVP"",coalesce(v.c" + Util.EmpresaActual.Trim + "_descuento_importe,0) as ""Dto"",V.C" + Util.EmpresaActual.Trim + "_TOTAL_VENTA AS ""Importe"""
        cSQL += " ,V.C" + Util.EmpresaActual.Trim + "_ENVIADOR as ""Enviador"", vmp.Fecha_Envio"
        cSQL += " ,case when v.c" + Util.EmpresaActual.Trim + "_venta_compartida or VCG.C" + Util.EmpresaActual.Trim + "_ID_VENTA is not null then 1 else null End as ""V.Compartida"""
        cSQL += ", seguimiento, case when (IFNULL(v.C" + Util.EmpresaActual.Trim + "_IMPRESA, '') = 'T' or IFNULL(v.C" + Util.EmpresaActual.Trim + "_ENVIADA, '') = 'T') then 'Venta Validada' Else case when (TES.C" + Util.EmpresaActual.Trim + "_ESTADO like '%Preparado%' OR TES.C" + Util.EmpresaActual.Trim + "_ESTADO like '%Enviado%') and not vmp.fecha_envio is null then 'Venta Enviada'  Else  case when ( TES.C" + Util.EmpresaActual.Trim + "_ESTADO = 'Pendiente' or (HISV.motivo like '%Pasado a Preparacion%' and HISV.factura_envio like '%Entregado%')) then 'Venta Preparada Pdte. Envio' Else '' end end end as ""SEGUIMIENTO""  "
        cSQL += " ,hisv.""PreparadoPorYFecha"" "
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_VENTAS_LINEAS V "
        cSQL += " LEFT JOIN A" + Util.EmpresaActual.Trim + "_ARTICULOS as A ON V.C" + Util.EmpresaActual.Trim + "_ARTICULO=A.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " LEFT JOIN V" + Util.EmpresaActual.Trim + "_VENTAS AS VTA ON V.C" + Util.EmpresaActual.Trim + "_N_DOCUMENTO=VTA.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " LEFT JOIN V" + Util.EmpresaActual.Trim + "_VTAS_INFO_ADICIONAL as vmp on vta.c" + Util.EmpresaActual.Trim + "_codigo = vmp.id_venta "
        cSQL += "     left join V" + Util.EmpresaActual.Trim + "_ventas_compartidas_grupos vcg on vcg.C" + Util.EmpresaActual.Trim + "_ID_VENTA=vta.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += "     AND vcg.C" + Util.EmpresaActual.Trim + "_TIPO_VENTA='V' "
        cSQL += "     left join T" + Util.EmpresaActual.Trim + "_ESTADO_VENTAS TES on TES.C" + Util.EmpresaActual.Trim + "_ID_ESTADO = vta.C" + Util.EmpresaActual.Trim + "_IDESTADOTPV "

        cSQL += " LEFT JOIN (" + vbCr
        cSQL += "Select IdVenta,Documento, PreparadoPorYFecha , Motivo,Factura_Envio from  "

        cSQL += "(SELECT distinct his.C" + Util.EmpresaActual.Trim + "_NUM_DOCUMENTO as IdVenta, his.C" + Util.EmpresaActual.Trim + "_DOCUMENTO as Documento,hisv.C" + Util.EmpresaActual.Trim + "_Venta_Factura_Envio as Factura_Envio, " & Chr(13)
        cSQL += " hisV.c" + Util.EmpresaActual.Trim + "_motivo Motivo, " & Chr(13)
        cSQL += " CONVERT(CONCAT(hisv.c" + Util.EmpresaActual.Trim + "_usuario, CHAR(10), his.c" + Util.EmpresaActual.Trim + "_fecha USING utf8) USING utf8) as PreparadoPorYFecha,his.C" + Util.EmpresaActual.Trim + "_CODIGO" & Chr(13)
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_HIS_VENTAS_LINEAS his" & Chr(13)
        cSQL += " join " + Util.cBaseDatosTPV + ".gt" + Util.EmpresaActual.Trim + "_tienda_hist_ventas hisv on hisV.c" + Util.EmpresaActual.Trim + "_codigo_encaja = his.c" + Util.EmpresaActual.Trim + "_codigo" & Chr(13)
        cSQL += ") historico" & Chr(13)
        cSQL += "join ( " & Chr(13)
        cSQL += " Select max(c" + Util.EmpresaActual.Trim + "_codigo)as Codigo2, c" + Util.EmpresaActual.Trim + "_documento as Documento2 " & Chr(13)
        cSQL += " FROM V" + Util.EmpresaActual.Trim + "_HIS_VENTAS_LINEAS" & Chr(13)
        cSQL += "  GROUP BY c" + Util.EmpresaActual.Trim + "_documento" & Chr(13)
        cSQL += ") Codigos On codigos.Codigo2 = historico.c" + Util.EmpresaActual.Trim + "_codigo" & Chr(13)

        cSQL += ") hisv  on hisv.idVenta = VTA.c" + Util.EmpresaActual.Trim + "_codigo"

        ' Filters on the customer column for the same date range; the SELECT and the joins match
        ' LoadConsumptionRows.
        cSQL += " WHERE V.C" + Util.EmpresaActual.Trim + "_CLIENTE = " + CStr(_bonoNumber)
        cSQL += " AND v.C" + Util.EmpresaActual.Trim + "_FECHA BETWEEN '" + Format(cldDesde.Value, _dateFormat) + "' AND '" + Format(cldHasta.Value, _dateFormat) + "'"
        ' MySQL sorts nulls last in descending order, so shared sales (value 1) come before the
        ' others, and within each group rows are ordered newest first.
        cSQL += " order by ""V.Compartida"" desc,""Fecha"" desc,""NFactura"","""",""Comercial"""

        Dim DtrLinea As DataTableReader
        Dim lInd As Integer
        DtrLinea = _dbConnection.ConsultaBD_DataTableReader(cSQL)
        While DtrLinea.Read
            lInd = gridConsumo.Rows.Add()
            ' Customer rows get a blank Enviador and keep the default row colour, which sets them
            ' apart from the coloured sender and quota rows.
            gridConsumo.Rows(lInd).Cells("Enviador").Value = ""
            gridConsumo.Rows(lInd).Cells("Ticket").Value = DtrLinea("Ticket")

            gridConsumo.Rows(lInd).Cells("Fecha").Value = Format(DtrLinea("Fecha"), "dd/MM/yyyy")
            gridConsumo.Rows(lInd).Cells("NFactura").Value = DtrLinea("NFactura")
            gridConsumo.Rows(lInd).Cells("Comercial").Value = DtrLinea("Comercial")
            gridConsumo.Rows(lInd).Cells("Pvp").Value = DtrLinea("PVP")
            gridConsumo.Rows(lInd).Cells("Dto").Value = DtrLinea("Dto")
            gridConsumo.Rows(lInd).Cells("Importe").Value = DtrLinea("Importe")
            gridConsumo.Rows(lInd).Cells("Articulo").Value = DtrLinea("Articulo")
            gridConsumo.Rows(lInd).Cells("Descripcion").Value = DtrLinea("Descripcion")

            ' When _databaseName contains one of the shared-sales labels, the sales person shown
            ' is replaced by the employee names for that ticket. This happens only when the lookup
            ' returns a non-empty string; otherwise the queried value stays. The ticket value must
            ' convert to Long through CLng.
            If _databaseName.Contains("« Ventas Compartidas » Comercial") Or
            _databaseName.Contains("« Ventas Compartidas » Enviador") Or
                _databaseName.Contains("« Ventas Compartidas » Clientes") Or _databaseName.Contains("« Ventas Compartidas » Comercial Hijos Enviador") Or _databaseName.Contains("« Ventas Compartidas » Comercial Hijos Clientes") Then
                Dim Nombre As String = ObtenerEmpleadosVentasCompartidas(_dbConnection, CLng(DtrLinea("Ticket")), False)
                If (Nombre.Length > 0) Then
                    gridConsumo.Rows(lInd).Cells("Comercial").Value = Nombre
                End If
            End If
        End While
        DtrLinea.Close()

        ' Passing True makes the extra condition always true, so all sender lines in the range are
        ' appended after the customer rows.
        LoadConsumptionRows(True)

        'Utilizamos la Cuota del Cliente-Comercial
        cSQL = "SELECT C" + Util.EmpresaActual.Trim + "_FECHA AS ""Fecha"",VTA.C" + Util.EmpresaActual.Trim + "_NUM_FACTURA AS ""NFactura"","
        cSQL += "C" + Util.EmpresaActual.Trim + "_ALBARAN AS Ticket,  "
        cSQL += " C" + Util.EmpresaActual.Trim + "_RESPONSABLE_VENTA AS ""Comercial"", CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_ARTICULO AS ""Articulo"","
        ' Quota rows fix Cantidad to 1 and PVP and Dto to 0, and sum the sale amount as Importe.
        ' The tracking columns are filled with nulls so the row has the same shape as the sale
        ' queries.
        cSQL += " CASE WHEN CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_N_LOTE is null THEN A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION ELSE concat(A.C" + Util.EmpresaActual.Trim + "_DESCRIPCION , ' | Lote: ',CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_N_LOTE ) END as ""Descripcion"",1 AS Cantidad,0 as ""PVP"",0 as ""Dto"",sum(C" + Util.EmpresaActual.Trim + "_IMPORTE_VENTA) AS ""Importe"",CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_ENVIADOR as ""Enviador"", null as ""Fecha_Envio"",null as ""V.Compartida"",null as ""SEGUIMIENTO"", Null as ""PreparadoPorYFecha""  "
        ' Quota history is read from the TPV database named by Util.cBaseDatosTPV, not from the
        ' current database.
        cSQL += " FROM " + Util.cBaseDatosTPV + ".GT" + Util.EmpresaActual.Trim + "_HIST_CUOTAS as CUOTA_CLIENTE "
        cSQL += " LEFT JOIN A" + Util.EmpresaActual.Trim + "_ARTICULOS as A ON CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_ARTICULO=A.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " LEFT JOIN V" + Util.EmpresaActual.Trim + "_VENTAS as VTA ON CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_CODIGO=VTA.C" + Util.EmpresaActual.Trim + "_CODIGO "
        cSQL += " WHERE CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_CLIENTE = " + CStr(_bonoNumber)
        cSQL += " AND CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_FECHA BETWEEN '" + Format(cldDesde.Value, _dateFormat) + "' AND '" + Format(cldHasta.Value, _dateFormat) + "'"
        ' Grouping by quota id folds repeated entries into one row, e.g. two rows with the same id
        ' and amounts 10 and 15 give one row with Importe 25.
        cSQL += " group by CUOTA_CLIENTE.C" + Util.EmpresaActual.Trim + "_ID"

        DtrLinea = _dbConnection.ConsultaBD_DataTableReader(cSQL)
        While DtrLinea.Read
            lInd = gridConsumo.Rows.Add()
            gridConsumo.Rows(lInd).Cells("Enviador").Value = ""
            gridConsumo.Rows(lInd).Cells("Ticket").Value = DtrLinea("Ticket")
            gridConsumo.Rows(lInd).Cells("Fecha").Value = Format(DtrLinea("Fecha"), "dd/MM/yyyy")
            gridConsumo.Rows(lInd).Cells("NFactura").Value = DtrLinea("NFactura")
            gridConsumo.Rows(lInd).Cells("Comercial").Value = DtrLinea("Comercial")
            gridConsumo.Rows(lInd).Cells("Pvp").Value = DtrLinea("PVP")
            gridConsumo.Rows(lInd).Cells("Dto").Value = DtrLinea("Dto")
            gridConsumo.Rows(lInd).Cells("Importe").Value = DtrLinea("Importe")
            gridConsumo.Rows(lInd).Cells("Articulo").Value = DtrLinea("Articulo")
            gridConsumo.Rows(lInd).Cells("Descripcion").Value = DtrLinea("Descripcion")
            ' Yellow marks quota rows, which distinguishes them from the light-yellow sender rows.
            gridConsumo.Rows(lInd).DefaultCellStyle.BackColor = Color.Yellow
        End While
        DtrLinea.Close()
    End Sub

    ''' <summary>
    ''' TieneDobleNumeracion runs first because the two flags it sets are tested just below to
    ''' choose the layout.
    ''' </summary>
    Private Sub OnFormLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        TieneDobleNumeracion()

        ' The consumption panel takes the same position as the observations frame.
        PanelConsumo.Location = frObservaciones.Location

        ' Only when both configuration flags are set does the grid move to (5,5), take the panel's
        ' size, and show the invoices and tickets buttons.
        If _autoPrintEnabled = True And _pendingRefresh = True Then
            gridConsumo.Left = 5
            gridConsumo.Top = 5
            gridConsumo.Size = PanelConsumo.Size

            cmdFacturas.Visible = True
            cmdTickets.Visible = True
        End If


        QueryHelpers.SetPanelVisibility(_databaseName, Frame4)

        UpdateButtonVisibility()

        LoadTicketPrinterSettings()

        ObtenerDecimales()

        ' Gives the observations button the focus colour from _colorizer.
        cmd_Observaciones.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    ''' <summary>
    ''' Reads two keys from gc_configuracion and sets form state from them. Neither flag is set back
    ''' to False here, so flags set earlier remain True.
    ''' </summary>
    Public Sub TieneDobleNumeracion()
        Dim Dr As DataTableReader

        Dr = _dbConnection.ConsultaBD_DataTableReader("SELECT el_valor FROM gc_configuracion where el_codigo =  'TPV_CON_STOCK'")
        ' Any row for TPV_CON_STOCK turns on _autoPrintEnabled, whatever el_valor holds.
        If Dr.Read Then
            _autoPrintEnabled = True
        End If
        Dr.Close()
        Dr = _dbConnection.ConsultaBD_DataTableReader("SELECT el_valor FROM gc_configuracion where el_codigo =  'BOPOS'")
        If Dr.Read Then
            ' IsDBNull returns a Boolean and False equals 0, so this branch runs only when
            ' el_valor is not null.
            If IsDBNull(Dr("El_Valor")) = 0 Then
                _defaultText = Dr("El_Valor")
                ' Only the exact values "Si" or "si" set _pendingRefresh and rename the tickets
                ' button, so "SI" or "si " leave them unchanged. _defaultText receives any
                ' non-null value.
                If Dr("El_Valor").Equals("Si") Or Dr("El_Valor").Equals("si") Then
                    _pendingRefresh = True
                    cmdTickets.Text = "Ver Tickets BOPOS"
                End If
            End If
        End If
        ' The second reader is closed here just as the first was closed before it was reused.
        Dr.Close()
    End Sub
End Class
