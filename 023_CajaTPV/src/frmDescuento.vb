''' <summary>
''' Modal dialog that asks for a discount, as an amount or a percentage depending on the type code
''' given to the constructor, and returns the number through Valor. The constructor creates the
''' coloring helper, lays out and translates the form, then stores the type and title. Load shows
''' the matching label and Shown puts focus in the text box. Enter or the accept button closes with
''' Yes and a parsed value, or with No when the box is empty; cancel closes with Cancel.
''' </summary>
Public Class frmDescuento
    Inherits System.Windows.Forms.Form
    Private colores As Utilidades.Colorear
    Private Property tipoDesc As String
    Private my_Valor As Double = Constantes.INICIO_0
    Public Property Valor() As Double
        Get
            Return my_Valor
        End Get
        Set(ByVal Value As Double)
            my_Valor = Value
        End Set
    End Property

    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal titulo As String, ByVal tipo As String)
        MyBase.New()
        ' colores must exist before lanzarPrincipal runs, because that method calls
        ' colores.ColorearFormulario.
        colores = New Utilidades.Colorear(Tactil.cnnConexion, Tactil.Login, Tactil.Idioma, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & Constantes.PUNTO & Me.GetType.ToString)
        lanzarPrincipal(tamaño, posicion)
        'inicializar 
        TratamientoIdiomas()
        Me.tipoDesc = tipo
        Me.lblInfoDescuento.Text = titulo
    End Sub
    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)

        'Esta llamada es exigida por el Diseñador de Windows Forms.
        InitializeComponent()
        colores.ColorearFormulario(Me)
        ' Scales the form from its designer size to the requested size, with the proportion
        ' setting given by the constant.
        Tactil.objRedimensionar.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, Constantes.CAMBIO_TAMAÑO_CON_PROPORCION)
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub
    Private Sub TratamientoIdiomas()
        If Tactil.Idioma <> Constantes.Español_RFC3066Code Then
            Tactil.traducirFormulario.TraducirFormulario(Tactil.cnnConexion, Me)
        End If

    End Sub
    Private Sub cmdCancelarDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarDescuento.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtDescuento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.GotFocus
        txtDescuento.BackColor = colores.ObtenerColor_Foco()

    End Sub

    Private Sub txtDescuento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescuento.KeyPress
        Dim comprobacion As Utilidades.Comprobaciones

        If e.KeyChar = Convert.ToChar(Windows.Forms.Keys.Enter) Then
            ' Enter goes to the accept handler, which ignores its event arguments, so passing
            ' Nothing is harmless.
            cmdAceptarDescuento_Click(sender, Nothing)
        Else
            comprobacion = New Utilidades.Comprobaciones
            ' The checker returns the character to keep, so assigning it back to KeyChar filters
            ' what reaches the box, using the configured decimal separator.
            e.KeyChar = comprobacion.textoNumerico(e.KeyChar, sender, Tactil.separadorDecimal)
        End If

    End Sub

    Private Sub txtDescuento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.LostFocus
        txtDescuento.BackColor = colores.ObtenercolorTextBox()
    End Sub

    Private Sub cmdAceptarDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptarDescuento.Click

        ' On empty text, Valor keeps its previous value, which is INICIO_0 when it was never set.
        If txtDescuento.Text.Length > Constantes.INICIO_0 Then
            Valor = CDbl(txtDescuento.Text)
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If

        Me.Close()
    End Sub

    Private Sub txtDescuento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescuento.TextChanged
        ' The double negative is true only when tipoDesc equals PorcentajeCode, so only percentage
        ' input is capped.
        If (tipoDesc <> Constantes.PorcentajeCode) = False Then
            If txtDescuento.Text.Length > Constantes.INICIO_0 Then
                If CDbl(txtDescuento.Text) > Constantes.Numero_100 Then
                    txtDescuento.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub frmDescuento_Load(sender As Object, e As EventArgs) Handles Me.Load

        If (tipoDesc <> Constantes.Importe) = False Then
            lblDescImporte.Visible = True
        Else
            lblDescPorcentaje.Visible = True
        End If
        ' Both labels end up at the same position, so whichever one is visible appears in that one
        ' spot.
        lblDescPorcentaje.Location = lblDescImporte.Location
    End Sub

    Private Sub frmDescuento_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtDescuento.Focus()
    End Sub
End Class
