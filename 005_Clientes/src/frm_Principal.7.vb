' Drives the client form's button visibility, appointment panel and contact lookups, and opens the
' pets and messaging forms with this form's connection settings, client id and company code.
' ApplyMenuVisibility chooses which buttons appear from the _accessRights code and from
' _isNewRecord. Showing the appointments panel resets both date pickers. Either picker changing
' then rebuilds gridResumen through LoadSummaryGrid. LoadSummaryGrid in turn calls
' ConcatenateNamesAndSum once per row to fill the Desc and Peso cells.
Partial Public Class frm_Principal
    Inherits Form

    ''' <summary>
    ''' Only sets buttons visible and never hides them again, except for cmdMascota, so buttons keep
    ''' whatever state they had before for codes that do not mention them.
    ''' </summary>
    Private Sub ApplyMenuVisibility()

        Select Case _accessRights

            Case "ACCESO_01"
                cmdFichaTecnica.Visible = True
                cmdSMS.Visible = True
                ' For every code from 01 to 13, cmddeposito follows _isNewRecord, so it can be
                ' hidden as well as shown.
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_02"
                cmdFichaTecnica.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_03"
                cmdFichaTecnica.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_04"
                cmdHistorialClinico.Visible = True
                cmdFichaTecnica.Visible = True
                cmdSMS.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_05"
                cmdHistorialClinico.Visible = True
                cmdFichaTecnica.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_06"
                cmdHistorialClinico.Visible = True
                cmdSMS.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_07"
                cmdHistorialClinico.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_08"
                cmdHistorialClinico.Visible = True
                cmdSMS.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_09"
                cmdHistorialClinico.Visible = True
                cmddeposito.Visible = _isNewRecord
                cmdBonos.Visible = True
                cmdCitasPendientes.Visible = True

            Case "ACCESO_10"
                cmddeposito.Visible = _isNewRecord

            Case "ACCESO_11"
                ' For this code, cmddeposito changes only when the licence type is 3; for any
                ' other type it keeps its earlier visibility.
                If _licencia.ObtenerTipoLic() = 3 Then cmddeposito.Visible = _isNewRecord

            Case "ACCESO_12"
                cmddeposito.Visible = _isNewRecord

            Case "ACCESO_13"
                cmddeposito.Visible = _isNewRecord

            Case "ACCESO_14", "ACCESO_15", "ACCESO_16"
                ' Moves cmdMascota into the slot of cmdCitasPendientes and hides it.
                cmdMascota.Location = cmdCitasPendientes.Location
                cmdMascota.Visible = False

                cmdFichaTecnica.Visible = True
                cmdHistorialClinico.Visible = True

            ' ACCESO_17, ACCESO_18 and any unlisted code match no branch, so no button changes.
            Case "ACCESO_17"

            Case "ACCESO_18"

        End Select

    End Sub

    ''' <summary>
    ''' Returns Telefono1 of the first non-deleted Mcontactotel row for the id, with NULL turned
    ''' into an empty string by Isnull. If no row matches, it returns an empty string.
    ''' </summary>
    Private Function LookupValueById(ByVal IdMovil As Long) As String

        Dim Fecha As String = ""

        Dim Sql = "select Isnull(Telefono1,'') from Mcontactotel where idmovil=" & IdMovil & " and Borrado=0"

        Dim Dr = _dbConnection.ConsultaBD_DataTableReader(Sql)

        If Dr.Read = True Then Fecha = Dr.Item(0)
        Return Fecha
    End Function

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Drops the stored reference to this form once it starts closing.
        _instance = Nothing

    End Sub

    Private Sub OpenPetsForm(sender As Object, e As EventArgs) Handles cmdMascota.Click

        Dim MascotasFrm =
                Mascotas.frm_Principal.Instance(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, _clientId, 0)
        MascotasFrm.Show()

    End Sub

    Private Sub OpenMessageDialog(sender As Object, e As EventArgs) Handles imgWA.Click

        Dim frm As New EnvioMensajes.frmMensaje(_accessConnection, _connectionString2, _appDirectory, _resizer, _codigoEmpresa, CInt(_clientId), "")

            ' The dialog is modal, and a form shown with ShowDialog is not disposed on close, so
            ' Dispose follows it.
            frm.ShowDialog()
            frm.Dispose()

    End Sub

    Private Sub SetAppointmentsPanelVisible(sender As Object, e As EventArgs) Handles cmdCerrarCitas.Click

        PanelCitas.Visible = False

    End Sub

    Private Sub ResetAppointmentFilter(sender As Object, e As EventArgs) Handles cmdCitasPendientes.Click
        PanelCitas.Location = Panel1.Location
        PanelCitas.Visible = True
        ' Setting both pickers raises their ValueChanged handlers whenever the value actually
        ' changes, which reloads the grid.
        dtpDesde.Value = Date.Now
        dtpHasta.Value = Date.Now
    End Sub

    Private Sub OnSearchClick2(sender As Object, e As EventArgs) Handles dtpDesde.ValueChanged
        LoadSummaryGrid()
    End Sub

    Private Sub LoadSummaryGrid()


        ' Both date bounds are formatted with _searchKey and compared inclusively. Rows are joined
        ' to vcitasagenda and limited to the current client.
        Dim Sql As String = "select agmvacunaperiodetalle.*, vcitasagenda.idcitaagenda,vcitasagenda.idagmvac,vcitasagenda.centro as DescCentro,vcitasagenda.cama as DescCama from agmvacunaperiodetalle " &
                            "left join vcitasagenda on vcitasagenda.id=agmvacunaperiodetalle.idcitaagenda where vcitasagenda.idmovil=" & _clientId & " and vcitasagenda.fecha>='" & Format(dtpDesde.Value, _searchKey) & "' and vcitasagenda.fecha<='" & Format(dtpHasta.Value, _searchKey) & "' "

        Sql = Sql & "order by agmvacunaperiodetalle.idcitaagenda,vcitasagenda.fechareal"

        Dim dt As DataTable = _dbConnection.ConsultaBD_DataTable(Sql)
        dt.TableName = "citasagenda"

        gridResumen.DataSource = dt

        ' The grid must expose Desc, Peso and idcitaagenda columns. Each row is filled from a
        ' separate query per appointment id.
        For Each valor As DataGridViewRow In gridResumen.Rows

            Dim tPeso As Double = 0

            ' tPeso starts at 0 for each row and receives that appointment's weight total through
            ' the ByRef parameter.
            valor.Cells("Desc").Value = ConcatenateNamesAndSum(CLng(valor.Cells("idcitaagenda").Value), tPeso)

            valor.Cells("Peso").Value = tPeso

        Next

    End Sub

    Private Function ConcatenateNamesAndSum(ByVal idcita As Long, ByRef TotalPeso As Double) As String

        Dim Dr = _dbConnection.ConsultaBD_DataTableReader("select * from agmvacunaperiodetalle where idcitaagenda=" & idcita)

        Dim Texto As String = ""

        Do While Dr.Read = True

            Texto = Texto & Dr.Item("desc") & ", "

            ' NULL weights count as 0. For example, rows ("A", 2) and ("B", NULL) give the text
            ' "A, B, " and a total of 2.
            TotalPeso += IIf(IsDBNull(Dr.Item("Peso")), 0, Dr.Item("Peso"))

        Loop

        Dr.Close()

        ' Trims the trailing ", ", so "A, B, " becomes "A, B". When no rows are found, the text
        ' stays empty.
        If Texto.Length > 2 Then Texto = Mid(Texto, 1, Texto.Length - 2)

        Return Texto

    End Function

    Private Sub OnDateFilterChanged(sender As Object, e As EventArgs) Handles dtpHasta.ValueChanged
        LoadSummaryGrid()
    End Sub

End Class
