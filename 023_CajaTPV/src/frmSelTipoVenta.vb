''' <summary>
''' Modal dialog for choosing a sale document type, which the caller reads from tipo and
''' DialogResult after it closes: Yes with "FACTURA", No with "BOLETA", or Cancel with tipo left
''' empty. The constructor resizes and positions the dialog before it is shown.
''' </summary>
Public Class frmSelTipoVenta
    Public tipo As String = ""

    ''' <summary>
    ''' Colours come from the user settings and are keyed by the assembly name plus this form's full
    ''' type name.
    ''' </summary>
    Dim MisColores As Utilidades.Colorear = New Utilidades.Colorear(My.Settings.UsuarioBotones, My.Settings.UsuarioTexto, My.Settings.UsuarioTextoBotones, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())

    Sub New(posicion As Point, tamaño As Size)
        lanzarPrincipal(tamaño, posicion)
    End Sub
    Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        ' La llamada a InitializeComponent() es necesaria para el diseñador.
        InitializeComponent()

        MisColores.ColorearFormulario(Me)


        ' The form scales from its designer size to the requested size; the final flag is true
        ' only when this form's "Tamaño" setting equals "1".
        objUtilidades.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, Configuracion.ValorPropiedad("Caja_TPV" & ".frmSelTipoVenta", "Tamaño") = "1") 'Redimensiona el formulario
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub
    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdFacturas_Click(sender As Object, e As EventArgs) Handles cmdFacturas.Click
        tipo = "FACTURA"
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cmdBoletas_Click(sender As Object, e As EventArgs) Handles cmdBoletas.Click
        tipo = "BOLETA"
        ' No, not Cancel, so callers can tell a boleta choice from closing the dialog without
        ' choosing.
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub frmSelTipoVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (My.Settings.Empresa) Then
            ' Only the caption changes; the click handler still sets tipo to "BOLETA".
            cmdBoletas.Text = "Ticket"
        End If
    End Sub
End Class
