' Builds two reports in the OCUPHORAS table of the report database from movement and customer data
' read through bd_anterior. Each routine clears OCUPHORAS, fills an adapter-bound DataTable to get
' its columns, adds new rows in memory, then sends them in one Update and stamps the header fields
' with a bulk UPDATE. The public fields act as parameters and must be set before either routine is
' called: the connections, the date range, the optional store filter and the header texts. Both
' routines write to OCUPHORAS, so each run replaces the output of the other.
Imports System.Data.OleDb
Partial Public Class Listados_Estadisticas
    ''' <summary>
    ''' Header texts copied into every output row after the insert; their quotes are doubled before
    ''' they go into the SQL.
    ''' </summary>
    Public Emp_Nombre, espacio As String
    Public conexionInformes As OleDbConnection
    Public bdInformes As Utilidades.ConexionBD
    Public migracion As Boolean
    ''' <summary>
    ''' Store filter; an empty string leaves every store in the queries.
    ''' </summary>
    Public tiendaSel As String
    Public desde, hasta As Date
    ''' <summary>
    ''' When True, the occupation report also gets one row per month after the day and week rows.
    ''' </summary>
    Public list_completo As Boolean
    ''' <summary>
    ''' Format used for the #...# date literals in every query built here.
    ''' </summary>
    Private DateFormat As String = Varios.Formatos.FormatoFecha
    ''' <summary>
    ''' Source for the movement and customer reads, while bdInformes receives the writes.
    ''' </summary>
    Public bd_anterior As Utilidades.ConexionBD

    ''' <summary>
    ''' Writes one row per day of the year, then one per week, then optionally one per month, with
    ''' the movement count for each hour in the HORA columns and their total in ClientesN_FLD.
    ''' </summary>
    Public Sub CrearListadoOcupacionXHoras()

        Dim txt As String
        Dim lh As Integer
        Dim Resul As OleDbDataReader
        ' The table is emptied first, so Fill below loads only its columns and the adapter's
        ' Update inserts just this run's rows.
        lh = bdInformes.GrabacionBD("Delete from OCUPHORAS")
        Dim dtOCUPHORAS As New DataTable
        Dim daSQLOcupHoras As New OleDbDataAdapter("Select * From OCUPHORAS", conexionInformes)
        Dim dcbSQLOcupHoras As New OleDbCommandBuilder(daSQLOcupHoras)
        ' Builds the insert command from the SELECT, with parameter names taken from the column
        ' names.
        daSQLOcupHoras.InsertCommand = dcbSQLOcupHoras.GetInsertCommand(True)
        daSQLOcupHoras.Fill(dtOCUPHORAS)
        ' DATEPART "y" gives the day of the year and "h" gives the hour. The date range filters on
        ' FECHA, while the hour comes from HORAsolo.
        txt = "SELECT DATEPART(""y"",FECHA) AS FECHAn, DATEPART(""h"",HORAsolo) AS FECHAHn, count(*) as Cuantos from movimientos  WHERE FECHA BETWEEN #" & Format(desde, DateFormat) & "# AND #" & Format(hasta, DateFormat) & "#"
        If tiendaSel <> "" Then
            txt = txt & " AND tienda = '" & Replace(tiendaSel, "'", "''") & "'"
        End If
        txt = txt & " group by DATEPART(""y"",FECHA), DATEPART(""h"",HORAsolo) order by DATEPART(""y"",FECHA), CUANTOS desc"
        Resul = bd_anterior.ConsultaBD(txt)
        Dim fechaant As Integer
        Dim drSQLOcupHoras As DataRow
        drSQLOcupHoras = dtOCUPHORAS.NewRow
        ' The first record is read apart so fechaant holds a key before the loop compares against
        ' it. A new report row starts whenever FECHAN differs from the previous record, so the
        ' records come ordered by FECHAN.
        If Resul.Read Then
            fechaant = Resul("FECHAN")
            drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
            ' Hour h lands in column HORA(h-6), so a count at hour 14 fills HORA8.
            drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
            drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
        End If
        Do While Resul.Read
            If fechaant = Resul("FECHAN") Then
                drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                ' The period total is the sum of its hourly counts. For example, 5 at hour 10 and
                ' 3 at hour 11 give 8.
                drSQLOcupHoras("ClientesN_FLD") = drSQLOcupHoras("ClientesN_FLD") + Resul("CUANTOS")
            Else
                ' When the key changes, the finished row is added before a new one starts; the
                ' last row is added after the loop.
                dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
                drSQLOcupHoras = dtOCUPHORAS.NewRow
                fechaant = Resul("FECHAN")
                drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
                drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
            End If
        Loop
        dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
        ' Same grouping by week number ("ww"). These rows follow the day rows, and DIAN_FLD holds
        ' the week number instead of the day.
        txt = "SELECT DATEPART(""ww"",FECHA) AS FECHAn, DATEPART(""h"",HORAsolo) AS FECHAHn, count(*) as Cuantos  from movimientos  WHERE FECHA BETWEEN #" & Format(desde, DateFormat) & "# AND #" & Format(hasta, DateFormat) & "#"
        If tiendaSel <> "" Then
            txt = txt & " AND tienda = '" & Replace(tiendaSel, "'", "''") & "'"
        End If
        txt = txt & " group by DATEPART(""ww"",FECHA), DATEPART(""h"",HORAsolo) order by DATEPART(""ww"",FECHA), CUANTOS desc"
        Resul = bd_anterior.ConsultaBD(txt)
        If Resul.Read Then
            drSQLOcupHoras = dtOCUPHORAS.NewRow
            fechaant = Resul("FECHAN")
            drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
            drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
            drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
        End If
        Do While Resul.Read
            If fechaant = Resul("FECHAN") Then
                drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                drSQLOcupHoras("ClientesN_FLD") = drSQLOcupHoras("ClientesN_FLD") + Resul("CUANTOS")
            Else
                dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
                drSQLOcupHoras = dtOCUPHORAS.NewRow
                fechaant = Resul("FECHAN")
                drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
                drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
            End If
        Loop
        dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
        If list_completo Then
            ' Month number ("m") pass, run only when list_completo is set.
            txt = "SELECT DATEPART(""m"",FECHA) AS FECHAn, DATEPART(""h"",HORAsolo) AS FECHAHn, count(*) as Cuantos  from movimientos  WHERE FECHA BETWEEN #" & Format(desde, DateFormat) & "# AND #" & Format(hasta, DateFormat) & "#"
            If tiendaSel <> "" Then
                txt = txt & " AND tienda = '" & Replace(tiendaSel, "'", "''") & "'"
            End If
            txt = txt & " group by DATEPART(""m"",FECHA), DATEPART(""h"",HORAsolo) order by DATEPART(""m"",FECHA), CUANTOS desc"
            Resul = bd_anterior.ConsultaBD(txt)
            drSQLOcupHoras = dtOCUPHORAS.NewRow
            If Resul.Read Then
                fechaant = Resul("FECHAN")
                drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
                drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
            End If
            Do While Resul.Read
                If fechaant = Resul("FECHAN") Then
                    drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                    drSQLOcupHoras("ClientesN_FLD") = drSQLOcupHoras("ClientesN_FLD") + Resul("CUANTOS")
                Else
                    dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
                    drSQLOcupHoras = dtOCUPHORAS.NewRow
                    fechaant = Resul("FECHAN")
                    drSQLOcupHoras("DIAN_FLD") = Resul("FECHAN")
                    drSQLOcupHoras("HORA" & (Resul("FECHAHn") - 6)) = Resul("Cuantos")
                    drSQLOcupHoras("ClientesN_FLD") = Resul("CUANTOS")
                End If
            Loop
            dtOCUPHORAS.Rows.Add(drSQLOcupHoras)
        End If
        ' Only the rows added in memory are sent, as inserts.
        lh = daSQLOcupHoras.Update(dtOCUPHORAS)
        ' With no WHERE clause, every row in OCUPHORAS gets the same header texts and date range.
        bdInformes.GrabacionBD("update OCUPHORAS set EMP_NOM_FLD='" & Replace(Emp_Nombre, "'", "''") & "', ESP_NOM_FLD ='" & Replace(espacio, "'", "''") & "', FEcha_Desde_fld=#" & Format(desde, DateFormat) & "#, Fecha_Hasta_fld =#" & Format(hasta, DateFormat) & "#")
        If migracion Then
            ' In migration mode, the store's movements are deleted through bdInformes after the
            ' report is written, using whatever tiendaSel holds.
            bdInformes.GrabacionBD("Delete from MOVIMIENTOS Where TIENDA = '" & Replace(tiendaSel, "'", "''") & "'")
        End If

    End Sub
    ''' <summary>
    ''' Lists customers whose latest movement is missing or earlier than desde, using OCUPHORAS as
    ''' the output table.
    ''' </summary>
    Public Sub CrearListadoClientesPerdidos()

        Dim txt, txt2 As String
        Dim lh As Integer
        Dim Resul As OleDbDataReader
        lh = bdInformes.GrabacionBD("Delete from OCUPHORAS")
        Dim dtCLIEN As New DataTable
        Dim daCliente As New OleDbDataAdapter("Select * From OCUPHORAS", conexionInformes)
        Dim dcbCliente As New OleDbCommandBuilder(daCliente)
        Dim drCliente As DataRow
        daCliente.InsertCommand = dcbCliente.GetInsertCommand(True)
        daCliente.Fill(dtCLIEN)

        ' The left join keeps customers with no movement; for them the movimientos columns FICHA
        ' and FECHA come back null.
        txt = "Select * from clientes Left join movimientos on clientes.ficha_fld = movimientos.ficha "

        If tiendaSel <> "" Then
            ' A customer passes if either the customer's own store or a movement's store matches.
            txt = txt & "  WHERE CLIENTES.TIENDA = '" & Replace(tiendaSel, "'", "''") & "' or movimientos.tienda = '" & Replace(tiendaSel, "'", "''") & "'"
        End If

        txt = txt & " ORDER BY CLIENTES.TIENDA, FECHA desc "
        Resul = bd_anterior.ConsultaBD(txt)

        ' A customer's rows come newest first, so only the first one read decides.
        Dim vistos As New HashSet(Of Object)
        Do While Resul.Read
            If Not vistos.Add(Resul("FICHA_FLD")) Then Continue Do
            ' A null FECHA means no movement at all. Otherwise the newest date is compared with
            ' desde, and hasta plays no part.
            If IsDBNull(Resul("FECHA")) OrElse Resul("FECHA") < desde Then
                ' Customers without movements get one row with an empty town and cp2_fld set to 0.
                If IsDBNull(Resul("FICHA")) Then
                    drCliente = dtCLIEN.NewRow
                    drCliente("NOMBRE_FLD") = Resul("NOM_FLD") & " " & Resul("APELLIDOS_FLD")
                    drCliente("FICHA_FLD") = Resul("FICHA_FLD")
                    drCliente("Poblacion_FLD") = ""
                    drCliente("cp2_fld") = 0
                    dtCLIEN.Rows.Add(drCliente)
                Else
                    ' Finds the town by joining Localidades on both locality and postal code. A
                    ' customer with no match there produces no row, and several matches produce
                    ' several rows.
                    txt2 = "Select * , Localidades.Prov_Fld from Clientes , Localidades where localidad_fld = localidades.localidades_fld and CLIENTES.CP_FLD = LOCALIDADES.CP_FLD and ficha_fld = " & Resul("Ficha_fld")
                    If tiendaSel <> "" Then
                        txt2 = txt2 & " AND CLIENTES.TIENDA = '" & Replace(tiendaSel, "'", "''") & "'"
                    End If
                    txt2 = txt2 & " order by fecha_alta_fld desc"
                    Dim resulCli As OleDbDataReader = bd_anterior.ConsultaBD(txt2)
                    Do While resulCli.Read
                        drCliente = dtCLIEN.NewRow
                        drCliente("NOMBRE_FLD") = Resul("NOM_FLD") & " " & Resul("APELLIDOS_FLD")
                        ' In this branch FICHA_FLD receives the latest movement date and cp2_fld
                        ' receives the customer card.
                        drCliente("FICHA_FLD") = Resul("FECHA")
                        drCliente("Poblacion_FLD") = resulCli("Localidad_FLD")
                        drCliente("cp2_fld") = Resul("Ficha_fld")
                        dtCLIEN.Rows.Add(drCliente)
                    Loop
                End If
            End If
        Loop
        lh = daCliente.Update(dtCLIEN)
        ' This header update sets Fecha_Desde_fld only, not the end date.
        lh = bdInformes.GrabacionBD("update OCUPHORAS set EMP_NOM_FLD='" & Replace(Emp_Nombre, "'", "''") & "', ESP_NOM_FLD ='" & Replace(espacio, "'", "''") & "', FEcha_Desde_fld=#" & Format(desde, DateFormat) & "#")
    End Sub

End Class
