' Checks the plugin license stored in the database against live usage and reports whether the
' installation stays enabled; it also reports whether a full license is registered for this
' machine and whether a table has reached its allowed row count. IsLicenseValid reads every limit
' from one license row first, then runs a chain of count queries against those limits. Each
' failing check records its reason through GuardarMotivo. Two of the queries are built from
' disco_num and Procedure passed through CifrarTexto, so both members must be set before these
' methods are called. All queries go through _dbConnection, and each reader is closed after use.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1
#Region "Plugin License presubmission"
    ''' <summary>
    ''' Returns a flag that starts from an embedded value and may be overwritten by each failed
    ''' check; Boolean conversion makes any nonzero embedded integer True and zero False.
    ''' </summary>
    Private Function IsLicenseValid() As Boolean
        Dim habilitado As Boolean = EmbeddedIntReader.ReadInt32(9328) ' Por defecto no deshabilitado por presubmission
        ' Longs default to 0, so if the license query returns no row, every limit below stays 0
        ' and any positive count exceeds it.
        Dim lRecs, lLicRecs, lOpenRecs, lLimiteFecha, lDiasValidez, lClientesConectados, lLimClientesConectados As Long
        Dim iConexUsuarios As Integer
        Dim lNumEmpresasBD As Integer
        ' Only the first row is read; all seven limits must come from that one row because every
        ' later check compares against them.
        Dim rsLicencia As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11553)) ' Consultamos la licencia instalada en el cliente.
        If rsLicencia.Read Then
            lRecs = rsLicencia(StringPool.ReadString(11602))
            lLicRecs = rsLicencia(StringPool.ReadString(11619))
            lOpenRecs = rsLicencia(StringPool.ReadString(11638))
            lLimiteFecha = rsLicencia(StringPool.ReadString(11655))
            lDiasValidez = rsLicencia(StringPool.ReadString(11672))
            lClientesConectados = rsLicencia(StringPool.ReadString(11691))
            lLimClientesConectados = rsLicencia(StringPool.ReadString(11710))
        End If
        ' The license reader is closed before any other query opens, so at most one reader is open
        ' at a time in this method.
        rsLicencia.Close()

        ' This connection count runs unconditionally, and iConexUsuarios is kept for reuse in the
        ' grace-period check further down.
        Dim rsConexUsuarios As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11219))
        If rsConexUsuarios.Read Then
            iConexUsuarios = rsConexUsuarios(StringPool.ReadString(11328))
            If iConexUsuarios > lRecs Then
                habilitado = EmbeddedIntReader.ReadInt32(9332)
                Me.GuardarMotivo(StringPool.ReadString(4299))
            End If
        End If
        rsConexUsuarios.Close()

        ' Each later block is skipped once habilitado is False, so only the first failing check of
        ' this chain records its reason.
        If habilitado Then
            Dim rsNumOnlineRecs As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11345))
            If rsNumOnlineRecs.Read Then
                ' The count column read here has the same name as in the previous query but is
                ' compared against lLicRecs, not lRecs.
                If rsNumOnlineRecs(StringPool.ReadString(11328)) > lLicRecs Then
                    habilitado = EmbeddedIntReader.ReadInt32(9340)
                    Me.GuardarMotivo(StringPool.ReadString(8849))
                End If

            End If
            rsNumOnlineRecs.Close()
        End If

        If habilitado Then
            Dim rsLicOnline As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11440))
            If rsLicOnline.Read Then
                If rsLicOnline(StringPool.ReadString(11328)) > lOpenRecs Then
                    habilitado = EmbeddedIntReader.ReadInt32(9348)
                    Me.GuardarMotivo(StringPool.ReadString(11533))
                End If
            End If
            rsLicOnline.Close()
        End If

        If habilitado Then
            ' The company count query is filtered by the raw disco_num and by Procedure encrypted
            ' with CifrarTexto, so changing either member changes which rows are counted.
            Dim rsNumEmpresas As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(10974) & Me.disco_num & StringPool.ReadString(10474) & Me.CifrarTexto(Me.Procedure, StringPool.ReadString(9536)) & StringPool.ReadString(516))
            If rsNumEmpresas.Read Then
                ' Val returns 0 for non-numeric text, so an unreadable count passes this check and
                ' the later limit comparison.
                lNumEmpresasBD = Val(rsNumEmpresas(StringPool.ReadString(11079)))
                If lNumEmpresasBD > lLimiteFecha Then
                    habilitado = EmbeddedIntReader.ReadInt32(9376)
                    Me.GuardarMotivo(StringPool.ReadString(11538))
                End If
            End If
            rsNumEmpresas.Close()

        End If

        If habilitado Then
            ' The grace period ends lDiasValidez days after the installation date; for example,
            ' with an installation 30 days ago and lDiasValidez of 15, the limit passed 15 days
            ' ago and both checks below apply.
            Dim dFechaIns As Date = Me.obtenerF_Instalacion
            Dim dFechaLimite As Date = dFechaIns.AddDays(lDiasValidez)
            If Not (dFechaLimite > Now) Then ' Ya no pertenece al periodo de gracia (lDiasValidez)
                ' Unlike the chain above, both of these checks run, so two reasons can be recorded
                ' in one call; each limit is reduced by an embedded offset before comparing.
                If iConexUsuarios > (lClientesConectados - EmbeddedIntReader.ReadInt32(9388)) Then
                    habilitado = EmbeddedIntReader.ReadInt32(9392)
                    Me.GuardarMotivo(StringPool.ReadString(11543))
                End If

                If lNumEmpresasBD > (lLimClientesConectados - EmbeddedIntReader.ReadInt32(9396)) Then
                    habilitado = EmbeddedIntReader.ReadInt32(9400)
                    Me.GuardarMotivo(StringPool.ReadString(11548))
                End If
            End If
        End If
        ' Any exception from a query escapes here without closing the reader that was open at the
        ' time.
        Return habilitado

    End Function

    ''' <summary>
    ''' Returns the embedded default unless the matching license row has a non-null column whose
    ''' decrypted substring equals the expected pool string.
    ''' </summary>
    Public Function LicCompleta() As Boolean
        Dim lCompl As Boolean = EmbeddedIntReader.ReadInt32(9404)
        ' Disk number and Procedure are both encrypted with the same key string before being
        ' joined into the query, so they must match the stored encrypted form exactly.
        Dim disco As String = Me.CifrarTexto(Me.disco_num, StringPool.ReadString(8193))
        Dim proc As String = Me.CifrarTexto(Me.Procedure, StringPool.ReadString(8193))
        Dim rsQueryPresubmission As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11729) & disco & StringPool.ReadString(8450) & proc & StringPool.ReadString(516)) ' Consultamos la licencia instalada en el cliente.
        If rsQueryPresubmission.Read Then
            ' Columns are taken by ordinal position, so the order of columns in the stored query
            ' determines which value is tested.
            If Not IsDBNull(rsQueryPresubmission.Item(EmbeddedIntReader.ReadInt32(9432))) Then
                ' Only a fixed slice of the column text is decrypted; the start and length come
                ' from embedded values.
                If Me.DescifrarTexto(rsQueryPresubmission.Item(EmbeddedIntReader.ReadInt32(9440)).ToString.Substring(EmbeddedIntReader.ReadInt32(9444), EmbeddedIntReader.ReadInt32(9448)), StringPool.ReadString(8193)) = StringPool.ReadString(4257) Then
                    lCompl = EmbeddedIntReader.ReadInt32(9460)
                End If
            End If
        End If
        rsQueryPresubmission.Close()

        Return lCompl
    End Function
    ''' <summary>
    ''' Criterio de control de número de items en el programa, contraste con la licencia de plugin instalada en el cliente
    ''' </summary>
    ''' <param name="tabla">Nombre de la tabla de la que contar items</param>
    Public Function ComprobarLimiteItems(ByVal tabla As String) As Boolean
        ' Starts from an embedded default, which is returned unchanged whenever any condition in
        ' the gate below fails.
        Dim comp As Boolean = EmbeddedIntReader.ReadInt32(9464)
        ' The count is checked only for matching program types with the matching license type; the
        ' character filter lets through only letters, digits, underscore and dot, because tabla is
        ' concatenated straight into the query text.
        If ((Me.tipo_programa.Contains(StringPool.ReadString(100)) Or Me.tipo_programa.Contains(StringPool.ReadString(11814))) And Me.ObtenerTipoLic() = StringPool.ReadString(4278)) AndAlso tabla IsNot Nothing AndAlso tabla.All(Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "_"c OrElse ch = "."c) Then ' Sólo la licencia de Implantación se verifica ==> la Implantación refleja la situación de la versión Promo
            ' 1º ¿podemos acceder a importar la tabla?
            Dim rsTabla As DataTableReader = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(11825) & tabla)
            ' If the count query returns no row, no limit is applied and the default is returned.
            If rsTabla.Read Then

                '2º Consultamos el número máximo de registros permitidos de la tabla
                Select Case UCase(tabla)
                    ' UCase makes the match case-insensitive on tabla, so each case string must
                    ' itself be in upper case to ever match.
                    Case StringPool.ReadString(11902)
                        If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9532) Then
                            comp = EmbeddedIntReader.ReadInt32(9540)
                        End If
                    Case StringPool.ReadString(11925)
                        ' For some tables the threshold depends on whether tipo_programa equals
                        ' one of two program types; any other type uses the second threshold.
                        If Me.tipo_programa = StringPool.ReadString(134) Or Me.tipo_programa = StringPool.ReadString(12033) Then
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9560) Then
                                comp = EmbeddedIntReader.ReadInt32(9568)
                            End If
                        Else
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9572) Then
                                comp = EmbeddedIntReader.ReadInt32(9580)
                            End If
                        End If
                    Case StringPool.ReadString(11944)
                        If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9584) Then
                            comp = EmbeddedIntReader.ReadInt32(9592)
                        End If
                    Case StringPool.ReadString(11959)
                        If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9596) Then
                            comp = EmbeddedIntReader.ReadInt32(9604)
                        End If
                    Case StringPool.ReadString(11978)
                        If Me.tipo_programa = StringPool.ReadString(134) Or Me.tipo_programa = StringPool.ReadString(12033) Then
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9624) Then
                                comp = EmbeddedIntReader.ReadInt32(9632)
                            End If
                        Else
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9636) Then
                                comp = EmbeddedIntReader.ReadInt32(9644)
                            End If
                        End If
                    Case StringPool.ReadString(11997)
                        If Me.tipo_programa = StringPool.ReadString(134) Or Me.tipo_programa = StringPool.ReadString(12033) Then
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9664) Then
                                comp = EmbeddedIntReader.ReadInt32(9672)
                            End If
                        Else
                            If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9676) Then
                                comp = EmbeddedIntReader.ReadInt32(9684)
                            End If
                        End If
                    Case StringPool.ReadString(12014)
                        If rsTabla(StringPool.ReadString(11328)) >= EmbeddedIntReader.ReadInt32(9688) Then
                            comp = EmbeddedIntReader.ReadInt32(9696)
                        End If
                End Select

            End If
            ' The reader is closed only inside the gate, because it is opened only there.
            rsTabla.Close()
        End If

        ' The comparison is greater-or-equal, so a table already holding exactly the maximum count
        ' changes the result.
        Return comp
    End Function
#End Region
End Class
End Namespace
