' Maintains the point-of-sale Access database kept beside the executable by purging old records,
' reading sales for a date range, and copying the database files to a backup folder. Two files are
' involved: the live database in the startup folder and a file of the same name in its Anteriores
' subfolder. Every path and connection string is built from _databaseFileName and
' _databasePassword. The purge and the sales query share one cutoff, MonthsToKeep months before
' now, and the query uses it to choose which of the two files to read.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes every dated row on or before the cutoff from a fixed list of tables in the live
    ''' file. Each DELETE runs as its own statement with no transaction, so a failure stops the
    ''' remaining deletes while earlier ones stay applied.
    ''' </summary>
    Public Sub EliminarVentasAntiguasTPV()
        Dim rutaLocalTPV = Application.StartupPath & "\" & _databaseFileName & ".accdb"
        Dim rutaLocalRespaldoTPV As String = Application.StartupPath & "\Anteriores\" & _databaseFileName & ".accdb"

        'Abrimos la conexión
        Dim conDbTPV As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; data source=" & rutaLocalTPV & ";Jet OLEDB:Database Password=" & _databasePassword)
        Dim conDbTPVRespaldoAnterior As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; data source=" & rutaLocalRespaldoTPV & ";Jet OLEDB:Database Password=" & _databasePassword)
        Try
            ' If opening fails, the message box is shown and execution goes on. The first
            ' ExecuteNonQuery on the still-closed connection then throws, and the handler at the
            ' end reports it, so nothing is deleted.
            If conDbTPV.State = ConnectionState.Closed Then
                conDbTPV.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Try
            If conDbTPVRespaldoAnterior.State = ConnectionState.Closed Then
                conDbTPVRespaldoAnterior.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        'Creamos la consulta
        Dim cmd As OleDbCommand

        ' The cutoff keeps the current time of day. For example, with MonthsToKeep = 6 it is
        ' exactly six months before this moment.
        Dim fechaCorte As DateTime = DateAdd(DateInterval.Month, -MonthsToKeep, DateTime.Now)

        Try
            ' The date is concatenated into the SQL text, so _dateFormat must produce a literal
            ' that Access reads as a date. Because the test is <=, rows dated exactly at the
            ' cutoff are removed too.
            cmd = New OleDbCommand("DELETE * FROM DocumentoVenta WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM Apartado WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)

            cmd.ExecuteNonQuery()


            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM Encargo WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM RetiradaEfectivo WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM Tiempo WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM Tique WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM TrazaCambioPrecio WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM LineaDeVenta WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM MovimientoStock WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM TRAZA WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Substring matching means any database file name containing one of these four
            ' fragments also gets the two extra tables purged.
            If (_databaseFileName.Contains("Norveza2") Or _databaseFileName.Contains("SoldaTra") Or _databaseFileName.Contains("WeldeMex") Or _databaseFileName.Contains("Desatascos")) Then
                cmd = New OleDbCommand("DELETE * FROM PuntoGasto WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = New OleDbCommand("DELETE * FROM TrazaMargenVenta WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
            ' Delivery notes are aged by their entry date, not by a Fecha column.
            cmd = New OleDbCommand("DELETE * FROM Albaran WHERE FechaEntrada<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM TrazaCambioStockMinimo WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Promotions are aged by their end date, so any promotion ending after the cutoff
            ' survives, however old its start.
            cmd = New OleDbCommand("DELETE * FROM PromocionParaCesta WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM ComodinPopVenta WHERE Fecha<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionSinDescuento WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM GeneradorAliasProducto WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionIntroducirPLU WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionAlternativoDescuento WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' This second filter removes promotions whose start date is on or before the cutoff,
            ' provided their end date is also on or before it.
            cmd = New OleDbCommand("DELETE * FROM PromocionAlternativoDescuento WHERE FechaINicio<=" & Format(fechaCorte, _dateFormat) & " AND FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionAlternativoDescuento WHERE FechaINicio<=" & Format(fechaCorte, _dateFormat) & " AND FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionNDePorOferta WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PromocionNDePorOferta WHERE FechaINicio<=" & Format(fechaCorte, _dateFormat) & " AND FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PermanenciaParaPromociones WHERE FechaFinal<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM PermanenciaParaPromociones WHERE FechaInicial<=" & Format(fechaCorte, _dateFormat) & " AND FechaFinal<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Coupons are aged by their redemption date.
            cmd = New OleDbCommand("DELETE * FROM PromocionCupon WHERE FechaCanje<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = New OleDbCommand("DELETE * FROM RepartoNegocio WHERE FechaFin<=" & Format(fechaCorte, _dateFormat), conDbTPV)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error al realizar limpiar la BD: " & ex.Message)
        Finally
            ' The Finally block closes both connections whether the deletes succeeded, failed, or
            ' never ran.
            If conDbTPV.State = ConnectionState.Open Then conDbTPV.Close()
            If conDbTPVRespaldoAnterior.State = ConnectionState.Open Then conDbTPVRespaldoAnterior.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the sales documents whose FechaCurso falls in the half-open range [fechaDesde,
    ''' fechaLimite), each joined to its document type description.
    ''' </summary>
    Public Function ObtenerDatosVentas(fechaDesde As Date, fechaLimite As Date) As DataTable
        Dim datos As New DataTable
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim conDbVentasRespaldo As OleDbConnection

        ' The file is chosen by the range end only. With MonthsToKeep = 3, a fechaLimite four
        ' months back reads the Anteriores file, while one a month back reads the live file,
        ' whatever fechaDesde is.
        If fechaLimite <= DateAdd(DateInterval.Month, -MonthsToKeep, DateTime.Now) Then
            conDbVentasRespaldo = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; data source=" & Application.StartupPath & "\Anteriores\" & _databaseFileName & ".accdb" & ";Jet OLEDB:Database Password=" & _databasePassword)
        Else
            conDbVentasRespaldo = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; data source=" & Application.StartupPath & "\" & _databaseFileName & ".accdb" & ";Jet OLEDB:Database Password=" & _databasePassword)
        End If

        ' Open is outside the Try, so a connection failure propagates to the caller with nothing
        ' to close.
        conDbVentasRespaldo.Open()

        cmd = New OleDbCommand("SELECT Codigo, FechaCurso, Detalle, TipoDocVen.Descripcion, Escaneado, Contacto, ImporteTotal, ImporteTotalBase From DocumentoVenta INNER JOIN TipoDocVen On DocumentoVenta.Tipo=TipoDocVen.TipoDocVen WHERE FechaCurso>=@FechaDesde AND FechaCurso<@Fechalimite", conDbVentasRespaldo)
        ' OleDb binds parameters by position, not by name, so these must be added in the same
        ' order as the placeholders appear in the SQL.
        cmd.Parameters.AddWithValue("@FechaDesde", fechaDesde)
        cmd.Parameters.AddWithValue("@Fechalimite", fechaLimite)

        da = New OleDbDataAdapter(cmd)
        Try
            da.Fill(datos)
        Finally
            ' The connection is closed even when Fill throws, and the exception still reaches the
            ' caller.
            conDbVentasRespaldo.Close()
        End Try
        Return datos
    End Function

    ''' <summary>
    ''' Copies the live database, and the Anteriores file if it exists, into a backup folder,
    ''' stamping each copy's name with the current day.
    ''' </summary>
    Public Sub RealizarCopiaDeSeguridad()
        ' Despite its name, this value is used as the destination folder. As a relative path, it
        ' resolves against the process's current directory rather than the startup folder.
        Dim extensionBDTPV As String = "accbd"
        ' File.Copy is called without overwrite. A second run on the same day therefore throws
        ' because the target exists, and it also throws if the folder is absent.
        File.Copy(Application.StartupPath & "\" & _databaseFileName & ".accdb", extensionBDTPV & "\" & _databaseFileName & "Respaldo" & DateTime.Now.ToString("dd-MM-yyyy") & ".accdb")
        ' The second copy is skipped when no Anteriores file exists, so only the live database is
        ' backed up then.
        If File.Exists(Application.StartupPath & "\Anteriores\" & _databaseFileName & ".accdb") Then
            File.Copy(Application.StartupPath & "\Anteriores\" & _databaseFileName & ".accdb", extensionBDTPV & "\" & _databaseFileName & "RespaldoAnteriores" & DateTime.Now.ToString("dd-MM-yyyy") & ".accdb")
        End If
    End Sub

End Class
