' Builds one record of encoded fields from a delimited input string and writes it to a local
' table. RegOk splits cadenaR to get a program type and an expiry date. It derives two short codes
' from the current minute, encrypting them with a key read from the database. It then uses tabla
' to pick a field prefix and column names, and appends each field as prefix, name, encoded value
' and terminator. Finally it hands the record and a string of encoded disk and Procedure values to
' Update_BD_Local.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Management
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1


    Sub RegOk(ByVal cadenaR As String, ByVal tabla As String, ByVal numlic As String)
        Dim fechavto As Date
        Dim tlic As String = ""
        Dim iid As String = ""
        Dim disco_cifrado As String = ""
        Dim f_inst As String = ""
        Dim proc_cifrado As String = ""
        Dim codigo, codigo2 As String

        Dim tipo_programa As String = Split(cadenaR, StringPool.ReadString(1270))(EmbeddedIntReader.ReadInt32(7648))
        ' The year is formed by prefixing a fixed string to one split field before converting it,
        ' while month and day come straight from two other fields; a non-numeric field throws
        ' here.
        Dim f_vto = New Date(CInt(CLng(StringPool.ReadString(9111) & Split(cadenaR, StringPool.ReadString(1270))(EmbeddedIntReader.ReadInt32(7660)))), CInt(Split(cadenaR, StringPool.ReadString(1270))(EmbeddedIntReader.ReadInt32(7672))), CInt(Split(cadenaR, StringPool.ReadString(1270))(EmbeddedIntReader.ReadInt32(7684))))
        fechavto = f_vto
        ' Both codes depend on the current minute, so two calls in different minutes give
        ' different prefixes and suffixes around the same encoded content.
        codigo = IIf(Now.Minute.ToString.Length = EmbeddedIntReader.ReadInt32(7688), StringPool.ReadString(3305) & Now.Minute.ToString, Now.Minute.ToString)
        codigo2 = IIf((Now.Minute ^ EmbeddedIntReader.ReadDouble(7692)).ToString.Length = EmbeddedIntReader.ReadInt32(7700), StringPool.ReadString(3305) & (Now.Minute ^ EmbeddedIntReader.ReadDouble(7704)).ToString, (Now.Minute ^ EmbeddedIntReader.ReadDouble(7712)).ToString)
        codigo2 = codigo2.Substring(EmbeddedIntReader.ReadInt32(7720), EmbeddedIntReader.ReadInt32(7724))
        Dim clave As String = ""
        ' Only the first row's key column is used; with no row, clave keeps its initial value and
        ' Crypt still runs with it.
        Dim drProducto = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(9116))
        If drProducto.Read = True Then
            clave = drProducto(StringPool.ReadString(9171))
        End If
        drProducto.Close()

        ' The same key is applied three times in a row, and the result is cut to a fixed slice so
        ' codigo and codigo2 have a set length when wrapped around encoded values.
        codigo = Crypt(Crypt(Crypt(codigo, clave), clave), clave).Substring(EmbeddedIntReader.ReadInt32(7728), EmbeddedIntReader.ReadInt32(7732))
        codigo2 = Crypt(Crypt(Crypt(codigo2, clave), clave), clave).Substring(EmbeddedIntReader.ReadInt32(7736), EmbeddedIntReader.ReadInt32(7740))

        Dim cad As String = codigo & Codificar(tipo_programa, tabla) & codigo2

        ' The comparison is case-insensitive because tabla is upper-cased; a table matching
        ' neither case leaves the prefix, column names and encoded disk and Procedure values at
        ' their initial values.
        Select Case UCase(tabla)
            Case StringPool.ReadString(8241)
                tlic = StringPool.ReadString(8683)
                iid = StringPool.ReadString(9184)
                f_inst = StringPool.ReadString(9199)
                disco_cifrado = Codificar(disco_num, tabla)
                proc_cifrado = Codificar(Procedure, tabla)
            Case StringPool.ReadString(8666)
                tlic = StringPool.ReadString(8694)
                iid = StringPool.ReadString(9214)
                f_inst = StringPool.ReadString(9237)
                disco_cifrado = Codificar(disco_num, tabla)
                proc_cifrado = Codificar(Procedure, tabla)
        End Select

        Dim Reg As String = ""
        ' The encoded expiry date is the first field of every record, whatever the program type.
        Reg = Reg & tlic & StringPool.ReadString(9260) & Codificar(FormatDateCode(fechavto), tabla) & StringPool.ReadString(5346)

        ' This match on tipo_programa is exact, so a type equal to none of the three constants
        ' adds only the fields before and after this block.
        Select Case tipo_programa
            Case StringPool.ReadString(4257)
                Reg = Reg & tlic & StringPool.ReadString(9265) & cad & StringPool.ReadString(5346)
                Reg = Reg & tlic & StringPool.ReadString(9270) & Codificar(FormatDateCode(fechavto), tabla) & StringPool.ReadString(5346)
                Reg = Reg & tlic & StringPool.ReadString(9275) & Codificar(FormatDateCode(Now), tabla) & StringPool.ReadString(5346)
                If tipo_programa.Contains(StringPool.ReadString(100)) Then
                    Reg = Reg & tlic & StringPool.ReadString(9280) & codigo & Codificar(StringPool.ReadString(3305), tabla) & codigo2 & StringPool.ReadString(5346)
                End If
            Case StringPool.ReadString(4260)
                Reg = Reg & tlic & StringPool.ReadString(9265) & cad & StringPool.ReadString(5346)
                Reg = Reg & tlic & StringPool.ReadString(9275) & Codificar(FormatDateCode(Now), tabla) & StringPool.ReadString(5346)
                If tipo_programa.Contains(StringPool.ReadString(100)) Then
                    Reg = Reg & tlic & StringPool.ReadString(9280) & codigo & Codificar(StringPool.ReadString(3305), tabla) & codigo2 & StringPool.ReadString(5346)
                End If
            Case StringPool.ReadString(4275)
                If tipo_programa.Contains(StringPool.ReadString(100)) Then
                    ' In this branch cad is rebuilt around a fixed constant instead of the encoded
                    ' program type, and both that field and the next one carry it.
                    cad = codigo & Codificar(StringPool.ReadString(4257), tabla) & codigo2
                    Reg = Reg & tlic & StringPool.ReadString(9280) & codigo & Codificar(StringPool.ReadString(4257), tabla) & codigo2 & StringPool.ReadString(5346)
                    Reg = Reg & tlic & StringPool.ReadString(9270) & Codificar(FormatDateCode(fechavto), tabla) & StringPool.ReadString(5346)
                    Reg = Reg & tlic & StringPool.ReadString(9275) & Codificar(FormatDateCode(Now), tabla) & StringPool.ReadString(5346)
                    Reg = Reg & tlic & StringPool.ReadString(9265) & cad & StringPool.ReadString(5346)
                End If
        End Select

        ' If the stored installation date is later than now, a field holding the current date is
        ' added.
        Dim f_instalado = obtenerF_Instalacion()
        If f_instalado > Date.Now Then
            Reg = Reg & tlic & StringPool.ReadString(9287) & Codificar(FormatDateCode(Now), tabla) & StringPool.ReadString(5346)
        End If

        ' The current date, disk number and Procedure are appended for every table and every type.
        Reg = Reg & tlic & StringPool.ReadString(9292) & Codificar(FormatDateCode(Now), tabla) & StringPool.ReadString(5346)
        Reg = Reg & tlic & StringPool.ReadString(9297) & Codificar(disco_num, tabla) & StringPool.ReadString(5346)
        Reg = Reg & tlic & StringPool.ReadString(9304) & Codificar(Procedure, tabla) & StringPool.ReadString(5346)

        ' The record's identifier is the table's current number plus a fixed offset read from the
        ' embedded data.
        Dim idf As String = CStr(numeroActual(tabla) + EmbeddedIntReader.ReadInt32(8176))
        Reg = Reg & tlic & StringPool.ReadString(9311) & idf & StringPool.ReadString(5346)

        ' The string passed here joins the column names chosen for tabla with the encoded disk
        ' number and Procedure values produced in that same block.
        _dbConnection.Update_BD_Local(tabla, Reg, StringPool.ReadString(9318), EmbeddedIntReader.ReadInt32(8204) <> 0, iid & StringPool.ReadString(5986) & disco_cifrado & StringPool.ReadString(8743) & f_inst & StringPool.ReadString(5986) & proc_cifrado & StringPool.ReadString(516), EmbeddedIntReader.ReadInt32(8244) <> 0, "", "", "", EmbeddedIntReader.ReadInt32(8248))


    End Sub
End Class
End Namespace
