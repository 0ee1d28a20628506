' Builds cash-report sections for the period from StartDate to EndDate by assembling query text
' from StringTable fragments, the formatted dates and optional filters (SeriesFilter,
' CashClosureId, CashRegisterFilter), then running it through Database.ConsultaBD. Some methods
' return detail lines made by TextoDetalle, each followed by the same separator fragment. The
' others return a single numeric total. Several also add into the shared members OtherOutflows,
' CashIncome and AdditionalConcepts, so calling one of them twice counts its rows twice in those
' totals.
Imports Utilidades
Imports CajaData

Partial Public Class Listados_Caja

    Public Function ObtenerDevoluciones() As String
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim textodetalle As String = ""
        Dim dejar As Double = 0
        Dim dejar2 As Double = 0

        ' The date range always goes into the query, and the optional filters below are added
        ' after it. A value of -1 for CashClosureId or SeriesFilter means that filter is not
        ' applied.
        sentencia = StringTable.DecodeString(76788) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(1036)
        ' The closure condition also puts SeriesFilter into the text, so both values are part of
        ' it whenever a closure is selected.
        If CashClosureId > -1 Then
            sentencia = sentencia & StringTable.DecodeString(67602) & CashClosureId & StringTable.DecodeString(67667) & SeriesFilter & StringTable.DecodeString(1098)
        End If
        ' The register condition puts the same CashRegisterFilter value in two places and is added
        ' only when that value is not empty.
        If CashRegisterFilter <> "" Then
            sentencia = sentencia & StringTable.DecodeString(67732) & CashRegisterFilter & StringTable.DecodeString(67801) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If

        ' The closing fragment is added after all optional conditions, so any new condition must
        ' be inserted before this line.
        sentencia = sentencia & StringTable.DecodeString(77352)


        reader = Database.ConsultaBD(sentencia)
        While reader.Read
            ' With tax included, the detail line shows the amount negated, while OtherOutflows
            ' gets the raw column value. Otherwise dejar2 is -amount plus a second column; for
            ' example, amount -12 and second column 2 give 12 + 2 = 14, and that 14 is used for
            ' both the line and OtherOutflows.
            If impuestoincluido = True Then
                textodetalle = (textodetalle + Me.TextoDetalle(reader.Item(StringTable.DecodeString(8320)), StringTable.DecodeString(68062), -reader.Item(StringTable.DecodeString(37752)), LineWidth, False) + StringTable.DecodeString(73421))
                OtherOutflows += reader.Item(StringTable.DecodeString(37752))
            Else
                dejar = reader.Item(StringTable.DecodeString(37752))
                dejar2 = -dejar + reader.Item(StringTable.DecodeString(77594))
                textodetalle = (textodetalle + Me.TextoDetalle(reader.Item(StringTable.DecodeString(8320)), StringTable.DecodeString(68062), dejar2, LineWidth, False) + StringTable.DecodeString(73421))
                OtherOutflows += dejar2
            End If

            ' Only rows with a positive value in this column are grouped. The group key is the
            ' lookup result for another column.
            If reader.Item(StringTable.DecodeString(66959)) > 0 Then
                Dim tipo As String = DbLookups.GetValueOrEmpty(Database, reader.Item(StringTable.DecodeString(8083)))
                ' A key seen for the first time is stored with the raw amount. Later rows with
                ' that key subtract the raw amount when tax is included, or add dejar2 when it is
                ' not.
                If Not AdditionalConcepts.Keys.Contains(tipo) Then
                    AdditionalConcepts.Add(tipo, reader.Item(StringTable.DecodeString(37752)))
                Else
                    If impuestoincluido = True Then
                        AdditionalConcepts.Item(tipo) -= reader.Item(StringTable.DecodeString(37752))
                    Else
                        AdditionalConcepts.Item(tipo) += dejar2
                    End If
                End If
            End If

        End While
        ' Once the reader is closed, the joined detail lines are returned; with no rows the result
        ' is an empty string.
        reader.Close()
        Return textodetalle
    End Function

    Public Function ObtenerEmisionDeVales() As Double
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim totalemisionvales As Double = 0
        ' The series condition is added only when SeriesFilter is greater than -1; otherwise an
        ' empty string is added.
        sentencia = StringTable.DecodeString(77621) & Format(StartDate, DateFormat) & StringTable.DecodeString(74445) & Format(EndDate, DateFormat) & StringTable.DecodeString(78091) & IIf(SeriesFilter > -1, StringTable.DecodeString(78154) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashClosureId > -1 Then
            sentencia = sentencia & StringTable.DecodeString(67602) & CashClosureId & StringTable.DecodeString(67667) & SeriesFilter & StringTable.DecodeString(1098)
        End If
        If CashRegisterFilter <> "" Then
            sentencia = sentencia & StringTable.DecodeString(67732) & CashRegisterFilter & StringTable.DecodeString(67801) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If


        sentencia = sentencia & StringTable.DecodeString(67870)
        reader = Database.ConsultaBD(sentencia)
        ' Adds up the amount column over every returned row and gives 0 when there are none.
        ' Unlike the other methods, this one leaves the shared totals untouched.
        While reader.Read
            totalemisionvales += reader.Item(StringTable.DecodeString(37752))
        End While
        reader.Close()
        Return totalemisionvales
    End Function
    Public Function ObtenerCobrosValesDescuento() As String
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim textodetalle As String = ""

        ' This query has no closure condition, and its register condition below uses different
        ' fragments with the value inserted once.
        sentencia = StringTable.DecodeString(68922) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then
            sentencia = sentencia & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If

        reader = Database.ConsultaBD(sentencia)
        ' Only the first row is read. When a row exists but its amount is null, the result stays
        ' empty and CashIncome is not changed. When there is no row at all, a detail line with 0
        ' is still produced.
        If reader.Read = True Then
            If IsDBNull(reader.Item(StringTable.DecodeString(37752))) = False Then
                textodetalle = (textodetalle + Me.TextoDetalle(0, StringTable.DecodeString(69172), IIf(IsDBNull(reader.Item(StringTable.DecodeString(37752))) = True, 0, reader.Item(StringTable.DecodeString(37752))), LineWidth, True) + StringTable.DecodeString(73421))
                CashIncome += IIf(IsDBNull(reader.Item(StringTable.DecodeString(37752))) = True, 0, reader.Item(StringTable.DecodeString(37752)))
            End If
        Else
            textodetalle = (textodetalle + Me.TextoDetalle(0, StringTable.DecodeString(69172), 0, LineWidth, True) + StringTable.DecodeString(73421))
        End If
        reader.Close()
        Return textodetalle
    End Function

    Public Function Obtenerdeudaspendientes() As String
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim textodetalle As String = ""
        Dim total As Double = 0

        ' Uses only the date range, with none of the series, closure or register filters.
        sentencia = StringTable.DecodeString(78215) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637)
        reader = Database.ConsultaBD(sentencia)
        If reader.Read = True Then
            ' A null amount or a missing row gives 0. The Double total is converted to the String
            ' return type.
            total = IIf(IsDBNull(reader.Item(StringTable.DecodeString(37752))) = True, 0, reader.Item(StringTable.DecodeString(37752)))
        End If

        reader.Close()
        Return total
    End Function

    Public Function ObtenerCobrosTRegalo() As Double
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim textodetalle As String = ""
        Dim imp As Double = 0

        ' Built like the query in ObtenerCobrosValesDescuento, but this method produces no detail
        ' line.
        sentencia = StringTable.DecodeString(69205) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(7713) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashRegisterFilter <> "" Then
            sentencia = sentencia & StringTable.DecodeString(40327) & CashRegisterFilter & StringTable.DecodeString(40483)
        End If

        reader = Database.ConsultaBD(sentencia)
        If reader.Read = True Then
            ' A non-null amount in the first row is added both to the returned value and to
            ' CashIncome. A null amount or no row returns 0.
            If IsDBNull(reader.Item(StringTable.DecodeString(37752))) = False Then
                imp += IIf(IsDBNull(reader.Item(StringTable.DecodeString(37752))) = True, 0, reader.Item(StringTable.DecodeString(37752)))
                CashIncome += IIf(IsDBNull(reader.Item(StringTable.DecodeString(37752))) = True, 0, reader.Item(StringTable.DecodeString(37752)))
            End If
        End If
        reader.Close()
        Return imp
    End Function

    Public Function ObtenerCobrosDeudas() As String
        Dim sentencia As String = ""
        Dim reader As OleDb.OleDbDataReader
        Dim textodetalle As String = ""

        ' The series condition, the closure condition and the register condition each use their
        ' own fragments, different from those in ObtenerDevoluciones.
        sentencia = StringTable.DecodeString(68090) & Format(StartDate, DateFormat) & StringTable.DecodeString(1021) & Format(EndDate, DateFormat) & StringTable.DecodeString(7637) & IIf(SeriesFilter > -1, StringTable.DecodeString(16798) & SeriesFilter & StringTable.DecodeString(1098), "")
        If CashClosureId > -1 Then
            sentencia = sentencia & StringTable.DecodeString(68564) & CashClosureId & StringTable.DecodeString(68625) & SeriesFilter & StringTable.DecodeString(1098)
        End If
        If CashRegisterFilter <> "" Then
            sentencia = sentencia & StringTable.DecodeString(68686) & CashRegisterFilter & StringTable.DecodeString(68753) & CashRegisterFilter & StringTable.DecodeString(1098)
        End If

        sentencia = sentencia & StringTable.DecodeString(68820)

        reader = Database.ConsultaBD(sentencia)

        While reader.Read
            ' Each row adds one detail line, and its amount is added to CashIncome before any
            ' grouping.
            textodetalle = (textodetalle + Me.TextoDetalle(reader.Item(StringTable.DecodeString(8320)), StringTable.DecodeString(68899), reader.Item(StringTable.DecodeString(37752)), LineWidth, False) + StringTable.DecodeString(73421))

            CashIncome += reader.Item(StringTable.DecodeString(37752))

            ' Rows where this column equals 3 are split by a second query keyed on the row's 8320
            ' column. Each resulting row adds its own amount under its own key, so one row can
            ' feed several AdditionalConcepts entries.
            If reader.Item(StringTable.DecodeString(8083)) = 3 Then
                Dim reader2 As OleDb.OleDbDataReader
                ' This second reader is opened while the outer reader is still open on the same
                ' Database.
                reader2 = Database.ConsultaBD(StringTable.DecodeString(66479) & reader.Item(StringTable.DecodeString(8320)))
                While reader2.Read
                    Dim tipo As String = reader2.Item(StringTable.DecodeString(66934))
                    If Not AdditionalConcepts.Keys.Contains(tipo) Then
                        AdditionalConcepts.Add(tipo, reader2.Item(StringTable.DecodeString(5958)))
                    Else
                        AdditionalConcepts.Item(tipo) += reader2.Item(StringTable.DecodeString(5958))
                    End If
                End While
                ' The inner reader is closed before the outer loop moves on to its next row.
                reader2.Close()
            ElseIf reader.Item(StringTable.DecodeString(66959)) > 0 Then
                Dim tipo As String = DbLookups.GetValueOrEmpty(Database, reader.Item(StringTable.DecodeString(8083)))
                If Not AdditionalConcepts.Keys.Contains(tipo) Then
                    AdditionalConcepts.Add(tipo, reader.Item(StringTable.DecodeString(37752)))
                Else
                    AdditionalConcepts.Item(tipo) += reader.Item(StringTable.DecodeString(37752))
                End If
            End If
        End While
        reader.Close()
        Return textodetalle

    End Function

End Class
