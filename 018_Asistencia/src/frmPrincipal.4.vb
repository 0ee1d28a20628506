' Keeps the form's layout in step with window resizing and reads the disk and processor values
' from the Equipo table. ResizeBegin stores the current size in AnchoForm and AltoForm. ResizeEnd,
' and Resize on maximizing or restoring, set the form back to that stored size and pass it, with
' the size just reached, to CambiarTamaño. They then store the resulting size for the next round.
' ObtenerDisco_Procesador opens its own connection and closes it whether or not the query
' succeeds.
Imports Utilidades
Imports System.Data.OleDb


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


    Private Sub frmPrincipal_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    Private Sub frmPrincipal_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim AnchoAntiguo As Double
        Dim AltoAntiguo As Double
        AnchoAntiguo = Me.Width
        AltoAntiguo = Me.Height
        Me.Width = AnchoForm
        Me.Height = AltoForm
        CambiarTamaño(Me, AnchoForm, AltoForm, AnchoAntiguo, AltoAntiguo, Me.WindowState = FormWindowState.Maximized)
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    Private Sub frmPrincipal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim AnchoAntiguo As Double
        Dim AltoAntiguo As Double
        ' Static keeps the previous state between calls, so restored is true only on the change
        ' from Maximized to Normal.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Only maximizing, and restoring from it, are handled here, because a drag is handled once in
        ' ResizeEnd. A plain Resize event during a drag changes nothing.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            AnchoAntiguo = Me.Width
            AltoAntiguo = Me.Height
            Me.Width = AnchoForm
            Me.Height = AltoForm
            CambiarTamaño(Me, AnchoForm, AltoForm, AnchoAntiguo, AltoAntiguo, True)
            AnchoForm = Me.Width
            AltoForm = Me.Height
        End If
    End Sub

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        Dim cn As OleDbConnection
        Dim rs As DataTableReader = Nothing
        Dim cadConexion As String
        ' Cleared first, so both stay empty when Equipo has no rows or the query throws.
        disco = ""
        procesador = ""
        cadConexion = My.Settings.CadenaConexionAsistencia
        cn = New OleDbConnection(cadConexion)
        Try
            cn.Open()

            Dim C As New ConexionBD(cn)
            rs = C.ConsultaBD_DataTableReader("SELECT * FROM Equipo")

            ' Only the first row is used.
            If rs.Read = True Then
                disco = rs("Disco")
                procesador = rs("Procesador")
            End If
        Finally
            If rs IsNot Nothing Then
                rs.Close()
            End If
            cn.Close()
        End Try
    End Sub

End Class
