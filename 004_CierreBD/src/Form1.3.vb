' Keeps a Jet (Access) database at StartupPath\DB\<_databaseFileName>\base.mdb within an age
' limit. One method decides from the newest VERSION.LAST date whether the data is more than
' MonthsToKeep months old. Another copies the database into the BDHistorico folder, and a third
' deletes rows older than that limit from a fixed list of tables. All three build the same path
' from _databaseFileName and pass _databasePassword as the Jet password.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits Form

    Public Function HayMasDeUnAnio() As Boolean
        Dim Str1 As String = Application.StartupPath & "\DB\" & _databaseFileName & "\base.mdb"
        Dim db As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Str1 & ";Jet OLEDB:Database Password=" & _databasePassword)
        Try
            If db.State = ConnectionState.Closed Then
                db.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
            ' If the database cannot be opened, the check reports that no data is too old.
            Return False
        End Try

        ' This defaults to today, so an empty VERSION table gives a difference of zero months and
        ' a False result.
        Dim FechaUltimaVersion As Date = Date.Now.Date
        ' Only the first row after sorting by LAST, newest first, is read, so the newest date
        ' decides.
        Dim sSql2 As String = "select *,LEN(LAST) as Tamano from VERSION ORDER BY LAST DESC"
        Try
        Dim da2 As New OleDbDataAdapter(sSql2, db)
        Dim dt2 As New DataTable()
        da2.Fill(dt2)
        Dim dtr2 As DataTableReader = dt2.CreateDataReader()
        If dtr2.Read() Then
            ' A null LAST also falls back to now. IIf evaluates both branches, which does no harm
            ' here because both only read values.
            FechaUltimaVersion = IIf(IsDBNull(dtr2("LAST")), Date.Now, dtr2("LAST"))
        End If
        dtr2.Close()
        Finally
        ' The connection is closed even when Fill throws, and that exception still reaches the
        ' caller.
        db.Close()
        End Try
        ' DateDiff by month counts calendar-month boundaries crossed, not whole months: a last
        ' version on the 31st and now on the 1st of the next month gives 1. With MonthsToKeep at
        ' 12, exactly 12 returns False and 13 returns True.
        Dim DifMeses As Integer = DateDiff(DateInterval.Month, FechaUltimaVersion, Date.Now)
        Return (DifMeses > MonthsToKeep)

    End Function

    Public Sub CrearCopiaBaseDeDatos()
        Dim Str1 As String = Application.StartupPath & "\DB\" & _databaseFileName & "\base.mdb"
        Dim Str2 As String = Application.StartupPath & "\BDHistorico\" & _databaseFileName & ".MDB"

        ' File.Move and File.Copy below fail if this folder does not exist.
        If Not IO.Directory.Exists(Application.StartupPath & "\BDHistorico") Then
            IO.Directory.CreateDirectory(Application.StartupPath + "\BDHistorico")
        End If

        ' An earlier copy with the same name is first kept under a dated name, so it is not lost.
        If IO.File.Exists(Str2) Then
            ' The old copy is renamed to name_ plus its last write time as 14 digits, year down to
            ' second. If that name already exists, Move throws.
            IO.File.Move(Str2, Application.StartupPath & "\BDHistorico\" & _databaseFileName & "_" & IO.File.GetLastWriteTime(Str2).ToString("yyyyMMddHHmmss") & ".MDB")
        End If
        ' Overwrite is True, although after the rename the target normally no longer exists.
        IO.File.Copy(Str1, Str2, True)
    End Sub

    Public Sub EliminarVentasAntiguasHostleria()
        Dim Str1 As String = Application.StartupPath & "\DB\" & _databaseFileName & "\base.mdb"
        Dim Str2 As String = Application.StartupPath & "\BDHistorico\" & _databaseFileName & ".MDB"

        Dim db1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & (Str1) & ";Jet OLEDB:Database Password=" & _databasePassword)
        Dim db2 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & (Str2) & ";Jet OLEDB:Database Password=" & _databasePassword)

        ' If opening fails, the message is shown and execution goes on. The first ExecuteNonQuery
        ' then throws, and the Catch below reports it.
        Try
            If db1.State = ConnectionState.Closed Then
                db1.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            If db2.State = ConnectionState.Closed Then
                db2.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            Dim myCommand As OleDbCommand
            ' The cutoff is now minus MonthsToKeep months, with the time of day kept. DateAdd
            ' clamps the day, so the 31st minus one month lands on the last day of a shorter
            ' month.
            Dim FechaAsBorrar As Date = DateAdd(DateInterval.Month, -MonthsToKeep, DateTime.Now)
            ' Only rows with LAST strictly before the cutoff are deleted. The date is embedded as
            ' a Jet #...# literal, so _dateFormat must produce a form Jet parses the same way.
            myCommand = New OleDbCommand("DELETE from  CAJON_PARCIAL where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            ' The deletes run one at a time with no transaction. If one fails, the earlier tables
            ' are already purged and the later ones are skipped.
            Dim d As Integer = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  VENTAS where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  VALORES where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()

            myCommand = New OleDbCommand("DELETE from  VENTASHISTORIC where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  VENTASTEMP where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  LOGACCESOS where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  BANELE where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()

            myCommand = New OleDbCommand("DELETE from  PREFAC where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  DESGLOSEZ where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()

            myCommand = New OleDbCommand("DELETE from  RENTCSV where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  RENTD_DIARIO where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            myCommand.ExecuteNonQuery() : myCommand.Dispose()
            myCommand = New OleDbCommand("DELETE from  RENTD_DIARIOCSV where LAST< #" & Format(FechaAsBorrar, _dateFormat) & "#", db1)
            d = myCommand.ExecuteNonQuery() : myCommand.Dispose()
        Catch ex As Exception
            MessageBox.Show("EliminarVentasAntiguasHostleria error " + ex.Message)
        Finally
            ' Both connections are closed whether or not the deletes succeeded.
            If db1.State = ConnectionState.Open Then db1.Close()
            If db2.State = ConnectionState.Open Then db2.Close()
        End Try
    End Sub

End Class
