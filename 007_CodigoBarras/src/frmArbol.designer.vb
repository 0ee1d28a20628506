Partial Class frmArbol
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents ImagenTitulo As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lblPregunta As Label
    Friend WithEvents txtRespuestaTexto As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents trvEnlaces As TreeView
    Friend WithEvents cmdBuscar As Button
    Friend WithEvents txtBuscar As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtRespuestaCliente As TextBox
    Friend WithEvents lblNoEncontrado As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents LocucionVozMiniTexto1 As LocucionVoz.LocucionVozMiniTexto
    Friend WithEvents pgBuscar As ProgressBar
    Friend WithEvents tmrBarra As Timer
    Friend WithEvents tmrLectura As Timer
    Friend WithEvents LocucionVozTextoLectura As LocucionVoz.LocucionVozTexto
    Friend WithEvents Button4 As Button
    Friend WithEvents tmrResalto As Timer
    Friend WithEvents lblNumVelocidad As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents PanelTeclado As Panel
    Friend WithEvents Button24 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button32 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    ''' <summary>
    ''' The controls the form's code declares and handles, plainly placed: title bar, search box with
    ''' its on-screen keyboard, the help tree, the answer boxes and the reading-speed bar.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.Panel1 = New Panel() : Me.ImagenTitulo = New Button() : Me.lblTitulo = New Label() : Me.fr_SeparacionH1 = New Panel()
        Me.Panel3 = New Panel() : Me.Panel2 = New Panel() : Me.cmd_Salir = New Button()
        Me.Label14 = New Label() : Me.txtBuscar = New TextBox() : Me.cmdBuscar = New Button() : Me.btnMostrarTeclado = New Button()
        Me.LocucionVozMiniTexto1 = New LocucionVoz.LocucionVozMiniTexto() : Me.pgBuscar = New ProgressBar() : Me.trvEnlaces = New TreeView()
        Me.lblNoEncontrado = New Label() : Me.lblPregunta = New Label() : Me.Label1 = New Label() : Me.txtRespuestaTexto = New TextBox()
        Me.LocucionVozTextoLectura = New LocucionVoz.LocucionVozTexto() : Me.Label3 = New Label() : Me.txtRespuestaCliente = New TextBox()
        Me.Label2 = New Label() : Me.TrackBar1 = New TrackBar() : Me.lblNumVelocidad = New Label()
        Me.Button1 = New Button() : Me.Button2 = New Button() : Me.Button3 = New Button() : Me.Button4 = New Button()
        Me.Button5 = New Button() : Me.Button6 = New Button() : Me.Button18 = New Button() : Me.PanelTeclado = New Panel()
        Me.tmrBarra = New Timer(Me._components) : Me.tmrLectura = New Timer(Me._components) : Me.tmrResalto = New Timer(Me._components)
        Me.SuspendLayout()

        Me.Panel1.SetBounds(0, 0, 1036, 60) : Me.Panel1.Controls.AddRange(New Control() {Me.ImagenTitulo, Me.lblTitulo})
        Me.ImagenTitulo.SetBounds(10, 8, 44, 44) : Me.ImagenTitulo.FlatStyle = FlatStyle.Flat
        Me.lblTitulo.SetBounds(64, 15, 700, 30) : Me.lblTitulo.Font = New Font("Arial", 15.75!, FontStyle.Bold) : Me.lblTitulo.Text = "Manual de ayuda"
        Me.fr_SeparacionH1.SetBounds(0, 60, 1036, 4)

        Me.Label14.SetBounds(20, 75, 300, 20) : Me.Label14.Text = "Buscar"
        Me.txtBuscar.SetBounds(20, 98, 420, 26) : Me.txtBuscar.Font = New Font("Arial", 12.0!)
        Me.LocucionVozMiniTexto1.Size = New Size(11, 11)
        Me.cmdBuscar.SetBounds(460, 96, 110, 30) : Me.cmdBuscar.Text = "Buscar"
        Me.btnMostrarTeclado.SetBounds(580, 96, 110, 30) : Me.btnMostrarTeclado.Text = "Teclado"
        Me.Button1.SetBounds(700, 96, 110, 30) : Me.Button1.Text = "Limpiar"
        Me.pgBuscar.SetBounds(20, 130, 420, 10) : Me.pgBuscar.Visible = False
        Me.trvEnlaces.SetBounds(20, 145, 420, 430)
        Me.lblNoEncontrado.SetBounds(20, 580, 420, 20) : Me.lblNoEncontrado.Visible = False : Me.lblNoEncontrado.Text = "No encontrado"

        Me.lblPregunta.SetBounds(460, 145, 550, 40)
        Me.Label1.SetBounds(460, 190, 300, 20) : Me.Label1.Text = "Respuesta"
        Me.txtRespuestaTexto.SetBounds(460, 230, 550, 200) : Me.txtRespuestaTexto.Multiline = True : Me.txtRespuestaTexto.ScrollBars = ScrollBars.Vertical : Me.txtRespuestaTexto.ReadOnly = True
        Me.LocucionVozTextoLectura.Size = New Size(40, 20)
        Me.Label3.SetBounds(460, 440, 300, 20) : Me.Label3.Text = "Enlace"
        Me.txtRespuestaCliente.SetBounds(460, 462, 430, 26) : Me.txtRespuestaCliente.ReadOnly = True
        Me.Button2.SetBounds(900, 460, 110, 30) : Me.Button2.Text = "Abrir"
        Me.Label2.SetBounds(460, 500, 120, 20) : Me.Label2.Text = "Velocidad"
        Me.TrackBar1.SetBounds(580, 495, 300, 45) : Me.TrackBar1.Minimum = 10 : Me.TrackBar1.Maximum = 1000 : Me.TrackBar1.Value = 100
        Me.lblNumVelocidad.SetBounds(890, 500, 60, 20) : Me.lblNumVelocidad.Text = "100"
        Me.Button3.SetBounds(460, 545, 130, 30) : Me.Button3.Text = "Vídeos"
        Me.Button4.SetBounds(600, 545, 130, 30) : Me.Button4.Text = "Ayuda"
        Me.Button5.SetBounds(740, 545, 130, 30) : Me.Button5.Text = "Tutorial"
        Me.Button6.SetBounds(880, 545, 130, 30) : Me.Button6.Text = "Manual"
        Me.Button18.SetBounds(880, 580, 130, 30) : Me.Button18.Text = "Reiniciar"

        ' On-screen keyboard: one button a letter (its Tag is the character) and the command keys.
        Me.PanelTeclado.SetBounds(20, 145, 420, 260) : Me.PanelTeclado.Visible = False
        Dim teclas As String() = {"Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P", "A", "S", "D", "F", "G", "H", "J", "K", "L", "Ñ", "Z", "X", "C", "V", "B", "N", "M", "Supr1", "EspaciuO", "BuscaR"}
        Me.Button24 = New Button() : Me.Button25 = New Button() : Me.Button26 = New Button() : Me.Button27 = New Button() : Me.Button28 = New Button()
        Me.Button32 = New Button() : Me.Button33 = New Button() : Me.Button11 = New Button() : Me.Button13 = New Button() : Me.Button10 = New Button()
        Me.Button14 = New Button() : Me.Button9 = New Button() : Me.Button15 = New Button() : Me.Button16 = New Button() : Me.Button17 = New Button()
        Me.Button21 = New Button() : Me.Button22 = New Button() : Me.Button34 = New Button() : Me.Button35 = New Button() : Me.Button36 = New Button()
        Me.Button23 = New Button() : Me.Button29 = New Button() : Me.Button30 = New Button() : Me.Button31 = New Button() : Me.Button12 = New Button()
        Me.Button8 = New Button() : Me.Button7 = New Button() : Me.Button19 = New Button() : Me.Button20 = New Button() : Me.Button37 = New Button()
        Dim botones As Button() = {Button24, Button25, Button26, Button27, Button28, Button32, Button33, Button11, Button13, Button10,
                                   Button14, Button9, Button15, Button16, Button17, Button21, Button22, Button34, Button35, Button36,
                                   Button23, Button29, Button30, Button31, Button12, Button8, Button7, Button19, Button20, Button37}
        For i As Integer = 0 To botones.Length - 1
            botones(i).Tag = teclas(i)
            botones(i).Text = If(teclas(i).Length = 1, teclas(i), Choose(i - 26, "<-", "Espacio", "Buscar"))
            botones(i).SetBounds(5 + (i Mod 10) * 41, 5 + (i \ 10) * 60, If(i >= 27, 120, 39), 55)
            If i >= 27 Then botones(i).Left = 5 + (i - 27) * 135
            Me.PanelTeclado.Controls.Add(botones(i))
        Next

        Me.Panel3.SetBounds(0, 64, 1036, 620)
        Me.Panel3.Controls.AddRange(New Control() {Me.PanelTeclado, Me.Label14, Me.txtBuscar, Me.LocucionVozMiniTexto1, Me.cmdBuscar, Me.btnMostrarTeclado, Me.Button1,
                                    Me.pgBuscar, Me.trvEnlaces, Me.lblNoEncontrado, Me.lblPregunta, Me.Label1, Me.txtRespuestaTexto, Me.LocucionVozTextoLectura,
                                    Me.Label3, Me.txtRespuestaCliente, Me.Button2, Me.Label2, Me.TrackBar1, Me.lblNumVelocidad,
                                    Me.Button3, Me.Button4, Me.Button5, Me.Button6, Me.Button18})
        Me.Panel2.SetBounds(0, 684, 1036, 60) : Me.Panel2.Controls.Add(Me.cmd_Salir)
        Me.cmd_Salir.SetBounds(412, 8, 212, 44) : Me.cmd_Salir.Text = "Salir"
        Me.tmrBarra.Interval = 100 : Me.tmrLectura.Interval = 100 : Me.tmrResalto.Interval = 500

        Me.ClientSize = New Size(1036, 744)
        Me.Controls.AddRange(New Control() {Me.Panel1, Me.fr_SeparacionH1, Me.Panel3, Me.Panel2})
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Name = "frmArbol"
        Me.Text = "Ayuda"
        Me.ResumeLayout(False)
    End Sub

End Class
