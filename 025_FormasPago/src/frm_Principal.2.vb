' Keeps the main form's controls scaled to its size, shows hint labels while the mouse is over
' certain controls, recolours the form and translates its texts. anchoForm and altoForm hold the
' last size that was scaled to. ResizeBegin records it, and ResizeEnd (after a drag) or Resize (on
' maximize or restore) put the form back to it before handing old and new sizes to CambiarTamaño.
' A one-shot timer loads the translated texts.
Imports System.Data.OleDb
Imports Utilidades
Imports Utilidades.Recursos
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Sub frm_Principal_ResizeBegin(sender As System.Object, e As System.EventArgs) Handles Me.ResizeBegin
        ' These fields are the "old size" that ResizeEnd and Resize hand to CambiarTamaño.
        anchoForm = Me.Width
        altoForm = Me.Height
    End Sub

    Private Sub frm_Principal_ResizeEnd(sender As System.Object, e As System.EventArgs) Handles Me.ResizeEnd
        Dim anchoNuevo As Double = Me.Width
        Dim altoNuevo As Double = Me.Height

        ' The form goes back to its recorded size so CambiarTamaño scales from a known base and
        ' sets the final size itself. For example, a drag from 800x600 to 1000x600 passes 800,600
        ' as old and 1000,600 as new.
        Me.Width = Me.anchoForm
        Me.Height = Me.altoForm

        Call redimensionar.CambiarTamaño(Me, Me.anchoForm, Me.altoForm, anchoNuevo, altoNuevo, Me.cZoom = 1)
        ' The size CambiarTamaño left becomes the base for the next resize.
        anchoForm = Me.Width
        altoForm = Me.Height

    End Sub

    Private Sub frm_Principal_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Static keeps the previous window state between calls, so Normal right after Maximized is
        ' read as a restore.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Only maximizing, and restoring from it, are rescaled here (drags are left to ResizeEnd): in
        ' any other state the size set below raises Resize again, without end.
        If Me.WindowState <> FormWindowState.Maximized AndAlso Not restored Then Exit Sub
        Dim anchoNuevo As Double = Me.Width
        Dim altoNuevo As Double = Me.Height

        Me.Width = Me.anchoForm
        Me.Height = Me.altoForm

        ' Here the last argument is Me.Maximized, whereas ResizeEnd passes whether cZoom equals 1.
        Call redimensionar.CambiarTamaño(Me, Me.anchoForm, Me.altoForm, anchoNuevo, altoNuevo, Me.Maximized)
        anchoForm = Me.Width
        altoForm = Me.Height
    End Sub

    Private Sub frm_Principal_Load(sender As System.Object, e As System.EventArgs)
        Call redimensionar.ReducirResolucion(Me)
    End Sub

    Private Sub LblInfo_Zoom1_MouseHover(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub LblInfo_Zoom1_MouseLeave(sender As Object, e As System.EventArgs)
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub LblInfo_Zoom2_MouseHover(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub LblInfo_Zoom2_MouseLeave(sender As Object, e As System.EventArgs)
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub LblInfo_Zoom3_MouseHover(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub LblInfo_Zoom3_MouseLeave(sender As Object, e As System.EventArgs)
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub LblInfo_Zoom4_MouseHover(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub LblInfo_Zoom4_MouseLeave(sender As Object, e As System.EventArgs)
        LblInfo_Zoom4.Visible = False
    End Sub

    ''' <summary>
    ''' The label is shown on each mouse move over Bandera and hidden when the mouse leaves.
    ''' </summary>
    Private Sub bandera_MouseHover(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub bandera_MouseLeave(sender As Object, e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    Private Sub CambiarColor_Click(sender As Object, e As System.EventArgs)
        ' The index advances before recolouring, so each click applies the next colour.
        oColorear.AumentarIndicecol()
        Call oColorear.ColorearFormulario(Me)
    End Sub

    Private Sub Me_Activate(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub TraerTextoFormulario()
        ' Texts are translated only when a language is set, using a new Idiomas object on each
        ' call.
        If sIdioma <> "" Then
            oIdiomas = New Utilidades.Idiomas()
            Call oIdiomas.TraducirFormulario(Conexion, Me)
        End If
    End Sub

    Private Sub tmrIdiomas_Tick(sender As System.Object, e As System.EventArgs) Handles tmrIdiomas.Tick
        Call TraerTextoFormulario()

        ' Disabling the timer inside its first tick makes the translation run once.
        tmrIdiomas.Enabled = False

        ' After translation, Frame4's height is set to 5 less than lbIdiomas' Top.
        Frame4.Height = (lbIdiomas.Top - 5)
    End Sub
End Class
