' Reads a disk name and a processor name from a Visual FoxPro database beside the executable, and
' keeps the form's layout scaled when its size changes. The last known width and height live in
' _debtTotal and _formHeight. When a drag ends, or the window is maximised or restored, the new
' size is captured, the form is briefly set back to the stored size, and both sizes go to
' SharedState.Resizer.CambiarTamaño. The stored fields are then refreshed. Hovering the zoom and
' flag images shows their info labels.
Imports System.Data.OleDb
Imports Utilidades
Imports CustomerDebtSupport

Partial Public Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

    'Obtiene el disco y el procesador mediante la BD de expertis
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' Outputs are cleared first, so a query that returns no row leaves callers with empty
        ' strings.
        disco = ""
        procesador = ""
        Dim ssql As String
        ' The connection uses the Visual FoxPro OLE DB provider, pointing at the database
        ' container in BD_EXPERTIS under the application's startup folder.
        Dim _rutauTuProyecto As String = "Provider=vfpoledb.1;Data Source=" & Application.StartupPath & "\BD_EXPERTIS\MYNEW.DBC"
        Dim conex As New OleDbConnection(_rutauTuProyecto)
        conex.Open()
        ' Open is outside the Try, so a failed open never reaches the Finally's Close.
        Try
        Dim reg1 As Utilidades.ConexionBD
        reg1 = New Utilidades.ConexionBD(conex)
        ssql = "SELECT DISKNAME, NUCLEUS FROM MACHINE D INNER JOIN PC ON D.PCID = PC.PCID"
        Dim rs1 As DataTableReader = reg1.ConsultaBD_DataTableReader(ssql)
        ' Only the first joined row is read, and any further rows are ignored.
        If rs1.Read Then
            disco = rs1.Item("DISKNAME")
            procesador = rs1.Item("NUCLEUS")
        End If
        Finally
            conex.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Records the size when a drag begins, so that ResizeEnd can scale from it.
    ''' </summary>
    Private Sub RememberFormSize(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        _debtTotal = Me.Width
        _formHeight = Me.Height
    End Sub
    Private Sub ScaleFormOnResize(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim AnchoAnterior, AltoAnterior As Double
        ' The size after the drag is captured before the form is reset to the stored size, so the
        ' resizer gets both the old and the new dimensions.
        AnchoAnterior = Me.Width
        AltoAnterior = Me.Height
        Me.Width = _debtTotal
        Me.Height = _formHeight
        SharedState.Resizer.CambiarTamaño(Me, _debtTotal, _formHeight, AnchoAnterior, AltoAnterior, True)
        ' The stored size is updated to the result, so the next resize scales relative to it.
        _debtTotal = Me.Width
        _formHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Resize fires on every size change; only maximising, and restoring from it, rescale here,
    ''' because drags go through ResizeBegin and ResizeEnd.
    ''' </summary>
    Private Sub OnWindowStateChanged(sender As Object, e As EventArgs) Handles Me.Resize
        ' Static keeps the previous state between calls, starting at Normal. For example, going
        ' from Maximized to Normal makes restored True.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Plain drags also raise Resize in the Normal state, but here restored is False and no
        ' scaling happens.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            Dim AnchoAnterior, AltoAnterior As Double
            AnchoAnterior = Me.Width
            AltoAnterior = Me.Height
            Me.Width = _debtTotal
            Me.Height = _formHeight
            SharedState.Resizer.CambiarTamaño(Me, _debtTotal, _formHeight, AnchoAnterior, AltoAnterior, True)
            _debtTotal = Me.Width
            _formHeight = Me.Height
        End If
    End Sub

    Private Sub OnZoom1Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click
        SharedState.Resizer.ReducirResolucion(Me)
    End Sub
    Private Sub OnZoom1MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub
    Private Sub OnZoom1MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub OnZoom2MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub
    Private Sub OnZoom2MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub
    Private Sub OnZoom3MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub
    Private Sub OnZoom3MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub OnZoom4MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub
    Private Sub OnZoom4MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub OnZoom4Click(sender As Object, e As EventArgs) Handles fr_Zoom4.Click
    End Sub

    Private Sub OnFlagMouseMove(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub OnFlagMouseLeave(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    Private Sub OnZoom2Click(sender As Object, e As EventArgs) Handles fr_Zoom2.Click
        ' The colour index is advanced before recolouring, so each click applies the next scheme.
        _colorizer.AumentarIndicecol()
        _colorizer.ColorearFormulario(Me)
    End Sub

    Private Sub OnZoom3Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click
    End Sub
End Class
