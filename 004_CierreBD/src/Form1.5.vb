' Runs a fixed series of OleDb commands against one database file, and each command's text also
' names a second file and a cutoff date a set number of months in the past. Both file paths come
' from the application's startup folder and _databaseFileName. The password goes into the
' connection string and into every command. The commands run in order on one open connection and
' are all built the same way, differing only in a string used twice and in the fragments that
' surround the date. A failure is shown to the user and then rethrown, and the connection is
' closed on both the success path and the failure path.
Option Strict On
Imports DocumentConversion

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads the shared fields _databaseFileName,
    ''' _databasePassword and _dateFormat, and the member MonthsToKeep, so these must be set before
    ''' it is called.
    ''' </summary>
    Public Sub InsertarVentasAntiguasTpv()
        Dim iUpdate As Int32
        Dim cmdAcc As OleDb.OleDbCommand
        ' The connection is opened on this path. It is built from the startup folder plus fixed
        ' fragments around _databaseFileName, so changing that field moves this file and the one
        ' below together.
        Dim stTpvPathConFichero As String = Application.StartupPath & DatabaseStrings.GetString(952) & _databaseFileName & DatabaseStrings.GetString(955)
        ' The second path is only placed inside each command's text and is never opened by its own
        ' connection. The OleDb provider has to be able to reach it through the text of each
        ' statement.
        Dim stTicketTpv As String = Application.StartupPath & DatabaseStrings.GetString(4462) & _databaseFileName & DatabaseStrings.GetString(4477)
        ' The cutoff is the current date and time shifted back by MonthsToKeep months, and the
        ' time of day is kept. With MonthsToKeep = 6 it is exactly six months earlier. If that
        ' target month is shorter, the day is clamped to its last day, so a run on the 31st that
        ' lands in a 30-day month gives the 30th.
        Dim fechaDesprec As Date = DateAdd(DateInterval.Month, -MonthsToKeep, Date.Now)

        ' The password comes last in the connection string, so the fragment before it must end
        ' where the provider expects the password value to begin.
        Dim strConexion As String = DatabaseStrings.GetString(968) & stTpvPathConFichero & DatabaseStrings.GetString(1061) & _databasePassword
        Dim cnIn As OleDb.OleDbConnection = New OleDb.OleDbConnection(strConexion)
        ' Open is outside the Try, so a failure to open goes straight to the caller: no message
        ' box is shown and the Finally block does not run.
        cnIn.Open()
        Try

            ' Each block below reuses one template: a prefix, the password, a fragment, the second
            ' file's path, a fragment, then this string twice, a per-statement fragment, the
            ' formatted cutoff and a closing fragment. Only the string, the fragment before the
            ' date and the closing fragment change from block to block.
            Dim ticketString As String = DatabaseStrings.GetString(7327)
            ' The cutoff is written into the text through _dateFormat instead of being passed as a
            ' parameter. That format therefore has to produce text that the provider parses
            ' correctly in this position.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7354) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            ' The commands run one at a time with no transaction in this method. When a later
            ' command throws, the ones that already ran stay applied and the ones after it do not
            ' run.
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ' The fragment before the date here (7966) is also used by two later blocks. Changing
            ' that entry in DatabaseStrings changes all three statements at once.
            ticketString = DatabaseStrings.GetString(7935)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7966) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8128)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8163) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(7527)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7582) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8329)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8370) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            ' This command's result is not kept, unlike most of the others. The only effect that
            ' matters is that it ran, or that it threw.
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8532)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7966) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8569)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7966) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8616)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8641) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8791)
            ' Fragment 8822 is the most widely shared condition fragment: it is used here, in both
            ' conditional blocks and in one later block.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8822) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(8974)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8999) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ' The two commands inside run only when _databaseFileName contains at least one of the
            ' four strings. Because Or does not short-circuit, all four Contains checks are
            ' evaluated every time.
            If _databaseFileName.Contains(DatabaseStrings.GetString(9375)) Or _databaseFileName.Contains(DatabaseStrings.GetString(9392)) Or _databaseFileName.Contains(DatabaseStrings.GetString(9409)) Or _databaseFileName.Contains(DatabaseStrings.GetString(9430)) Then
                ' Both conditional commands use the same condition fragment and closing fragment
                ' as the unconditional block before them. They differ only in the string that is
                ' inserted twice.
                ticketString = DatabaseStrings.GetString(9437)
                cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8822) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
                iUpdate = cmdAcc.ExecuteNonQuery
                cmdAcc.Dispose()

                ticketString = DatabaseStrings.GetString(9498)
                cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8822) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
                iUpdate = cmdAcc.ExecuteNonQuery
                cmdAcc.Dispose()
            End If

            ticketString = DatabaseStrings.GetString(7498)
            ' From here on, most blocks end with closing fragment 4833 instead of 4727. The
            ' closing fragment and the condition fragment are paired per block, so they should be
            ' changed together.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9557)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(8822) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4727), cnIn)
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9586)
            ' Condition fragment 6762 is paired with closing fragment 4833. The same pairing
            ' appears again in the next block and in the final block.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(6762) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9619)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(6762) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(7758)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9656)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9699)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9726)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9751)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9774)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            cmdAcc.ExecuteNonQuery()
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9797)
            ' This block and the next share condition fragment 9828. Apart from that, they follow
            ' the same pattern as their neighbours.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(9828) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9863)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(9828) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9894)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(7298)
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(7017) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

            ticketString = DatabaseStrings.GetString(9907)
            ' This is the last command in the series. It runs only if every earlier command
            ' succeeded, because any exception jumps to the Catch and skips everything that
            ' remains.
            cmdAcc = New OleDb.OleDbCommand(DatabaseStrings.GetString(6473) & _databasePassword & DatabaseStrings.GetString(6510) & stTicketTpv & DatabaseStrings.GetString(6531) & ticketString & DatabaseStrings.GetString(6536) & ticketString & DatabaseStrings.GetString(6762) & Format(fechaDesprec, _dateFormat) & DatabaseStrings.GetString(4833), cnIn)
            iUpdate = cmdAcc.ExecuteNonQuery
            cmdAcc.Dispose()

        Catch ex As Exception
            ' The exception is reported here and then rethrown, so the caller learns that the copy
            ' did not finish.
            MessageBox.Show(DatabaseStrings.GetString(9940) & ex.Message)
            ' A bare Throw rethrows the original exception with its stack trace intact, so the
            ' caller sees where the failing command was actually raised.
            Throw
        Finally
            ' The Close is guarded by the state check so that it only runs on a connection that is
            ' still open, whether the commands finished or one of them threw.
            If cnIn.State = ConnectionState.Open Then
                cnIn.Close()
            End If
        End Try

    End Sub

End Class
