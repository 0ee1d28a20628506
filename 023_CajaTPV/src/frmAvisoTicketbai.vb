''' <summary>
''' Shows a notice window that builds itself in its constructor: it creates the colour helper, then
''' lanzarPrincipal initializes controls, colours the form and rescales it to the requested size.
''' After that the form is translated and the title label becomes the caption.
''' </summary>
Public Class frmAvisoTicketbai

    Private Colores As Utilidades.Colorear
    Private Sub frmAvisoTicketbai_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = Colores.ObtenerColor_Barras
    End Sub

    Public Sub New(posicion As Point, tamaño As Size)

        MyBase.New()

        ' Colores must exist before lanzarPrincipal, which uses it for colouring.
        Colores = New Utilidades.Colorear(gIdConexionGestion, gIdConexionTpv, gIdConexionGestionAlb, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + "." + Me.GetType.ToString)

        lanzarPrincipal(tamaño, posicion)

        traducirFormulario()

        ' Runs after translation, so the caption gets the translated title.
        Me.Text = lblTitulo.Text


    End Sub

    Private Sub traducirFormulario()

        ' Catalan keeps the designer texts as they are.
        If gIdioma <> "CATALAN" Then

            gTraduccion = New Utilidades.Idiomas
            gTraduccion.TraducirFormulario(gIdConexionGestion, Me)

        End If

    End Sub

    Public Sub lanzarPrincipal(ByVal tamaño As Size, posicion As Point)
        Me.InitializeComponent()

        'Coloreamos el formulario

        Colores.ColorearFormulario(Me)

        ' Scales from the designer size to the size passed to the constructor.
        gTamaños.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, True)


        Me.BackColor = Colores.ObtenerColor_Barras

    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub
End Class
