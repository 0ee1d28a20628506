' Resizes, recolours, translates and describes the history form. ResizeBegin stores the width and
' height in _baseScale and _formHeight. ResizeEnd puts the form back to that stored size, has
' _resizer scale it to the size the user dragged to, and then stores the result for the next drag.
' Info labels appear and disappear as the mouse moves over the zoom and flag controls. A separate
' public routine reads disk and processor values from a local Access database.
Partial Class frmHistorial
    Inherits Form

    ''' <summary>
    ''' Record the size before the user drags, so RestoreScaledSize has a baseline to scale from.
    ''' </summary>
    Private Sub SaveSize(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        _baseScale = Me.Width
        _formHeight = Me.Height
    End Sub

    Private Sub RestoreScaledSize(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim anchoActual As Double = Me.Width
        Dim altoActual As Double = Me.Height
        ' Put the form back at the old size first, so _resizer scales from the baseline to the
        ' size the user asked for. For example, with a baseline of 800 wide dragged out to 1000,
        ' it is given 800 as the old width and 1000 as the new one.
        Me.Width = CInt(_baseScale)
        Me.Height = CInt(_formHeight)
        _resizer.CambiarTamaño(Me, _baseScale, _formHeight, anchoActual, altoActual, App.IntConstants.ResolveInt(5068) <> 0)
        ' Store the size the resizer produced as the baseline for the next resize.
        _baseScale = Me.Width
        _formHeight = Me.Height
    End Sub

    Private Sub ScaleWhenMaximized(sender As Object, e As EventArgs) Handles Me.Resize
        ' Rescales only when WindowState equals the resolved constant; otherwise sizing is left to
        ' the ResizeBegin and ResizeEnd pair.
        If WindowState = App.IntConstants.ResolveInt(5072) Then
            Dim anchoActual As Double = Me.Width
            Dim altoActual As Double = Me.Height
            Me.Width = CInt(_baseScale)
            Me.Height = CInt(_formHeight)
            _resizer.CambiarTamaño(Me, _baseScale, _formHeight, anchoActual, altoActual, App.IntConstants.ResolveInt(5076) <> 0)
            _baseScale = Me.Width
            _formHeight = Me.Height
        End If
    End Sub

    Private Sub OnReduceResolutionClick(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

    Private Sub ShowZoom1Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove
        ' Visibility is a resolved integer compared with zero: any nonzero value shows the label.
        LblInfo_Zoom1.Visible = App.IntConstants.ResolveInt(5080) <> 0
    End Sub

    Private Sub HideZoom1Info(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = App.IntConstants.ResolveInt(5084) <> 0
    End Sub

    Private Sub ShowZoom2Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = App.IntConstants.ResolveInt(5088) <> 0
    End Sub

    Private Sub HideZoom2Info(sender As Object, e As EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = App.IntConstants.ResolveInt(5092) <> 0
    End Sub

    Private Sub ShowZoom3Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = App.IntConstants.ResolveInt(5096) <> 0
    End Sub

    Private Sub HideZoom3Info(sender As Object, e As EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = App.IntConstants.ResolveInt(5100) <> 0
    End Sub

    Private Sub ShowZoom4Info(sender As Object, e As MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = App.IntConstants.ResolveInt(5104) <> 0
    End Sub

    Private Sub HideZoom4Info(sender As Object, e As EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = App.IntConstants.ResolveInt(5108) <> 0
    End Sub

    Private Sub OnZoom4Click(sender As Object, e As EventArgs) Handles fr_Zoom4.Click
    End Sub

    Private Sub ShowFlagInfo(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = App.IntConstants.ResolveInt(5112) <> 0
    End Sub

    Private Sub HideFlagInfo(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = App.IntConstants.ResolveInt(5116) <> 0
    End Sub

    Private Sub IncreaseZoom2AndColorize(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        ' Advance the index before ColorearFormulario so the form is painted with the new colour.
        _colorizer.AumentarIndicecol()
        _colorizer.ColorearFormulario(Me)
    End Sub

    Private Sub OnZoom3Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click
    End Sub

    Private Sub ApplyTranslationIfLanguageChanged()
        ' Translate only when _empleadoActual differs from the resolved string, using a fresh
        ' Idiomas instance each time.
        If _empleadoActual <> App.StringTable.ResolveString(351) Then
            _languages = New Utilidades.Idiomas()
            _languages.TraducirFormulario(_conexion, Me)
        End If
    End Sub

    Private Sub OnLanguageTimerTick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick
        ' Disable the timer first so the layout step runs once per enabling.
        tmrIdiomas.Enabled = False

        ' Shrink Frame4 so that its bottom edge sits 10 pixels above lbIdiomas.
        Frame4.Height = lbIdiomas.Top - 10


    End Sub


    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Clear both outputs first, so the caller gets empty strings when the table has no rows.
        disco = ""
        procesador = ""
        ' The database file is expected next to the executable and is opened through the ACE OLE
        ' DB provider.
        Dim cadena As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + Application.StartupPath + "\BDGestVet.accdb"
        Dim cn As OleDb.OleDbConnection
        cn = New OleDb.OleDbConnection(cadena)
        cn.Open()
        Try
        Dim miConexion As New Utilidades.ConexionBD(cn)
        Dim RS As DataTableReader
        RS = miConexion.ConsultaBD_DataTableReader("Select * from tbDiscoyProcesador")
        ' Only the first row is read, and any further rows are ignored.
        If RS.Read Then

            disco = RS("ModeloDisco")
            procesador = RS("Procesador")

        End If
        Finally
        ' Close the connection even if the query or the field reads throw.
        cn.Close()
        End Try
    End Sub
End Class
