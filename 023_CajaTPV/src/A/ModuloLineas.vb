' Fills a DataGridView with per-code totals for one of four report types over a date range. The
' query text is built from numbered TextosLineas entries, the two formatted dates and an optional
' filtroTop filter. When documents are chosen by issue date, the same query runs against a history
' database file next to the executable and against the main connection, and the two results are
' merged by code into unbound grid rows. Otherwise the main query result is bound directly as a
' DataTable. Column headers are set last on both paths.
Imports Caja_TPV
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports LibPrintTicket
Imports PanelTactil.UserControls

Namespace Global.A
Partial Module ModuloLineas

#Region "LINEAS"

#Region "Consultas"

    ''' <summary>
    ''' The grid must already have columns with the names used below, and the merge path also writes
    ''' into three named cells, so a missing column throws. Every query must return the three
    ''' columns read through TextosLineas.Texto(4735), 5522 and 1126.
    ''' </summary>
    Public Sub RellenarGridTops(ByVal cnx As OleDbConnection, ByVal tipo As String, ByVal fechaDesde As Date, ByVal fechaHasta As Date, ByVal grid As System.Windows.Forms.DataGridView)
        Dim sql As String = ""
        Dim cabecera As String = ""

        ' Dates are placed between "#" delimiters in the query text, so this format must match
        ' what the connected provider parses.
        Dim formatoFecha As String = "yyyy-MM-dd HH:mm:ss"

        'SQL
        If LCase(Conexion._conexion.ConnectionString).Contains(TextosLineas.Texto(13013)) Or LCase(Conexion._conexion.ConnectionString).Contains(TextosLineas.Texto(13022)) Then
            ' The check lowercases the connection string first, so it does not depend on letter
            ' case. Either of the two matching texts switches the query to the month-day-year
            ' layout.
            formatoFecha = GENERALES.formatFecha_mm_dd_yyyy_HH_mm_ss
        End If

        Dim ultimaHora As DateTime
        ' Starts from the configured setting. The restaurant check below can only turn it on,
        ' never off.
        Dim porFechaEmision As Boolean = GENERALES_INI.GeneralesExt.chkSeleccionarDocumentosPorFechaEmision

        If modoNegocio = GENERALES.Modo_Restaurante Then

            ' Only the latest hour in agenda is read. Its value decides whether the merge path is
            ' used.
            Dim lector As DataTableReader = Conexion.ConsultaBD_DataTableReader($"select max(c_hora) as valor from agenda")

            If lector.Read Then
                If IsDBNull(lector("valor")) = False Then
                    ' A bare yyyy-MM-dd value is exactly 10 characters long, so it does not switch
                    ' modes. Only a value that also carries a time does. ParseExact throws if that
                    ' longer value is not in the given layout.
                    If lector("valor").ToString.Length > 10 Then
                        ultimaHora = DateTime.ParseExact(lector("valor"), "yyyy-MM-dd HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)
                        porFechaEmision = True
                    End If
                End If
            End If

            lector.Close()

        End If

        If porFechaEmision = True Then

            ' Each case pairs a query prefix and suffix with its grid header. If tipo matches no
            ' case, cabecera stays empty.
            Select Case tipo

                Case TextosLineas.Texto(90100)
                    sql = TextosLineas.Texto(90146) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(90839)

                    ' Single quotes in filtroTop are doubled so it can sit inside a quoted
                    ' literal, for example O'Neil becomes O''Neil.
                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(90991) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(90839)
                    End If

                    cabecera = "ENTREGADO"

                Case TextosLineas.Texto(64921)
                    sql = TextosLineas.Texto(91755) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(92433)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(92585) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(92433)
                    End If

                    cabecera = TextosLineas.Texto(795)

                Case TextosLineas.Texto(90119)
                    sql = TextosLineas.Texto(93237) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(93907)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(94055) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(93907)
                    End If

                    cabecera = TextosLineas.Texto(94699)

                Case TextosLineas.Texto(41361)
                    sql = TextosLineas.Texto(94734) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(95246)

                    If filtroTop.Length > 0 Then
                        ' Unlike the other three cases, this filtered query joins the filter and
                        ' the date range with a different middle piece, Texto(95950).
                        sql = TextosLineas.Texto(95426) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(95950) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(95246)
                    End If

                    cabecera = TextosLineas.Texto(27863)

            End Select

            Dim lineasHistorico As New List(Of LineaVenta)
            Dim lineasActuales As New List(Of LineaVenta)

            ' The grid is unbound before rows are cleared and added. A DataGridView bound to a
            ' data source rejects Rows.Add, so skipping this would throw.
            grid.DataSource = Nothing
            If grid.Rows.Count > 0 Then grid.Rows.Clear()

            Dim ficheroHistorico As String = TextosLineas.Texto(29077)

            ' Without the history file, only the main connection's rows are shown, and the merge
            ' reduces to using lineasActuales.
            If System.IO.File.Exists(Application.StartupPath & TextosLineas.Texto(29092) & ficheroHistorico) Then
                Dim cadenaConexion As String = TextosLineas.Texto(29107) & Application.StartupPath & TextosLineas.Texto(29092) & ficheroHistorico & TextosLineas.Texto(29200)
                Dim cnxHistorico As New OleDbConnection(cadenaConexion)
                ' Finally closes and disposes the history connection even when the query or a
                ' conversion throws. The exception still propagates to the caller.
                Try
                If cnxHistorico.State = ConnectionState.Closed Then cnxHistorico.Open()
                Dim conexionHistorico As New Utilidades.ConexionBD(cnxHistorico)
                Dim lectorHistorico As DataTableReader = conexionHistorico.ConsultaBD_DataTableReader(sql)
                While lectorHistorico.Read
                    ' CStr and CDbl throw on DBNull, so a null code, name or amount aborts the
                    ' whole fill.
                    Dim lineaHistorico As New LineaVenta(CStr(lectorHistorico(TextosLineas.Texto(4735))), CStr(lectorHistorico(TextosLineas.Texto(5522))), "", "", "", 0, CDbl(lectorHistorico(TextosLineas.Texto(1126))), 0, 0, False, 0, 0)
                    lineasHistorico.Add(lineaHistorico)
                End While
                lectorHistorico.Close()
                Finally
                    cnxHistorico.Close()
                    cnxHistorico.Dispose()
                End Try
            End If

            ' The identical sql text runs on the shared Conexion, so both databases must accept
            ' the same query.
            Dim lectorActual As DataTableReader = Conexion.ConsultaBD_DataTableReader(sql)
            While lectorActual.Read
                Dim lineaActual As New LineaVenta(CStr(lectorActual(TextosLineas.Texto(4735))), CStr(lectorActual(TextosLineas.Texto(5522))), "", "", "", 0, CDbl(lectorActual(TextosLineas.Texto(1126))), 0, 0, False, 0, 0)
                lineasActuales.Add(lineaActual)
            End While
            lectorActual.Close()

            Dim lineasResultado As New List(Of LineaVenta)

            ' When one side is empty, the other list is used as the result without copying.
            If lineasHistorico.Count = 0 Then
                lineasResultado = lineasActuales
            ElseIf lineasActuales.Count = 0 Then
                lineasResultado = lineasHistorico
            Else
                Dim lineaUnida As LineaVenta
                Dim indice As Integer = -1
                ' Each history line is matched against the first current line with the same key
                ' (Codigo). The merged line keeps the history values
                ' and adds the two amounts, e.g. 10.5 + 4.5 gives one row of 15.0.
                For Each lineaHistorico As LineaVenta In lineasHistorico
                    indice = -1
                    lineaUnida = Nothing
                    For Each lineaActual As LineaVenta In lineasActuales
                        If lineaHistorico.Codigo = lineaActual.Codigo Then
                            ' Removing the matched current line later keeps it from being appended
                            ' again after the loop. It also stops a second history line with the
                            ' same code from pairing with it.
                            indice = lineasActuales.IndexOf(lineaActual)
                            lineaUnida = New LineaVenta(lineaHistorico.Codigo, lineaHistorico.Nombre, "", "", "", 0, lineaHistorico.Unidades + lineaActual.Unidades, 0, 0, False, 0, 0)
                            Exit For
                        End If
                    Next
                    If indice > -1 Then
                        lineasActuales.RemoveAt(indice)
                        If IsNothing(lineaUnida) = False Then lineasResultado.Add(lineaUnida)
                    Else
                        ' A history line with no current counterpart is added unchanged.
                        lineaUnida = lineaHistorico
                        lineasResultado.Add(lineaUnida)
                    End If
                Next
                ' Current lines left unmatched are appended after all history-based rows. The grid
                ' therefore lists history order first, and the rows are not re-sorted by amount.
                For Each lineaActual As LineaVenta In lineasActuales
                    lineasResultado.Add(lineaActual)
                Next
            End If

            ' The amount goes into the Texto(96009) cell, while the bound path below relies on the
            ' query's own column names.
            For Each linea As LineaVenta In lineasResultado
                Dim fila As Integer = grid.Rows.Add()
                grid.Rows(fila).Cells(TextosLineas.Texto(96009)).Value = linea.Unidades
                grid.Rows(fila).Cells(TextosLineas.Texto(72341)).Value = linea.Nombre
                grid.Rows(fila).Cells(TextosLineas.Texto(72360)).Value = linea.Codigo
            Next

        Else

            Select Case tipo

                Case TextosLineas.Texto(90100)
                    sql = TextosLineas.Texto(90146) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(90839)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(90991) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(90839)
                    End If

                    cabecera = "ENTREGADO"

                Case TextosLineas.Texto(64921)
                    sql = TextosLineas.Texto(91755) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(92433)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(92585) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(92433)
                    End If

                    cabecera = TextosLineas.Texto(795)

                Case TextosLineas.Texto(90119)
                    sql = TextosLineas.Texto(93237) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(93907)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(94055) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(91643) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(93907)
                    End If

                    cabecera = TextosLineas.Texto(94699)

                Case TextosLineas.Texto(41361)
                    sql = TextosLineas.Texto(94734) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(95246)

                    If filtroTop.Length > 0 Then
                        sql = TextosLineas.Texto(95426) & Replace(filtroTop, "'", "''") & TextosLineas.Texto(95950) & Format(fechaDesde, formatoFecha) & "# AND #" & Format(fechaHasta, formatoFecha) & TextosLineas.Texto(95246)
                    End If

                    cabecera = TextosLineas.Texto(27863)

            End Select

            ' Only the main connection is queried here, and the history file is never read on this
            ' path.
            Dim tabla As DataTable = Conexion.ConsultaBD_DataTable(sql)

            tabla.TableName = TextosLineas.Texto(96032)
            grid.DataSource = tabla

        End If

        ' The name column's header is set on both paths, so a tipo outside the four cases leaves
        ' this header blank.
        grid.Columns(TextosLineas.Texto(72341)).HeaderText = cabecera

        ' Only the fourth report type gets a different header on the Texto(72318) column.
        If tipo = TextosLineas.Texto(41361) Then
            grid.Columns(TextosLineas.Texto(72318)).HeaderText = TextosLineas.Texto(27954)
        Else
            grid.Columns(TextosLineas.Texto(72318)).HeaderText = TextosLineas.Texto(96041)
        End If

    End Sub

#End Region

#Region "Clases"
#End Region

#End Region

End Module
End Namespace
