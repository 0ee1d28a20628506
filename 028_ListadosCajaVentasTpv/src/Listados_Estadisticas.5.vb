Imports System.Data.OleDb
Imports Utilidades
Imports CajaData

Partial Public Class Listados_Estadisticas
    ''' <summary>
    ''' Author filter shared by every query in this class part: values of -1 or below leave the
    ''' queries without an author condition, while any other value, including the default 0, appends
    ''' an AUT_cod condition.
    ''' </summary>
    Public codAutor As Long

    ''' <summary>
    ''' Rebuilds the profit detail table in the reports database. It runs a resource statement on
    ''' that table, reads three groups of header rows from bd_anterior, and maps each row into a new
    ''' DataRow of dt2. It then inserts all of them in one adapter Update and finishes with three
    ''' more statements against the reports database.
    ''' </summary>
    Sub CrearListadoBeneficiosAutores()

        ' Runs before Fill, so the adapter loads the table as it stands after this statement, and
        ' the later Update only inserts the rows built here.
        bdInformes.GrabacionBD(My.Resources.borrar_Detalle_Beneficios)

        Dim rw As OleDbDataReader
        Dim dt2 As New DataTable
        Dim dat As New OleDbDataAdapter(My.Resources.Consulta_Detalle_Beneficios, conexionInformes)
        ' GetInsertCommand(True) names the insert parameters after the columns; Update at the end
        ' depends on this generated command.
        Dim cmb As New OleDbCommandBuilder(dat)
        dat.InsertCommand = cmb.GetInsertCommand(True)
        ' Fill gives dt2 the table's columns, so NewRow below has the right schema; rows loaded
        ' here stay Unchanged and are not re-sent by Update.
        dat.Fill(dt2)

        Dim cadena As String = ""

        ' Dates are wrapped in # delimiters as Access date literals, formatted with DateFormat
        ' between desde and hasta.
        cadena = "SELECT * FROM F_Albaran_cabecera WHERE ALB_alb_fecha>=#" & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)
        ' Point-of-sale program types read ticket headers instead of delivery note headers; the
        ' column mapping below is the same for both.
        If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
            cadena = "SELECT * FROM F_Tiquet_cabecera WHERE TIC_ti_fech>= #" & Format(desde, DateFormat) & _
            StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        End If
        cadena += " order by CAC_cod"
        ' Only applied when codAutor is 0 or greater.
        If codAutor > -1 Then cadena += " AND AUT_cod=" & codAutor

        ' An empty tiendaSel skips the store filter; otherwise its text is inserted unquoted into
        ' four alternative store columns.
        If tiendaSel <> "" Then
            cadena += " and (TIE_tie_cod=" & tiendaSel & " or TIE_tie_cod_alb=" & tiendaSel _
                       & " or TIE_tie_cod_tic=" & tiendaSel & " or ALB_fact_tie_cod=" & tiendaSel & ")"
        End If
        ' The same reader variable is reused for all three queries in turn.
        rw = bd_anterior.ConsultaBD(cadena)
        While rw.Read
            Dim nuevafila As DataRow
            nuevafila = dt2.NewRow

            ' The key defaults to the c_cod value and is replaced by alb_cod_Tipo only when that
            ' column is neither DBNull nor empty.
            nuevafila(My.Resources.alb_cod) = rw(My.Resources.c_cod)
            If Not (IsDBNull(rw(My.Resources.alb_cod_Tipo))) Then
                If rw(My.Resources.alb_cod_Tipo).ToString.Length > 0 Then
                    nuevafila(My.Resources.alb_cod) = rw(My.Resources.alb_cod_Tipo)
                End If
            End If

            nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod)
            nuevafila(My.Resources.aut_nombre) = rw(My.Resources.PRO_razpro)
            nuevafila(My.Resources.Tarifa) = rw(My.Resources.PRO_tarifa_compra)
            nuevafila(My.Resources.DIV_total) = rw(My.Resources.ALB_alb_total)
            nuevafila(My.Resources.CAC_coment) = rw(My.Resources.AUT_nombre)
            nuevafila(My.Resources.CAC_fecha) = rw(StringTable.DecodeString(98910))
            nuevafila(My.Resources.Pro_grupo) = rw(StringTable.DecodeString(98933))
            nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933))

            ' In point-of-sale mode, each row gets an extra lookup keyed by the group code and the
            ' product name.
            If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
                ' iva1 starts at 0 and is passed to the lookup. It is written to the row only
                ' under the condition below.
                Dim iva1 As Double = 0
                Dim fp As String = DbLookups.GetDetailAndAmount(bd_anterior, CLng(rw(StringTable.DecodeString(98933))), CStr(rw(My.Resources.A_NOM_PRO)), iva1)

                ' The reference column becomes the CAC_cod value, a separator text and the string
                ' returned by the lookup. For example, code 12 and lookup text "X" give 12, the
                ' separator, then X.
                nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod) & StringTable.DecodeString(4295) & fp
                If Not (IsDBNull(rw(My.Resources.A_NOM_PRO))) Then
                    ' The comment column is overwritten with the numeric amount only when the
                    ' product name is non-empty and differs from c_S; otherwise it keeps the
                    ' AUT_nombre value set above.
                    If rw(My.Resources.A_NOM_PRO).ToString.Length > 0 _
                        And rw(My.Resources.A_NOM_PRO) <> My.Resources.c_S Then
                        nuevafila(My.Resources.CAC_coment) = iva1
                    End If
                End If
                ' The grouping column is widened from the group code alone to the group code
                ' followed by the product name, so different products in one group stay apart.
                nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933)) & rw(My.Resources.A_NOM_PRO)

            End If
            dt2.Rows.Add(nuevafila)
        End While


        ' Second pass over expense headers; point-of-sale types use a different query text. The
        ' row mapping repeats the first pass exactly.
        cadena = "SELECT * FROM F_Gastos_cabecera WHERE GAS_gas_fecha>= #" & Format(desde, DateFormat) & _
            StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)
        If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
            cadena = StringTable.DecodeString(107930) & Format(desde, DateFormat) & _
            StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        End If
        cadena += " order by CAC_cod"
        If codAutor > -1 Then cadena += " AND AUT_cod=" & codAutor

        ' The store filter here starts with expense-specific resource prefixes and then uses the
        ' same ticket and invoice store columns as the first pass.
        If tiendaSel <> "" Then cadena += My.Resources.Sql_where_GAS_tie_cod & tiendaSel & My.Resources.Sql_or_GAS_tie_cod_alb & tiendaSel & " or TIE_tie_cod_tic=" & tiendaSel & " or ALB_fact_tie_cod=" & tiendaSel & ")"
        rw = bd_anterior.ConsultaBD(cadena)
        While rw.Read
            Dim nuevafila As DataRow
            nuevafila = dt2.NewRow

            nuevafila(My.Resources.alb_cod) = rw(My.Resources.c_cod)
            If Not (IsDBNull(rw(My.Resources.alb_cod_Tipo))) Then
                If rw(My.Resources.alb_cod_Tipo).ToString.Length > 0 Then
                    nuevafila(My.Resources.alb_cod) = rw(My.Resources.alb_cod_Tipo)
                End If
            End If

            nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod)
            nuevafila(My.Resources.aut_nombre) = rw(My.Resources.PRO_razpro)
            nuevafila(My.Resources.Tarifa) = rw(My.Resources.PRO_tarifa_compra)
            nuevafila(My.Resources.DIV_total) = rw(My.Resources.ALB_alb_total)
            nuevafila(My.Resources.CAC_coment) = rw(My.Resources.AUT_nombre)
            nuevafila(My.Resources.CAC_fecha) = rw(StringTable.DecodeString(98910))
            nuevafila(My.Resources.Pro_grupo) = rw(StringTable.DecodeString(98933))
            nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933))

            If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
                Dim iva1 As Double = 0
                Dim fp As String = DbLookups.GetDetailAndAmount(bd_anterior, CLng(rw(StringTable.DecodeString(98933))), CStr(rw(My.Resources.A_NOM_PRO)), iva1)

                nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod) & StringTable.DecodeString(4295) & fp
                If Not (IsDBNull(rw(My.Resources.A_NOM_PRO))) Then
                    If rw(My.Resources.A_NOM_PRO).ToString.Length > 0 _
                        And rw(My.Resources.A_NOM_PRO) <> My.Resources.c_S Then
                        nuevafila(My.Resources.CAC_coment) = iva1
                    End If
                End If
                nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933)) & rw(My.Resources.A_NOM_PRO)

            End If
            dt2.Rows.Add(nuevafila)
        End While


        ' Third pass over credit note headers; both program types build the identical query.
        cadena = "SELECT * FROM F_Abono_cabecera WHERE ABO_fec_abo>=#" & Format(desde, DateFormat) & _
            StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)
        If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
            cadena = "SELECT * FROM F_Abono_cabecera WHERE ABO_fec_abo>=#" & Format(desde, DateFormat) & _
            StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        End If
        cadena += " order by CAC_cod"
        If codAutor > -1 Then cadena += " AND AUT_cod=" & codAutor

        If tiendaSel <> "" Then
            cadena += My.Resources.Sql_where_tie_cod & tiendaSel _
                & My.Resources.Sql_or_tie_cod_ven & tiendaSel _
                & " or TIE_tie_cod_tic=" & tiendaSel _
                & " or ALB_fact_tie_cod=" & tiendaSel & ")"
        End If
        rw = bd_anterior.ConsultaBD(cadena)
        While rw.Read
            Dim nuevafila As DataRow
            nuevafila = dt2.NewRow

            nuevafila(My.Resources.alb_cod) = rw(My.Resources.c_cod)
            If Not (IsDBNull(rw(My.Resources.alb_cod_Tipo))) Then
                If rw(My.Resources.alb_cod_Tipo).ToString.Length > 0 Then
                    nuevafila(My.Resources.alb_cod) = rw(My.Resources.alb_cod_Tipo)
                End If
            End If
            nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod)
            nuevafila(My.Resources.aut_nombre) = rw(My.Resources.PRO_razpro)
            nuevafila(My.Resources.Tarifa) = rw(My.Resources.PRO_tarifa_compra)
            ' The total is stored with its sign flipped. For example, a source total of 50 appears
            ' as -50 in the detail table, unlike the two passes above.
            nuevafila(My.Resources.DIV_total) = -rw(My.Resources.ALB_alb_total)
            nuevafila(My.Resources.CAC_coment) = rw(My.Resources.AUT_nombre)
            nuevafila(My.Resources.CAC_fecha) = -rw(StringTable.DecodeString(98910))
            nuevafila(My.Resources.Pro_grupo) = rw(StringTable.DecodeString(98933))
            nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933))

            If tipo_Programa.Contains("Punto_Venta") Or tipo_Programa.Contains("Punto_Restaurante") Then
                Dim iva1 As Double = 0
                Dim fp As String = DbLookups.GetDetailAndAmount(bd_anterior, CLng(rw(StringTable.DecodeString(98933))), CStr(rw(My.Resources.A_NOM_PRO)), iva1)

                nuevafila(My.Resources.Rfa_prov_rfa_cab) = rw(My.Resources.CAC_cod) & StringTable.DecodeString(4295) & fp
                If Not (IsDBNull(rw(My.Resources.A_NOM_PRO))) Then
                    If rw(My.Resources.A_NOM_PRO).ToString.Length > 0 _
                        And rw(My.Resources.A_NOM_PRO) <> My.Resources.c_S Then
                        nuevafila(My.Resources.CAC_coment) = iva1
                    End If
                End If
                nuevafila(StringTable.DecodeString(37484)) = rw(StringTable.DecodeString(98933)) & rw(My.Resources.A_NOM_PRO)
            End If
            dt2.Rows.Add(nuevafila)
        End While

        ' Sends every row added in the three loops through the generated insert command in one
        ' call.
        dat.Update(dt2)

        ' After the inserts, a margin update runs with Emp_Nombre and espacio spliced into the
        ' resource statement text.
        Dim gr As Integer = bdInformes.GrabacionBD(My.Resources.Actualizar_Margen_Beneficios & Emp_Nombre & StringTable.DecodeString(103988) & espacio & ")")
        ' Only in migration mode, an extra statement runs with the selected store code appended.
        If migracion = True Then
            Dim gr2 As Integer = bdInformes.GrabacionBD(My.Resources.MigracionTiendas & tiendaSel & ")")
        End If
        ' A final statement runs, bounded by the same desde and hasta range used in the queries.
        bdInformes.GrabacionBD(My.Resources.Where_detalle_beneficios_fecha & Format(desde, DateFormat) & My.Resources.Sql_and_Fecha & Format(hasta, DateFormat) & StringTable.DecodeString(7637))

    End Sub
End Class
