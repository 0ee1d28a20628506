Imports System.IO
Imports App.Resources

Partial Public Class GraficosCaja

#Region "Gráficos Ratios"
    ''' <summary>
    ''' Builds the chart data in the VENTANNO table. It loads the table's current rows, appends one
    ''' computed row per query result (first from the optional external source, then from two passes
    ''' over the main connection), inserts the appended rows in one Update call, records the report
    ''' header in GRAFICOGLOBAL, and finally adds a VENTANNO row carrying Observations.
    ''' </summary>
    Private Sub BuildReport()
        Dim lsSQL As String = ""
        Dim drLocal As DataTableReader
        Dim dtLocal As New DataTable
        Dim daAdaptador As OleDb.OleDbDataAdapter
        Dim cbAdaptador As OleDb.OleDbCommandBuilder

        RecordingDb.GrabacionBD("")

        ' The command builder generates the INSERT from the SELECT schema. Rows loaded by Fill
        ' stay Unchanged, so the later Update only inserts the rows added in this method.
        daAdaptador = New OleDb.OleDbDataAdapter("SELECT * FROM VENTANNO", AppConfig.oConn_TAI)
        cbAdaptador = New OleDb.OleDbCommandBuilder(daAdaptador)
        daAdaptador.InsertCommand = cbAdaptador.GetInsertCommand(True)
        daAdaptador.Fill(dtLocal)

        ' The external source is read only when UseExternalFile is set and the file exists in the
        ' application's startup folder; otherwise this block is skipped with no error.
        If UseExternalFile Then

            Dim sArchivo As String = "DefinicionGrafico.txt"

            If File.Exists(Application.StartupPath + "\" + sArchivo) Then

                Dim cnNumerico As Utilidades.ConexionBD
                Dim oConnNumerico As OleDb.OleDbConnection
                ' The file in the startup folder is opened through the Jet OLE DB provider, and
                ' the data path is built from Application.StartupPath.
                Dim sConexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\" & sArchivo & ";Persist Security Info=False"

                oConnNumerico = New OleDb.OleDbConnection(sConexion)
                ' The connection is opened only if it is still closed, so the reader below always
                ' runs on an open connection.
                If oConnNumerico.State = ConnectionState.Closed Then oConnNumerico.Open()
                cnNumerico = New Utilidades.ConexionBD(oConnNumerico)

                ' The date bounds are written with DateFormat between # delimiters, Jet's date
                ' literal syntax, and both ends of the range are inclusive. Only rows with Almacen
                ' '1' are summed.
                lsSQL = "SELECT Sum(" + _
                            "LineasFactura.BaseImponible )" + "As BaseImponible" + _
                            " FROM Factura INNER JOIN LineasFactura" + _
                            " ON Factura.NumeroFactura = LineasFactura.NumeroFactura  WHERE Factura.Fecha>=#" + Format(_fromDate, DateFormat) + "#" + _
                            " And Factura.Fecha<=#" + Format(_toDate, DateFormat) + "# " + _
                            "AND factura.Almacen='1'"

                drLocal = cnNumerico.ConsultaBD_DataTableReader(lsSQL)

                While drLocal.Read()

                    Dim drRow As DataRow = dtLocal.NewRow

                    ' A null month count becomes 0, which sends the row down the zero branch
                    ' below.
                    Dim iMeses As Integer = CInt(IIf(IsDBNull(drLocal.Item("Mes")), 0, CInt(drLocal.Item("Mes"))))

                    drRow("MESNUM") = iMeses

                    If iMeses > 0 Then
                        ' Average per month, rounded to AppConfig.iDecimales with no leading zero,
                        ' no parentheses and no digit grouping. For example, 1200 over 12 months
                        ' with 2 decimals gives 100 followed by two decimal zeros, using the
                        ' culture's decimal separator; 0.5 would lose its leading zero.
                        drRow.Item("MES") = FormatNumber(FormatNumber(drLocal.Item("BaseImponible") / iMeses, AppConfig.iDecimales, TriState.False, TriState.False, TriState.False), AppConfig.iDecimales, TriState.False, TriState.False, TriState.False)
                    Else

                        ' With no months the average is stored as 0, so no division by zero
                        ' happens.
                        drRow.Item("MES") = 0
                    End If

                    ' The store value is converted to Integer, and the result of
                    ' AppConfig.isAlmacen for it is what gets stored.
                    drRow.Item("ALMACEN") = AppConfig.isAlmacen(CInt(drLocal.Item("Almacen")))
                    ' The year always comes from the end of the selected range, not from the
                    ' result row.
                    drRow.Item("AÑO") = _toDate.Year.ToString

                    dtLocal.Rows.Add(drRow)
                End While
                oConnNumerico.Close()

            End If

        End If

        ' The same aggregate runs on the main DbConnection, and its rows are appended after any
        ' rows from the external file.
        lsSQL = "SELECT Sum(" + _
                                    "LineasFactura.BaseImponible )" + "As BaseImponible" + _
                                    " FROM Factura INNER JOIN LineasFactura" + _
                                    " ON Factura.NumeroFactura = LineasFactura.NumeroFactura  WHERE Factura.Fecha>=#" + Format(_fromDate, DateFormat) + "#" + _
                                    " And Factura.Fecha<=#" + Format(_toDate, DateFormat) + "# " + _
                                    "AND factura.Almacen='1'"

        drLocal = DbConnection.ConsultaBD_DataTableReader(lsSQL)

        While drLocal.Read()

            Dim drRow As DataRow = dtLocal.NewRow

            Dim iMeses As Integer = CInt(IIf(IsDBNull(drLocal.Item("Mes")), 0, CInt(drLocal.Item("Mes"))))

            drRow("MESNUM") = iMeses

            If iMeses > 0 Then
                drRow.Item("MES") = FormatNumber(FormatNumber(drLocal.Item("BaseImponible") / iMeses, AppConfig.iDecimales, TriState.False, TriState.False, TriState.False), AppConfig.iDecimales, TriState.False, TriState.False, TriState.False)
            Else

                drRow.Item("MES") = 0
            End If

            drRow.Item("ALMACEN") = AppConfig.isAlmacen(CInt(drLocal.Item("Almacen")))
            drRow.Item("AÑO") = _toDate.Year.ToString

            dtLocal.Rows.Add(drRow)
        End While

        ' A further pass with identical text; its rows are appended after those of the previous
        ' pass.
        lsSQL = "SELECT Sum(" + _
                                   "LineasFactura.BaseImponible )" + "As BaseImponible" + _
                                   " FROM Factura INNER JOIN LineasFactura" + _
                                   " ON Factura.NumeroFactura = LineasFactura.NumeroFactura  WHERE Factura.Fecha>=#" + Format(_fromDate, DateFormat) + "#" + _
                                   " And Factura.Fecha<=#" + Format(_toDate, DateFormat) + "# " + _
                                   "AND factura.Almacen='1'"

        drLocal = DbConnection.ConsultaBD_DataTableReader(lsSQL)

        While drLocal.Read()

            Dim drRow As DataRow = dtLocal.NewRow

            Dim iMeses As Integer = CInt(IIf(IsDBNull(drLocal.Item("Mes")), 0, CInt(drLocal.Item("Mes"))))

            drRow("MESNUM") = iMeses

            If iMeses > 0 Then
                drRow.Item("MES") = FormatNumber(FormatNumber(drLocal.Item("BaseImponible") / iMeses, AppConfig.iDecimales, TriState.False, TriState.False, TriState.False), AppConfig.iDecimales, TriState.False, TriState.False, TriState.False)
            Else

                drRow.Item("MES") = 0
            End If

            drRow.Item("ALMACEN") = AppConfig.isAlmacen(CInt(drLocal.Item("Almacen")))
            drRow.Item("AÑO") = _toDate.Year.ToString

            dtLocal.Rows.Add(drRow)
        End While

        ' This sends every row added above through the generated InsertCommand in a single call.
        daAdaptador.Update(dtLocal)

        ' Apostrophes in Description are doubled to keep the SQL literal intact. Both date pairs
        ' receive the same values, written as culture-dependent short date strings.
        RecordingDb.GrabacionBD("INSERT INTO GRAFICOGLOBAL " & _
                      "(" & _
                      "ALMACEN" & "," & _
                      "DESDE" & "," & _
                      "HASTA" & "," & _
                      "FECHAINICIO" & "," & _
                      "FECHAFIN" & _
                      ")" & _
                      " VALUES " & _
                      "(" & _
                      " '" & Replace(Description, "'", "''") & "'" & _
                      ", " & _
                      "'" & _fromDate.ToShortDateString & "'" & _
                      ", " & _
                      "'" & _toDate.ToShortDateString & "'" & _
                      "," & _
                      "'" & _fromDate.ToShortDateString & "'" & _
                      ", " & _
                      "'" & _toDate.ToShortDateString & "'" & _
                      ")")
        Dim lnNumReg_TAI As Integer
        ' OLE DB binds the ? placeholder by position, not by name. MES and MESNUM are fixed at
        ' '0', and the command runs on RecordingDb's connection.
        Using cmdTAI As New OleDb.OleDbCommand("INSERT INTO VENTANNO " &
                      "(" & "CAJA" & "," &
                        "MES" & "," &
                      "MESNUM" &
                      ")" &
                      " VALUES " &
                      "(" & "?" & "," &
                      " '0'" & "," &
                      "'0'" &
                      ")", RecordingDb._conexion)
            ' Observations fills the single placeholder, which is the CAJA value.
            cmdTAI.Parameters.AddWithValue("CAJA", Observations)
            lnNumReg_TAI = cmdTAI.ExecuteNonQuery()
        End Using

    End Sub
#End Region

End Class
