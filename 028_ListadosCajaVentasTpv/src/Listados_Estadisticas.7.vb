Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Estadisticas

    ''' <summary>
    ''' Copies records for a date range from the bd_anterior database into a table reached through
    ''' conexionInformes, then runs two more write statements built from the company name and the
    ''' range. A first write on bdInformes runs before anything else. A DataTable is filled through
    ''' an adapter, and each reader row is appended to it. The adapter then inserts those rows in a
    ''' single Update call, so the table must be filled first and the rows added before Update runs.
    ''' </summary>
    Sub CrearListadoArreglos()
        Dim v_contador As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(121))
        Dim reader As OleDbDataReader
        Dim miRegistro As DataRow
        Dim puntero As Integer
        Dim dataAdap As OleDbDataAdapter
        Dim dt As DataTable
        Dim consulta As String = ""
        Dim commandBuilder As OleDbCommandBuilder
        dt = New DataTable
        dataAdap = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        commandBuilder = New OleDbCommandBuilder(dataAdap)
        ' The builder creates the INSERT from the adapter's SELECT, and True names its parameters
        ' after the columns. The rows added below must therefore use the same column names the
        ' SELECT returns.
        dataAdap.InsertCommand = commandBuilder.GetInsertCommand(True)
        ' Rows loaded by Fill are marked Unchanged, so Update never resends them. For example,
        ' with 3 loaded rows and 5 read rows, Update inserts only the 5.
        dataAdap.Fill(dt)
        ' The range is joined into the SQL text as dates formatted with DateFormat, so the other
        ' database must accept that format.
        consulta = StringTable.DecodeString(115224) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(116606)
        reader = bd_anterior.ConsultaBD(consulta)

        While reader.Read()
            miRegistro = dt.NewRow()
            miRegistro.Item(StringTable.DecodeString(1754)) = reader.Item(StringTable.DecodeString(7899))
            miRegistro.Item(StringTable.DecodeString(4360)) = reader.Item(StringTable.DecodeString(116679))
            miRegistro.Item(StringTable.DecodeString(5802)) = reader.Item(StringTable.DecodeString(116698))
            miRegistro.Item(StringTable.DecodeString(5830)) = reader.Item(StringTable.DecodeString(116719))
            ' This one column is stored as text produced by Format rather than as the raw reader
            ' value.
            miRegistro.Item(StringTable.DecodeString(5774)) = Format(reader.Item(StringTable.DecodeString(116738)), StringTable.DecodeString(2244))
            miRegistro.Item(StringTable.DecodeString(5881)) = reader.Item(StringTable.DecodeString(116759))
            miRegistro.Item(StringTable.DecodeString(5913)) = reader.Item(StringTable.DecodeString(8138))
            miRegistro.Item(StringTable.DecodeString(37484)) = reader.Item(StringTable.DecodeString(116800))
            dt.Rows.Add(miRegistro)
        End While
        ' The query text is built again and run on bd_anterior, and its rows are appended to the
        ' same table.
        consulta = StringTable.DecodeString(115224) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(116606)
        reader = bd_anterior.ConsultaBD(consulta)

        While reader.Read()
            miRegistro = dt.NewRow()
            miRegistro.Item(StringTable.DecodeString(1754)) = reader.Item(StringTable.DecodeString(7899))
            miRegistro.Item(StringTable.DecodeString(4360)) = reader.Item(StringTable.DecodeString(116679))
            miRegistro.Item(StringTable.DecodeString(5802)) = reader.Item(StringTable.DecodeString(116698))
            miRegistro.Item(StringTable.DecodeString(5830)) = reader.Item(StringTable.DecodeString(116719))
            miRegistro.Item(StringTable.DecodeString(5774)) = Format(reader.Item(StringTable.DecodeString(116738)), StringTable.DecodeString(2244))
            miRegistro.Item(StringTable.DecodeString(5881)) = reader.Item(StringTable.DecodeString(116759))
            miRegistro.Item(StringTable.DecodeString(5913)) = reader.Item(StringTable.DecodeString(8138))
            miRegistro.Item(StringTable.DecodeString(37484)) = reader.Item(StringTable.DecodeString(116800))
            dt.Rows.Add(miRegistro)
        End While
        ' puntero receives the number of rows Update wrote.
        puntero = dataAdap.Update(dt)

        Dim z As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(37763) & Emp_Nombre & StringTable.DecodeString(103988) & espacio & StringTable.DecodeString(1098))
        ' The range dates use ToShortDateString here, so they follow the current culture, unlike
        ' the DateFormat used in the query.
        Dim w As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(104013) & desde.ToShortDateString & StringTable.DecodeString(22313) & hasta.ToShortDateString & StringTable.DecodeString(7637))

    End Sub

End Class
