Imports Facturas
Imports System.Data.OleDb
Imports VI = Microsoft.VisualBasic.Interaction
Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda
    Inherits Form


    ''' <summary>
    ''' Copies one sale, found by number in the Facturas or Boletas table of TPVDATOS.accdb in the
    ''' startup folder, into queued INSERT statements: one INSERT INTO FACTURAS for the header row
    ''' and one INSERT INTO FACTURAScontrol for each of its control rows. Nothing is executed
    ''' against a target here; each statement goes to SharedState.DatabaseAccess.Insert_BD_Local
    ''' with a queue name picked by esboleta. ValorSQL turns a field into a literal: strings are
    ''' quoted with quotes doubled (O'Brien becomes 'O''Brien'), dates become 'yyyy-MM-dd HH:mm:ss',
    ''' and anything else goes through Convert.ToString. If the file is missing, nothing is queued.
    ''' </summary>
    Private Function ValorSQL(valor As Object) As String
        If TypeOf valor Is String Then Return "'" & CStr(valor).Replace("'", "''") & "'"
        If TypeOf valor Is Date Then Return "'" & CDate(valor).ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Return Convert.ToString(valor)
    End Function

    Sub PasarABDNueva(numventa As Long, esboleta As Boolean)
        Dim ARCHIVOBDNUEVO As String = "TPVDATOS.accdb"
        If System.IO.File.Exists(Application.StartupPath & "\" & ARCHIVOBDNUEVO) Then

            ' The connection string is the MSAccess default prefix, then the full file path, then
            ' MSAccess.PasswordBDOculto, in that order.
            Dim sCadenaConexion As String = MSAccess.CadenaConexion_Defecto _
                & Application.StartupPath & "\" & ARCHIVOBDNUEVO & MSAccess.PasswordBDOculto

            Dim cnn As New OleDbConnection(sCadenaConexion)
            If cnn.State = ConnectionState.Closed Then cnn.Open()
            Dim cb As New Utilidades.ConexionBD(cnn)

            Dim nombretabla$ = "Facturas"
            If esboleta Then nombretabla = "Boletas"

            ' Every column is read, and the values below are appended by ordinal position, so the
            ' source table's column order decides which INSERT column each value lands in.
            Dim drPremios = cb.ConsultaBD_DataTableReader("Select * from " & nombretabla & " where numventa=" & numventa)
            Dim SQL$
            ' Only the first matching row is copied; if numventa has no header row, no header
            ' INSERT is queued, but the control rows are still processed.
            If drPremios.Read Then
                SQL = "INSERT INTO FACTURAS (NUMVENTA, TIPOVENTA, IDCLIENTE, NOMBRECLIENTE, USERNAME,PUNTOVENTA,FECHA,DESCTOTAL,TOTAL," _
                    & "CODBARRA, IVA_CB,DTO_CB,MDP," _
                    & "IVA21,IVA10,IVA4,IMPORTEBRUTO,DESCUENTO,BASEIMPONIBLE,IMPORTEIVA,PORCENTAJEIVA,ENTREGADOEFECTIVO,CAMBIO,YAPAGADO) VALUES " _
                    & "(" & numventa
                SQL = SQL & "," & ValorSQL(drPremios(0))
                SQL = SQL & "," & ValorSQL(drPremios(1))
                SQL = SQL & "," & ValorSQL(drPremios(2))
                SQL = SQL & "," & ValorSQL(drPremios(3))
                SQL = SQL & "," & ValorSQL(drPremios(4))
                ' A null in field 5 is replaced by Main.APP_IdPuntoVenta.
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(5)), Main.APP_IdPuntoVenta, drPremios(5)))
                SQL = SQL & "," & ValorSQL(drPremios(6))
                ' Null numeric fields become 0, which ValorSQL renders unquoted as 0.
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(7)), 0, drPremios(7)))
                SQL = SQL & "," & ValorSQL(drPremios(8))

                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(9)), 0, drPremios(9)))
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(10)), 0, drPremios(10)))
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(11)), 0, drPremios(11)))
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(12)), "", drPremios(12)))
                ' Fields 13 to 23 skip ValorSQL, so their default string conversion is inserted
                ' unquoted, and a null gives 0.
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(13)), 0, drPremios(13))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(14)), 0, drPremios(14))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(15)), 0, drPremios(15))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(16)), 0, drPremios(16))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(17)), 0, drPremios(17))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(18)), 0, drPremios(18))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(19)), 0, drPremios(19))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(20)), 0, drPremios(20))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(21)), 0, drPremios(21))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(22)), 0, drPremios(22))
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(23)), 0, drPremios(23))
                ' Field 24 becomes 1 when it equals "SI" and 0 for any other value.
                SQL = SQL & "," & VI.IIf(drPremios(24) = "SI", 1, 0)
                SQL = SQL & ")"
                ' Boleta headers are queued in Tickets_pendientes_Enviar and factura headers in
                ' Tickets_pendientes_Enviar_Facturas, both with the last argument False.
                If esboleta Then
                    SharedState.DatabaseAccess.Insert_BD_Local("Tickets_pendientes_Enviar", SQL, "", False)
                Else
                    SharedState.DatabaseAccess.Insert_BD_Local("Tickets_pendientes_Enviar_Facturas", SQL, "", False)
                End If
            End If
            ' The reader is closed before the variable is reused for the control query.
            drPremios.Close()
            'Ahora los lcontroles.
            nombretabla = "FacturasControl"
            If esboleta Then nombretabla = "BoletasControl"
            ' The comma join with the condition on d.ID acts as an inner join, so control rows
            ' whose idsorteo has no matching Sorteos row are not copied.
            SQL = "Select * from " & nombretabla & " c, Sorteos d where d.ID =c.idsorteo and numventa=" & numventa
            drPremios = cb.ConsultaBD_DataTableReader(SQL)
            ' Each control row yields its own INSERT, so a sale with three control rows queues
            ' three statements.
            While drPremios.Read
                SQL = "INSERT INTO FACTURAScontrol (numcontrol, numventa, loteria, desdehasta,  " _
                    & "donde, numseriefra, numpapeleta, fechahora, numlote," _
                    & "numserielot, IMPORTEMANUAL, importeper, ID_PVP, terminal, VENTAANULADA, FECHAHORAANULADO, USERNAME, numlotEmp ) VALUES " _
                    & "(" & drPremios(0) 'NUMCONTROL
                SQL = SQL & "," & drPremios(1) 'NUMVENTA
                SQL = SQL & "," & VI.IIf(IsDBNull(drPremios(2)), 0, drPremios(2)) 'LOTERIA
                SQL = SQL & ", " & VI.IIf(IsDBNull(drPremios(3)), 0, drPremios(3)) 'DESDEHASTA
                ' DONDE falls back to Main.APP_IdPuntoVenta when it is null and is appended
                ' unquoted.
                SQL = SQL & ", " & VI.IIf(IsDBNull(drPremios(4)), Main.APP_IdPuntoVenta, drPremios(4)) 'DONDE
                ' Null text fields become '' after quoting, while null numeric ones become 0.
                SQL = SQL & ", " & ValorSQL(VI.IIf(IsDBNull(drPremios(5)), "", drPremios(5))) 'NUMSERIEFRA
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(6)), 0, drPremios(6))) 'NUMPAPELETA
                SQL = SQL & "," & ValorSQL(drPremios(7)) 'fechahora
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(8)), 0, drPremios(8))) 'numlote
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(9)), "", drPremios(9))) 'numserielot
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(10)), "", drPremios(10))) 'IMPORTEMANUAL
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(11)), 0, drPremios(11))) 'importeper
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(12)), 0, drPremios(12))) 'ID_PVP
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(13)), 0, drPremios(13))) 'Terminal
                ' VENTAANULADA is 1 only for "SI".
                SQL = SQL & "," & VI.IIf(drPremios(14) = "SI", 1, 0) 'VENTAANULADA
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(15)), "", drPremios(15))) 'FECHAHORAANULADO
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(16)), "", drPremios(16))) 'USERNAME
                SQL = SQL & "," & ValorSQL(VI.IIf(IsDBNull(drPremios(17)), "", drPremios(17))) 'numlotEmp
                SQL = SQL & ")"

                ' Control statements go to the _Anulaciones queues with the last argument True,
                ' unlike the header.
                If esboleta Then
                    SharedState.DatabaseAccess.Insert_BD_Local("Tickets_pendientes_Enviar_Anulaciones", SQL, "", True)

                Else
                    SharedState.DatabaseAccess.Insert_BD_Local("Tickets_pendientes_Enviar_Facturas_Anulaciones", SQL, "", True)
                End If
            End While
            drPremios.Close()
            ' The connection is closed only here, after both readers are done.
            cnn.Close()

        End If 'FIN DE si existe la BD


    End Sub

End Class
