' Keeps the form's layout scaled when the window is resized, and reads hardware details from a
' local Access database. AnchoForm and AltoForm hold the last applied size. ResizeBegin records
' it; ResizeEnd and Resize capture the requested size, put the form back to the stored size, pass
' both sizes to CambiarTamaño, and then store the resulting size.
Imports System.Data.OleDb
Imports Utilidades
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


    Private Sub frmPrincipal_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    Private Sub frmPrincipal_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' The size the user dragged to is saved before the form is set back, so CambiarTamaño
        ' receives both the old and the new size.
        Dim AnchoPrevio As Double = Me.Width
        Dim AltoPrevio As Double = Me.Height
        Me.Width = AnchoForm
        Me.Height = AltoForm
        CambiarTamaño(Me, AnchoForm, AltoForm, AnchoPrevio, AltoPrevio, GVarios_VentanaMaximizada)
        AnchoForm = Me.Width
        AltoForm = Me.Height

    End Sub

    Private Sub frmPrincipal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim AnchoPrevio As Double = 0
        Dim AltoPrevio As Double = 0
        ' Static keeps the previous window state between events, so restored is true only on the
        ' first Normal event after Maximized.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        ' Only maximizing, and restoring from it, are handled here. Drag resizes go through ResizeEnd,
        ' and WinForms raises ResizeBegin/ResizeEnd only for user drags, not for maximizing or
        ' restoring.
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then
            AnchoPrevio = Me.Width
            AltoPrevio = Me.Height
            Me.Width = AnchoForm
            Me.Height = AltoForm
            CambiarTamaño(Me, AnchoForm, AltoForm, AnchoPrevio, AltoPrevio, GVarios_VentanaMaximizada)
            AnchoForm = Me.Width
            AltoForm = Me.Height
        End If
    End Sub


    ''' <summary>
    ''' Both outputs stay empty strings when no row has numpc=1, and only the first matching row is
    ''' read.
    ''' </summary>
    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        Dim OpConexion As OleDb.OleDbConnection
        Dim objResultado As OleDb.OleDbDataReader = Nothing
        Dim ConectarBD As String
        Dim clsBD As ConexionBD
        disco = ""
        procesador = ""
        ConectarBD = "Provider=" & ProveedorBD & ";Data Source=" & Application.StartupPath & "\ConteoCierreCaja.mdb"

        OpConexion = New OleDb.OleDbConnection(ConectarBD)
        ' The connection is opened before Try, so a failed open leaves nothing for Finally to
        ' close.
        OpConexion.Open()
        Try
            clsBD = New ConexionBD(OpConexion)

            ' Obtener el disco            
            objResultado = clsBD.ConsultaBD("SELECT * FROM [Cyc_Hardware] WHERE numpc=1")
            If objResultado.Read Then
                disco = objResultado("discoduro")
                procesador = objResultado("procesador")
            End If
        Finally
            If objResultado IsNot Nothing Then objResultado.Close()
            OpConexion.Close()
        End Try
    End Sub
End Class
