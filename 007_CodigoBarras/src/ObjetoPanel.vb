''' <summary>
''' A user control whose clickable face is either a button or a picture box, with a label, and whose
''' properties forward appearance settings straight to those inner controls. The constructor puts
''' the button at the top-left corner with the picture box's size, so switching between the two
''' faces keeps the same area. MostrarBoton and MostrarImagen set one shared state from opposite
''' sides: with an image they toggle the pair in opposite directions, and without one the button is
''' always shown. Clicks on either face raise ClickBoton with the panel itself as contenedor, and
''' Valor carries arbitrary data so a handler can tell panels apart.
''' </summary>
Public Class ObjetoPanel
    Private _valor As Object = Nothing
    Public Event ClickBoton(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    Public Event MouseMouveBoton(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    Public Sub New()
        InitializeComponent()
        Me.cmdBoton.Top = 0
        Me.cmdBoton.Left = 0
        Me.cmdBoton.Height = Me.picImagen.Height
        Me.cmdBoton.Width = Me.picImagen.Width
        Me.cmdBoton.Tag = "0"
        Me.lblTexto.Tag = "0"
        Me.picImagen.Tag = "0"
    End Sub
    ''' <summary>
    ''' Never read inside this class. It lets a ClickBoton handler recover per-panel data through
    ''' the contenedor argument.
    ''' </summary>
    Public Property Valor() As Object
        Get
            Return _valor
        End Get
        Set(ByVal Value As Object)
            _valor = Value
        End Set
    End Property
    Public Property MostrarBoton() As Boolean
        Get
            Return Me.cmdBoton.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' Without an image the passed value is ignored: the button is forced visible and the
            ' picture hidden, so no empty picture box is shown. Set ImagenPictureBox first if the
            ' picture face is wanted.
            If (Me.picImagen.Image Is Nothing) Then
                Me.cmdBoton.Visible = True
                Me.picImagen.Visible = False
            Else
                Me.cmdBoton.Visible = Value
                Me.picImagen.Visible = Not Value
            End If
        End Set
    End Property
    Public Property MostrarImagen() As Boolean
        Get
            Return Me.picImagen.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' Mirror of MostrarBoton: true shows the picture and hides the button, but only when
            ' an image is present.
            If (Me.picImagen.Image Is Nothing) Then
                Me.cmdBoton.Visible = True
                Me.picImagen.Visible = False
            Else
                Me.cmdBoton.Visible = Not Value
                Me.picImagen.Visible = Value
            End If
        End Set
    End Property
    Public Property ImagenPictureBox() As Image
        Get
            Return Me.picImagen.Image
        End Get
        Set(ByVal Value As Image)
            ' Assigning an image does not change which face is visible. MostrarImagen or
            ' MostrarBoton must be set afterwards to switch.
            Me.picImagen.Image = Value
        End Set
    End Property
    Public Property ColorPictureBox() As Color
        Get
            Return Me.picImagen.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.picImagen.BackColor = Value
        End Set
    End Property
    Public Property ImagenBoton() As Image
        Get
            Return Me.cmdBoton.Image
        End Get
        Set(ByVal Value As Image)
            Me.cmdBoton.Image = Value
        End Set
    End Property
    Public Property ColorBoton() As Color
        Get
            Return Me.cmdBoton.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.cmdBoton.BackColor = Value
        End Set
    End Property
    Public Property ColorMarcoBoton() As Color
        Get
            Return Me.cmdBoton.FlatAppearance.BorderColor
        End Get
        Set(ByVal Value As Color)
            Me.cmdBoton.FlatAppearance.BorderColor = Value
        End Set
    End Property
    Public Property TextoBoton() As String
        Get
            Return Me.cmdBoton.Text
        End Get
        Set(ByVal Value As String)
            Me.cmdBoton.Text = Value
        End Set
    End Property
    Public Property FuenteTextoBoton() As Font
        Get
            Return Me.cmdBoton.Font
        End Get
        Set(ByVal Value As Font)
            Me.cmdBoton.Font = Value
        End Set
    End Property
    Public Property ColorLetraBoton() As Color
        Get
            Return Me.cmdBoton.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.cmdBoton.ForeColor = Value
        End Set
    End Property
    Public Property ModoTamañoImagenPictureBox() As PictureBoxSizeMode
        Get
            Return Me.picImagen.SizeMode
        End Get
        Set(ByVal Value As PictureBoxSizeMode)
            Me.picImagen.SizeMode = Value
        End Set
    End Property
    Public Property FuenteLabel() As Font
        Get
            Return Me.lblTexto.Font
        End Get
        Set(ByVal Value As Font)
            Me.lblTexto.Font = Value
        End Set
    End Property
    Public Property TextoLabel() As String
        Get
            Return Me.lblTexto.Text
        End Get
        Set(ByVal Value As String)
            Me.lblTexto.Text = Value
        End Set
    End Property
    Public Property ColorLetraLabel() As Color
        Get
            Return Me.lblTexto.ForeColor
        End Get
        Set(ByVal Value As Color)
            Me.lblTexto.ForeColor = Value
        End Set
    End Property
    Public Property ColorFondoLabel() As Color
        Get
            Return Me.lblTexto.BackColor
        End Get
        Set(ByVal Value As Color)
            Me.lblTexto.BackColor = Value
        End Set
    End Property
    Public Property AlineacionTextoLabel() As System.Drawing.ContentAlignment
        Get
            Return Me.lblTexto.TextAlign
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            Me.lblTexto.TextAlign = Value
        End Set
    End Property
    Public Property VisibleLabel() As Boolean
        Get
            Return Me.lblTexto.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.lblTexto.Visible = Value
            ' The faces take the full height when the label is hidden, or the remainder when it is
            ' shown. For example, a 100-high panel with a 20-high label gives faces 100 high or 80
            ' high. Heights are recomputed only when this property is set.
            If (Value = False) Then
                Me.picImagen.Height = Me.Height
                Me.cmdBoton.Height = Me.Height
            Else
                Me.picImagen.Height = Me.Height - Me.lblTexto.Height
                Me.cmdBoton.Height = Me.Height - Me.lblTexto.Height
            End If
        End Set
    End Property
    ''' <summary>
    ''' Both faces raise the same event. The sender is the inner control that was clicked, and
    ''' contenedor is this panel.
    ''' </summary>
    Private Sub cmdBoton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoton.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub
    Private Sub picImagen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picImagen.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub
    ''' <summary>
    ''' In this class only movement over the button is forwarded, so moving over the picture face
    ''' raises nothing.
    ''' </summary>
    Private Sub cmdBoton_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cmdBoton.MouseMove
        RaiseEvent MouseMouveBoton(sender, Me)
    End Sub
End Class
