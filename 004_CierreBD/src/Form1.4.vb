' Runs a fixed series of OleDb commands against the program's current database file, each one
' naming a second database file by path and password and filtering on a cutoff date a set number
' of months before now. The one method opens a single connection to the current file and builds
' each command text from stored strings, with the value in Consulta placed twice and the formatted
' cutoff date near the end. It then executes the commands one after another in the order written.
' It reads the form's MonthsToKeep, _databaseFileName, _databasePassword and _dateFormat, so these
' must be set before it is called.
Imports DocumentConversion

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Inserts Hosteleria"

    Sub InsertarVentasAntiguasHosteleria()

        ' The cutoff is now minus MonthsToKeep whole months, keeping the time of day. For example,
        ' 12 gives the same day one year back, and 0 gives the present moment. Going back from the
        ' 31st into a 30-day month lands on the 30th.
        Dim DataTancament As Date = DateAdd(DateInterval.Month, -MonthsToKeep, Date.Now)

        ' Both paths sit in the application's startup folder and share _databaseFileName. Only the
        ' prefix and suffix strings differ, so the two files must keep matching base names.
        Dim BaseDatosAct As String = Application.StartupPath + DatabaseStrings.GetString(952) + _databaseFileName + DatabaseStrings.GetString(955)
        ' This second file is never opened as a connection. It is reached only through its path
        ' and the shared password written into each command text.
        Dim BaseDatosAnt As String = Application.StartupPath + DatabaseStrings.GetString(4462) + _databaseFileName + DatabaseStrings.GetString(4477)
        ' The same _databasePassword is used for this connection and, in every command, for the
        ' second file, so both files must carry the same password.
        Dim ConnBDAct As New OleDb.OleDbConnection(DatabaseStrings.GetString(968) + BaseDatosAct + DatabaseStrings.GetString(1061) + _databasePassword)

        Dim CmdBDAct As OleDb.OleDbCommand
        Dim Consulta As String

        Try
            If ConnBDAct.State = ConnectionState.Closed Then
                ConnBDAct.Open()
            End If
        Catch ex As Exception
            ' When the file cannot be opened, the method shows the message and returns without
            ' raising an error, so the caller cannot tell that nothing ran.
            Dim x As MsgBoxResult = MsgBox(DatabaseStrings.GetString(6357) + ex.Message)
            Exit Sub
        End Try

        ' No transaction wraps these statements. When one fails, the ones before it stay applied,
        ' the rest are skipped, the message shows which step stopped, and the error is passed on
        ' to the caller.
        Try
            Consulta = DatabaseStrings.GetString(6442)
            ' Each command follows the same pattern: password, second file path, Consulta twice, a
            ' filter string, the cutoff date, and one of two closing strings, 4727 or 4833. The
            ' filter string and closing string are paired per step, so keep their pairing when
            ' adding a step.
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(6567) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4727), ConnBDAct)

            ' ExecuteNonQuery returns the number of affected rows. A command that matches no rows
            ' before the cutoff returns 0 and is not treated as an error.
            Dim lin As Integer = CmdBDAct.ExecuteNonQuery()
            ' Each command is disposed before CmdBDAct is reassigned, so only one command object
            ' is alive at a time on the shared connection.
            CmdBDAct.Dispose()


            Consulta = DatabaseStrings.GetString(6729)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(6762) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            '-------------------------------------------------------------------------
            'Albarans hc Han de ser antes que els de EC
            '-------------------------------------------------------------------------

            Consulta = DatabaseStrings.GetString(6807)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(6836) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4727), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            Consulta = DatabaseStrings.GetString(6986)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            '-------------------------------------------------------------------------

            'EntradaCompra Cabecera

            Consulta = DatabaseStrings.GetString(7052)
            ' Both steps of the same heading filter on the cutoff independently, each with its own
            ' filter string. The lines step after this one does not depend on which header rows
            ' this step matched.
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7093) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4727), ConnBDAct)

            CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            ' EntradaCompra Lineas --> IdArticulo

            Consulta = DatabaseStrings.GetString(7255)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            Consulta = DatabaseStrings.GetString(7298)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            '----------------------------------------------------------------------------------------------------

            'Registro de iva

            Consulta = DatabaseStrings.GetString(7327)
            ' This step and the one at 114 use the closing string 4727 with their own filter
            ' strings. The other steps in these groups use filter 7017 with closing string 4833.
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7354) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4727), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            'Historial de cliente

            Consulta = DatabaseStrings.GetString(7498)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            Consulta = DatabaseStrings.GetString(7527)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7582) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4727), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            Consulta = DatabaseStrings.GetString(7758)
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

            'Compra a proveedor Lineas partides

            Consulta = DatabaseStrings.GetString(7815)
            ' Last command in the sequence. If any earlier step throws, this one never runs.
            CmdBDAct = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) + _databasePassword + DatabaseStrings.GetString(6510) + BaseDatosAnt + DatabaseStrings.GetString(6531) + Consulta + DatabaseStrings.GetString(6536) + Consulta + DatabaseStrings.GetString(7017) +
                                                                   Format(DataTancament, _dateFormat) + DatabaseStrings.GetString(4833), ConnBDAct)

            lin = CmdBDAct.ExecuteNonQuery()
            CmdBDAct.Dispose()

        Catch ex As Exception
            ' The exception text is added to a fixed prefix, so the message shows the failing
            ' command's error but not which Consulta value was running.
            Dim x As MsgBoxResult = MsgBox(DatabaseStrings.GetString(7832) + ex.Message)
            ' A bare Throw keeps the original exception and stack trace for the caller, and the
            ' Finally block still closes the connection first.
            Throw

        Finally
            ' This runs on success, on the rethrown failure, and after any step, so the connection
            ' is never left open when the method ends.
            If ConnBDAct.State = ConnectionState.Open Then
                ConnBDAct.Close()
            End If
        End Try
    End Sub

#End Region

End Class
