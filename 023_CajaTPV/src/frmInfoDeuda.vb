Public Class frmInfoDeuda
    Dim _codCliente As Long
    Dim _nomCliente As String
    Dim L_Colores As Utilidades.Colorear

    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal codCliente As Long, ByVal nomCliente As String, ByVal importeDeuda As Double)

        ' L_Colores must be created here, before lanzarPrincipal, because that method calls
        ' ColorearFormulario on it.
        L_Colores = New Utilidades.Colorear(objGlobal.GetDatabase, objGlobal.ImpresoraPredeterminada, objGlobal.LanguageSystem, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".ModuleTPV." & Me.GetType.ToString)

        ' Colocar el formulario
        lanzarPrincipal(tamaño, posicion)
        ' Runs after lanzarPrincipal has created the controls and before the placeholder
        ' replacement, so the replacement acts on the translated label text.
        Traducir()
        _codCliente = codCliente
        _nomCliente = nomCliente
        lblInfoDeuda.Text = lblInfoDeuda.Text.Replace("@NOMBRE", _nomCliente)
        lblInfoDeuda.Text = lblInfoDeuda.Text.Replace("@IMPORTE", FormatNumber(importeDeuda, objGlobal.NDecimalesImportes))

        Dim deuda As Double = 0

        ' Panel6 keeps its designer visibility unless TieneDeuda returns True. The amount is shown
        ' with NDecimalesImportes decimal places.
        If objGlobal.LlamadasWS.TieneDeuda(objGlobal.UsuarioTPV, _codCliente, deuda) Then
            lblDeudaCliente.Text = FormatNumber(deuda, objGlobal.NDecimalesImportes)
            Panel6.Visible = True
        End If

    End Sub


    Private Sub Traducir()
        ' Cargar idioma
        If objGlobal.LanguageSystem <> "es" Then
            ' Each call stores a new Idiomas in the shared objGlobal.LanguageForm.
            objGlobal.LanguageForm = New Utilidades.Idiomas
            objGlobal.LanguageForm.TraducirFormulario(objGlobal.GetDatabase, Me)
        End If
    End Sub

    '**********************************************
    '*      F U N C I O N   C E N T R A L
    '**********************************************
    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)

        ' Cargar el formulario
        InitializeComponent()

        ' Aplicar una plantilla de colores y fuentes.
        L_Colores.ColorearFormulario(Me)

        ' Cambiar el tamaño del formulario (false => recalcular posición y tamaño)
        objGlobal.ApisComunes.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, False)

        ' Colocar el formulario dentro del Panel.
        Me.Top = posicion.Y
        Me.Left = posicion.X

    End Sub

    Private Sub cmdCancelarDeuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarDeuda.Click
        ' Both buttons close the form, and the caller tells them apart only by DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdAceptarDeuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptarDeuda.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
