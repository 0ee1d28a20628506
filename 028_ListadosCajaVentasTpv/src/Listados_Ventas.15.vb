' Builds report rows in the reports database from queries on the main database. Each method opens
' an adapter on conexionInformes, gets its insert command from a command builder, fills a local
' DataTable with the adapter's select, adds one new row for each record read through
' MainDatabase.ConsultaBD, and writes the added rows back with Update. Both read shared state of
' the partial class, such as tiendaSel, Desde, Hasta, impuestoincluido and migracion, so that
' state must be set before either is called. The second method also empties
' listado_albaranes_proveedores first and, outside one language setting, runs extra statements on
' bdInformes.
Imports Utilidades
Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Ventas
#Region "NUEVOS"
    ''' <summary>
    ''' Writes one report row for each line the decoded query returns in the Desde–Hasta range,
    ''' optionally limited to one employee and to the selected store, with amounts stored as
    ''' negatives.
    ''' </summary>
    Public Sub CrearListadoHistoricoXEmpleadosDetallado_Compartidas(codEmpleado As Long)
        Dim sql As String = ""
        Dim Reader As OleDbDataReader
        'Necesitamos la tabla Listado_LISTADO_GENERAL para grabar lo obtenido en el Listado_Ventas1
        Dim TablaInformes As New DataTable
        Dim DataAdapterInformes As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cbInformes As New OleDbCommandBuilder(DataAdapterInformes)
        'Necesita rellenar el insertCommand
        DataAdapterInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        Dim r As Integer = DataAdapterInformes.Fill(TablaInformes)

        ' Both dates are formatted with DateFormat and placed between decoded query fragments, so
        ' the range is fixed in the SQL text itself.
        sql = StringTable.DecodeString(193359) & Format(Desde, DateFormat) _
                        & StringTable.DecodeString(1021) & Format(Hasta, DateFormat) & StringTable.DecodeString(19921)

        ' Any value below zero leaves the employee unfiltered. For example, 7 appends "and
        ' lc.codigo_empleado=7".
        If codEmpleado > -1 Then sql &= " and lc.codigo_empleado=" & codEmpleado
        ' The same store value goes into three places, each with single quotes doubled, so O'Neil
        ' becomes O''Neil inside the literals.
        If tiendaSel <> "" Then sql &= StringTable.DecodeString(184937) & Replace(tiendaSel, "'", "''") & StringTable.DecodeString(185018) & Replace(tiendaSel, "'", "''") & StringTable.DecodeString(185097) & Replace(tiendaSel, "'", "''") & StringTable.DecodeString(1098)

        Reader = MainDatabase.ConsultaBD(sql)
        While Reader.Read

            Dim Fila As DataRow = TablaInformes.NewRow
            Fila("Razon_Social_Empresa") = DbLookups.ConcatenateCodes(MainDatabase, Reader.Item("codigo_empresa"), Reader.Item("tienda"), Reader.Item("descripcion_ticket"), False)
            Fila("Fecha") = Reader.Item("fecha")
            Fila(StringTable.DecodeString(1754)) = Reader.Item("nombre_empleado")
            ' These two checks overwrite the plain employee name with a prefixed label. A ticket
            ' can carry only one description, so at most one of them applies.
            If Reader.Item("descripcion_ticket") = "PERDIDA" Then
                Fila(StringTable.DecodeString(1754)) = "CANCELACION DE PAGO DE " & Reader.Item("nombre_empleado")
            End If
            If Reader.Item("descripcion_ticket") = "RETIRADA" Then
                Fila(StringTable.DecodeString(1754)) = "RETIRADA DE DINERO DE " & Reader.Item("nombre_empleado")
            End If
            Fila("Concepto") = Reader.Item("referencia_barras")
            Fila("codigo_ticket") = Reader.Item("codigo_ticket")

            ' Rows where this column equals 4 are still added, but their three amount columns stay
            ' empty.
            If Reader.Item(StringTable.DecodeString(8083)) <> 4 Then
                If impuestoincluido Then
                    ' With tax included, the two component fields are subtracted from the total.
                    ' For example, 121 with parts 21 and 0 gives −100, −21 and −121.
                    Fila(StringTable.DecodeString(5894)) = -(Reader.Item(StringTable.DecodeString(8138)) - (Reader.Item(StringTable.DecodeString(8151)) + Reader.Item(StringTable.DecodeString(8168))))
                    Fila(StringTable.DecodeString(4404)) = -(Reader.Item(StringTable.DecodeString(8151)) + Reader.Item(StringTable.DecodeString(8168)))
                    Fila(StringTable.DecodeString(4360)) = -Reader.Item(StringTable.DecodeString(8138))
                Else
                    ' Without tax included, the components are added on top. For example, 100 with
                    ' parts 21 and 0 gives −100, −21 and −121.
                    Fila(StringTable.DecodeString(5894)) = -Reader.Item(StringTable.DecodeString(8138))
                    Fila(StringTable.DecodeString(4404)) = -Reader.Item(StringTable.DecodeString(8151)) - Reader.Item(StringTable.DecodeString(8168))
                    Fila(StringTable.DecodeString(4360)) = -Reader.Item(StringTable.DecodeString(8138)) - (Reader.Item(StringTable.DecodeString(8151)) + Reader.Item(StringTable.DecodeString(8168)))
                End If
            End If
            TablaInformes.Rows.Add(Fila)

        End While

        Dim filasGrabados As Integer = DataAdapterInformes.Update(TablaInformes)

    End Sub
#End Region
    ''' <summary>
    ''' Fills the report table with one row for each supplier record from the decoded query, adding
    ''' a names list, the amount and the amount minus a looked-up balance.
    ''' </summary>
    Public Sub CrearListadoPendientesPago()
        'Rellenaremos la tabla Listados_LISTADO_GENERAL con la información obtenida por la select
        Dim sQuery As String = ""
        Dim nTiendas As Integer
        Dim Reader As OleDbDataReader
        Dim auxOcultar As Integer
        ' Clearing this table first keeps rows from an earlier run from piling up.
        nTiendas = bdInformes.GrabacionBD("delete * from listado_albaranes_proveedores")
        'Necesitamos la tabla Listado_LISTADO_GENERAL para grabar lo obtenido en el Listado_Ventas1
        Dim TablaInformes As New DataTable
        Dim DataAdapterInformes As New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        Dim cbInformes As New OleDbCommandBuilder(DataAdapterInformes)
        'Necesita rellenar el insertCommand
        DataAdapterInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        Dim filas As Integer
        filas = DataAdapterInformes.Fill(TablaInformes)

        sQuery = StringTable.DecodeString(195092)

        If tiendaSel <> "" Then
            sQuery = sQuery & " where tienda='" & Replace(tiendaSel, "'", "''") & StringTable.DecodeString(1098)
        End If

        Reader = MainDatabase.ConsultaBD(sQuery)
        While Reader.Read
            Dim Fila As DataRow = TablaInformes.NewRow

            ' The company label is set only in migration mode. Otherwise the column is left empty.
            If migracion Then Fila("Razon_social_empresa") = "Empresa " & tiendaSel
            Fila("nombre_empresa") = Emp_Nombre
            Fila("espacio") = espacio
            Fila("codigo_proveedor") = Reader.Item("codigo_proveedor")
            Fila(StringTable.DecodeString(1754)) = Reader.Item("Nombre_Proveedor")

            Dim Resultado As String
            Resultado = DbLookups.ListNamesFiltered(MainDatabase, Reader.Item(StringTable.DecodeString(18604)), tiendaSel)
            ' Long lists are cut to 252 characters plus "...", so the stored text never exceeds
            ' 255. A 300-character list becomes exactly 255.
            If Len(Resultado) > 255 Then
                Fila("proveedores") = Left(Resultado, 252) & "..."
            Else
                Fila("proveedores") = Resultado
            End If
            Fila(StringTable.DecodeString(4360)) = Reader.Item(StringTable.DecodeString(5958))
            ' Subtracts the balance found for the record's id. For example, an amount of 500 with
            ' a balance of 200 stores 300.
            Fila(StringTable.DecodeString(4404)) = Reader.Item(StringTable.DecodeString(5958)) - DbLookups.GetBalanceById(MainDatabase, Reader.Item(StringTable.DecodeString(17198)))
            Fila("Concepto") = DbLookups.GetTextById(MainDatabase, Reader.Item(StringTable.DecodeString(17198)))
            TablaInformes.Rows.Add(Fila)
        End While
        DataAdapterInformes.Update(TablaInformes)
        ' Runs only when idiomaTrad differs from this exact text. Each statement joins a decoded
        ' prefix, a value from GetOrCreateValue and a closing fragment, and two of them use the
        ' same lookup key.
        If idiomaTrad <> "Español(España, alfabetización tradicional)" Then
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(64858) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(195677)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(126262) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(126321) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(32520) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(195736)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(126380) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(126439) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(195759)) & StringTable.DecodeString(1098))
            auxOcultar = bdInformes.GrabacionBD(StringTable.DecodeString(32614) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(195768)) & StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32702) & DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
        End If
    End Sub
End Class
