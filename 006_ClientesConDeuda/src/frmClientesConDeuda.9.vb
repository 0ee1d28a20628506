' Shared form code that checks the license on first display, opens help, restarts a helper program
' and loads the debt grid. The date-range button stores the range in _fromDate and _toDate and
' then calls LoadDebtGrid. LoadDebtGrid also reads _cellFormat and _clientCashId, so those fields
' must hold usable values before it runs. Its result table feeds both grid_Deudas and
' _debtBindingSource.
Imports Utilidades
Imports BotonAyuda
Imports System.Data.SqlClient
Imports System.IO
Imports CustomerDebtSupport

Imports PanelTactil

Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

#Region "Eventos"
    ''' <summary>
    ''' This runs on Shown, so the form is already visible when an invalid license brings up the
    ''' modal notice, and the form closes only after that notice is dismissed.
    ''' </summary>
    Private Sub HandleLicenseCheck(sender As Object, e As EventArgs) Handles Me.Shown
        If Not IsLicenseValid() Then
            Dim fCaducado As New Avisos.frmModCaducado(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, SharedState.Resizer, SharedState.ReportPath)
            fCaducado.ShowDialog()
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub OpenHelp(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        Dim sVersionFichero As String = ""
        If SharedState.VisiblePanelNames = "ESCRITORIO" Then _
            sVersionFichero = ""
        ' The PDF name is the title text lowercased with every ampersand removed, so a title of
        ' "&Clientes" gives Documentacion\clientes.pdf under the startup folder.
        SharedState.Resizer.AbrirAyuda(sVersionFichero, Application.StartupPath + "\Documentacion\" + LCase(Replace(Me.lblTitulo.Text, "&", "", 1, -1, CompareMethod.Text)) + ".pdf")
    End Sub

    Private Sub ChooseDateRange(sender As Object, e As EventArgs) Handles CmdHistoritoDeudasPagadas.Click

        Dim fFechas As New frmFechas(False)

        ' Only OK applies the new range; on cancel the earlier range and the grid stay as they
        ' were.
        If fFechas.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me._datesFiltered = True
            Me._fromDate = fFechas.dFechaDesde
            Me._toDate = fFechas.dFechaHasta
            Me.LoadDebtGrid()
        End If

    End Sub
    Private Sub RestartHelperProcess(sender As Object, e As EventArgs) Handles cmdAsistenteIA.Click
        ' Construir la ruta al ejecutable
        Dim rutaEjecutable As String = Application.StartupPath & "\Asistente\AsistenteValtevel.UI.exe"

        ' Verificar si existe
        If Not File.Exists(rutaEjecutable) Then
            ' A missing executable ends the handler silently, with no message.
            Exit Sub
        End If

        ' Parámetros opcionales (por ejemplo ID de usuario, ID empresa)
        Dim argumentos As String = ""

        ' Cerrar procesos previos si es necesario
        Dim nombreApp As String = "AsistenteValtevel.UI"
        ' Every running process with this name is killed and awaited, so the new start does not
        ' overlap an earlier instance.
        Dim procesosExistentes() As Process = Process.GetProcessesByName(nombreApp)
        For Each proceso As Process In procesosExistentes
            Try
                proceso.Kill()
                proceso.WaitForExit()
            Catch ex As Exception
                ' Ignorar si el proceso ya había terminado
            End Try
        Next

        ' Pequeña pausa para asegurarse de que el proceso anterior ha liberado recursos
        System.Threading.Thread.Sleep(500)

        ' Iniciar el nuevo proceso
        Dim nuevoProceso As New Process()
        nuevoProceso.StartInfo.FileName = rutaEjecutable
        nuevoProceso.StartInfo.Arguments = argumentos
        nuevoProceso.Start()

    End Sub
    Private Sub ShowAssemblyInfo(ByVal sender As Object, ByVal e As EventArgs) Handles ImagenTitulo.Click 'Muestra el nombre de la dll
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True
    End Sub

#End Region

#Region "Métodos"
    Private Function IsLicenseValid() As Boolean
        Dim oUtilidades As New Utilidades.Utilidades1(SharedState.Database, SharedState.DefaultLanguageCode, SharedState.ImageFolder, SharedState.VisiblePanelNames, Application.StartupPath)
        Dim sTipoLicencia As String = CStr(oUtilidades.ObtenerTipoLic())
        Dim bValida As Boolean = False
        ' A license type of 1 is always valid and 0 never is; any other number is checked by
        ' ComprobarFechas with that type. Text that is not numeric makes CDbl throw.
        If CDbl(sTipoLicencia) = 1 Then
            bValida = True
        ElseIf CDbl(sTipoLicencia) <> 0 Then
            bValida = oUtilidades.ComprobarFechas(CInt(sTipoLicencia))
        End If
        Return bValida
    End Function

    Private Sub LoadDebtGrid()
        Dim sCampos As String = ""
        ' Both dates go into the query text formatted with _cellFormat.
        Dim sSql As String = "" & sCampos & "" & Format(_fromDate, _cellFormat) & "" & Format(_toDate, _cellFormat) & ""
        If SharedState.ShowDetails And SharedState.Notes = "" Then
            sSql = sSql & "" & SharedState.Notes & "" & SharedState.Notes & ""
        End If
        ' The client filter is appended only for a positive _clientCashId, so zero or a negative
        ' value adds nothing.
        If _clientCashId > 0 Then sSql = sSql & "" & CStr(_clientCashId)
        sSql &= ""
        Dim dtDeudas As DataTable = SharedState.Database.ConsultaBD_DataTable(sSql)
        dtDeudas.TableName = ""
        ' The same table instance is bound to the grid and to _debtBindingSource, so both show the
        ' same rows.
        grid_Deudas.DataSource = dtDeudas
        _debtBindingSource.DataSource = dtDeudas
    End Sub
#End Region

End Class
