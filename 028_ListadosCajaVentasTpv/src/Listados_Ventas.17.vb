Imports System.Data.OleDb
Imports Utilidades.Cadenas
Imports Utilidades.Fechas
Imports Utilidades.Ficheros
Imports System.Drawing.Imaging
Imports Utilidades.Email
Imports CajaData

Imports Utilidades.ConversorNumerosALetras

Partial Public Class Listados_Ventas

    'Declaar Variables

    Public Sub CrearListadoProductosVendidos()

        ' Holds the SQL text for each of the sales queries in turn. It is rebuilt from scratch
        ' before every query, so no filter text carries over from one query to the next.
        Dim cadena As String = ""
        Dim dr As OleDbDataReader
        Dim empleado As String = ""

        ' A codEmpleado of -1 means no employee filter. The employee column on every row then gets
        ' a fixed decoded label instead of nombreEmpleado.
        If codEmpleado = -1 Then
            empleado = StringTable.DecodeString(198359)
        Else
            empleado = nombreEmpleado
        End If

        Dim numFila As Integer
        ' This statement runs on bdInformes before the adapter reads the report table. Any change
        ' it makes is therefore already visible to Fill and is done before any row is inserted.
        numFila = bdInformes.GrabacionBD(StringTable.DecodeString(121))


        Dim dt As New DataTable
        Dim cmd As OleDbDataAdapter
        ' The adapter over conexionInformes is filled only to give dt the report table's columns
        ' and current rows. Rows built with dt.NewRow then match that schema.
        cmd = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        'Añadir las anotaciones para actaulziar
        Dim cmdBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(cmd)
        ' The command builder derives an INSERT from the adapter's SELECT, with parameters named
        ' after the columns. Every row added below has state Added, so Update at the end sends
        ' each one through this command.
        cmd.InsertCommand = CType(cmdBuilder.GetInsertCommand(True), OleDbCommand)
        cmd.Fill(dt)

        'Abrimos el DataTable y añadimos los datos seleccionados
        cadena = StringTable.DecodeString(198370) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(199482)

        ' Each filter is appended only when it is set; -1 means all employees here and all
        ' suppliers for codProveedor. The date range is always applied, formatted with DateFormat.
        If codEmpleado = -1 Then
        Else
            cadena = cadena & StringTable.DecodeString(199565) & codEmpleado
        End If

        If codProveedor = -1 Then
        Else
            cadena = cadena & StringTable.DecodeString(98601) & codProveedor
        End If

        ' An empty tiendaSel means every shop. Otherwise the shop code is spliced into the
        ' condition four times, between fixed fragments.
        If Not tiendaSel = "" Then
            cadena = cadena & StringTable.DecodeString(83957) & tiendaSel & StringTable.DecodeString(199636) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
        End If

        ' The closing fragment is appended after all optional filters, so they stay inside the
        ' query body.
        cadena = cadena & StringTable.DecodeString(199711)
        ' Each result row is copied into a new dt row, and the reader is read forward once.
        dr = MainDatabase.ConsultaBD(cadena)
        While dr.Read
            Dim NewRow As DataRow = dt.NewRow()
            ' The header fields (Emp_Nombre, espacio, the date range and the employee label) are
            ' repeated on every row. The migracion column is filled only when that flag is on.
            NewRow(StringTable.DecodeString(40640)) = Emp_Nombre
            NewRow(StringTable.DecodeString(40655)) = espacio
            If migracion Then NewRow(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            NewRow(StringTable.DecodeString(1944)) = Desde
            NewRow(StringTable.DecodeString(1957)) = Hasta
            NewRow(StringTable.DecodeString(5830)) = empleado
            NewRow(StringTable.DecodeString(199776)) = dr.Item(StringTable.DecodeString(15234))
            ' Left keeps at most the first 50 characters; shorter values pass through unchanged.
            NewRow(StringTable.DecodeString(1912)) = Microsoft.VisualBasic.Left(dr.Item(StringTable.DecodeString(11984)), 50)
            NewRow(StringTable.DecodeString(84199)) = dr.Item(StringTable.DecodeString(24847))
            ' Without impuestoincluido the amount is the sum of two source fields, so 100 and 21
            ' give 121. With it, only the first field is taken, giving 100.
            If Not impuestoincluido Then
                NewRow(StringTable.DecodeString(4404)) = dr.Item(StringTable.DecodeString(8138)) + dr.Item(StringTable.DecodeString(8151))
            Else
                NewRow(StringTable.DecodeString(4404)) = dr.Item(StringTable.DecodeString(8138))
            End If
            ' When this source field equals 4, quantity and amount are forced to 0. This must come
            ' after both are assigned, or the later assignment would overwrite the zeros.
            If dr.Item(StringTable.DecodeString(8083)) = 4 Then
                NewRow(StringTable.DecodeString(84199)) = 0
                NewRow(StringTable.DecodeString(4404)) = 0
            End If

            NewRow(StringTable.DecodeString(4360)) = dr.Item(StringTable.DecodeString(15158))
            NewRow(StringTable.DecodeString(5802)) = dr.Item(StringTable.DecodeString(199795))
            ' A default label is set first and replaced only when FacturasPeruChile is on.
            NewRow(StringTable.DecodeString(5881)) = StringTable.DecodeString(199814)
            If FacturasPeruChile Then NewRow(StringTable.DecodeString(5881)) = StringTable.DecodeString(199827)

            dt.Rows.Add(NewRow)
        End While

        ' The second query uses the same date range and the same employee, supplier and shop
        ' filters, with its own fragments. Its rows are appended to the same dt after the first
        ' query's rows.
        cadena = StringTable.DecodeString(199862) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(201026)

        If codEmpleado = -1 Then
        Else
            cadena = cadena & StringTable.DecodeString(201113) & codEmpleado
        End If

        If codProveedor = -1 Then
        Else
            cadena = cadena & StringTable.DecodeString(98601) & codProveedor
        End If

        If Not tiendaSel = "" Then
            cadena = cadena & StringTable.DecodeString(151784) & tiendaSel & StringTable.DecodeString(201188) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
        End If

        cadena = cadena & StringTable.DecodeString(201267)
        dr = MainDatabase.ConsultaBD(cadena)
        While dr.Read
            Dim NewRow As DataRow = dt.NewRow()
            NewRow(StringTable.DecodeString(40640)) = Emp_Nombre
            NewRow(StringTable.DecodeString(40655)) = espacio
            If migracion Then NewRow(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
            NewRow(StringTable.DecodeString(1944)) = Desde
            NewRow(StringTable.DecodeString(1957)) = Hasta
            NewRow(StringTable.DecodeString(5830)) = empleado
            NewRow(StringTable.DecodeString(199776)) = dr.Item(StringTable.DecodeString(15234))
            NewRow(StringTable.DecodeString(1912)) = Microsoft.VisualBasic.Left(dr.Item(StringTable.DecodeString(11984)), 50)
            NewRow(StringTable.DecodeString(84199)) = dr.Item(StringTable.DecodeString(24847))
            If Not impuestoincluido Then
                NewRow(StringTable.DecodeString(4404)) = dr.Item(StringTable.DecodeString(8138)) + dr.Item(StringTable.DecodeString(8151))
            Else
                NewRow(StringTable.DecodeString(4404)) = dr.Item(StringTable.DecodeString(8138))
            End If
            If dr.Item(StringTable.DecodeString(8083)) = 4 Then
                NewRow(StringTable.DecodeString(84199)) = 0
                NewRow(StringTable.DecodeString(4404)) = 0
            End If

            NewRow(StringTable.DecodeString(4360)) = dr.Item(StringTable.DecodeString(15158))
            NewRow(StringTable.DecodeString(5802)) = dr.Item(StringTable.DecodeString(199795))
            ' IIf evaluates both decoded strings and keeps the one chosen by FacturasPeruChile.
            ' The result matches the If pattern of the first loop, but with other labels.
            NewRow(StringTable.DecodeString(5881)) = IIf(FacturasPeruChile, StringTable.DecodeString(137075), StringTable.DecodeString(137128))
            dt.Rows.Add(NewRow)
        End While

        ' The third query runs only when List_Completo is set. It appends the shop filter before
        ' the employee and supplier filters.
        If List_Completo Then
            cadena = StringTable.DecodeString(201336) & Format(Desde, DateFormat) & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(202660)


            If Not tiendaSel = "" Then
                cadena = cadena & StringTable.DecodeString(202952) & tiendaSel & StringTable.DecodeString(203047) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(98717) & tiendaSel & StringTable.DecodeString(1098)
            End If
            If codEmpleado = -1 Then
            Else
                cadena = cadena & StringTable.DecodeString(203146) & codEmpleado
            End If

            If codProveedor = -1 Then
            Else
                cadena = cadena & StringTable.DecodeString(98601) & codProveedor
            End If

            cadena = cadena & StringTable.DecodeString(203241)
            dr = MainDatabase.ConsultaBD(cadena)
            While dr.Read
                Dim NewRow As DataRow = dt.NewRow()
                NewRow(StringTable.DecodeString(40640)) = Emp_Nombre
                NewRow(StringTable.DecodeString(40655)) = espacio
                If migracion Then NewRow(StringTable.DecodeString(92887)) = StringTable.DecodeString(92902) & tiendaSel
                NewRow(StringTable.DecodeString(1944)) = Desde
                NewRow(StringTable.DecodeString(1957)) = Hasta
                NewRow(StringTable.DecodeString(5830)) = empleado
                NewRow(StringTable.DecodeString(199776)) = dr.Item(StringTable.DecodeString(15234))
                NewRow(StringTable.DecodeString(1912)) = Microsoft.VisualBasic.Left(dr.Item(StringTable.DecodeString(11984)), 50)
                NewRow(StringTable.DecodeString(84199)) = dr.Item(StringTable.DecodeString(24847))
                ' Here the amount is always the first field alone, whatever impuestoincluido is.
                ' The label at 170 is always the default one, without the FacturasPeruChile
                ' switch.
                NewRow(StringTable.DecodeString(4404)) = dr.Item(StringTable.DecodeString(8138))
                If dr.Item(StringTable.DecodeString(8083)) = 4 Then
                    NewRow(StringTable.DecodeString(84199)) = 0
                    NewRow(StringTable.DecodeString(4404)) = 0
                End If
                NewRow(StringTable.DecodeString(4360)) = dr.Item(StringTable.DecodeString(15158))
                NewRow(StringTable.DecodeString(5802)) = dr.Item(StringTable.DecodeString(199795))
                NewRow(StringTable.DecodeString(5881)) = StringTable.DecodeString(199814)
                dt.Rows.Add(NewRow)
            End While

        End If
        ' All rows from up to three queries are inserted in this single call. If a loop above
        ' throws, nothing is inserted, but the statement run before Fill has already taken effect.
        cmd.Update(dt)

        ' The following statements run only when idiomaTrad differs from this decoded value. Each
        ' one embeds a value returned by DbLookups.GetOrCreateValue from MainDatabase.
        If Not idiomaTrad = StringTable.DecodeString(31787) Then
            bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203330)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203343)) & StringTable.DecodeString(1098))
            Dim mm As Integer
            mm = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203382)) & StringTable.DecodeString(1098))
            Dim mr As Integer
            mr = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203401)) & StringTable.DecodeString(1098))
            Dim mz As Integer
            mz = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) & StringTable.DecodeString(1098))
            Dim nf As Integer
            nf = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203424)) & StringTable.DecodeString(1098))
            Dim nq As Integer
            bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) & StringTable.DecodeString(1098))
            ' The result of the statement just above is discarded, while this one's is kept in nq.
            nq = bdInformes.GrabacionBD(StringTable.DecodeString(32916) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            Dim ol As Integer
            ' The dates here use ToShortDateString, which follows the current culture. The queries
            ' above format the same dates with DateFormat instead.
            ol = bdInformes.GrabacionBD(StringTable.DecodeString(33412) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & Desde.ToShortDateString() & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33471) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & Hasta.ToShortDateString() & StringTable.DecodeString(1098))
            ' This is the last statement of the block. It only writes to bdInformes, and nothing
            ' after it reads dt or the reader again.
            bdInformes.GrabacionBD(StringTable.DecodeString(126693) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(203441)) & StringTable.DecodeString(1098))
        End If


    End Sub

End Class
