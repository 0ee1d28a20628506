' Builds and saves registration records and checks license and installation conditions.
' SaveRegistration composes two values, each starting with a time token from BuildTimeToken under
' its own key. It may append an encrypted field chosen by modulo, writes each value through
' _dbConnection.GrabacionBD and then calls RegOkWin. ComprobarFechas accepts some codes outright
' and compares dates for the rest. CheckInstallationPeriod combines a stored count with the
' install date and weekday.
Imports EmbeddedData

Namespace Utilidades
Partial Public Class Utilidades1

    Private Sub SaveRegistration(Optional ByVal modulo As String = "")

        Dim valor, regWin As String

        ' Both values use the same first argument, but each has a different key, which matches the
        ' key used for its encrypted fields below.
        Dim token As String = BuildTimeToken(StringPool.ReadString(4266), StringPool.ReadString(8193))
        valor = StringPool.ReadString(10517) & token & StringPool.ReadString(6516)

        token = BuildTimeToken(StringPool.ReadString(4266), StringPool.ReadString(9536))
        regWin = StringPool.ReadString(10556) & token & StringPool.ReadString(6516)

        ' An empty modulo, or one matching neither case, leaves both values as built. UCase makes
        ' the caller's casing irrelevant.
        If modulo <> "" Then
            Select Case UCase(modulo)
                Case StringPool.ReadString(10585)
                    valor = valor & StringPool.ReadString(10617) & Encrypt(Me.Procedure, StringPool.ReadString(8193)) & StringPool.ReadString(516)
                    regWin = regWin & StringPool.ReadString(10654) & Encrypt(Me.Procedure, StringPool.ReadString(9536)) & StringPool.ReadString(516)
                Case StringPool.ReadString(10606)
                    valor = valor & StringPool.ReadString(10699) & Encrypt(Me.disco_num, StringPool.ReadString(8193)) & StringPool.ReadString(516)
                    regWin = regWin & StringPool.ReadString(10736) & Encrypt(Me.disco_num, StringPool.ReadString(9536)) & StringPool.ReadString(516)
            End Select
        End If

        ' A trailing six-character pooled suffix is cut before the value is embedded in the write
        ' statement.
        If Right(valor, 6) = StringPool.ReadString(5973) Then valor = Mid(valor, 1, Len(valor) - 6)
        If Right(regWin, 6) = StringPool.ReadString(5973) Then regWin = Mid(regWin, 1, Len(regWin) - 6)

        ' The returned codes are not examined; RegOkWin runs after both writes either way.
        Dim codigo3 As Integer = _dbConnection.GrabacionBD(StringPool.ReadString(10781) & valor & StringPool.ReadString(10874) & Encrypt(Me.disco_num, StringPool.ReadString(8193)) & StringPool.ReadString(10925) & Encrypt(Me.Procedure, StringPool.ReadString(8193)) & StringPool.ReadString(516))

        Dim codigo4 As Integer = _dbConnection.GrabacionBD(StringPool.ReadString(9380) & regWin & StringPool.ReadString(9477) & Encrypt(Me.disco_num, StringPool.ReadString(9536)) & StringPool.ReadString(9553) & Encrypt(Me.Procedure, StringPool.ReadString(9536)) & StringPool.ReadString(516))
        RegOkWin()

    End Sub

    Public Function ComprobarFechas(ByVal param1 As Integer) As Boolean

        ComprobarFechas = False

        ' Codes 1, 6 and 7 skip the date check entirely.
        Select Case param1
            Case 6, 7
                ComprobarFechas = True
            Case 1
                ComprobarFechas = True
            Case Else
                Dim fechainicio As DateTime = ObtenerFechaInicioLicencia()
                Dim fechafin As DateTime = ObtenerFechaCaducidad()
                ' Because And does not short-circuit, both date getters are always called. The
                ' comparison counts calendar-day boundaries between now and each date.
                If DateDiff(DateInterval.Day, DateTime.Now, fechainicio) > 0 And DateDiff(DateInterval.Day, DateTime.Now, fechafin) < 0 Then
                    ComprobarFechas = True
                End If
        End Select

    End Function

    Private Function CheckInstallationPeriod() As Boolean

        Dim Agency As Boolean = False
        Dim reader_det As DataTableReader

        Dim numproc As Long = 0

        ' The lookup key joins disco_num and Procedure unencrypted, unlike the encrypted values
        ' written by SaveRegistration.
        reader_det = _dbConnection.ConsultaBD_DataTableReader(StringPool.ReadString(10974) & Me.disco_num & Me.Procedure & StringPool.ReadString(516))

        ' With no row, numproc stays 0, so the result is False. Val also gives 0 for non-numeric
        ' text.
        If reader_det.Read() Then
            numproc = Val(reader_det(StringPool.ReadString(11079)))
        End If
        reader_det.Close()

        ' For example, an installation on March 10 keeps this window open until April 10.
        If obtenerF_Instalacion().AddMonths(1) > Date.Now Then

            Select Case Date.Now.DayOfWeek
                Case DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday, DayOfWeek.Saturday
                    If numproc > 2500 Then
                        Agency = True
                    End If
            End Select

        End If

        CheckInstallationPeriod = Agency

    End Function

End Class
End Namespace
