Imports System.Data.OleDb
Imports CajaData

Partial Public Class Listados_Caja

#Region "Arqueos"
    ''' <summary>
    ''' Builds one combined listing for the range StartDate to EndDate. It runs a chain of queries
    ''' through Database.ConsultaBD and merges their rows into the DataTable TCajas, which DCajas
    ''' has first filled so that it carries the target table's columns and rows. Rows are keyed by
    ''' the column named by DecodeString(1912). Each query either adds a row for an unseen key or
    ''' adjusts the single existing row with that key. Scalar totals are gathered alongside.
    ''' DCajas.Update then saves the new rows, and the totals and a computed difference are written
    ''' through ReportAccess.GrabacionBD.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneralxEmpleados()
        '****************************************************************************
        '
        '   Carga las variables
        '
        '***************************************************************************
        Dim Importe1 As Double = 0
        Dim Importe2 As Double = 0
        Dim Importe4 As Double = 0
        Dim Importe3 As Double = 0
        Dim Importe5 As Double = 0
        Dim Importe6 As Double = 0
        Dim ImporteP As Double = 0
        Dim ImporteM As Double = 0

        ' These two statements run before any listing data is read. The value returned by the
        ' first is kept in IdCajon, and the second call's return value is discarded. TCajas is
        ' then filled through DCajas, whose insert command comes from the command builder with
        ' column-name parameters, so rows added below can be saved later.
        Dim IdCajon As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(38531))
        ReportAccess.GrabacionBD(StringTable.DecodeString(38572))

        'DataTable que guardará los datos del listado
        Dim TCajas As New DataTable
        'Creación del dataadapter
        Dim DCajas As New OleDbDataAdapter(StringTable.DecodeString(166), ReportConnection)
        'Creación del command builder que crea automáticamente las instrucciones para actualizar los datos
        Dim CBCajas As New OleDbCommandBuilder(DCajas)
        'se define la instrucción de inserción de elementos en la tabla
        DCajas.InsertCommand = CBCajas.GetInsertCommand(True)
        'Rellenamos el datatable con los datos
        DCajas.Fill(TCajas)

        ' The SQL text is spliced from fixed fragments and from both dates formatted with
        ' DateFormat, so the range reaches the database as literal text. The series clause is
        ' appended only when SeriesFilter is above -1. With SeriesFilter = -1, IIf yields an empty
        ' string and no series restriction is added. IIf evaluates both of its branches, so the
        ' series fragments are built even when they go unused.
        Dim SSQL As String = StringTable.DecodeString(38619) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(39365) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            ' When impuestoincluido is False, the whole statement is rebuilt from a different
            ' leading fragment. The date, end fragment and series splicing are the same as above,
            ' so the two modes differ only in what that leading fragment selects. The assignment
            ' replaces the text built above rather than appending to it.
            SSQL = StringTable.DecodeString(39517) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(39365) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        ' An empty CashRegisterFilter means no register restriction. Otherwise the same filter
        ' value is spliced three times between fixed fragments, and each copy is inserted
        ' literally into the SQL text.
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        ' This closing fragment is appended whether or not a register filter was added, so it must
        ' follow every variant of the statement built above.
        SSQL &= StringTable.DecodeString(40488)

        ' ConsultaCaja is reused as the reader variable for every later query, and each new
        ' ConsultaBD call replaces the reference. This pass and the next add one fresh row per
        ' reader row without looking for an existing key, so they seed TCajas. The later passes
        ' merge into the rows seeded here.
        Dim ConsultaCaja As OleDbDataReader = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            ' Every new row, in every pass, repeats the same context fields: HeaderText, espacio
            ' and both range dates. Each saved row therefore carries the report context by itself.
            Dim NewRowCajas As DataRow = TCajas.NewRow

            NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
            NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

            NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
            NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

            ' The key copied here from reader column DecodeString(40670) is what every later merge
            ' pass searches for with TCajas.Select. For this reason all passes that key on the
            ' same column must write the same value for the same entity.
            NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

            ' A key of -1 does not take its label from the reader. It gets the fixed text
            ' DecodeString(40708); any other key takes its label from reader column
            ' DecodeString(5935).
            If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(40708)
            Else
                NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
            End If

            ' The amount goes straight into column DecodeString(5894) with no null check, so a
            ' null amount from the reader is copied into the row as it is.
            NewRowCajas.Item(StringTable.DecodeString(5894)) = ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
            ' Rows.Add marks the row as Added, and that state is what makes DCajas.Update insert
            ' it later through the generated insert command.
            TCajas.Rows.Add(NewRowCajas)

        End While

        ' Second seeding pass. It is built from another fragment set: the series clause uses
        ' DecodeString(11703) and the register clause uses DecodeString(42547) and
        ' DecodeString(42628). Its rows go into the same columns as the first pass, again without
        ' merging.
        SSQL = StringTable.DecodeString(40763) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(41541) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            ' Same tax switch as in the first pass. Without included tax, a different leading
            ' fragment replaces the whole statement while keeping the same date and series
            ' splicing.
            SSQL = StringTable.DecodeString(41701) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(41541) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        ' Closing fragment for this source, appended after the optional register clause in every
        ' case.
        SSQL &= StringTable.DecodeString(42711)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            Dim NewRowCajas As DataRow = TCajas.NewRow

            NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
            NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

            NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
            NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

            NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

            If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                ' Here the label for key -1 depends on FacturasPeruChile, which chooses between
                ' two fixed strings. The first pass always used DecodeString(40708) for the same
                ' key.
                NewRowCajas.Item(StringTable.DecodeString(40693)) = IIf(FacturasPeruChile, StringTable.DecodeString(42867), StringTable.DecodeString(42920))
            Else
                NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
            End If

            NewRowCajas.Item(StringTable.DecodeString(5894)) = ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
            TCajas.Rows.Add(NewRowCajas)

        End While

        ' Third source. It has no tax switch, so the same statement runs whether or not
        ' impuestoincluido is set. Its amounts are subtracted from column DecodeString(5894)
        ' instead of added. Its series fragment is DecodeString(18193), and no trailing empty
        ' string is appended.
        SSQL = StringTable.DecodeString(42973) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(43657) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "")

        ' The register clause for this source also splices the filter three times, using
        ' DecodeString(18254) and DecodeString(43867) as the surrounding fragments.
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(43867) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(43942)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        ' From this pass on, each reader row is matched against TCajas. Select splices the reader
        ' key between two fixed fragments and returns every row with that key, including rows
        ' loaded by Fill and rows added by earlier passes.
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            ' Only an exact single match is merged; with no match, or with two or more, a new row
            ' is added instead. Example: a row holding 120 in column DecodeString(5894) and a
            ' reader amount of 20 ends at 100. An unmatched key with amount 20 becomes a new row
            ' holding -20.
            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                dr.Item(StringTable.DecodeString(5894)) = dr.Item(StringTable.DecodeString(5894)) - ConsultaCaja.Item(StringTable.DecodeString(37752))
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    ' Merge passes label key -1 with DecodeString(44119), not the strings used by
                    ' the two seeding passes. This only matters when no row with key -1 was seeded
                    ' earlier.
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                ' A new row stores the negated amount, keeping the same sign as the merge branch:
                ' subtracting 20 from nothing gives -20.
                NewRowCajas.Item(StringTable.DecodeString(5894)) = -ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' A fourth source feeds column DecodeString(5894) only when FullListing is set. Its
        ' amounts are added, both into a single existing match and as a new row.
        If FullListing Then

            SSQL = StringTable.DecodeString(44156) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(45254) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

            ' This source uses DecodeString(45359) and DecodeString(45460) around the register
            ' filter, and DecodeString(45563) as its closing fragment.
            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
            SSQL &= StringTable.DecodeString(45563)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            While ConsultaCaja.Read

                'Se busca si ya existe el código para el cajón de esa fecha
                Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

                If filatiposcajaentrada.Count = 1 Then
                    'Si ya existe lo modificamos
                    Dim dr As DataRow
                    dr = filatiposcajaentrada(0)
                    ' Example: an existing 100 plus a reader amount of 35 gives 135.
                    dr.Item(StringTable.DecodeString(5894)) = dr.Item(StringTable.DecodeString(5894)) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                Else
                    'Si no existe lo añadimos
                    Dim NewRowCajas As DataRow = TCajas.NewRow

                    NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                    NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                    NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                    NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                    NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                    If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                    Else
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                    End If

                    ' Unlike the third source, a new row here keeps the reader amount positive,
                    ' because this source adds to the total.
                    NewRowCajas.Item(StringTable.DecodeString(5894)) = ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
                    TCajas.Rows.Add(NewRowCajas)
                End If

            End While
        End If

        ' From here the sources are read again, but into column DecodeString(4360) instead of
        ' DecodeString(5894). Every touched row also gets column DecodeString(1754) set to
        ' DecodeString(47740). Rows seeded earlier with the same key are found and merged rather
        ' than duplicated. This statement reuses the register fragments of the first seeding pass.
        SSQL = StringTable.DecodeString(45739) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(46453) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(46962) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(46453) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(40488)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                ' The IsDBNull test substitutes 0 for an empty column before adding, so a seeded
                ' row with nothing yet in DecodeString(4360) starts from 0. Example: empty column
                ' and reader amount 45 gives 45; a later pass adding 15 gives 60.
                dr.Item(StringTable.DecodeString(4360)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4360))), 0, dr.Item(StringTable.DecodeString(4360))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                ' The marker DecodeString(47740) written into column DecodeString(1754) is the
                ' same string whose id is looked up with DbLookups.GetOrCreateValue near the end
                ' of the method.
                dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' Payment pass. Rows are keyed by a value built from three reader columns instead of
        ' column DecodeString(40670). Merging adds reader column DecodeString(8138) into
        ' DecodeString(4360).
        SSQL = StringTable.DecodeString(47759) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(48327) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(48701) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(48327) _
                        & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        ' Here the register filter is spliced only twice, and no closing fragment is appended
        ' afterwards, unlike the cash passes above.
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(40483)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            Dim NombrePago As String = ""
            ' DbLookups.ConcatenateTwoLists receives the database, two reader values converted
            ' with CLng, one converted with CStr, and NombrePago. Its result is the key used both
            ' for the lookup and for a new row. NombrePago starts empty and is stored as the new
            ' row's label, so the label is whatever the call leaves in it. CLng and CStr throw if
            ' any of those three reader values is null.
            Dim TipoPago As String = DbLookups.ConcatenateTwoLists(Database, CLng(ConsultaCaja.Item(StringTable.DecodeString(18604))), CLng(ConsultaCaja.Item(StringTable.DecodeString(15234))), CStr(ConsultaCaja.Item(StringTable.DecodeString(15247))), NombrePago)

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & TipoPago & StringTable.DecodeString(1098))

            ' The same single-match rule applies: when a payment key matches exactly one row, that
            ' row is updated, and otherwise a row keyed by TipoPago is added.
            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                Dim ImportePagoExistente As Double = 0
                ' The existing value is read into a Double only when it is not null, so an empty
                ' column counts as 0. Example: empty plus 25 from column DecodeString(8138) gives
                ' 25.
                If Not IsDBNull(dr.Item(StringTable.DecodeString(4360))) Then ImportePagoExistente = dr.Item(StringTable.DecodeString(4360))
                dr.Item(StringTable.DecodeString(4360)) = ImportePagoExistente + ConsultaCaja.Item(StringTable.DecodeString(8138))
                dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                ' The new row's key is the ConcatenateTwoLists result, so a later payment pass
                ' producing the same result for another source merges into this row.
                NewRowCajas.Item(StringTable.DecodeString(1912)) = TipoPago
                NewRowCajas.Item(StringTable.DecodeString(40693)) = NombrePago

                NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(8138))
                NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)

                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' The second source is read again, this time adding into column DecodeString(4360). It
        ' uses the same fragments as the second seeding pass, so its keys line up with the rows
        ' seeded there.
        SSQL = StringTable.DecodeString(49343) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(50089) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(50626) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(50089) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        ' This register clause and closing fragment are the same as in the second seeding pass.
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(42711)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                dr.Item(StringTable.DecodeString(4360)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4360))), 0, dr.Item(StringTable.DecodeString(4360))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' Payment types from the second source. The merge is the same as in the first payment
        ' pass, but the register filter is spliced twice with DecodeString(42547) and
        ' DecodeString(42628), and no closing fragment follows.
        SSQL = StringTable.DecodeString(51440) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(52044) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(52438) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(52044) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(40483)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            Dim NombrePago As String = ""
            ' Same key construction as the earlier payment pass, so an equal key from either
            ' source lands on the same row when exactly one such row exists.
            Dim TipoPago As String = DbLookups.ConcatenateTwoLists(Database, CLng(ConsultaCaja.Item(StringTable.DecodeString(18604))), CLng(ConsultaCaja.Item(StringTable.DecodeString(15234))), CStr(ConsultaCaja.Item(StringTable.DecodeString(15247))), NombrePago)

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & TipoPago & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                Dim ImportePagoExistente As Double = 0
                If Not IsDBNull(dr.Item(StringTable.DecodeString(4360))) Then ImportePagoExistente = dr.Item(StringTable.DecodeString(4360))
                dr.Item(StringTable.DecodeString(4360)) = ImportePagoExistente + ConsultaCaja.Item(StringTable.DecodeString(8138))
                dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = TipoPago
                NewRowCajas.Item(StringTable.DecodeString(40693)) = NombrePago

                NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(8138))
                NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)

                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' The third source subtracts from column DecodeString(4360), as it did earlier from
        ' DecodeString(5894). Example: 4360 holding 200 and a reader amount of 50 ends at 150, and
        ' an unmatched key gets -50. The leading fragment DecodeString(53120) differs from the
        ' earlier third-source query.
        SSQL = StringTable.DecodeString(53120) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(53800) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(43867) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(43942)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                dr.Item(StringTable.DecodeString(4360)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4360))), 0, dr.Item(StringTable.DecodeString(4360))) - ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                ' A new row stores the negated amount, so the sign matches what the merge branch
                ' would have produced from 0.
                NewRowCajas.Item(StringTable.DecodeString(4360)) = -ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' Additions into DecodeString(4360) that run only with FullListing: first the cash rows of
        ' that source, then its payment-type counterpart.
        If FullListing Then

            SSQL = StringTable.DecodeString(44156) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(54142) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
            SSQL &= StringTable.DecodeString(45563)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            While ConsultaCaja.Read

                'Se busca si ya existe el código para el cajón de esa fecha
                Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

                If filatiposcajaentrada.Count = 1 Then
                    'Si ya existe lo modificamos
                    Dim dr As DataRow
                    dr = filatiposcajaentrada(0)
                    ' Example: column DecodeString(4360) holding 150 plus a reader amount of 40
                    ' gives 190, and the row is marked with DecodeString(47740) like the other
                    ' passes into this column.
                    dr.Item(StringTable.DecodeString(4360)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4360))), 0, dr.Item(StringTable.DecodeString(4360))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                    dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                Else
                    'Si no existe lo añadimos
                    Dim NewRowCajas As DataRow = TCajas.NewRow

                    NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                    NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                    NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                    NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                    NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                    If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                    Else
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                    End If

                    NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                    NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                    TCajas.Rows.Add(NewRowCajas)
                End If

            End While

            ' Payment types for the FullListing source. This query splices the register filter
            ' twice and adds no closing fragment, like the other payment queries.
            SSQL = StringTable.DecodeString(54634) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(55418) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(55912) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(40483)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            While ConsultaCaja.Read

                Dim NombrePago As String = ""
                ' The key is built the same way as in the other payment passes, so payment rows
                ' from all three payment queries share one key space inside TCajas.
                Dim TipoPago As String = DbLookups.ConcatenateTwoLists(Database, CLng(ConsultaCaja.Item(StringTable.DecodeString(18604))), CLng(ConsultaCaja.Item(StringTable.DecodeString(15234))), CStr(ConsultaCaja.Item(StringTable.DecodeString(15247))), NombrePago)

                'Se busca si ya existe el código para el cajón de esa fecha
                Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & TipoPago & StringTable.DecodeString(1098))

                If filatiposcajaentrada.Count = 1 Then
                    'Si ya existe lo modificamos
                    Dim dr As DataRow
                    dr = filatiposcajaentrada(0)
                    dr.Item(StringTable.DecodeString(4360)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4360))), 0, dr.Item(StringTable.DecodeString(4360))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                    dr.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)
                Else
                    'Si no existe lo añadimos
                    Dim NewRowCajas As DataRow = TCajas.NewRow

                    NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                    NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                    NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                    NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                    NewRowCajas.Item(StringTable.DecodeString(1912)) = TipoPago
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = NombrePago

                    NewRowCajas.Item(StringTable.DecodeString(4360)) = ConsultaCaja.Item(StringTable.DecodeString(8138))
                    NewRowCajas.Item(StringTable.DecodeString(1754)) = StringTable.DecodeString(47740)

                    TCajas.Rows.Add(NewRowCajas)
                End If

            End While
        End If

        ' Scalar part. Each of these queries reads a single row and folds its sum column
        ' DecodeString(37752) into Importe1. A null sum, as from no matching records, counts as 0.
        ' Here the register filter is spliced twice and closed with DecodeString(1098).
        SSQL = StringTable.DecodeString(56001) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(56393) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "")

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(56535) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(56393) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "")
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        ' Only the first row is read; any further rows in the result do not reach Importe1.
        If ConsultaCaja.Read Then
            Importe1 += IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(37752))), 0, ConsultaCaja.Item(StringTable.DecodeString(37752)))
        End If

        ' Second source for Importe1, added. It has the same tax switch as the row passes from
        ' this source.
        SSQL = StringTable.DecodeString(56991) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(57407) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "")

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(57557) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(57407) _
                    & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "")
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe1 += IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(37752))), 0, ConsultaCaja.Item(StringTable.DecodeString(37752)))
        End If

        ' The third source is subtracted from Importe1, matching its role in the row passes.
        ' Example: 800 plus 300 minus 50 gives 1050, before any FullListing amount.
        SSQL = StringTable.DecodeString(58041) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(58405) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(43867) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe1 -= IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(37752))), 0, ConsultaCaja.Item(StringTable.DecodeString(37752)))
        End If

        ' The FullListing source adds to Importe1 only when FullListing is set, mirroring the row
        ' passes.
        If FullListing Then
            SSQL = StringTable.DecodeString(58539) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(59075) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(55912) & SeriesFilter & StringTable.DecodeString(1098), "")

            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(1098)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            If ConsultaCaja.Read Then
                Importe1 += IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(37752))), 0, ConsultaCaja.Item(StringTable.DecodeString(37752)))
            End If
        End If

        ' SeriesFilter is passed as text, so the no-series value -1 reaches both helpers as "-1",
        ' together with CashRegisterFilter as given. Both results are subtracted from the
        ' difference further down, and each is also written on its own when positive.
        ImporteP = DbLookups.GetSumBetweenDates(Database, StartDate, EndDate, CStr(SeriesFilter), CashRegisterFilter)

        ImporteM = DbLookups.GetTotalBetweenDates(Database, StartDate, EndDate, CStr(SeriesFilter), CashRegisterFilter)

        ' Third group of merge passes, into column DecodeString(4404) with marker column
        ' DecodeString(5802) set to DecodeString(59571). The sources are read in the same order as
        ' before: the first source added, the third subtracted, the second added, and the
        ' FullListing source added.
        SSQL = StringTable.DecodeString(45739) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(59265) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        'Se distingue entre impuestos includio en el listado o no
        If Not impuestoincluido Then
            SSQL = StringTable.DecodeString(46962) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(59265) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""
        End If

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(40488)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                ' Example: a row whose DecodeString(4404) is empty, with a reader amount of 70,
                ' ends at 70; a second matching source adding 30 makes 100.
                dr.Item(StringTable.DecodeString(4404)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4404))), 0, dr.Item(StringTable.DecodeString(4404))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(4404)) = ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
                NewRowCajas.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)

                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        SSQL = StringTable.DecodeString(53120) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(59600) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(43867) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(43942)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                ' Example: DecodeString(4404) holding 100 minus a reader amount of 30 gives 70; an
                ' empty column minus 30 gives -30.
                dr.Item(StringTable.DecodeString(4404)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4404))), 0, dr.Item(StringTable.DecodeString(4404))) - ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(4404)) = -ConsultaCaja.Item(StringTable.DecodeString(37752))  'Insertamos el importe
                NewRowCajas.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)

                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' The second source is added into DecodeString(4404). This query has no tax switch, unlike
        ' the reading of the same source into DecodeString(4360).
        SSQL = StringTable.DecodeString(49343) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(59874) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(42711)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                dr.Item(StringTable.DecodeString(4404)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4404))), 0, dr.Item(StringTable.DecodeString(4404))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(4404)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' The FullListing source adds into DecodeString(4404) only when FullListing is set, and
        ' marks the row with DecodeString(59571) like the rest of this group.
        If FullListing Then

            SSQL = StringTable.DecodeString(44156) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(60196) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
            SSQL &= StringTable.DecodeString(45563)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            While ConsultaCaja.Read

                'Se busca si ya existe el código para el cajón de esa fecha
                Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

                If filatiposcajaentrada.Count = 1 Then
                    'Si ya existe lo modificamos
                    Dim dr As DataRow
                    dr = filatiposcajaentrada(0)
                    dr.Item(StringTable.DecodeString(4404)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(4404))), 0, dr.Item(StringTable.DecodeString(4404))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                    dr.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
                Else
                    'Si no existe lo añadimos
                    Dim NewRowCajas As DataRow = TCajas.NewRow

                    NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                    NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                    NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                    NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                    NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                    If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                    Else
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                    End If

                    NewRowCajas.Item(StringTable.DecodeString(4404)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                    NewRowCajas.Item(StringTable.DecodeString(5802)) = StringTable.DecodeString(59571)
                    TCajas.Rows.Add(NewRowCajas)

                End If

            End While
        End If

        ' Fourth group, into column DecodeString(5913) with marker column DecodeString(5881) set
        ' to DecodeString(60762). The first-source query here has no tax switch, so
        ' impuestoincluido does not change it.
        SSQL = StringTable.DecodeString(45739) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(60592) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(46897) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40404) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(40488)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                ' Example: an empty DecodeString(5913) plus a reader amount of 90 gives 90, and
                ' the row gets its DecodeString(5881) marker.
                dr.Item(StringTable.DecodeString(5913)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(5913))), 0, dr.Item(StringTable.DecodeString(5913))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(5913)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' Fragment DecodeString(60862) is appended after the optional series clause, so it is
        ' present with or without a series filter and before any register clause.
        SSQL = StringTable.DecodeString(53120) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(60779) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(18193) & SeriesFilter & StringTable.DecodeString(1098), "") & StringTable.DecodeString(60862)

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(18254) & CashRegisterFilter & StringTable.DecodeString(43867) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(43942)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                ' Example: DecodeString(5913) holding 90 minus 15 gives 75; an unmatched key gets
                ' a new row holding -15.
                dr.Item(StringTable.DecodeString(5913)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(5913))), 0, dr.Item(StringTable.DecodeString(5913))) - ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(5913)) = -ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        SSQL = StringTable.DecodeString(49343) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(60925) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(50557) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(42628) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
        SSQL &= StringTable.DecodeString(42711)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        While ConsultaCaja.Read

            'Se busca si ya existe el código para el cajón de esa fecha
            Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

            If filatiposcajaentrada.Count = 1 Then
                'Si ya existe lo modificamos
                Dim dr As DataRow
                dr = filatiposcajaentrada(0)
                dr.Item(StringTable.DecodeString(5913)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(5913))), 0, dr.Item(StringTable.DecodeString(5913))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                dr.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
            Else
                'Si no existe lo añadimos
                Dim NewRowCajas As DataRow = TCajas.NewRow

                NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                Else
                    NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                End If

                NewRowCajas.Item(StringTable.DecodeString(5913)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                NewRowCajas.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(60762)
                TCajas.Rows.Add(NewRowCajas)
            End If

        End While

        ' The FullListing source adds into DecodeString(5913) only when FullListing is set. Both
        ' branches here write DecodeString(59571) into DecodeString(5881).
        If FullListing Then

            SSQL = StringTable.DecodeString(44156) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(61103) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(14755) & SeriesFilter & StringTable.DecodeString(1098), "") & ""

            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(45359) & CashRegisterFilter & StringTable.DecodeString(45460) & CashRegisterFilter & StringTable.DecodeString(17066) & CashRegisterFilter & StringTable.DecodeString(40483)
            SSQL &= StringTable.DecodeString(45563)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            While ConsultaCaja.Read

                'Se busca si ya existe el código para el cajón de esa fecha
                Dim filatiposcajaentrada() As DataRow = TCajas.Select(StringTable.DecodeString(44090) & ConsultaCaja.Item(StringTable.DecodeString(40670)) & StringTable.DecodeString(1098))

                If filatiposcajaentrada.Count = 1 Then
                    'Si ya existe lo modificamos
                    Dim dr As DataRow
                    dr = filatiposcajaentrada(0)
                    dr.Item(StringTable.DecodeString(5913)) = IIf(IsDBNull(dr.Item(StringTable.DecodeString(5913))), 0, dr.Item(StringTable.DecodeString(5913))) + ConsultaCaja.Item(StringTable.DecodeString(37752))
                    dr.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(59571)
                Else
                    'Si no existe lo añadimos
                    Dim NewRowCajas As DataRow = TCajas.NewRow

                    NewRowCajas.Item(StringTable.DecodeString(40640)) = HeaderText
                    NewRowCajas.Item(StringTable.DecodeString(40655)) = espacio

                    NewRowCajas.Item(StringTable.DecodeString(1944)) = StartDate
                    NewRowCajas.Item(StringTable.DecodeString(1957)) = EndDate

                    NewRowCajas.Item(StringTable.DecodeString(1912)) = ConsultaCaja.Item(StringTable.DecodeString(40670))

                    If ConsultaCaja.Item(StringTable.DecodeString(40670)) = -1 Then
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = StringTable.DecodeString(44119)
                    Else
                        NewRowCajas.Item(StringTable.DecodeString(40693)) = ConsultaCaja.Item(StringTable.DecodeString(5935))
                    End If

                    NewRowCajas.Item(StringTable.DecodeString(5913)) = ConsultaCaja.Item(StringTable.DecodeString(37752))
                    NewRowCajas.Item(StringTable.DecodeString(5881)) = StringTable.DecodeString(59571)
                    TCajas.Rows.Add(NewRowCajas)
                End If

            End While

        End If

        ' Importe2 sums column DecodeString(61776) from two queries: this one assigns with = and
        ' the next one adds with +=. The register clause uses DecodeString(16924) between two
        ' copies of the filter.
        SSQL = StringTable.DecodeString(61315) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(61709) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "")

        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(16924) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe2 = IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(61776))), 0, ConsultaCaja.Item(StringTable.DecodeString(61776)))
        End If

        SSQL = StringTable.DecodeString(61797) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(62203) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(11703) & SeriesFilter & StringTable.DecodeString(1098), "")

        ' Second part of Importe2, with the same register fragment DecodeString(16924) and the
        ' series fragment DecodeString(11703).
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(42547) & CashRegisterFilter & StringTable.DecodeString(16924) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe2 += IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(61776))), 0, ConsultaCaja.Item(StringTable.DecodeString(61776)))
        End If

        ' Importe3 and Importe4 read column DecodeString(62499). The queries use
        ' DecodeString(7637) after the end date and a single copy of the register filter.
        SSQL = StringTable.DecodeString(62355) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(16855) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe3 = IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(62499))), 0, ConsultaCaja.Item(StringTable.DecodeString(62499)))
        End If

        SSQL = StringTable.DecodeString(62510) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) _
            & IIf(SeriesFilter > -1, StringTable.DecodeString(19468) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(62642) & CashRegisterFilter & StringTable.DecodeString(1098)

        ConsultaCaja = Database.ConsultaBD(SSQL)
        If ConsultaCaja.Read Then
            Importe4 = IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(62499))), 0, ConsultaCaja.Item(StringTable.DecodeString(62499)))
        End If

        ' Importe5 and Importe6 are only queried for a single-day range, and each query takes only
        ' StartDate. For a multi-day range both stay 0 and drop out of the difference.
        If StartDate = EndDate Then
            SSQL = StringTable.DecodeString(62699) & Format(StartDate, DateFormat) & StringTable.DecodeString(7637) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(19928) & SeriesFilter & StringTable.DecodeString(1098), "")
            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(62826) & CashRegisterFilter & StringTable.DecodeString(1098)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            If ConsultaCaja.Read Then
                Importe5 = IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(62499))), 0, ConsultaCaja.Item(StringTable.DecodeString(62499)))
            End If

            SSQL = StringTable.DecodeString(62889) & Format(StartDate, DateFormat) & StringTable.DecodeString(7637) _
                & IIf(SeriesFilter > -1, StringTable.DecodeString(63023) & SeriesFilter & StringTable.DecodeString(1098), "")
            If CashRegisterFilter <> "" Then SSQL &= StringTable.DecodeString(63080) & CashRegisterFilter & StringTable.DecodeString(1098)

            ConsultaCaja = Database.ConsultaBD(SSQL)
            If ConsultaCaja.Read Then
                Importe6 = IIf(IsDBNull(ConsultaCaja.Item(StringTable.DecodeString(62499))), 0, ConsultaCaja.Item(StringTable.DecodeString(62499)))
            End If

        End If

        ' Update runs once, after every merge pass, so it sees each row with its final sums from
        ' all columns. Rows created with Rows.Add go through the generated insert command.
        DCajas.Update(TCajas)

        Dim DIFERENCIA As Double

        DIFERENCIA = 0
        ' Example: Importe3 500, Importe6 50, Importe5 100, Importe1 1200, Importe2 30 and
        ' Importe4 20 give 500 + 50 - 100 + 1200 - 30 - 20 = 1600.
        DIFERENCIA = Importe3 + Importe6 - Importe5 + Importe1 - Importe2 - Importe4

        ' ImporteP and ImporteM are both subtracted. Continuing the example, 1600 - 200 - 100 =
        ' 1300.
        DIFERENCIA = DIFERENCIA - ImporteP - ImporteM

        ' Each total is written only when it is positive, so zero and negative totals produce no
        ' statement. Replace turns the Double into text and swaps DecodeString(21792) for
        ' DecodeString(4528) in it before splicing. ImporteP, ImporteM, Importe2, Importe4 and
        ' Importe5 use leading fragment DecodeString(63149); Importe3, Importe6 and Importe1 use
        ' DecodeString(63458).
        If ImporteP > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63149) & Replace(ImporteP, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63254))
        If ImporteM > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63149) & Replace(ImporteM, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63317))
        If Importe2 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63149) & Replace(Importe2, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63372))
        If Importe4 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63149) & Replace(Importe4, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63419))
        If Importe3 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63458) & Replace(Importe3, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63561))
        If Importe6 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63458) & Replace(Importe6, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63626))
        If Importe1 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63458) & Replace(Importe1, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63661))
        If Importe5 > 0 Then ReportAccess.GrabacionBD(StringTable.DecodeString(63149) & Replace(Importe5, StringTable.DecodeString(21792), StringTable.DecodeString(4528)) & StringTable.DecodeString(63710))

        ' The difference is written in every case, even when 0 or negative. It uses the same
        ' Replace as the totals and has no closing fragment after the number.
        ReportAccess.GrabacionBD(StringTable.DecodeString(63755) & Replace(DIFERENCIA, StringTable.DecodeString(21792), StringTable.DecodeString(4528)))
        Dim IdL As Integer
        ' existex is true when ProgramType contains either of two strings, and existexy tests a
        ' third. IdL receives each statement's result, so only the last statement that runs leaves
        ' its value there.
        Dim existex As Boolean = ProgramType.Contains(StringTable.DecodeString(23075)) Or ProgramType.Contains(StringTable.DecodeString(63820))
        Dim existexy As Boolean = ProgramType.Contains(StringTable.DecodeString(63841))
        ' Statement DecodeString(63865) runs for existex, for existexy, or for an exact
        ' ProgramType match on DecodeString(63858).
        If existex Or existexy Or ProgramType = StringTable.DecodeString(63858) Then
            IdL = ReportAccess.GrabacionBD(StringTable.DecodeString(63865))
        End If

        ' Statement DecodeString(63944) runs for a narrower set: containing DecodeString(23075) or
        ' DecodeString(63841), or the exact match. When ProgramType equals DecodeString(63858),
        ' all three statements run in this order.
        If ProgramType.Contains(StringTable.DecodeString(23075)) Or ProgramType.Contains(StringTable.DecodeString(63841)) Or ProgramType = StringTable.DecodeString(63858) Then
            IdL = ReportAccess.GrabacionBD(StringTable.DecodeString(63944))
        End If

        If ProgramType = StringTable.DecodeString(63858) Then
            IdL = ReportAccess.GrabacionBD(StringTable.DecodeString(64033))
        End If

        ' With a register filter, one more statement splices the filter once, and it runs before
        ' the four statements below.
        If CashRegisterFilter.Length > 0 Then
            ReportAccess.GrabacionBD(StringTable.DecodeString(64110) & CashRegisterFilter & StringTable.DecodeString(1098))
        End If

        ' These four statements run unconditionally, before the language check.
        Dim ConsultaTarifas As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(64191))
        Dim ConsultaModificaZona As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(64302))
        Dim ConsultaFamiliasCajas As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(64413))
        Dim ConsultaSubFamiliasCajas As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(64524))

        ' Everything below runs only when Language differs from DecodeString(31787). Each
        ' statement splices an id returned by DbLookups.GetOrCreateValue for a fixed string, so
        ' the ids are resolved at this point.
        If Language <> StringTable.DecodeString(31787) Then

            Dim ConsultaVerificaTemporales As Integer = ReportAccess.GrabacionBD(StringTable.DecodeString(33340) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(64635)) & StringTable.DecodeString(1098))
            ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(33242) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(64710)) & StringTable.DecodeString(1098))
            ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(64723) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(64780)) & StringTable.DecodeString(1098))

            ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(33134) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32429)) & StringTable.DecodeString(1098))
            ReportAccess.GrabacionBD(StringTable.DecodeString(64799) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(32499)) & StringTable.DecodeString(1098))
            ' The range dates are spliced with ToShortDateString, which follows the current
            ' culture. This differs from the DateFormat used in the queries above.
            ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(33020) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(24761)) & StringTable.DecodeString(4295) & StartDate.ToShortDateString() & StringTable.DecodeString(1098))

            ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(64858) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(33530)) & StringTable.DecodeString(4295) & EndDate.ToShortDateString() & StringTable.DecodeString(1098))

            ' When ProgramType matches any of these seven tests, nothing more is written, because
            ' the Then branch holds only a comment.
            If ProgramType.Contains(StringTable.DecodeString(8189)) Or ProgramType = StringTable.DecodeString(8196) Or ProgramType.Contains(StringTable.DecodeString(8217)) Or ProgramType.Contains(StringTable.DecodeString(8261)) _
                Or ProgramType.Contains(StringTable.DecodeString(8301)) Or ProgramType.Contains(StringTable.DecodeString(8282)) Or ProgramType.Contains(StringTable.DecodeString(8242)) Then
                'No hay que añadir a las temporales de familia los datos
            Else
                ' Otherwise this statement uses the id for DecodeString(47740), the same marker
                ' written into column DecodeString(1754) by the DecodeString(4360) passes.
                ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(64917) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(47740)) & StringTable.DecodeString(1098))

                ' The ids for DecodeString(59571) and DecodeString(60762), the markers set in
                ' columns DecodeString(5802) and DecodeString(5881), are added only for the same
                ' ProgramType subset used by the second IdL statement.
                If ProgramType.Contains(StringTable.DecodeString(23075)) Or ProgramType = StringTable.DecodeString(63858) Or ProgramType.Contains(StringTable.DecodeString(63841)) Then
                    ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(64976) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(59571)) & StringTable.DecodeString(1098))
                    ConsultaVerificaTemporales = ReportAccess.GrabacionBD(StringTable.DecodeString(65035) & DbLookups.GetOrCreateValue(Database, StringTable.DecodeString(60762)) & StringTable.DecodeString(1098))
                End If

            End If

        End If

    End Sub

#End Region

End Class
