' Shows the expiry text as a notice that slides up from the bottom-right corner of the primary
' screen's working area, then blinks and closes. Load hides it at zero height just below the work
' area, tmrAbrir grows it, and tmrAbrir then starts tmrCerrar.
Namespace Buscar_Actualizaciones
Public Class frmMensajeRenovacion
    Dim Cuenta As Integer = 0
    Dim Alto As Integer = 120

    Sub New(caducidad As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        lblFecha.Text = caducidad
    End Sub

    Private Sub frmMensajeRenovacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Me.Height = 0
    End Sub

    Private Sub tmrCerrar_Tick(sender As Object, e As EventArgs) Handles tmrCerrar.Tick
        Cuenta = Cuenta + 1
        ' The panel is White on ticks 5, 10, 15 and so on, and YellowGreen on the others; the form
        ' closes on the 31st tick.
        If (Cuenta Mod 5) = 0 Then Panel1.BackColor = System.Drawing.Color.White Else Panel1.BackColor = System.Drawing.Color.YellowGreen
        If Cuenta > 30 Then
            Me.Close()
            tmrCerrar.Enabled = False
        End If
    End Sub

    Private Sub tmrAbrir_Tick(sender As Object, e As EventArgs) Handles tmrAbrir.Tick
        ' The height grows to Alto + 1, or 121, then snaps back to Alto and the bottom edge is
        ' realigned.
        If Me.Height > Alto Then
            Me.Height = Alto
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
            tmrAbrir.Enabled = False
            tmrCerrar.Enabled = True
        Else
            Me.Height += 1
            Me.Top -= 1
        End If
    End Sub
End Class
End Namespace
