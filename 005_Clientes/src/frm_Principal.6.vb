' Handlers on the main customer form check the required fields, enforce the licence state when the
' form first appears, and open related windows for history, SMS, the technical sheet and the
' clinical record. Every child window receives the same shared fields (the connections, directory,
' resizer and company code), and most also receive the current client id. Input checking and the
' licence check only show messages or close this form; they do not write data.
Imports System.Data.OleDb

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the fields in this order: code, name, surnames, mobile phone. The first one that is
    ''' blank after trimming gets a warning and the focus, and the function returns False. For
    ''' example, code "A1" with a name of "   " stops at the name check.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        If Trim(txtcodigo.Text).Length > 0 Then
            If Trim(txtnombre.Text).Length > 0 Then
                If Trim(txtapellidos.Text).Length > 0 Then
                    If Trim(txtTlfMovil.Text).Length > 0 Then
                        Return True
                    Else
                        MsgBox("Introduzca el telefono movil", MsgBoxStyle.Exclamation, "Entrada incorrecta")
                        txtTlfMovil.Focus()
                        Return False
                    End If
                Else
                    MsgBox("Introduzca el apellidos", MsgBoxStyle.Exclamation, "Entrada incorrecta")
                    txtapellidos.Focus()
                    Return False
                End If
            Else
                MsgBox("Introduzca el nombre de la mascota", MsgBoxStyle.Exclamation, "Entrada incorrecta")
                txtnombre.Focus()
                Return False
            End If
        Else
            MsgBox("Introduzca el codigo de Trabajo", MsgBoxStyle.Exclamation, "Entrada incorrecta")
            txtcodigo.Focus()
            Return False
        End If
    End Function


    ''' <summary>
    ''' Opens the history window without blocking this form, and passes both the customer code and
    ''' the client id.
    ''' </summary>
    Private Sub OpenHistory(sender As Object, e As EventArgs) Handles cmdHistorico.Click
        Dim Historial As New frmHistorial(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _bonusSearch, _isAdmin, _customerCode, _clientId)
        Historial.Show()

    End Sub

    ''' <summary>
    ''' Runs once, when the form is first shown. If IsLicenseValid returns True, the expiry dialog
    ''' is shown modally. Then _instance is reassigned and this form closes, whatever button the
    ''' user picked.
    ''' </summary>
    Private Sub CheckExpiredLicense(sender As Object, e As EventArgs) Handles Me.Shown
        If IsLicenseValid() Then
            Dim frmCaducado As New Avisos.frmModCaducado(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa)
            Dim dlgresul As DialogResult
            dlgresul = frmCaducado.ShowDialog
            _instance = App.PrincipalFormHolder.Form
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True for an expired licence type. For a versioned licence it returns whatever
    ''' ComprobarFechas returns. For a full licence or any other type it returns False.
    ''' </summary>
    Private Function IsLicenseValid() As Boolean
        Dim TipoLicencia As String
        Dim Resultado As Boolean
        TipoLicencia = _licencia.ObtenerTipoLic
        Resultado = False

        If TipoLicencia = enumLicencia.Caducada Then
            Resultado = True
        ElseIf TipoLicencia = enumLicencia.Completo Then
            Resultado = False
        ElseIf TipoLicencia = enumLicencia.Versionado Then
            Resultado = _licencia.ComprobarFechas(TipoLicencia)
        End If
        Return Resultado
    End Function

    Private Sub OpenSmsMain(sender As Object, e As EventArgs) Handles cmdSMS.Click

        Dim ExisteConfSMSEmpresa As DataTableReader
        Dim CorrectConfSMSEmpresa As Boolean
        CorrectConfSMSEmpresa = False
        ' Any row returned by the SMS configuration query counts as a valid configuration for this
        ' company.
        ExisteConfSMSEmpresa = _dbConnection.ConsultaBD_DataTableReader(SqlConfSMSEmpresa)
        If ExisteConfSMSEmpresa.Read = True Then
            CorrectConfSMSEmpresa = True
        End If

        If CorrectConfSMSEmpresa = True Then
            Dim frmSendSMS As SMS.frmPrincipal = SMS.frmPrincipal.Instance(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId, "")
            Dim opcCreacionSMS As DialogResult
            opcCreacionSMS = frmSendSMS.ShowDialog
        Else
            MsgBox("No hay configuración de SMS Para esta Entidad", vbExclamation + vbOKOnly, "Configuración SMS")
            ' Without a configuration, the SMS form still opens after the warning, but it gets 0
            ' instead of the current client id.
            Dim frmSendSMS As SMS.frmPrincipal = SMS.frmPrincipal.Instance(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, 0, "")
            Dim opcCreacionSMS As DialogResult
            opcCreacionSMS = frmSendSMS.ShowDialog
        End If


    End Sub

    Private Sub OpenTechnicalSheet(sender As Object, e As EventArgs) Handles cmdFichaTecnica.Click

        Dim frmficha As FichaTecnica.frmPrincipal = FichaTecnica.frmPrincipal.Instance(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId, _customerCode)
        Dim opcFichaTecnica As DialogResult
        opcFichaTecnica = frmficha.ShowDialog
    End Sub

    Private Sub ProcessSelection(sender As Object, e As EventArgs) Handles cmdHistorialClinico.Click

        ' "CLINICAS" decides between the clinic forms and the plain history form. Inside it,
        ' "CLINICAS-" or "AASS-CLINICAS" selects the TPV variant.
        If _accessRights.Contains("CLINICAS") Then
            If _accessRights.Contains("CLINICAS-") Or _accessRights.Contains("AASS-CLINICAS") Then
                App.FormLauncher.OpenPrincipalTpvForm(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId)
            Else
                App.FormLauncher.OpenPrincipalForm(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId)
            End If
        Else
            App.FormLauncher.OpenHistorialForm(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId)
        End If
    End Sub


End Class
