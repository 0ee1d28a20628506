Imports Microsoft.VisualBasic.CompilerServices
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1

    ''' <summary>
    ''' Appends motivo to a pooled fragment and stores it in the row for this machine's encoded disk
    ''' and processor values. The integer result of GrabacionBD is not checked.
    ''' </summary>
    Sub GuardarMotivo(motivo As String)

        Dim consulta As String = StringPool.ReadString(9331) & motivo
        Dim conexion As ConexionBD = _dbConnection
        Dim partes As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8252))
        partes(EmbeddedIntReader.ReadInt32(8256)) = StringPool.ReadString(9380)
        partes(EmbeddedIntReader.ReadInt32(8260)) = consulta
        partes(EmbeddedIntReader.ReadInt32(8264)) = StringPool.ReadString(9477)
        partes(EmbeddedIntReader.ReadInt32(8268)) = EncodeValue(disco_num, StringPool.ReadString(9536))
        partes(EmbeddedIntReader.ReadInt32(8272)) = StringPool.ReadString(9553)
        partes(EmbeddedIntReader.ReadInt32(8276)) = EncodeValue(Procedure, StringPool.ReadString(9536))
        partes(EmbeddedIntReader.ReadInt32(8280)) = StringPool.ReadString(516)
        Dim resultado As Integer = conexion.GrabacionBD(String.Concat(partes))

    End Sub

    Sub RepararDatosTerminal(tabla As String)

        Dim sql As String = ""
        Dim campo_id As String = ""
        Dim campo_fecha As String = ""

        ' Disk and processor values are encoded with the table name as key, so the same machine
        ' gets different stored text in each table.
        Dim diskduro_windows_instalado As String = EncodeValue(disco_num, tabla)
        Dim scampo_num As String = ""
        Dim proc_con_ceros As String = EncodeValue(Procedure, tabla)
        Dim limite_de_proc_n_busqueda As String
        Dim tablaMayus As String = UCase(tabla)

        ' tabla is upper-cased before the comparison, so lower-case names also match. Any other
        ' table name leaves the three field names empty, and the statement is still built and
        ' sent.
        If Operators.CompareString(tablaMayus, StringPool.ReadString(8241), EmbeddedIntReader.ReadInt32(8284) <> 0) = 0 Then
            campo_id = StringPool.ReadString(8683)
            campo_fecha = StringPool.ReadString(9184)
            scampo_num = StringPool.ReadString(9199)
        ElseIf Operators.CompareString(tablaMayus, StringPool.ReadString(8666), EmbeddedIntReader.ReadInt32(8288) <> 0) = 0 Then
            campo_id = StringPool.ReadString(8694)
            campo_fecha = StringPool.ReadString(9214)
            scampo_num = StringPool.ReadString(9237)
        End If

        ' The token depends on the current minute, so two calls in different minutes produce
        ' different values for the same table.
        limite_de_proc_n_busqueda = BuildTimeToken(StringPool.ReadString(4269), tabla)

        Dim partesSql As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8292))
        partesSql(EmbeddedIntReader.ReadInt32(8296)) = sql
        partesSql(EmbeddedIntReader.ReadInt32(8300)) = campo_id
        partesSql(EmbeddedIntReader.ReadInt32(8304)) = StringPool.ReadString(9265)
        partesSql(EmbeddedIntReader.ReadInt32(8308)) = limite_de_proc_n_busqueda
        partesSql(EmbeddedIntReader.ReadInt32(8312)) = StringPool.ReadString(5346)
        sql = String.Concat(partesSql)

        ' This second pass appends to sql from the first pass, so the two blocks must stay in this
        ' order.
        Dim partesFecha As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8316))
        partesFecha(EmbeddedIntReader.ReadInt32(8320)) = sql
        partesFecha(EmbeddedIntReader.ReadInt32(8324)) = campo_id
        partesFecha(EmbeddedIntReader.ReadInt32(8328)) = StringPool.ReadString(9260)
        ' The date is offset from now by a stored number of days, then formatted and encoded with
        ' the table key.
        partesFecha(EmbeddedIntReader.ReadInt32(8332)) = EncodeValue(FormatDateCode(Date.Now.AddDays(EmbeddedIntReader.ReadDouble(8336))), tabla)
        partesFecha(EmbeddedIntReader.ReadInt32(8344)) = StringPool.ReadString(5346)
        sql = String.Concat(partesFecha)

        Dim partesCondicion As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8352))
        partesCondicion(EmbeddedIntReader.ReadInt32(8356)) = campo_fecha
        partesCondicion(EmbeddedIntReader.ReadInt32(8360)) = StringPool.ReadString(5986)
        partesCondicion(EmbeddedIntReader.ReadInt32(8364)) = diskduro_windows_instalado
        partesCondicion(EmbeddedIntReader.ReadInt32(8368)) = StringPool.ReadString(8743)
        partesCondicion(EmbeddedIntReader.ReadInt32(8372)) = scampo_num
        partesCondicion(EmbeddedIntReader.ReadInt32(8376)) = StringPool.ReadString(5986)
        partesCondicion(EmbeddedIntReader.ReadInt32(8380)) = proc_con_ceros
        partesCondicion(EmbeddedIntReader.ReadInt32(8384)) = StringPool.ReadString(516)

        _dbConnection.Update_BD_Local(tabla, sql, StringPool.ReadString(9318), EmbeddedIntReader.ReadInt32(8348) <> 0, String.Concat(partesCondicion), EmbeddedIntReader.ReadInt32(8388) <> 0, "", "", "", EmbeddedIntReader.ReadInt32(8392))

    End Sub


    Private Function BuildTimeToken(valor As String, tabla As String) As String

        ' Zero-pads the minute when its text has the stored length.
        Dim minutos_ As String = CStr(IIf(Date.Now.Minute.ToString.Length = EmbeddedIntReader.ReadInt32(8396), StringPool.ReadString(3305) & Date.Now.Minute.ToString, Date.Now.Minute.ToString))
        Dim segundos_ As String = CStr(IIf(Math.Pow(Date.Now.Minute, EmbeddedIntReader.ReadDouble(8400)).ToString.Length = EmbeddedIntReader.ReadInt32(8408), StringPool.ReadString(3305) & Math.Pow(Date.Now.Minute, EmbeddedIntReader.ReadDouble(8412)).ToString, Math.Pow(Date.Now.Minute, EmbeddedIntReader.ReadDouble(8420)).ToString))
        ' Substring throws if the padded text is shorter than the stored start plus length.
        segundos_ = segundos_.Substring(EmbeddedIntReader.ReadInt32(8428), EmbeddedIntReader.ReadInt32(8432))

        Dim sql2 As String = ""
        Dim dr2 As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(9116))
        ' Only the first row is used. With no row the key stays empty and Crypt still runs three
        ' times.
        If dr2.Read Then
            sql2 = CStr(dr2.Item(StringPool.ReadString(9171)))
        End If
        dr2.Close()

        ' The same key is applied three times. The stored substring bounds must fit the Crypt
        ' output, or this throws.
        minutos_ = Crypt(Crypt(Crypt(minutos_, sql2), sql2), sql2).Substring(EmbeddedIntReader.ReadInt32(8436), EmbeddedIntReader.ReadInt32(8440))
        segundos_ = Crypt(Crypt(Crypt(segundos_, sql2), sql2), sql2).Substring(EmbeddedIntReader.ReadInt32(8444), EmbeddedIntReader.ReadInt32(8448))

        Dim proc_unico As String = minutos_ & EncodeValue(valor, tabla) & segundos_

        Return proc_unico

    End Function

    Public Function GetLicenseCode() As String
        Dim tipo_lic_int As Integer = ObtenerTipoLic()
        ' Left returns the whole string when tipo_programa is shorter than the count. The returned
        ' value never depends on the checks below, which act only through side effects.
        Dim inicio_dia As String = CStr(Date.Now.Day) & disco_num & Left(tipo_programa, EmbeddedIntReader.ReadInt32(8452))

        ' Runs for every licence type, before the type-specific date checks.
        If If(HasConflictingRecords(), 1, 0) = EmbeddedIntReader.ReadInt32(8456) Then
            SaveRegistration("")
            GuardarMotivo(StringPool.ReadString(4284))
        End If

        If tipo_lic_int = CDbl(StringPool.ReadString(3305)) Then
            If If(ComprobarFechas(tipo_lic_int), 1, 0) = EmbeddedIntReader.ReadInt32(8460) Then
                SaveRegistration("")
                GuardarMotivo(StringPool.ReadString(9111))
            End If
        Else
            ' The second date check is reached only when tipo_programa contains the pooled marker
            ' and the type matches.
            If If(tipo_programa.Contains(StringPool.ReadString(100)), 1, 0) = EmbeddedIntReader.ReadInt32(8464) Then
                If tipo_lic_int = CDbl(StringPool.ReadString(4257)) Then
                    If If(ComprobarFechas(tipo_lic_int), 1, 0) = EmbeddedIntReader.ReadInt32(8468) Then
                        SaveRegistration("")
                        GuardarMotivo(StringPool.ReadString(9111))
                    End If
                End If
            End If
        End If


        If tipo_lic_int = CDbl(StringPool.ReadString(4263)) Then
            If If(CheckInstallationPeriod(), 1, 0) = EmbeddedIntReader.ReadInt32(8472) Then
                SaveRegistration("")
            End If
        End If

        Return inicio_dia
    End Function


    ''' <summary>
    ''' Returns pasa, which starts from a stored value. It changes only on a column mismatch or when
    ''' either query has no row.
    ''' </summary>
    Private Function HasConflictingRecords() As Boolean
        Dim pasa As Boolean = EmbeddedIntReader.ReadInt32(8476) <> 0

        Dim partesDisco As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8480))
        partesDisco(EmbeddedIntReader.ReadInt32(8484)) = StringPool.ReadString(9610)
        partesDisco(EmbeddedIntReader.ReadInt32(8488)) = EncodeValue(disco_num, StringPool.ReadString(8193))
        partesDisco(EmbeddedIntReader.ReadInt32(8492)) = StringPool.ReadString(8206)
        partesDisco(EmbeddedIntReader.ReadInt32(8496)) = EncodeValue(Procedure, StringPool.ReadString(8193))
        partesDisco(EmbeddedIntReader.ReadInt32(8500)) = StringPool.ReadString(516)
        Dim k As Integer
        Dim sql_get_serialdiscoduro As String = String.Concat(partesDisco)

        Dim partesProc As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(8504))
        partesProc(EmbeddedIntReader.ReadInt32(8508)) = StringPool.ReadString(9966)
        partesProc(EmbeddedIntReader.ReadInt32(8512)) = EncodeValue(disco_num, StringPool.ReadString(9536))
        partesProc(EmbeddedIntReader.ReadInt32(8516)) = StringPool.ReadString(10474)
        partesProc(EmbeddedIntReader.ReadInt32(8520)) = EncodeValue(Procedure, StringPool.ReadString(9536))
        partesProc(EmbeddedIntReader.ReadInt32(8524)) = StringPool.ReadString(516)
        Dim sql_get_proc_windows_instalado As String = String.Concat(partesProc)

        Dim dr2 As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(sql_get_serialdiscoduro)
        Dim drProc As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(sql_get_proc_windows_instalado)

        ' Uses And, not AndAlso, so both readers always advance one row. If either has no row, the
        ' Else branch sets pasa.
        If dr2.Read And drProc.Read Then
            k = EmbeddedIntReader.ReadInt32(8528)

            ' Stops at the first mismatch. drProc must have at least dr2.FieldCount columns, or
            ' Item(k) throws.
            Do While k < dr2.FieldCount And pasa
                If k = EmbeddedIntReader.ReadInt32(8532) Or k = EmbeddedIntReader.ReadInt32(8536) Then
                    ' Only the dr2 value's length is tested, so a shorter drProc value can still
                    ' make its Substring throw.
                    If dr2.Item(k).ToString.Length > EmbeddedIntReader.ReadInt32(8540) Then
                        If Operators.CompareString(DecodeValue(dr2.Item(k).ToString.Substring(EmbeddedIntReader.ReadInt32(8544), EmbeddedIntReader.ReadInt32(8548)), StringPool.ReadString(8241)), DecodeValue(drProc.Item(k).ToString.Substring(EmbeddedIntReader.ReadInt32(8552), EmbeddedIntReader.ReadInt32(8556)), StringPool.ReadString(8666)), EmbeddedIntReader.ReadInt32(8560) <> 0) <> EmbeddedIntReader.ReadInt32(8564) Then
                            pasa = EmbeddedIntReader.ReadInt32(8568) <> 0
                        End If
                    Else
                        If Operators.ConditionalCompareObjectNotEqual(dr2.Item(k), drProc.Item(k), EmbeddedIntReader.ReadInt32(8572) <> 0) Then
                            pasa = EmbeddedIntReader.ReadInt32(8576) <> 0
                        End If
                    End If
                ElseIf k = EmbeddedIntReader.ReadInt32(8580) Then
                    If Operators.ConditionalCompareObjectNotEqual(dr2.Item(k), drProc.Item(k), EmbeddedIntReader.ReadInt32(8584) <> 0) Then
                        pasa = EmbeddedIntReader.ReadInt32(8588) <> 0
                    End If
                Else
                    ' The processor-table value is decoded with one key and re-encoded with the
                    ' disk-table key, because each table stores the same value under its own key.
                    If Operators.ConditionalCompareObjectNotEqual(dr2.Item(k), EncodeValue(DecodeValue(CStr(drProc.Item(k)), StringPool.ReadString(9536)), StringPool.ReadString(8193)), EmbeddedIntReader.ReadInt32(8592) <> 0) Then
                        pasa = EmbeddedIntReader.ReadInt32(8596) <> 0
                    End If
                End If
                k += EmbeddedIntReader.ReadInt32(8600)
            Loop
        Else
            pasa = EmbeddedIntReader.ReadInt32(8604) <> 0
        End If
        drProc.Close()
        dr2.Close()
        Return pasa

    End Function

End Class

End Namespace
