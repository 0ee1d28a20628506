Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Math
Imports Microsoft.VisualBasic.CompilerServices
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1

    ''' <summary>
    ''' Returns a flag that starts from an embedded default and changes only when every check below
    ''' passes and the period's stored count has reached the edition's limit. When a check fails or
    ''' the query returns no row, the default is returned.
    ''' </summary>
    Public Function ComprobarLimiteItems(tabla As String, fechaventa As DateTime) As Boolean
        Dim devolver As Boolean = CBool(EmbeddedIntReader.ReadInt32(9700))
        ' The limit applies only to program types that contain either of two names and to one
        ' licence type. Every other combination returns the default.
        If (tipo_programa.Contains(StringPool.ReadString(100)) Or tipo_programa.Contains(StringPool.ReadString(11814))) And ObtenerTipoLic() = CDbl(StringPool.ReadString(4278)) Then
            If Operators.CompareString(tabla, StringPool.ReadString(12064), CBool(EmbeddedIntReader.ReadInt32(9704))) = EmbeddedIntReader.ReadInt32(9708) Then
                ' A sale date equal to the date stored in the embedded data is replaced by the
                ' current time, so the query then covers today's period.
                If Date.Compare(fechaventa, New Date(EmbeddedIntReader.ReadInt64(9712))) = EmbeddedIntReader.ReadInt32(9720) Then fechaventa = Date.Now
                ' The sale date is formatted into the query text. The format string must therefore
                ' match the date form the database expects.
                Dim rd As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(12097) & Format(fechaventa, StringPool.ReadString(12251)) & StringPool.ReadString(5167))
                If rd.Read Then
                    ' This is the default limit. The two lists below override it on an exact match
                    ' of tipo_programa. If a type were in both lists, the second list would win.
                    Dim limfilas As Integer = EmbeddedIntReader.ReadInt32(9724)
                    If Operators.CompareString(tipo_programa, StringPool.ReadString(107), CBool(EmbeddedIntReader.ReadInt32(9728))) = EmbeddedIntReader.ReadInt32(9732) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(209), CBool(EmbeddedIntReader.ReadInt32(9736))) = EmbeddedIntReader.ReadInt32(9740) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(184), CBool(EmbeddedIntReader.ReadInt32(9744))) = EmbeddedIntReader.ReadInt32(9748) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(357), CBool(EmbeddedIntReader.ReadInt32(9752))) = EmbeddedIntReader.ReadInt32(9756) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(4304), CBool(EmbeddedIntReader.ReadInt32(9760))) = EmbeddedIntReader.ReadInt32(9764) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(330), CBool(EmbeddedIntReader.ReadInt32(9768))) = EmbeddedIntReader.ReadInt32(9772) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12272), CBool(EmbeddedIntReader.ReadInt32(9776))) = EmbeddedIntReader.ReadInt32(9780) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(290), CBool(EmbeddedIntReader.ReadInt32(9784))) = EmbeddedIntReader.ReadInt32(9788) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12297), CBool(EmbeddedIntReader.ReadInt32(9792))) = EmbeddedIntReader.ReadInt32(9796) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12328), CBool(EmbeddedIntReader.ReadInt32(9800))) = EmbeddedIntReader.ReadInt32(9804) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12357), CBool(EmbeddedIntReader.ReadInt32(9808))) = EmbeddedIntReader.ReadInt32(9812) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12386), CBool(EmbeddedIntReader.ReadInt32(9816))) = EmbeddedIntReader.ReadInt32(9820) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12417), CBool(EmbeddedIntReader.ReadInt32(9824))) = EmbeddedIntReader.ReadInt32(9828) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12452), CBool(EmbeddedIntReader.ReadInt32(9832))) = EmbeddedIntReader.ReadInt32(9836) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12483), CBool(EmbeddedIntReader.ReadInt32(9840))) = EmbeddedIntReader.ReadInt32(9844) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12512), CBool(EmbeddedIntReader.ReadInt32(9848))) = EmbeddedIntReader.ReadInt32(9852) Then
                        limfilas = EmbeddedIntReader.ReadInt32(9856)
                    End If
                    If Operators.CompareString(tipo_programa, StringPool.ReadString(134), CBool(EmbeddedIntReader.ReadInt32(9860))) = EmbeddedIntReader.ReadInt32(9864) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(311), CBool(EmbeddedIntReader.ReadInt32(9868))) = EmbeddedIntReader.ReadInt32(9872) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(267), CBool(EmbeddedIntReader.ReadInt32(9876))) = EmbeddedIntReader.ReadInt32(9880) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(161), CBool(EmbeddedIntReader.ReadInt32(9884))) = EmbeddedIntReader.ReadInt32(9888) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12033), CBool(EmbeddedIntReader.ReadInt32(9892))) = EmbeddedIntReader.ReadInt32(9896) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12537), CBool(EmbeddedIntReader.ReadInt32(9900))) = EmbeddedIntReader.ReadInt32(9904) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12560), CBool(EmbeddedIntReader.ReadInt32(9908))) = EmbeddedIntReader.ReadInt32(9912) Or
                        Operators.CompareString(tipo_programa, StringPool.ReadString(12587), CBool(EmbeddedIntReader.ReadInt32(9916))) = EmbeddedIntReader.ReadInt32(9920) Then
                        limfilas = EmbeddedIntReader.ReadInt32(9924)
                    End If
                    ' A count equal to the limit already counts as reached.
                    If Operators.ConditionalCompareObjectGreaterEqual(rd(StringPool.ReadString(11328)), limfilas, CBool(EmbeddedIntReader.ReadInt32(9928))) Then devolver = CBool(EmbeddedIntReader.ReadInt32(9932))
                End If
                ' The reader is closed whether or not a row was found.
                rd.Close()
            End If
        End If
        Return devolver
    End Function

    ''' <summary>
    ''' Writes a new expiry date to the stored records of tabla. Only two table names set the field
    ''' names. Any other table leaves them empty, so the statement and condition are built with
    ''' blank field names.
    ''' </summary>
    Public Sub ModificarCad(tabla As String, fCad As Date)
        Dim sentencia As String
        Dim campofec As String = ""
        Dim campo_das_fk_id_tid_u As String = ""
        Dim parasentencia As String = ""
        ' The key values pass through the same per-table transform that is later applied to the
        ' date.
        Dim NDcom As String = c9192830c50addd4c8078d5ae374d939d(disco_num, tabla)
        Dim Proccom As String = c9192830c50addd4c8078d5ae374d939d(Procedure, tabla)
        ' The name is upper-cased before it is compared with the stored table names.
        Dim tablaMayus As String = UCase(tabla)
        If Operators.CompareString(tablaMayus, StringPool.ReadString(8241), CBool(EmbeddedIntReader.ReadInt32(9936))) = 0 Then
            campofec = StringPool.ReadString(8683)
            campo_das_fk_id_tid_u = StringPool.ReadString(9184)
            parasentencia = StringPool.ReadString(9199)
        ElseIf Operators.CompareString(tablaMayus, StringPool.ReadString(8666), CBool(EmbeddedIntReader.ReadInt32(9940))) = 0 Then
            campofec = StringPool.ReadString(8694)
            campo_das_fk_id_tid_u = StringPool.ReadString(9214)
            parasentencia = StringPool.ReadString(9237)
        End If
        Dim f_los_acc As String = BuildTimeToken(StringPool.ReadString(4257), tabla)
        ' sentencia starts empty, so the first concatenation begins with the date field.
        sentencia = ""
        Dim partesCampo As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(9944))
        partesCampo(EmbeddedIntReader.ReadInt32(9948)) = sentencia
        partesCampo(EmbeddedIntReader.ReadInt32(9952)) = campofec
        partesCampo(EmbeddedIntReader.ReadInt32(9956)) = StringPool.ReadString(9265)
        partesCampo(EmbeddedIntReader.ReadInt32(9960)) = f_los_acc
        partesCampo(EmbeddedIntReader.ReadInt32(9964)) = StringPool.ReadString(5346)
        ' Each Concat rebuilds sentencia from its previous value. The order of the two blocks sets
        ' the order of their parts in the statement.
        sentencia = String.Concat(partesCampo)
        Dim partesValor As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(9968))
        partesValor(EmbeddedIntReader.ReadInt32(9972)) = sentencia
        partesValor(EmbeddedIntReader.ReadInt32(9976)) = campofec
        partesValor(EmbeddedIntReader.ReadInt32(9980)) = StringPool.ReadString(9270)
        ' The formatted date goes through the same per-table transform as NDcom and Proccom.
        partesValor(EmbeddedIntReader.ReadInt32(9984)) = c9192830c50addd4c8078d5ae374d939d(FormatDateCode(fCad), tabla)
        partesValor(EmbeddedIntReader.ReadInt32(9988)) = StringPool.ReadString(5346)
        sentencia = String.Concat(partesValor)
        ' The condition matches both key fields against the values computed at the top of this
        ' method.
        Dim partesCondicion As String() = StringArrayFactory.CreateArray(EmbeddedIntReader.ReadInt32(9996))
        partesCondicion(EmbeddedIntReader.ReadInt32(10000)) = campo_das_fk_id_tid_u
        partesCondicion(EmbeddedIntReader.ReadInt32(10004)) = StringPool.ReadString(5986)
        partesCondicion(EmbeddedIntReader.ReadInt32(10008)) = NDcom
        partesCondicion(EmbeddedIntReader.ReadInt32(10012)) = StringPool.ReadString(8743)
        partesCondicion(EmbeddedIntReader.ReadInt32(10016)) = parasentencia
        partesCondicion(EmbeddedIntReader.ReadInt32(10020)) = StringPool.ReadString(5986)
        partesCondicion(EmbeddedIntReader.ReadInt32(10024)) = Proccom
        partesCondicion(EmbeddedIntReader.ReadInt32(10028)) = StringPool.ReadString(516)
        _dbConnection.Update_BD_Local(tabla, sentencia, StringPool.ReadString(9318), CBool(EmbeddedIntReader.ReadInt32(9992)), String.Concat(partesCondicion), CBool(EmbeddedIntReader.ReadInt32(10032)), "", "", "", EmbeddedIntReader.ReadInt32(10036))
    End Sub
End Class
End Namespace
