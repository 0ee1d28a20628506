' Rebuilds the Informes report table with one row per gift card linked to a sale invoice or a
' rectifying invoice dated within Me.Desde to Me.Hasta, then writes a closing header record. The
' target table is emptied first, and its schema is loaded into a DataTable through an adapter
' whose insert command comes from a command builder. Two passes follow, one over Facturas and one
' over FacturasRectificativas. Each pass opens a second reader of TarjetasRegalo rows per invoice,
' adds one report row per card and pushes the new rows with da.Update. Both branches of
' impuestoincluido follow this path and differ only in how two derived columns are computed.
Imports System.Data.OleDb
Imports CajaData
Partial Public Class Listados_Ventas
    Sub CrearInformeResumenContable()
        ' Counts invoices read across both passes, whether or not they have gift cards, so 3 sale
        ' invoices plus 2 rectifying ones give 5 in the header record.
        Dim Numero As Integer = 0
        Dim Gasto As Double = 0
        Dim Coste As Double = 0
        Dim Ventas As Double = 0
        Dim VentasSinIVA As Double = 0
        Dim VentasBase As Double = 0
        Dim BaseIVAPG As Double = 0
        Dim IVAPG As Double = 0
        Dim RecargoPG As Double = 0
        Dim NumFacPG As Long = 0
        Dim NomCliente As String
        Dim ImpCaj As Double = 0

        ' The value of impuestoincluido decides which of two derived amount columns is read from
        ' the card row and which is computed from it and Consumo.
        If impuestoincluido Then
            ' The delete must run before the Fill below; otherwise previous rows would be loaded
            ' into dt, although as unchanged rows they would not be inserted again.
            Dim Grabacion As Integer = bdInformes.GrabacionBD("DELETE * FROM Informes")
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter("select * from Informes", conexionInformes)
            Dim cb As New OleDbCommandBuilder(da)
            ' Passing True makes the generated insert parameters take their names from the
            ' Informes columns; only inserts are needed because every row in dt is new.
            da.InsertCommand = cb.GetInsertCommand(True)
            ' Fill is what gives dt the Informes columns, so the nfila("...") lookups below depend
            ' on it, and after the delete it normally returns 0 rows.
            Dim Filas As Integer = da.Fill(dt)
            Dim sql As String
            Dim dr As OleDbDataReader
            Dim dr2 As OleDbDataReader
            Dim nfila As DataRow
            Dim ActualizarGrid As Integer
            Dim Actualizar As Integer

            ' The # delimiters make Access date literals and both bounds are inclusive; rows with
            ' FacturaOrigen True are left out, and ordering by Numserie then NumFactura fixes the
            ' insertion order.
            sql = "SELECT * from Facturas WHERE FacturaOrigen = False AND (Facturas.Fecha >=#" & Format(Me.Desde, DateFormat) & "# AND Facturas.Fecha<=#" & Format(Me.Hasta, DateFormat) & "#) ORDER BY Numserie ASC"
            sql = sql & " ,NumFactura ASC"
            dr = MainDatabase.ConsultaBD(sql)
            While dr.Read
                Numero = Numero + 1
                ' Numserie is concatenated unquoted, so this lookup expects it to be numeric;
                ' invoices with no matching cards add no row but still count in Numero.
                sql = "SELECT * FROM TarjetasRegalo WHERE NumeroFacturaVenta=" & dr("Numserie")
                dr2 = MainDatabase.ConsultaBD(sql)
                While dr2.Read
                    Dim NomVend As String
                    Dim CodVend As String
                    Dim SeriLin As String
                    Dim CodComer As String
                    Dim NumFac As String
                    Dim NumAsi As String

                    ' A DBNull Codcliente makes CLng throw here; NumFac, CodComer and NumAsi are
                    ' declared without values and NumFac and NumAsi are written into the row after
                    ' this call.
                    NomVend = DbLookups.LoadRecordDetails(MainDatabase, CLng(dr("Codcliente")), NumFac, CodComer, NumAsi)
                    CodVend = DbLookups.GetValueOrEmpty(MainDatabase, CLng(dr(StringTable.DecodeString(66959))))
                    ' NomCliente is passed in here and then written into the row below.
                    SeriLin = DbLookups.LoadCombinedName(MainDatabase, CLng(dr("Codcliente")), NomCliente)

                    nfila = dt.NewRow
                    nfila("Proveedor") = "Tarjeta Regalo"
                    nfila("Fecha") = NomVend
                    nfila("NumFac") = NumFac
                    nfila("Asiento") = NumAsi
                    ' Ventas is stored as text produced by Format, so the invoice total appears
                    ' identically on every card row of that invoice.
                    nfila("BrutoPoQ") = Format(dr("Ventas"), StringTable.DecodeString(2244))
                    nfila("CodCliente") = dr("Numserie")
                    nfila("NumFacPrv") = dr("Numserie")
                    nfila(StringTable.DecodeString(129118)) = SeriLin
                    nfila(StringTable.DecodeString(119115)) = NomCliente
                    nfila(StringTable.DecodeString(209699)) = CodVend
                    nfila(StringTable.DecodeString(209712)) = dr2(StringTable.DecodeString(75189))
                    ' Worked example: a card value of 121 with Consumo 21 fills the computed
                    ' column with 121 - 21 = 100, while in the Else case a read value of 100 plus
                    ' Consumo 21 fills the other with 121.
                    If impuestoincluido Then
                        nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                        nfila(StringTable.DecodeString(209750)) = dr2(StringTable.DecodeString(75243))
                        nfila(StringTable.DecodeString(209763)) = nfila(StringTable.DecodeString(209750)) - nfila("Consumo")

                    Else
                        nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                        nfila(StringTable.DecodeString(209763)) = dr2(StringTable.DecodeString(75243))
                        nfila(StringTable.DecodeString(209750)) = nfila(StringTable.DecodeString(209763)) + nfila("Consumo")

                    End If
                    ' Rows are only added to dt here; nothing reaches the database until
                    ' da.Update.
                    dt.Rows.Add(nfila)
                End While
                dr2.Close()
            End While
            dr.Close()

            ' By default Update accepts the changes of the rows it inserts, so the second Update
            ' below sends only rows added after this point.
            da.Update(dt)

            sql = "SELECT * from FacturasRectificativas WHERE (FacturasRectificativas.Fecha >=#" & Format(Me.Desde, DateFormat) & "# AND FacturasRectificativas.Fecha<=#" & Format(Me.Hasta, DateFormat) & "#) ORDER BY Numserie ASC"
            sql = sql & " ,NumFactura ASC"
            dr = MainDatabase.ConsultaBD(sql)
            While dr.Read
                Numero = Numero + 1
                ' Rectifying invoices are matched to cards through NumRec instead of
                ' NumeroFacturaVenta.
                sql = "SELECT * FROM TarjetasRegalo WHERE NumRec=" & dr("Numserie")
                dr2 = MainDatabase.ConsultaBD(sql)
                While dr2.Read
                    Dim NomVend As String
                    Dim CodVend As String
                    Dim SeriLin As String
                    Dim CodComer As String
                    Dim NumFac As String
                    Dim NumAsi As String

                    NomVend = DbLookups.LoadRecordDetails(MainDatabase, CLng(dr("Codcliente")), NumFac, CodComer, NumAsi)
                    CodVend = DbLookups.GetValueOrEmpty(MainDatabase, CLng(dr(StringTable.DecodeString(66959))))
                    SeriLin = DbLookups.LoadCombinedName(MainDatabase, CLng(dr("Codcliente")), NomCliente)

                    nfila = dt.NewRow
                    ' IIf evaluates both DecodeString calls before picking one label according to
                    ' FacturasPeruChile.
                    nfila("Proveedor") = IIf(FacturasPeruChile, StringTable.DecodeString(210759), StringTable.DecodeString(26164))
                    nfila("Fecha") = NomVend
                    nfila("NumFac") = NumFac
                    nfila("Asiento") = NumAsi
                    nfila("BrutoPoQ") = Format(dr("Ventas"), StringTable.DecodeString(2244))
                    nfila("CodCliente") = dr("Numserie")
                    nfila("NumFacPrv") = dr("Numserie")
                    nfila(StringTable.DecodeString(129118)) = SeriLin
                    nfila(StringTable.DecodeString(119115)) = NomCliente
                    nfila(StringTable.DecodeString(209699)) = CodVend
                    nfila(StringTable.DecodeString(209712)) = dr2(StringTable.DecodeString(75189))
                    If impuestoincluido Then
                        nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                        nfila(StringTable.DecodeString(209750)) = dr2(StringTable.DecodeString(75243))
                        nfila(StringTable.DecodeString(209763)) = nfila(StringTable.DecodeString(209750)) - nfila("Consumo")

                    Else
                        nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                        nfila(StringTable.DecodeString(209763)) = dr2(StringTable.DecodeString(75243))
                        nfila(StringTable.DecodeString(209750)) = nfila(StringTable.DecodeString(209763)) + nfila("Consumo")

                    End If
                    dt.Rows.Add(nfila)
                End While
                dr2.Close()
            End While
            dr.Close()

            ' Actualizar receives only the count inserted by this second Update, not the rows from
            ' the sale invoice pass.
            Actualizar = da.Update(dt)

            ' Apostrophes in the company name are doubled so they stay inside the SQL string
            ' literal, for example L'Hort becomes L''Hort; the record carries Numero and the date
            ' range as short date strings.
            ActualizarGrid = bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Replace(Emp_Nombre, "'", "''") & "','" & espacio & StringTable.DecodeString(210774) & Numero & StringTable.DecodeString(210847) & Me.Desde.ToShortDateString & " al " & Me.Hasta.ToShortDateString & "')")

        Else
            ' Same sequence as the branch above: clear Informes, load its schema, then insert with
            ' the builder's command.
            Dim Grabacion As Integer = bdInformes.GrabacionBD("DELETE * FROM Informes")
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter("select * from Informes", conexionInformes)
            Dim cb As New OleDbCommandBuilder(da)
            da.InsertCommand = cb.GetInsertCommand(True)
            Dim Filas As Integer = da.Fill(dt)
            Dim sql As String
            Dim dr As OleDbDataReader
            Dim dr2 As OleDbDataReader
            Dim nfila As DataRow
            Dim ActualizarGrid As Integer
            Dim Actualizar As Integer

            ' Same inclusive date range and ordering as the first branch, so both produce rows in
            ' the same order.
            sql = "SELECT * from Facturas WHERE FacturaOrigen = False AND (Facturas.Fecha >=#" & Format(Me.Desde, DateFormat) & "# AND Facturas.Fecha<=#" & Format(Me.Hasta, DateFormat) & "#) ORDER BY Numserie ASC"
            sql = sql & " ,NumFactura ASC"
            dr = MainDatabase.ConsultaBD(sql)
            While dr.Read
                Numero = Numero + 1
                ' One TarjetasRegalo reader is opened per invoice and closed before the outer
                ' reader advances.
                sql = "SELECT * FROM TarjetasRegalo WHERE NumeroFacturaVenta=" & dr("Numserie")
                dr2 = MainDatabase.ConsultaBD(sql)
                While dr2.Read
                    Dim NomVend As String
                    Dim CodVend As String
                    Dim SeriLin As String
                    Dim CodComer As String
                    Dim NumFac As String
                    Dim NumAsi As String

                    ' The three lookups run once per card row, not once per invoice, so an invoice
                    ' with two cards repeats them.
                    NomVend = DbLookups.LoadRecordDetails(MainDatabase, CLng(dr("Codcliente")), NumFac, CodComer, NumAsi)
                    CodVend = DbLookups.GetValueOrEmpty(MainDatabase, CLng(dr(StringTable.DecodeString(66959))))
                    SeriLin = DbLookups.LoadCombinedName(MainDatabase, CLng(dr("Codcliente")), NomCliente)

                    nfila = dt.NewRow
                    nfila("Proveedor") = "Tarjeta Regalo"
                    nfila("Fecha") = NomVend
                    nfila("NumFac") = NumFac
                    nfila("Asiento") = NumAsi
                    nfila("BrutoPoQ") = Format(dr("Ventas"), StringTable.DecodeString(2244))
                    nfila("CodCliente") = dr("Numserie")
                    nfila("NumFacPrv") = dr("Numserie")
                    nfila(StringTable.DecodeString(129118)) = SeriLin
                    nfila(StringTable.DecodeString(119115)) = NomCliente
                    nfila(StringTable.DecodeString(209699)) = CodVend
                    nfila(StringTable.DecodeString(209712)) = dr2(StringTable.DecodeString(75189))

                    ' In this branch the value read from the card always goes to the second column
                    ' and the first is its sum with Consumo, for example 100 + 21 = 121.
                    nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                    nfila(StringTable.DecodeString(209763)) = dr2(StringTable.DecodeString(75243))
                    nfila(StringTable.DecodeString(209750)) = nfila(StringTable.DecodeString(209763)) + nfila("Consumo")


                    dt.Rows.Add(nfila)
                End While
                dr2.Close()
            End While
            dr.Close()

            ' Pushes the sale invoice rows now so the rectifying pass below adds only new rows.
            da.Update(dt)

            sql = "SELECT * from FacturasRectificativas WHERE (FacturasRectificativas.Fecha >=#" & Format(Me.Desde, DateFormat) & "# AND FacturasRectificativas.Fecha<=#" & Format(Me.Hasta, DateFormat) & "#) ORDER BY Numserie ASC"
            sql = sql & " ,NumFactura ASC"
            dr = MainDatabase.ConsultaBD(sql)
            While dr.Read
                Numero = Numero + 1
                ' Cards are matched to rectifying invoices through NumRec here as well.
                sql = "SELECT * FROM TarjetasRegalo WHERE NumRec=" & dr("Numserie")
                dr2 = MainDatabase.ConsultaBD(sql)
                While dr2.Read
                    Dim NomVend As String
                    Dim CodVend As String
                    Dim SeriLin As String
                    Dim CodComer As String
                    Dim NumFac As String
                    Dim NumAsi As String

                    NomVend = DbLookups.LoadRecordDetails(MainDatabase, CLng(dr("Codcliente")), NumFac, CodComer, NumAsi)
                    CodVend = DbLookups.GetValueOrEmpty(MainDatabase, CLng(dr(StringTable.DecodeString(66959))))
                    SeriLin = DbLookups.LoadCombinedName(MainDatabase, CLng(dr("Codcliente")), NomCliente)

                    nfila = dt.NewRow
                    ' The label for rectifying rows depends on FacturasPeruChile, the same way as
                    ' in the first branch.
                    nfila("Proveedor") = IIf(FacturasPeruChile, StringTable.DecodeString(210759), StringTable.DecodeString(26164))
                    nfila("Fecha") = NomVend
                    nfila("NumFac") = NumFac
                    nfila("Asiento") = NumAsi
                    nfila("BrutoPoQ") = Format(dr("Ventas"), StringTable.DecodeString(2244))
                    nfila("CodCliente") = dr("Numserie")
                    nfila("NumFacPrv") = dr("Numserie")
                    nfila(StringTable.DecodeString(129118)) = SeriLin
                    nfila(StringTable.DecodeString(119115)) = NomCliente
                    nfila(StringTable.DecodeString(209699)) = CodVend
                    nfila(StringTable.DecodeString(209712)) = dr2(StringTable.DecodeString(75189))

                    nfila("Consumo") = dr2(StringTable.DecodeString(75214))
                    nfila(StringTable.DecodeString(209763)) = dr2(StringTable.DecodeString(75243))
                    ' Consumo is read from the card row before this sum, so both operands come
                    ' from that card.
                    nfila(StringTable.DecodeString(209750)) = nfila(StringTable.DecodeString(209763)) + nfila("Consumo")


                    dt.Rows.Add(nfila)
                End While
                dr2.Close()
            End While
            dr.Close()

            ' Only rows from the rectifying pass are counted in Actualizar.
            Actualizar = da.Update(dt)

            ' The header record is written after both passes, so Numero holds the final combined
            ' invoice count.
            ActualizarGrid = bdInformes.GrabacionBD(StringTable.DecodeString(1970) & Replace(Emp_Nombre, "'", "''") & "','" & espacio & StringTable.DecodeString(210774) & Numero & StringTable.DecodeString(210847) & Me.Desde.ToShortDateString & " al " & Me.Hasta.ToShortDateString & "')")

        End If
    End Sub


End Class
