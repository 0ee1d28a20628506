' Loads ticket-printer settings for the current connection key, fills the client's observation
' grid and consumption data, and lets the user edit an observation in a pop-up box. Editing starts
' from the grid's current row, which fills txtobs and shows frModObsCaja. Saving passes txtobs to
' ModificarObservacion, hides the box and reloads the grid. Form fields such as _dbConnection,
' _bonoNumber and _bonosFilter feed the queries.
Imports System.IO
Imports App

Partial Public Class frmHistorial
    Inherits System.Windows.Forms.Form

    Private Sub LoadTicketPrinterSettings()
        'ObtenerDatosImpresora
        Dim Consulta As String = "select impTickets,numCaracteres,secuenciaCorte,puerto from SAT_Modulos where jefemodulo is null and noperativo=0 and nocompartida=0 and descripcion='" & Replace(_connectionKey, "'", "''") & "'"
        ' The query matches one top-level, operational, non-shared module by description. Single
        ' quotes in the key are doubled so they stay inside the SQL literal.
        Dim DMR As System.Data.DataTableReader = _dbConnection.ConsultaBD_DataTableReader(Consulta)
        ' Only the first row is read. If no row matches, the four printer fields keep whatever
        ' values they held before.
        If DMR.Read Then
            impresoraTicket = IIf(IsDBNull(DMR.Item("impTickets")), "", DMR.Item("impTickets"))
            ' A null width falls back to "40" characters, while the other null columns become
            ' empty strings.
            numCaracteresImp = IIf(IsDBNull(DMR.Item("numCaracteres")), "40", DMR.Item("numCaracteres"))
            secuenciaCorte = IIf(IsDBNull(DMR.Item("secuenciaCorte")), "", DMR.Item("secuenciaCorte"))
            puerto = IIf(IsDBNull(DMR.Item("puerto")), "", DMR.Item("puerto"))
        End If
        DMR.Close()
    End Sub

    Private Sub RefreshObservationGrid()
        lblNomCliente.Text = QueryHelpers.GetNameById(_dbConnection, _bonoNumber)
        QueryHelpers.FillReportGrid(_conexion, _bonoNumber, lb_Observaciones, _bonosFilter, True, cldDesde.Value, cldHasta.Value)
        ' With auto refresh on, consumption is recalculated; otherwise the consumption grid is
        ' only reloaded.
        If _autoRefresh Then
            RefreshConsumption()
        Else
            LoadConsumoGrid()
        End If
        lb_Observaciones.ClearSelection()
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Close()
    End Sub

    Private Sub OpenHelpFile(sender As Object, e As EventArgs) Handles cmd_Ayuda.Click
        If File.Exists(Application.StartupPath & "\Manual Usuario.pdf") Then
            Process.Start(Application.StartupPath & "\Manual Usuario.pdf")
        End If
    End Sub

    Private Sub OnModifyObservationClick(sender As Object, e As EventArgs) Handles cmdModificarObservacion.Click
        If lb_Observaciones.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim Observacion As String = lb_Observaciones.CurrentRow.Cells(ColOBS_Texto.Name).Value.ToString
        Dim EmpleadoAnadioObs As String = lb_Observaciones.CurrentRow.Cells(ColOBS_Empleado.Name).Value.ToString
        Dim FechaObs As String = lb_Observaciones.CurrentRow.Cells(ColOBS_Fecha_Guardado.Name).Value.ToString
        If lb_Observaciones.CurrentRow Is Nothing Then Exit Sub
        If Observacion.Length > 0 Then
            ' Tag holds the original text, employee and save date joined by "333", and txtobs
            ' travels with it to ModificarObservacion on save.
            txtobs.Tag = Observacion & "333" & EmpleadoAnadioObs & "333" & FechaObs
            frModObsCaja.Location = New Point(205, 212)
            frModObsCaja.BackColor = _colorizer.ObtenerColor_Foco
            frModObs.BackColor = _colorizer.ObtenerColor_Foco
            frModObsCaja.Visible = True
            frModObs.Visible = True
            txtobs.Text = Observacion
        End If
    End Sub

    Private Sub OnSaveObservationClick(sender As Object, e As EventArgs) Handles cmdAceptarMod.Click
        ModificarObservacion(_dbConnection, txtobs, _bonoNumber, lblNomCliente.Text)
        frModObsCaja.Visible = False
        ' This reload uses _allowEdit and no date bounds, unlike RefreshObservationGrid, which
        ' passes True and the calendar range.
        QueryHelpers.FillReportGrid(_conexion, _bonoNumber, lb_Observaciones, _bonosFilter, _allowEdit, Nothing, Nothing)
    End Sub

    Private Sub OnHideObservationBoxClick(sender As Object, e As EventArgs) Handles cmdCancelarMod.Click
        frModObsCaja.Visible = False
    End Sub
End Class
