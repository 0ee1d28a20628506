Imports Utilidades
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Listados_Caja

    ''' <summary>
    ''' Fills temptabla with one row for each discount voucher issued in the StartDate–EndDate range
    ''' that has a matching customer, and then writes the same header, espacio and date-range text
    ''' into every row.
    ''' </summary>
    Public Sub CrearListadoEmisionValesDescuento()
        Dim num_mueva As Integer

        ' Emptying temptabla first means the report shows only the rows written by this run;
        ' num_mueva receives the affected-row count but is never checked.
        num_mueva = ReportAccess.GrabacionBD("DELETE FROM temptabla")

        ' The join trims both customer numbers, so padded values on either side still match. Only
        ' vouchers with claveoperacion 'E' and a FechaEmision between the two dates, inclusive,
        ' are read; the dates are inlined as text using DateFormat.
        Dim consulta As String = "SELECT clientes.Empresa, clientes.fechaalta, clientes.numcliente, " &
            "clientes.razonsocial, clientes.telefono1, clientes.nombre," &
            "vales_descuento.FechaEmision, vales_descuento.CentroVenta, vales_descuento.Caja, vales_descuento.Ticket, vales_descuento.numvale, " &
            "vales_descuento.Importe, vales_descuento.TipoVenta, vales_descuento.Caducidad " &
            "FROM clientes INNER JOIN vales_descuento ON TRIM(clientes.numcliente) = TRIM(vales_descuento.NumCliente) " &
            "WHERE vales_descuento.claveoperacion='E' " &
                  "AND vales_descuento.FechaEmision >= " & Format(StartDate, DateFormat) & " " &
                  "AND vales_descuento.FechaEmision <= " & Format(EndDate, DateFormat) & " "

        Dim rs As System.Data.OleDb.OleDbDataReader = Database.ConsultaBD(consulta)
        While rs.Read
            Dim nombre As String = ""
            ' A null nombre leaves the value empty; otherwise it gets a leading hyphen, so "X" is
            ' stored as "-X".
            If Not IsDBNull(rs.Item("nombre")) Then
                nombre = "-" & rs.Item("nombre")
            End If

            ' When both razonsocial and telefono1 are blank, descr is a single space, so the
            ' trimmed test below replaces it with the fixed label.
            Dim descr As String = rs.Item("razonsocial") & " " & rs.Item("telefono1")

            If Trim(descr) = "" Then
                descr = "DEVOLUCION AUTOMATICA"
            End If

            ' numcliente is written to both campo2 and campo6, and campo4 is always the literal
            ' 'E'; every text value has its single quotes doubled before it is placed inside a
            ' quoted literal.
            num_mueva = ReportAccess.GrabacionBD("INSERT INTO temptabla (campo1,campo2,campo3, campo4, campo6, campo7, campo8,campo9) VALUES ('" & TextoSql(rs.Item("Empresa")) & "', '" _
                                            & TextoSql(rs.Item("numcliente")) & "', '" _
                                            & descr.Replace("'", "''") & "','E','" _
                                            & TextoSql(rs.Item("numcliente")) & "','" _
                                            & TextoSql(rs.Item("CentroVenta")) & "','" _
                                            & TextoSql(rs.Item("Caja")) & "','" _
                                            & nombre.Replace("'", "''") & "')")
        End While
        rs.Close()

        ' This UPDATE has no WHERE, so the header, espacio and "Desde … hasta …" text (short date
        ' strings) go into every row; it changes nothing when the loop inserted no rows.
        num_mueva = ReportAccess.GrabacionBD("UPDATE temptabla SET campo20 = '" & HeaderText.Replace("'", "''") & "', campo21='" & TextoSql(espacio) & "', campo16='Desde " & StartDate.ToShortDateString & " hasta " & EndDate.ToShortDateString & "'")
    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into "" and otherwise converts the value to text with each single
    ''' quote doubled, e.g. a'b becomes a''b, so it can sit inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function TextoSql(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes two kinds of rows into one temptabla: first a total row for each gift-card ticket,
    ''' then detail rows for each card kind sold in a ticket. Both kinds carry the ticket number in
    ''' campo1.
    ''' </summary>
    Public Sub CrearListadoTarjetaRegalo()
        Dim num_mueva As Integer
        'Borro la tabla temporal
        num_mueva = ReportAccess.GrabacionBD("DELETE FROM temptabla")

        'consulto la informacion de la compra y la guardo
        Dim consulta As String = "SELECT numticket, Sum(importe) AS SumaDeimporte, Max(fecha_hora) AS Fecha " &
        "FROM lineas_tarjetas_regalo " &
        "WHERE fecha_hora >= " & Format(StartDate, DateFormat) & " " &
        "AND fecha_hora <= " & Format(EndDate, DateFormat) & " " &
        "GROUP BY numticket"
        ' Grouping by numticket gives one row per ticket, with its summed importe and its latest
        ' fecha_hora.
        Dim rs As OleDbDataReader = Database.ConsultaBD(consulta)
        While rs.Read
            Dim num_ticket As Integer = rs.Item("numticket")
            Dim importe As Double = rs.Item("SumaDeimporte")

            ' In the total rows, campo7 holds the amount as an unquoted number and campo8 holds
            ' the date as text.
            num_mueva = ReportAccess.GrabacionBD("INSERT INTO temptabla (campo1,campo7,campo8) VALUES (" _
                                    & num_ticket & "," _
                                    & importe & ",'" _
                                    & TextoSql(rs.Item("Fecha")) & "')")
        End While
        rs.Close()

        'Añado los datos complementarios
        Dim rs2 As OleDbDataReader
        ' The join keeps only lines whose card number and amount both match a de43_tarjetas_regalo
        ' entry. count(*) then counts identical lines, e.g. three lines with the same ticket,
        ' time, card and amount give one row with numeroTarjeta = 3.
        consulta = "SELECT numTicket, fecha_hora, count(*) as numeroTarjeta, importe as ImporteUnitario, de43_tarjetas_regalo.precio, de43_tarjetas_regalo.numcadenas," _
        & "de43_tarjetas_regalo.establecimientos, de43_tarjetas_regalo.cadenas " _
        & "FROM lineas_tarjetas_regalo inner join de43_tarjetas_regalo " _
        & "ON (lineas_tarjetas_regalo.numTarjeta = de43_tarjetas_regalo.num_Cadenas AND " _
        & "lineas_tarjetas_regalo.importe = de43_tarjetas_regalo.precio) " _
        & "WHERE fecha_hora >= " & Format(StartDate, DateFormat) & " " _
        & "AND fecha_hora <= " & Format(EndDate, DateFormat) & " " _
        & "group by numTicket, fecha_hora, lineas_tarjetas_regalo.numtarjeta, importe, " _
        & "de43_tarjetas_regalo.numcadenas, de43_tarjetas_regalo.establecimientos, de43_tarjetas_regalo.Cadenas, de43_tarjetas_regalo.precio"
        rs2 = Database.ConsultaBD(consulta)
        While rs2.Read
            Dim num_ticket As Integer = rs2.Item("numTicket")
            Dim nCad As Integer = rs2.Item("numeroTarjeta")
            Dim importeUnitario As Double = rs2.Item("ImporteUnitario")
            Dim precio As Double = rs2.Item("precio")
            Dim numCadenas As String = rs2.Item("numcadenas")
            Dim establecimiento As String = rs2.Item("establecimientos")
            Dim cadena As String = rs2.Item("cadenas")

            ' In these detail rows campo8 holds numcadenas, whereas in the total rows above it
            ' holds the date, so campo8 means different things depending on the row kind.
            num_mueva = ReportAccess.GrabacionBD("INSERT INTO temptabla (campo1,campo2,campo4,campo6,campo8,campo3,campo5) VALUES (" _
                                    & num_ticket & "," & nCad & ",'" & importeUnitario & "','" & precio & "','" _
                                    & numCadenas.Replace("'", "''") & "','" & establecimiento.Replace("'", "''") & "', '" & cadena.Replace("'", "''") & "')")
        End While
        rs2.Close()
        ' Same stamping as the voucher listing: every row, total or detail, gets the header,
        ' espacio and date range.
        num_mueva = ReportAccess.GrabacionBD("UPDATE temptabla SET campo20 = '" & HeaderText.Replace("'", "''") & "', campo21='" & TextoSql(espacio) & "', campo16='Desde " & StartDate.ToShortDateString & " hasta " & EndDate.ToShortDateString & "'")
    End Sub

    ''' <summary>
    ''' Builds the credit-note rows in memory and writes them in one adapter Update. It then reads
    ''' the same credit notes again to total their amounts, and finally stamps the totals and header
    ''' onto every row.
    ''' </summary>
    Public Sub CrearListadoAbonos()
        Dim total_efectivo As Double = 0
        Dim total_tarjeta As Double = 0
        Dim total_importe As Double = 0
        Dim total_vales As Double = 0
        'Borro la tabla temporal
        Dim num_mueva As Integer = ReportAccess.GrabacionBD("DELETE FROM temptabla")

        'Ahora he movido las filas a la tabla temporal vía DataTable
        Dim cadena As String
        'creamos el datatable con informacion de la tabla
        Dim tDatos As New DataTable
        ' temptabla was emptied just before, so Fill loads only its columns and no rows; the
        ' command builder supplies the INSERT that Update will use.
        Dim aDat As New OleDbDataAdapter("select * from temptabla", Me.ReportConnection)
        Dim cmdDat As New OleDb.OleDbCommandBuilder(aDat)
        ' Passing True makes the generated INSERT name its parameters after the columns.
        aDat.InsertCommand = cmdDat.GetInsertCommand(True)
        aDat.Fill(tDatos)
        'insertamos las filas
        cadena = "SELECT Abonos.empresa, Abonos.Fecha, Abonos.numfactura, Abonos.numcliente as numcliente, " &
            "Abonos.importe, Abonos.nombre, Abonos.efectivo, Abonos.descripcion, Abonos.fpago, Abonos.CentroVenta, " &
            "Abonos.Ticket, Abonos.Caja, Abonos.Enviado, Abonos.claveoperacion " &
            "FROM Abonos " &
            "WHERE Abonos.Fecha >= " & Format(StartDate, DateFormat) & " " &
            "AND Abonos.Fecha <= " & Format(EndDate, DateFormat) & " "
        cadena = cadena & "ORDER BY Abonos.Fecha, Abonos.CentroVenta, Abonos.Caja, Abonos.numfactura"
        ' Replace also changes every "Abonos." qualifier, so on Access the whole query reads
        ' Abonos_Mig.
        If IsAccessDatabase Then
            cadena = cadena.Replace("Abonos", "Abonos_Mig")
        End If

        Dim rs As OleDbDataReader = Database.ConsultaBD(cadena)
        While rs.Read
            ' A row is added for each customer row this lookup returns, so a credit note with no
            ' matching customer adds no row and nothing to the three fpago totals.
            cadena = "SELECT Clientes.NomCliente " &
                    "FROM Clientes " &
                    "WHERE clientes.numcliente = " & rs.Item("numcliente")
            Dim rs_cliente As OleDbDataReader = Database.ConsultaBD(cadena)

            While rs_cliente.Read
                'Inserto las filas
                Dim newFila As DataRow = tDatos.NewRow()
                Dim efectivo As Boolean = rs.Item("efectivo")
                Dim efectivoImporte As Double
                ' Example: importe 50, importecliente -20. efectivoImporte is 20. With efectivo
                ' False, tarjetaImporte is 70 and campo8 is 50; with efectivo True, tarjetaImporte
                ' is 50 and campo8 is 30.
                efectivoImporte = CDbl(Math.Abs(rs_cliente.Item("importecliente")))
                Dim tarjetaImporte As Double
                tarjetaImporte = CDbl(IIf(efectivo, rs.Item("importe"), rs.Item("importe") + efectivoImporte))
                newFila.Item("campo1") = rs.Item("Fecha")
                newFila.Item("campo2") = rs.Item("numcliente")
                newFila.Item("campo3") = rs.Item("numcliente")
                newFila.Item("campo4") = rs.Item("nombre")
                newFila.Item("campo5") = CajaData.DbLookups.GetValueOrEmpty(Database, CLng(rs.Item("CentroVenta")))
                ' Mid keeps at most the first 120 characters of observaciones.
                newFila.Item("campo7") = Mid(CStr(rs_cliente.Item("observaciones")), 1, 120)
                newFila.Item("campo8") = IIf(efectivo, rs.Item("importe") - efectivoImporte, rs.Item("importe"))
                newFila.Item("campo9") = efectivoImporte
                newFila.Item("campo10") = tarjetaImporte
                newFila.Item("campo11") = rs.Item("empresa")
                tDatos.Rows.Add(newFila)
                ' Each of the three totals adds tarjetaImporte: X goes to the card total, C to the
                ' cash total and V to total_importe. Any other fpago code adds to none of them.
                Select Case rs.Item("fpago")
                    Case "X"
                        total_tarjeta = total_tarjeta + tarjetaImporte
                    Case "C"
                        total_efectivo = total_efectivo + tarjetaImporte
                    Case "V"
                        total_importe = total_importe + tarjetaImporte
                End Select
            End While
            rs_cliente.Close()
        End While
        rs.Close()

        ' Update sends each added row through the generated INSERT, and num_mueva receives how
        ' many were written.
        num_mueva = aDat.Update(tDatos)
        tDatos.Dispose()
        cmdDat.Dispose()
        aDat.Dispose()
        ' This second pass repeats the first query but sums Importe over every credit note in
        ' range, counting nulls as 0. It does not depend on the customer match, so total_vales can
        ' differ from the sum of the inserted rows.
        cadena = "SELECT Abonos.empresa, Abonos.Fecha, Abonos.numfactura, Abonos.numcliente as numcliente, " &
            "Abonos.importe, Abonos.nombre, Abonos.efectivo, Abonos.descripcion, Abonos.fpago, Abonos.CentroVenta, " &
            "Abonos.Ticket, Abonos.Caja, Abonos.Enviado, Abonos.claveoperacion " &
            "FROM Abonos " &
            "WHERE Abonos.Fecha >= " & Format(StartDate, DateFormat) & " " &
            "AND Abonos.Fecha <= " & Format(EndDate, DateFormat) & " "
        cadena = cadena & "ORDER BY Abonos.Fecha, Abonos.CentroVenta, Abonos.Caja, Abonos.numfactura"
        If IsAccessDatabase Then
            cadena = cadena.Replace("Abonos", "Abonos_Mig")
        End If

        rs = Database.ConsultaBD(cadena)
        While rs.Read
            total_vales = total_vales + CDbl(IIf(IsDBNull(rs.Item("Importe")), 0, rs.Item("Importe")))
        End While
        rs.Close()

        ' Has no WHERE, so every row gets the header and range text in total1–total3 and the four
        ' totals; campo13 is written unquoted and the other totals as quoted text.
        cadena = "UPDATE temptabla SET total1='" & HeaderText.Replace("'", "''") & "', " &
            "total2='" & TextoSql(espacio) & "', " &
            "total3='Desde " & StartDate.ToShortDateString & " hasta " & EndDate.ToShortDateString & "', " &
            "campo12='" & total_efectivo & "', " &
            "campo666='" & total_tarjeta & "', " &
            "campo13=" & total_importe & ", " &
            "campo14='" & total_vales & "'"

        num_mueva = ReportAccess.GrabacionBD(cadena)
    End Sub

    ''' <summary>
    ''' Returns the Descripcion of the Forma_Pago row with that Numero and Permitido_ticket=1, with
    ''' a leading space. It returns "" when numAbono is -1 or lower, when no row matches, or when
    ''' Descripcion is null.
    ''' </summary>
    Public Function ObtenerNomFPagoAbono(numAbono As Object) As String
        ObtenerNomFPagoAbono = ""
        If numAbono > -1 Then
            Dim cadena As String = "SELECT * FROM Forma_Pago WHERE Numero = " & numAbono & " " & "AND Permitido_ticket=1"
            Dim rsFPago As OleDbDataReader = Database.ConsultaBD(cadena)
            If rsFPago.Read Then
                ObtenerNomFPagoAbono = IIf(IsDBNull(rsFPago.Item("Descripcion")), "", " " & rsFPago.Item("Descripcion"))
            End If
            rsFPago.Close()
        End If
    End Function

End Class
