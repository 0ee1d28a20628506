' Handles the product form's window and control events: scaling its controls when the window is
' resized, maximized or restored, showing hint labels while the pointer is over the zoom and flag
' controls, cycling the color scheme, and closing with a result. FormWidth and FormHeight hold the
' base size that every scaling step starts from. Each scaling handler puts the window back to that
' base, asks _resizer to scale from the base to the new size, and then stores the result as the
' next base. On load, the database connection is built first, then the utilities object that uses
' it, and only then PantallaInicial runs.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Utilidades

''' <summary>
''' Formulario básico de modificación sobre Productos Generales
''' </summary>
Partial Public Class frm_ProductoTexGenerico
    Inherits System.Windows.Forms.Form

#Region "Eventos pantalla"

    ''' <summary>
    ''' Records the size before a drag so ResizeEnd has a base to scale from.
    ''' </summary>
    Private Sub RememberClientSize(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin
        FormWidth = Me.Width
        FormHeight = Me.Height
    End Sub
    Private Sub ScaleFormOnResize(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        Dim nuevoAncho As Double = Me.Width
        Dim nuevoAlto As Double = Me.Height

        ' Setting the window back to the old size gives CambiarTamaño the original layout. For
        ' example, a drag from 800x600 to 1000x750 passes 800, 600 as the base and 1000, 750 as
        ' the target.
        Me.Width = FormWidth
        Me.Height = FormHeight
        _resizer.CambiarTamaño(Me, FormWidth, FormHeight, nuevoAncho, nuevoAlto, True)

        ' The size after scaling becomes the base for the next resize.
        FormWidth = Me.Width
        FormHeight = Me.Height

    End Sub
    Private _lastWindowState As FormWindowState = FormWindowState.Normal

    ''' <summary>
    ''' Maximizing, and restoring from maximized, raise no ResizeBegin or ResizeEnd, so both are
    ''' scaled here. They use the last recorded size as the base.
    ''' </summary>
    Private Sub ScaleWhenRestored(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Read before _lastWindowState is updated, so it reflects the state before this event.
        Dim wasMaximized As Boolean = _lastWindowState = FormWindowState.Maximized
        ' Minimizing is not recorded, so a later restore is still compared with the state the
        ' window had before it was minimized.
        If WindowState <> FormWindowState.Minimized Then
            _lastWindowState = WindowState
        End If
        ' Resize also fires during ordinary drags, but only maximizing or leaving the maximized
        ' state is scaled here, so drags are not scaled twice.
        If WindowState = FormWindowState.Maximized OrElse (WindowState = FormWindowState.Normal AndAlso wasMaximized) Then
            Dim nuevoAncho As Double = Me.Width
            Dim nuevoAlto As Double = Me.Height

            Me.Width = FormWidth
            Me.Height = FormHeight

            _resizer.CambiarTamaño(Me, FormWidth, FormHeight, nuevoAncho, nuevoAlto, True)

            FormWidth = Me.Width
            FormHeight = Me.Height
        End If
    End Sub

    Private Sub ReduceResolution(sender As Object, e As System.EventArgs) Handles fr_Zoom1.Click
        _resizer.ReducirResolucion(Me)
    End Sub

#End Region


#Region "Eventos Controles"

    Private Sub SetZoom1VisibleOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub
    Private Sub SetZoom1Visible(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub
    Private Sub SetZoom2VisibleOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub
    Private Sub SetZoom2Visible(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub
    Private Sub SetZoom3VisibleOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub
    Private Sub SetZoom3Visible(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub
    Private Sub SetZoom4VisibleOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub
    Private Sub SetZoom4Visible(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub
    Private Sub PlaceholderHandler(sender As Object, e As System.EventArgs) Handles fr_Zoom4.Click
    End Sub
    Private Sub SetBanderaVisibleOnMouse(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Bandera.MouseMove

        lblInfo_bandera.Visible = True
    End Sub
    Private Sub SetBanderaVisible(sender As Object, e As System.EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub
    ''' <summary>
    ''' The index moves forward before recoloring, so each click applies the next color to the whole
    ''' form.
    ''' </summary>
    Private Sub AdvanceColorAndApply(sender As Object, e As System.EventArgs) Handles fr_Zoom2.Click
        _colorer.AumentarIndicecol()
        _colorer.ColorearFormulario(Me)
    End Sub

    Private Sub IdleHandler(sender As Object, e As System.EventArgs) Handles fr_Zoom3.Click

    End Sub

#End Region

    Private Sub CloseWithResult(sender As Object, e As System.EventArgs) Handles cmd_Salir.Click
        ' Stored before Close so the result is already in place while the form closes.
        _closingResult = App.ResourceData.ProductoTexGenericoFormSlot.Form
        Me.Close()
    End Sub


    Private Sub InitializeServices(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The connection must exist before Utilidades1 is built, because that object receives it.
        _conexionBD = New Utilidades.ConexionBD(_connection)

        _licenseUtils = New Utilidades.Utilidades1(_conexionBD, Disk, Processor, DatabaseName, Application.StartupPath)

        PantallaInicial()
    End Sub

End Class
