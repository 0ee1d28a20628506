Imports Utilidades

Partial Public Class Listados_Ventas

    Public Sub CrearListadoVentasEliminada()
        Dim DESGLOSE_CAJA As System.Data.OleDb.OleDbDataReader
        Dim Suma_Total As Double = 0
        Dim Suma_Base As Double = 0
        Dim Suma_Iva As Double = 0
        Dim Dia As Long = 0
        Dim Tabla As DataTable
        Dim Adaptador As OleDb.OleDbDataAdapter
        Dim CB As OleDb.OleDbCommandBuilder
        Dim Filas As Integer
        Dim Nombre_Ddto As String
        Dim strError As String
        Dim strPre As String

        Dim contador As Integer = 0

        ' Empties the auxiliary table first, so the report holds only the rows written by this
        ' run.
        bdInformes.GrabacionBD("DELETE * FROM Auxiliar_Ventas")
        Tabla = New DataTable
        Adaptador = New OleDb.OleDbDataAdapter("SELECT * FROM Auxiliar_Ventas", conexionInformes)
        CB = New OleDb.OleDbCommandBuilder(Adaptador)
        ' Update needs an explicit insert command to write the rows added below; the command
        ' builder derives it from the SELECT.
        Adaptador.InsertCommand = CB.GetInsertCommand(True)
        ' Fill loads the just-emptied table, mainly giving Tabla the column schema that NewRow
        ' relies on.
        Filas = Adaptador.Fill(Tabla)


        ' Selects deleted sales whose FechaVenta lies between Desde and Hasta inclusive, from TPV
        ' 40 or 41.
        strError = "SELECT *" &
        " FROM Ventas_Eliminadas" &
        " WHERE FechaVenta BETWEEN #" & Format(Desde, DateFormat) & "# And #" & Format(Hasta, DateFormat) & "#" & " And (TPV = 40 OR TPV = 41)"
        ' With the alternate provider, only TPV 40 is kept by rewriting the condition text.
        If _isAlternateProvider Then strError = strError.Replace("(TPV = 40 OR TPV = 41)", "(TPV = 40)")
        DESGLOSE_CAJA = MainDatabase.ConsultaBD(strError)

        Dim Fila As DataRow
        While DESGLOSE_CAJA.Read
            Fila = Tabla.NewRow
            Nombre_Ddto = CajaData.DbLookups.LoadCombinedName(MainDatabase, CLng(DESGLOSE_CAJA.Item("IdArticulo")), strPre)
            Fila("FechaVenta") = DESGLOSE_CAJA.Item("FechaVenta")
            Fila("FechaEliminacion") = DESGLOSE_CAJA.Item("FechaEliminacion")
            Fila("TOTAL") = DESGLOSE_CAJA.Item("Importe")
            Fila("DESCRIPCION") = Nombre_Ddto
            Fila("PVP") = CajaData.DbLookups.GetValueOrEmpty(MainDatabase, CLng(DESGLOSE_CAJA.Item("IdArticulo")))
            Fila("Ud") = DESGLOSE_CAJA.Item("Unidades")
            Fila("FV16") = DESGLOSE_CAJA.Item("FV16")
            Fila("Suma_Aux2") = DESGLOSE_CAJA.Item("Base")
            ' Total is FV16 plus Base; for numeric values, FV16 2.10 and Base 10.00 give 12.10.
            Fila("Suma_Aux3") = Fila("FV16") + Fila("Suma_Aux2")
            contador += 1
            Tabla.Rows.Add(Fila)
        End While
        DESGLOSE_CAJA.Close()

        ' Sends every row added in the loop to Auxiliar_Ventas through the insert command.
        Filas = Adaptador.Update(Tabla)

        ' Quotes in the user and section names are doubled so the SQL literal stays intact;
        ' contador gives the row count.
        Dim cerrar As Integer = bdInformes.GrabacionBD("INSERT INTO Log (LogUsuarios,LogApartado,LogConcepto) VALUES ('" & Replace(Emp_Nombre, "'", "''") & "','" & Replace(espacio, "'", "''") & "','Imprimiendo listado de ventas de" & contador & " artículos. Desde " & Desde.ToShortDateString & " hasta " & Hasta.ToShortDateString & "')")

    End Sub

End Class
