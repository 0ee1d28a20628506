' Builds a table of ticket figures for a date range and starts the background job that produces
' the ticket chart report. RebuildTicketTable runs a set of range queries and appends each result
' row to a table opened through an OleDb adapter, then writes the new rows back in one Update. It
' also records the report's description and observations. CrearListadoTicketMedioXMeses copies its
' parameters onto a fresh GraficosCaja, runs that object's BuildReport on a worker thread, waits
' for it with a pumping loop, and then opens the viewer with a report picked from the format and
' comparison flags.
Imports Utilidades
Imports App.Resources

Partial Public Class GraficosCaja

    Private Sub RebuildTicketTable()


        Dim sql As String = ""
        RecordingDb.GrabacionBD(StringTable.GetString(487))


        Dim readerBc As DataTableReader
        Dim datosT As New DataTable
        ' The command builder derives the insert command from the adapter's select, so the later
        ' Update can insert the rows added here.
        Dim dAdaptador As New OleDb.OleDbDataAdapter(StringTable.GetString(532), AppConfig.OleConnection)
        Dim cbuilder As New OleDb.OleDbCommandBuilder(dAdaptador)
        dAdaptador.InsertCommand = cbuilder.GetInsertCommand(False)

        Dim numfilas As Integer
        ' Fill loads the existing rows and schema, so NewRow gets the target table's columns.
        numfilas = dAdaptador.Fill(datosT)

        Dim nuevafila As DataRow
        nuevafila = datosT.NewRow()

        ' The first query fills only two columns. The second and third queries also stamp the year
        ' of _toDate into a third column.
        sql = StringTable.GetString(67099) & Format(_fromDate, DateFormat) & StringTable.GetString(51646) &
              Format(_toDate, DateFormat) & StringTable.GetString(67815)

        readerBc = Me.DbConnection.ConsultaBD_DataTableReader(sql)

        Do While readerBc.Read
            nuevafila(StringTable.GetString(1760)) = readerBc(StringTable.GetString(1779))

            nuevafila(StringTable.GetString(1802)) = readerBc(StringTable.GetString(68007))


            ' A DataRow can be added to a table only once, so a fresh row is created after each
            ' Add.
            datosT.Rows.Add(nuevafila)
            nuevafila = datosT.NewRow
        Loop

        ' This query runs only when the full listing was requested.
        If Me.IncludeAll Then
            sql = StringTable.GetString(68028) & Format(_fromDate, DateFormat) & StringTable.GetString(51646) &
                  Format(_toDate, DateFormat) & StringTable.GetString(69098)

            readerBc = Me.DbConnection.ConsultaBD_DataTableReader(sql)

            Do While readerBc.Read
                nuevafila(StringTable.GetString(1760)) = readerBc(StringTable.GetString(1779))

                nuevafila(StringTable.GetString(1802)) = readerBc(StringTable.GetString(68007))

                nuevafila(StringTable.GetString(1844)) = Me._toDate.Year.ToString

                datosT.Rows.Add(nuevafila)
                nuevafila = datosT.NewRow
            Loop

        End If

        sql = StringTable.GetString(69314) & Format(_fromDate, DateFormat) & StringTable.GetString(51646) &
              Format(_toDate, DateFormat) & StringTable.GetString(69998)

        readerBc = Me.DbConnection.ConsultaBD_DataTableReader(sql)

        Do While readerBc.Read
            ' The value from this query is stored negated. For example, 12.5 from the reader is
            ' stored as -12.5.
            nuevafila(StringTable.GetString(1760)) = -readerBc(StringTable.GetString(1779))

            nuevafila(StringTable.GetString(1802)) = readerBc(StringTable.GetString(68007))

            nuevafila(StringTable.GetString(1844)) = Me._toDate.Year.ToString

            datosT.Rows.Add(nuevafila)
            nuevafila = datosT.NewRow
        Loop

        ' Update sends only the rows added in this method as inserts. Rows loaded by Fill stay
        ' unchanged.
        numfilas = dAdaptador.Update(datosT)

        ' Single quotes in Description and Observations are doubled so the text stays inside the
        ' SQL string literal.
        Me.RecordingDb.GrabacionBD(StringTable.GetString(6165) & Replace(Me.Description, "'", "''") &
                           StringTable.GetString(6226) & Me._fromDate.ToShortDateString & StringTable.GetString(6291) & Me._toDate.ToShortDateString & StringTable.GetString(53734) &
                            Me._fromDate.ToShortDateString & StringTable.GetString(53801) & Me._toDate.ToShortDateString & StringTable.GetString(39354))

        Me.RecordingDb.GrabacionBD(StringTable.GetString(6359) & Me.Observations.Replace("'", "''") & StringTable.GetString(70186))


    End Sub

    Public Sub CrearListadoTicketMedioXMeses(ByVal _titulo As String, ByVal _desde As Date, ByVal _hasta As Date, ByVal List_Completo As Boolean, ByVal tiendaSel As String, ByVal formato As String, ByVal comparado As Boolean)

        ' Parameters go to a separate GraficosCaja, so the worker thread does not share this
        ' instance's date and flag fields.
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)

        Worker._fromDate = _desde
        Worker._toDate = _hasta
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo
        Worker.IsCompared = comparado

        Me.WorkerThread = New Threading.Thread(AddressOf Worker.BuildReport)

        WorkerThread.Start()


        Dim frme As New frmEspera(AppConfig.MensajeAccesoLecturaBD, Location, FormSize, AppConfig.DefaultColorizer, AppConfig.DefaultResizer, AppConfig.DefaultTitle, False)
        frme.Show()


        Dim fhilo As Boolean = True

        ' Polls until the worker thread ends. DoEvents keeps the UI responsive, and the wait form
        ' is closed once IsAlive turns false.
        Do While fhilo = True
            fhilo = WorkerThread.IsAlive
            Application.DoEvents()
            If fhilo = False Then
                frme.cerrar()
            End If
        Loop

        ' This second wait form is modal, so the chart form is created only after it closes.
        frme = New frmEspera(Me.OleConnection, Location, FormSize, Me._colorizer, Me._resizer, Me.Subtitle)

        frme.ShowDialog()

        Dim frm As New frmGrafico

        ' If formato matches neither case, no embedded report resource is assigned.
        If comparado = True Then

            Select Case formato
                Case StringTable.GetString(89)
                    frm.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(70271)
                Case StringTable.GetString(102)
                    frm.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(70344)
            End Select
        Else
            Select Case formato
                Case StringTable.GetString(89)
                    frm.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(51037)
                Case StringTable.GetString(102)
                    frm.ReportViewer1.LocalReport.ReportEmbeddedResource = StringTable.GetString(51118)
            End Select
        End If

        frm.Show()


    End Sub


End Class
