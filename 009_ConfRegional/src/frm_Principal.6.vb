' Reads disk and processor details from an Access database, rescales the form as it is resized,
' maximized or restored, shows hover hints for the zoom buttons and the flag, changes the form's
' colouring, and translates the form into a stored language. The fields _exchangeRateDollar and
' _exchangeRateEuro hold the form's last width and height. ResizeBegin records them, then
' ResizeEnd and Resize use them as the old size for CambiarTamaño and store the new result.
' ApplyStoredLanguage needs _accessConnection to be open already.
Imports System.Data.OleDb
Imports Utilidades

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents LblInfo_Zoom3 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo_bandera As System.Windows.Forms.Label
    Friend WithEvents LblInfo_Zoom2 As System.Windows.Forms.Label
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents lbIdiomas As System.Windows.Forms.ListBox
    Friend WithEvents fr_Zoom4 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom3 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom2 As System.Windows.Forms.Button
    Friend WithEvents fr_Zoom1 As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents picBanderaSel As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Opens its own connection to bd\Conf.Mdb in the application folder and returns values only
    ''' from the first row of DatosEquipo. Both ByRef outputs stay empty strings when that table has
    ''' no rows. The Finally closes the connection even if the query or a field read throws.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim strCon As String
        strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\bd\Conf.Mdb"
        Dim cn As New OleDbConnection(strCon)
        cn.Open()
        Try

        Dim Con As New Utilidades.ConexionBD(cn)
        Dim rs As OleDbDataReader
        rs = Con.ConsultaBD("Select * From DatosEquipo")
        If rs.Read Then
            disco = rs("DiscoDuro")
            procesador = rs("Procesador")
        End If
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the size the form has before a drag starts, so the ResizeEnd handler can pass the old
    ''' and new sizes as a pair.
    ''' </summary>
    Private Sub RememberFormSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        _exchangeRateDollar = Me.Width
        _exchangeRateEuro = Me.Height
    End Sub

    ''' <summary>
    ''' Captures the size the user dragged to, puts the form back to the stored old size, then calls
    ''' CambiarTamaño with the old pair followed by the new pair. For example, a drag from 800x600
    ''' to 1000x750 passes 800, 600, 1000, 750. The last argument is True when the MaximizedBounds
    ''' width differs from the primary screen's working-area width. The fields are then refreshed
    ''' with the size CambiarTamaño leaves.
    ''' </summary>
    Private Sub ApplyScaledSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim anx, any As Double
        anx = Me.Width
        any = Me.Height
        Me.Width = _exchangeRateDollar
        Me.Height = _exchangeRateEuro
        _resizer.CambiarTamaño(Me, _exchangeRateDollar, _exchangeRateEuro, anx, any, MaximizedBounds.Width <> Screen.PrimaryScreen.WorkingArea.Width)
        _exchangeRateDollar = Me.Width
        _exchangeRateEuro = Me.Height
    End Sub

    ''' <summary>
    ''' Resize fires on every size change, but ResizeEnd is not raised when the form is maximized.
    ''' So only the maximized case, and the restore from it, are scaled here, the same way as
    ''' ApplyScaledSize.
    ''' </summary>
    Private Sub ResizeWhenMaximized(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The Static variable keeps the previous window state between calls. Because it starts at
        ' Normal, a restore is detected only on the first Resize after the form leaves Maximized.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' While the form is maximized, this branch runs on every Resize event and compares against
        ' the size stored by the previous call.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim anx, any As Double
            anx = Me.Width
            any = Me.Height
            Me.Width = _exchangeRateDollar
            Me.Height = _exchangeRateEuro
            _resizer.CambiarTamaño(Me, _exchangeRateDollar, _exchangeRateEuro, anx, any, MaximizedBounds.Width <> Screen.PrimaryScreen.WorkingArea.Width)
            _exchangeRateDollar = Me.Width
            _exchangeRateEuro = Me.Height
        End If

    End Sub

    Private Sub OnReduceResolutionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

    ''' <summary>
    ''' Each zoom button and the flag show their own hint label while the pointer moves over them.
    ''' MouseLeave hides the label again.
    ''' </summary>
    Private Sub ShowZoom1Info(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub
    Private Sub HideZoom1Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub
    Private Sub ShowZoom2Info(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub
    Private Sub HideZoom2Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub
    Private Sub ShowZoom3Info(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub
    Private Sub HideZoom3Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub
    Private Sub ShowZoom4Info(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub
    Private Sub HideZoom4Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub
    Private Sub HandleZoom4Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.Click

    End Sub
    Private Sub ShowFlagInfo(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub
    Private Sub HideFlagInfo(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub
    ''' <summary>
    ''' Advances the colour index before recolouring the whole form, so each click moves on to the
    ''' next colouring.
    ''' </summary>
    Private Sub OnZoom2Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.Click
        _colorizer.AumentarIndicecol()
        _colorizer.ColorearFormulario(Me)

    End Sub

    Private Sub HandleZoom3Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.Click

    End Sub

    ''' <summary>
    ''' Defaults to "Español" when EmpresasDatos has no rows or Idioma is NULL, and reads only the
    ''' first row. A new Idiomas instance translates the form only for any other language, so the
    ''' form's built-in text counts as Spanish.
    ''' </summary>
    Private Sub ApplyStoredLanguage()
        Dim bd As New Utilidades.ConexionBD(_accessConnection)
        _otherCurrencyCode = "Español"
        Dim rs As OleDbDataReader
        rs = bd.ConsultaBD("Select * From EmpresasDatos")
        ' IIf evaluates both branches, and this works here because reading a DBNull field does not
        ' throw.
        If rs.Read Then _otherCurrencyCode = IIf(IsDBNull(rs("Idioma")), "Español", rs("Idioma"))
        ' The reader is closed before the same connection is passed to TraducirFormulario.
        rs.Close()
        If Not _otherCurrencyCode = "Español" Then
            _languages = New Idiomas
            _languages.TraducirFormulario(_accessConnection, Me)
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes this a one-time tick. Frame4's height becomes the list's Top
    ''' minus 10, so a list at Top 250 gives a height of 240.
    ''' </summary>
    Private Sub OnLanguageTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrIdiomas.Tick
        tmrIdiomas.Enabled = False
        Frame4.Height = lbIdiomas.Top - 10
    End Sub

End Class
