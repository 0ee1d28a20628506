' Runs single-purpose database reads, plus one insert, each behind a function that takes a
' ConexionBD. Each function builds its SQL from StringTable.DecodeString pieces and the arguments,
' runs it through ConsultaBD, and reads the first row, or loops over all rows when it joins a
' list. On the normal path each reader is closed before the function returns, and most functions
' fall back to an empty string, zero or False when no row comes back. Text arguments placed inside
' quoted literals have their quotes replaced first, while numeric codes are appended directly.
' GetOrCreateValue is the only path that writes, by calling CrearNombreCampo when its lookup
' returns no row.
Imports Listados_Caja_Ventas_Tpv
Imports Utilidades
Imports System.Data.OleDb

Namespace Global.CajaData
''' <summary>
''' Holds no fields, so its functions share no state beyond the connection passed to each call.
''' </summary>
Module DbLookups

    ''' <summary>
    ''' Runs two independent lookups, one keyed by codigo1 and one by codigo2, and joins their
    ''' values. If only the second lookup finds a row, the result starts with the separator.
    ''' </summary>
    Friend Function ConcatenateLookup(conexion As ConexionBD, codigo1 As String, codigo2 As String) As String
        Dim Resultado As String = ""
        ' Doubling single quotes keeps a quote inside codigo1 from closing the SQL string literal
        ' early.
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(StringTable.DecodeString(213314) & Replace(codigo1, "'", "''"))
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(213417))
        End If
        ' The first reader is closed before the variable is reused for the second query on the
        ' same connection.
        Registro.Close()

        ' The second value is appended only when its own row exists, so a miss here returns just
        ' the first value.
        Registro = conexion.ConsultaBD(StringTable.DecodeString(213450) & Replace(codigo2, "'", "''"))
        If Registro.Read Then
            Resultado = Resultado & StringTable.DecodeString(18597) & Registro(StringTable.DecodeString(4282))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Maps formaPago to a column name and reads that column for codigo. One formaPago value skips
    ''' the database and returns a fixed decoded string.
    ''' </summary>
    Friend Function FindValueByCode(conexion As ConexionBD, codigo As Long, formaPago As String) As String
        Dim Resultado As String = ""

        If formaPago = StringTable.DecodeString(29030) Then
            Resultado = StringTable.DecodeString(213547)
        Else
            Dim campo As String = ""

            ' The listed payment values share three column names between them. A formaPago that
            ' matches no case leaves campo empty, and the query is still built with the empty
            ' value.
            Select Case formaPago
                Case StringTable.DecodeString(15279)
                    campo = StringTable.DecodeString(64780)
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274), StringTable.DecodeString(18693), StringTable.DecodeString(29012), StringTable.DecodeString(29023)
                    campo = StringTable.DecodeString(47740)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    campo = StringTable.DecodeString(213594)
                Case StringTable.DecodeString(15337)
                    campo = StringTable.DecodeString(213611)
            End Select
            ' campo is spliced into three places in the query, so all three refer to the same
            ' column.
            Dim SQL As String = StringTable.DecodeString(213646) & campo & StringTable.DecodeString(213743) & campo & StringTable.DecodeString(213786) & campo & StringTable.DecodeString(213819) & codigo

            Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
            If Registro.Read Then
                Resultado = Registro(StringTable.DecodeString(4282))
            End If
            Registro.Close()
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Uses the same formaPago-to-column mapping as FindValueByCode but a different query template.
    ''' Only the leading SQL pieces differ, and the trailing piece before codigo is shared.
    ''' </summary>
    Friend Function FindPrefixedValue(conexion As ConexionBD, codigo As Long, formaPago As String) As String
        Dim Resultado As String = ""

        If formaPago = StringTable.DecodeString(29030) Then
            Resultado = StringTable.DecodeString(213547)
        Else
            Dim campo As String = ""

            Select Case formaPago
                Case StringTable.DecodeString(15279)
                    campo = StringTable.DecodeString(64780)
                Case StringTable.DecodeString(15268), StringTable.DecodeString(15271), StringTable.DecodeString(15274), StringTable.DecodeString(18693), StringTable.DecodeString(29012), StringTable.DecodeString(29023)
                    campo = StringTable.DecodeString(47740)
                Case StringTable.DecodeString(15322), StringTable.DecodeString(15325), StringTable.DecodeString(15330)
                    campo = StringTable.DecodeString(213594)
                Case StringTable.DecodeString(15337)
                    campo = StringTable.DecodeString(213611)
            End Select
            Dim SQL As String = StringTable.DecodeString(213840) & campo & StringTable.DecodeString(213945) & campo & StringTable.DecodeString(213992) & campo & StringTable.DecodeString(213819) & codigo

            Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
            If Registro.Read Then
                Resultado = Registro(StringTable.DecodeString(4282))
            End If
            Registro.Close()
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' Queries only for the single formaPago handled in the ElseIf. The fixed-string case still
    ''' returns its constant, and any other value returns an empty string without touching the
    ''' database.
    ''' </summary>
    Friend Function FindNamedValue(conexion As ConexionBD, codigo As Long, formaPago As String) As String
        Dim Resultado As String = ""

        If formaPago = StringTable.DecodeString(29030) Then
            Resultado = StringTable.DecodeString(213547)
        ElseIf formaPago = StringTable.DecodeString(15279) Then
            Dim campo As String = ""

            ' This Select has one case, which is already guaranteed by the ElseIf, so campo always
            ' gets that column here.
            Select Case formaPago
                Case StringTable.DecodeString(15279)
                    campo = StringTable.DecodeString(64780)
            End Select

            Dim SQL As String = StringTable.DecodeString(214029) & campo & StringTable.DecodeString(214134) & campo & StringTable.DecodeString(214181) & campo & StringTable.DecodeString(213819) & codigo

            Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
            If Registro.Read Then
                Resultado = Registro(StringTable.DecodeString(4282))
            End If
            Registro.Close()
        End If

        Return Resultado

    End Function

    ''' <summary>
    ''' With filtro equal to the decoded key 15317 it runs the same query as GetAmountById. Any
    ''' other filtro switches to a second template that adds filtro as a quoted literal.
    ''' </summary>
    Friend Function GetAmountByFilter(conexion As ConexionBD, codigo As Long, filtro As String) As Double
        Dim Resultado As Double = 0

        Dim SQL As String = StringTable.DecodeString(214218) & codigo

        ' The sentinel compared here is the same decoded string that ConcatenateTwoLists returns
        ' when it finds no rows.
        If filtro <> StringTable.DecodeString(15317) Then SQL = StringTable.DecodeString(214305) & codigo & StringTable.DecodeString(214414) & Replace(filtro, "'", "''") & StringTable.DecodeString(1098)

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(98899))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Returns the column value for codigo, or an empty string when there is no row or the column
    ''' is DBNull.
    ''' </summary>
    Friend Function GetValueOrEmpty(conexion As ConexionBD, codigo As Long) As String
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(214453) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            ' IIf evaluates both branches, which is harmless here because both only read the same
            ' field.
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(4282))), "", Registro(StringTable.DecodeString(4282)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Returns one column and fills three ByRef outputs from the same row.
    ''' </summary>
    Public Function LoadRecordDetails(conexion As ConexionBD, codigo As Long, ByRef descripcion2 As String, ByRef codigoBarras As String, ByRef codigoTexto As String) As String
        Dim Resultado As String = ""
        ' The outputs are cleared before anything else, so callers get empty strings when codigo
        ' is zero or negative or no row exists, and never see a value left over from an earlier
        ' call.
        descripcion2 = ""
        codigoTexto = ""
        codigoBarras = ""

        ' Codes of zero or below skip the query entirely.
        If codigo > 0 Then
            Dim SQL As String = StringTable.DecodeString(214542) & codigo

            Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
            If Registro.Read Then
                Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(214702))), "", Registro(StringTable.DecodeString(214702)))
                descripcion2 = IIf(IsDBNull(Registro(StringTable.DecodeString(214721))), "", Registro(StringTable.DecodeString(214721)))
                codigoTexto = IIf(IsDBNull(Registro(StringTable.DecodeString(214740))), "", Registro(StringTable.DecodeString(214740)))
                codigoBarras = IIf(IsDBNull(Registro(StringTable.DecodeString(214759))), "", Registro(StringTable.DecodeString(214759)))
            End If
            Registro.Close()
        End If
        Return Resultado

    End Function

    ''' <summary>
    ''' Returns two columns of one row joined by a separator, and puts a third column in texto. The
    ''' starting result comes from a decoded string and is kept when codigo is not positive or no
    ''' row is found.
    ''' </summary>
    Public Function LoadCombinedName(conexion As ConexionBD, codigo As Long, ByRef texto As String) As String
        Dim Resultado As String = StringTable.DecodeString(24486)
        texto = ""

        If codigo > 0 Then
            Dim SQL As String = StringTable.DecodeString(214778) & codigo

            Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
            If Registro.Read Then
                ' Neither joined column is checked for DBNull, unlike texto on the next line,
                ' which becomes an empty string when null.
                Resultado = Registro(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & Registro(StringTable.DecodeString(214895))
                texto = IIf(IsDBNull(Registro(StringTable.DecodeString(214914))), "", Registro(StringTable.DecodeString(214914)))
            End If
            Registro.Close()
        End If
        Return Resultado

    End Function

    ''' <summary>
    ''' Same query text as the unfiltered branch of GetAmountByFilter. The first row's amount is
    ''' returned, or zero when there is no row.
    ''' </summary>
    Friend Function GetAmountById(conexion As ConexionBD, codigo As Long) As Double
        Dim Resultado As Double = 0

        Dim SQL As String = StringTable.DecodeString(214218) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(98899))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Reads a single integer column for codigo, or 0 when there is no row.
    ''' </summary>
    Friend Function GetCountById(conexion As ConexionBD, codigo As Long) As Integer
        Dim Resultado As Integer = 0

        Dim SQL As String = StringTable.DecodeString(214921) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(4379))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' True as soon as the query returns at least one row. The columns are not read.
    ''' </summary>
    Friend Function ExistsById(conexion As ConexionBD, codigo As Long) As Boolean
        Dim Resultado As Boolean = False

        Dim SQL As String = StringTable.DecodeString(215040) & codigo
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = True
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Builds a list with one entry per row. Each entry is the first column, a separator, the first
    ''' character of a second column (empty when that column is null), and a trailing delimiter.
    ''' </summary>
    Friend Function ConcatenateCodes(conexion As ConexionBD, codigoCliente As Long, codigoTrabajador As Long, formaPago As [String], ampliado As Boolean) As String
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(215198) & codigoCliente &
            StringTable.DecodeString(215492) & codigoTrabajador & StringTable.DecodeString(215535) & Replace(formaPago, "'", "''") & StringTable.DecodeString(215578)

        ' The extended query replaces only the leading SQL piece. The client, worker and
        ' payment-form parts appended after it are the same as in the base query.
        If ampliado Then
            SQL = StringTable.DecodeString(215615) & codigoCliente &
                            StringTable.DecodeString(215492) & codigoTrabajador & StringTable.DecodeString(215535) & Replace(formaPago, "'", "''") & StringTable.DecodeString(215578)
        End If

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        While Registro.Read
            Resultado = Resultado & Registro(StringTable.DecodeString(4282)) & StringTable.DecodeString(4295) & Left(IIf(IsDBNull(Registro(StringTable.DecodeString(214895))), "", Registro(StringTable.DecodeString(214895))), 1) & StringTable.DecodeString(21792)
        End While
        ' Removes the delimiter after the last entry, since each row appends one. An empty result
        ' is left unchanged.
        If Resultado.Length > 1 Then Resultado = Resultado.Substring(0, Resultado.Length - 1)
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Walks one query and builds two parallel lists, one from each of two columns, so item n of
    ''' both lists comes from the same row.
    ''' </summary>
    Friend Function ConcatenateTwoLists(conexion As ConexionBD, codigoCliente As Long, codigoTrabajador As Long, formaPago As [String], ByRef segundaLista As String) As String
        segundaLista = ""
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(215917) & codigoCliente &
            StringTable.DecodeString(215492) & codigoTrabajador & StringTable.DecodeString(215535) & Replace(formaPago, "'", "''") & StringTable.DecodeString(216323)

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        While Registro.Read
            ' Each row prepends the delimiter, so both lists start with one that is stripped after
            ' the loop.
            Resultado = Resultado & StringTable.DecodeString(21792) & Registro(StringTable.DecodeString(216410))
            segundaLista = segundaLista & StringTable.DecodeString(21792) & Registro(StringTable.DecodeString(5935))
        End While
        Registro.Close()
        ' Mid(..., 2) drops the leading delimiter from both lists. With no rows, the returned list
        ' becomes the decoded sentinel and segundaLista stays empty.
        If Resultado.Length > 0 Then
            Resultado = Mid(Resultado, 2)
            segundaLista = Mid(segundaLista, 2)
        Else
            Resultado = StringTable.DecodeString(15317)
        End If
        Return Resultado

    End Function

    ''' <summary>
    ''' Reports whether a row exists and, only then, writes the amount to valor. On a miss valor
    ''' keeps whatever the caller passed in.
    ''' </summary>
    Friend Function TryGetAmount(conexion As ConexionBD, codigo As Long, ByRef valor As Double, Optional tarifa As Boolean = False) As Boolean
        Dim Resultado As Boolean = False

        ' tarifa is appended as a Boolean, which VB turns into its text form, True or False,
        ' inside the SQL.
        Dim SQL As String = StringTable.DecodeString(216435) & codigo & StringTable.DecodeString(216544) & tarifa
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = True
            ' A null amount is stored as 0, so a True result with valor 0 can mean either a stored
            ' zero or a missing value.
            valor = IIf(IsDBNull(Registro(StringTable.DecodeString(5958))), 0, Registro(StringTable.DecodeString(5958)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Looks up an amount by codigo and codigoStock, returning 0 for no row or a DBNull column.
    ''' </summary>
    Friend Function GetAmountByPeriod(conexion As ConexionBD, texto As String, codigoStock As Long, codigo As Long) As Double
        Dim Resultado As Double = 0

        Dim SQL As String = StringTable.DecodeString(216589) & codigo & StringTable.DecodeString(216903) & codigoStock

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(8138))), 0, Registro(StringTable.DecodeString(8138)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Joins a column from every matching row with a separator. A non-empty almacen appends an
    ''' extra quoted condition to the query.
    ''' </summary>
    Friend Function ListNamesFiltered(conexion As ConexionBD, codigo As Long, almacen As String) As String
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(216976) & codigo
        If almacen <> "" Then
            SQL &= StringTable.DecodeString(22991) & Replace(almacen, "'", "''") & StringTable.DecodeString(1098)
        End If

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        While Registro.Read()
            Resultado = Resultado & StringTable.DecodeString(18597) & Registro(StringTable.DecodeString(11984))
        End While
        Registro.Close()

        ' Mid from position 4 drops the first three characters, which removes the separator added
        ' before the first row when that separator is three characters long. With no rows the
        ' result stays empty.
        Resultado = Mid(Resultado, 4)

        Return Resultado

    End Function

    ''' <summary>
    ''' Unlike GetAmountById, a DBNull balance is mapped to 0 here instead of being converted
    ''' directly.
    ''' </summary>
    Friend Function GetBalanceById(conexion As ConexionBD, codigo As Long) As Double
        Dim Resultado As Double = 0

        Dim SQL As String = StringTable.DecodeString(217097) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(217239))), 0, Registro(StringTable.DecodeString(217239)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Shares its query and column with GetTextById but returns a Date. The fallback date is
    ''' produced by VB converting a decoded string, both for no row and for a null column.
    ''' </summary>
    Public Function GetDateById(conexion As ConexionBD, codigo As Long) As Date
        Dim Resultado As Date = StringTable.DecodeString(217262)

        Dim SQL As String = StringTable.DecodeString(217279) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(217421))), StringTable.DecodeString(217262), Registro(StringTable.DecodeString(217421)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Same query and column as GetDateById, returned as text, with an empty string for no row or
    ''' null.
    ''' </summary>
    Public Function GetTextById(conexion As ConexionBD, codigo As Long) As String
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(217279) & codigo

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(217421))), "", Registro(StringTable.DecodeString(217421)))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' True when texto contains one decoded marker or equals any one of three other decoded values.
    ''' The comparisons are case-sensitive.
    ''' </summary>
    Public Function IsSpecialKeyword(texto As String) As Boolean
        If texto.Contains(StringTable.DecodeString(63820)) Or texto = StringTable.DecodeString(23075) Or texto = StringTable.DecodeString(63841) Or texto = StringTable.DecodeString(63858) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the stored value for clave when the row exists and the value is non-null and
    ''' non-empty. Otherwise it returns clave itself.
    ''' </summary>
    Public Function GetOrCreateValue(conexion As ConexionBD, clave As String) As String
        Dim Resultado As String = clave
        ' Quote handling here uses two decoded strings as the search and replacement, not the
        ' literal quote pair used elsewhere in the module.
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(StringTable.DecodeString(217442) & Replace(clave, StringTable.DecodeString(1098), StringTable.DecodeString(217555)) & StringTable.DecodeString(1098))
        If Registro.Read Then
            If Not IsDBNull(Registro(StringTable.DecodeString(217560))) Then
                If Registro(StringTable.DecodeString(217560)).ToString.Length > 0 Then Resultado = Registro(StringTable.DecodeString(217560)).ToString
            End If
        Else
            ' A missing row triggers creation of one for clave. The result still stays clave on
            ' this call, because nothing is re-read.
            CrearNombreCampo(conexion, clave)
        End If
        Registro.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Works out the next numeric code from a single value read by the first query, then inserts
    ''' clave under that code.
    ''' </summary>
    Private Sub CrearNombreCampo(conexion As ConexionBD, clave As String)
        Dim cod As Long = 1
        Dim Reg As OleDbDataReader = conexion.ConsultaBD(StringTable.DecodeString(217581))
        If Reg.Read Then
            ' The read value plus one becomes the code. For example, 7 gives 8, and DBNull gives 0
            ' + 1 = 1. With no row at all, cod keeps its starting value of 1.
            cod = IIf(IsDBNull(Reg(StringTable.DecodeString(217688))), 0, Reg(StringTable.DecodeString(217688))) + 1
        End If
        Reg.Close()
        ' The insert goes through GrabacionBD, the only write call in this module.
        conexion.GrabacionBD(StringTable.DecodeString(217701) & cod & StringTable.DecodeString(217816) & Replace(clave, StringTable.DecodeString(1098), StringTable.DecodeString(217555)) & StringTable.DecodeString(24883))
    End Sub

    ''' <summary>
    ''' True only when the first row's count column is greater than zero. No row, or a zero count,
    ''' gives False.
    ''' </summary>
    Friend Function HasPositiveCount(conexion As ConexionBD) As Boolean
        Dim Resultado As Boolean = False

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(StringTable.DecodeString(217821))
        If Registro.Read Then
            If Registro(StringTable.DecodeString(217904)) > 0 Then Resultado = True
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Keeps the first separator-delimited part whole and shortens the next two parts to an initial
    ''' plus a decoded suffix. For example, Aaa&lt;sep&gt;Bbb&lt;sep&gt;Ccc becomes
    ''' Aaa&lt;sep&gt;B&lt;suffix&gt;&lt;sep&gt;C&lt;suffix&gt;.
    ''' </summary>
    Public Function FormatNameParts(nombre As String) As String
        Dim Resultado As String = Trim(nombre)
        If Resultado.Length > 0 Then
            ' Text without the separator is returned trimmed but otherwise unchanged.
            If Resultado.Contains(StringTable.DecodeString(4295)) Then
                Dim Vector() As String = Split(Resultado, StringTable.DecodeString(4295))
                Resultado = Vector(0) & StringTable.DecodeString(4295)
                If Vector.Count > 1 Then
                    ' Empty parts, as produced by two adjacent separators, add nothing, and parts
                    ' after the third are dropped.
                    If Vector(1).Length > 0 Then Resultado &= Vector(1).Substring(0, 1) & StringTable.DecodeString(4528)
                End If
                If Vector.Count > 2 Then
                    If Vector(2).Length > 0 Then Resultado &= StringTable.DecodeString(4295) & Vector(2).Substring(0, 1) & StringTable.DecodeString(4528)
                End If
            End If
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Returns one aggregated value between desde and hasta, optionally narrowed by codigoFiltro
    ''' and almacen. The result is 0 when there is no row or a null value.
    ''' </summary>
    Public Function GetSumBetweenDates(conexion As ConexionBD, desde As Date, hasta As Date, codigoFiltro As String, almacen As String) As Double
        Dim Resultado As Double = 0
        Dim FormatoFecha As String = StringTable.DecodeString(4531)
        ' The date format switches when the lowercased connection string contains either of two
        ' decoded markers, so the literal matches the provider behind the connection.
        If LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4706)) Or LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4715)) Then FormatoFecha = StringTable.DecodeString(4730)
        ' codigoFiltro is compared numerically with -1. "5" adds the quoted filter clause, while
        ' "-1" leaves it out.
        Dim sql As String = StringTable.DecodeString(68922) & Format(desde, FormatoFecha) & StringTable.DecodeString(1021) &
                            Format(hasta, FormatoFecha) & StringTable.DecodeString(7637) &
                            IIf(codigoFiltro > -1, StringTable.DecodeString(7713) & Replace(codigoFiltro, "'", "''") & StringTable.DecodeString(1098), "")
        If almacen <> "" Then sql &= StringTable.DecodeString(40327) & Replace(almacen, "'", "''") & StringTable.DecodeString(40483)
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(sql)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(37752))), 0, Registro(StringTable.DecodeString(37752)))
        End If
        Registro.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' Same structure, date-format rule and optional filters as GetSumBetweenDates, but it starts
    ''' from a different leading query piece. Both read the same result column.
    ''' </summary>
    Public Function GetTotalBetweenDates(conexion As ConexionBD, desde As Date, hasta As Date, codigoFiltro As String, almacen As String) As Double
        Dim Resultado As Double = 0
        Dim FormatoFecha As String = StringTable.DecodeString(4531)
        If LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4706)) Or LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4715)) Then FormatoFecha = StringTable.DecodeString(4730)
        Dim sql As String = StringTable.DecodeString(69205) & Format(desde, FormatoFecha) & StringTable.DecodeString(1021) &
                            Format(hasta, FormatoFecha) & StringTable.DecodeString(7637) &
                            IIf(codigoFiltro > -1, StringTable.DecodeString(7713) & Replace(codigoFiltro, "'", "''") & StringTable.DecodeString(1098), "")
        If almacen <> "" Then sql &= StringTable.DecodeString(40327) & Replace(almacen, "'", "''") & StringTable.DecodeString(40483)
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(sql)
        If Registro.Read Then
            Resultado = IIf(IsDBNull(Registro(StringTable.DecodeString(37752))), 0, Registro(StringTable.DecodeString(37752)))
        End If
        Registro.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' True when any row matches codigo on the given date. The date literal uses the same
    ''' connection-dependent format as the date-range functions.
    ''' </summary>
    Friend Function ExistsOnDate(conexion As ConexionBD, codigo As Long, fecha As Date, codigoExtra As Long) As Boolean
        Dim Resultado As Boolean = False

        Dim FormatoFecha As String = StringTable.DecodeString(4531)
        If LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4706)) Or LCase(conexion._conexion.ConnectionString).Contains(StringTable.DecodeString(4715)) Then FormatoFecha = StringTable.DecodeString(4730)
        Dim SQL As String = StringTable.DecodeString(217921) & codigo & StringTable.DecodeString(218067) & Format(fecha, FormatoFecha) & StringTable.DecodeString(7637)
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = True
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Returns two columns joined by a separator and writes a third column to cantidad. cantidad is
    ''' reset to 0 first, so it reads 0 when no row matches.
    ''' </summary>
    Friend Function GetDetailAndAmount(conexion As ConexionBD, codigo As Long, codigoArticulo As String, ByRef cantidad As Double) As String
        cantidad = 0
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(218110) & codigo &
                            StringTable.DecodeString(218664) & Replace(codigoArticulo, "'", "''") & StringTable.DecodeString(1098)
        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(213417)) & StringTable.DecodeString(18597) & Registro(StringTable.DecodeString(4282))
            cantidad = Registro(StringTable.DecodeString(98899))
        End If
        Registro.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Returns the first row's code column for codigo, or an empty string. A fixed decoded piece is
    ''' appended after codigo.
    ''' </summary>
    Public Function GetCodeById(conexion As ConexionBD, codigo As Long) As String
        Dim Resultado As String = ""

        Dim SQL As String = StringTable.DecodeString(218739) & codigo & StringTable.DecodeString(218866)

        Dim Registro As OleDbDataReader = conexion.ConsultaBD(SQL)
        If Registro.Read Then
            Resultado = Registro(StringTable.DecodeString(218907))
        End If
        Registro.Close()

        Return Resultado

    End Function

End Module
End Namespace
