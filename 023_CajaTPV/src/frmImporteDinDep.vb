' A modal dialog that collects a money amount, typed or entered on an on-screen keypad, and hands
' it back through Valor with DialogResult OK, or closes with Cancel. The constructor builds the
' coloring helper first, then lays out the form and translates it when the language is not
' Spanish.
Imports Utilidades

Public Class frmImporteDinDep
    Dim textActivo As TextBox
    Dim _Colores As Colorear
    Dim _EsTarjetaRegalo As Boolean
    ''' <summary>
    ''' Stays 0 unless Aceptar runs with non-empty text.
    ''' </summary>
    Dim _Valor_Dinero As Double = 0

    Public Property Valor As Double
        Get
            Return _Valor_Dinero
        End Get
        Set(value As Double)
            _Valor_Dinero = value
        End Set
    End Property

    Public Sub New(ByVal posicion As System.Drawing.Point, ByVal tamaño As Size, Optional _EsTarjetaRegalo As Boolean = False)
        Me._EsTarjetaRegalo = _EsTarjetaRegalo
        ' Must be created before lanzarPrincipal, which calls ColorearFormulario on it.
        _Colores = New Colorear(cConexion, cFicheroConfiguracion, cArchivoRegistro, (Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString))
        lanzarPrincipal(tamaño, posicion)
        Traduce()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    Sub lanzarPrincipal(ByVal tamaño As System.Drawing.Size, ByVal posicion As System.Drawing.Point)
        InitializeComponent()
        _Colores.ColorearFormulario(Me)
        ' Scales the form from its designed size to the requested size before placing it.
        ConfRegional.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height)
        Me.Top = posicion.Y
        Me.Left = posicion.X

        ' In gift-card mode the gift-card label takes the title's position, so it replaces the
        ' title instead of sitting beside it.
        If _EsTarjetaRegalo Then
            lblTarjetaRegalo.Location = lblTitulo.Location
            lblTitulo.Visible = False
            lblTarjetaRegalo.Visible = True
            BotonAyuda_tarjeta.Visible = True
        Else
            BotonAyuda_tarjeta.Visible = False
        End If
    End Sub
    Private Sub Traduce()
        If cIdioma <> "ESPAÑOL" Then
            cIdiomas = New Idiomas
            cIdiomas.TraducirFormulario(cConexion, Me)

        End If

    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtImporte_GotFocus(sender As Object, e As EventArgs) Handles txtImporte.GotFocus
        textActivo = txtImporte
        txtImporte.BackColor = _Colores.ObtenerColor_Foco
        ' Selecting everything lets the first keystroke replace the previous amount.
        txtImporte.SelectAll()
    End Sub
    Private Sub txtImporte_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        ' Enter behaves like pressing Aceptar.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmdAceptar_Click(sender, EventArgs.Empty)
        Else
            Dim _Comprobaciones As New Utilidades.Comprobaciones

            ' The character returned by textoNumerico replaces the typed one, checked against this
            ' box and cPuntoDecimal.
            e.KeyChar = _Comprobaciones.textoNumerico(e.KeyChar, sender, cPuntoDecimal)

        End If
    End Sub
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Empty text closes with Cancel and leaves Valor unchanged.
        If txtImporte.Text.Length > 0 Then
            Valor = CDbl(txtImporte.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        End If
        Me.Close()
    End Sub

    Private Sub frmImporteDinDep_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focusing on Shown fires the GotFocus handler, which colors the box and selects its text.
        Me.txtImporte.Focus()
    End Sub
    ''' <summary>
    ''' All twelve keypad buttons share this handler, passing the pressed button on.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click, Button8.Click, Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button3.Click, Button2.Click, Button12.Click, Button11.Click, Button10.Click, Button1.Click
        EscribirTeclado(sender)
    End Sub

End Class
