Partial Public Class frm_Principal
    Inherits Form

    ''' <summary>
    ''' The window's layout (its designer file is not in the repository): the controls it declares,
    ''' in the places of its sibling maintenance windows: title bar, the section's fields and its
    ''' touch panel, the record buttons at the foot.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fr_cabecera = New Panel() : Me.lblTitulo = New Label() : Me.Bandera = New PictureBox() : Me.lblInfo_bandera = New Label()
        Me.ImagenTitulo = New Button() : Me.lblDll = New Label() : Me.Frame4 = New Panel() : Me.lbIdiomas = New ListBox()
        Me.fr_Zoom1 = New Button() : Me.fr_Zoom2 = New Button() : Me.fr_Zoom3 = New Button() : Me.fr_Zoom4 = New Button()
        Me.LblInfo_Zoom1 = New Label() : Me.LblInfo_Zoom2 = New Label() : Me.LblInfo_Zoom3 = New Label() : Me.LblInfo_Zoom4 = New Label()
        Me.cmd_Ayuda = New Button() : Me.cmd_Salir = New Button() : Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.frHijo = New Panel() : Me.lblCodigo = New Label() : Me.txtcodigo = New TextBox() : Me.Label2 = New Label() : Me.txtnombre = New TextBox()
        Me.fr_SeparacionH1 = New Panel() : Me.Label3 = New Label() : Me.cmdColor = New Button() : Me.Label18 = New Label()
        Me.Panel2 = New Panel() : Me.bt_botonAnt = New Button() : Me.lblPos = New Label() : Me.bt_botonSig = New Button()
        Me.Panel1 = New Panel() : Me.Label24 = New Label() : Me.panelSecciones = New PanelTactil.PanelTactil()
        Me.Panel4 = New Panel() : Me.fr_Separacion1 = New Panel() : Me.fr_Separacion2 = New Panel()
        Me.fr_botones = New Panel() : Me.cmdPrimero = New Button() : Me.cmdAnterior = New Button() : Me.cmdSiguiente = New Button() : Me.cmdUltimo = New Button()
        Me.cmdNuevo = New Button() : Me.cmdBuscar = New Button() : Me.cmdEliminar = New Button() : Me.cmdRecuperar = New Button()
        Me.fm_boton = New Panel() : Me.cmdAceptar = New Button() : Me.cmdCancelar = New Button() : Me.lblMensajeEliminar = New Label()
        Me.SuspendLayout()

        Colocar(fr_cabecera, Me, 0, 0, 800, 60) : fr_cabecera.Dock = DockStyle.Top
        Colocar(lblTitulo, fr_cabecera, 12, 14, 300, 30, "Secciones") : lblTitulo.Font = New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold)
        Colocar(ImagenTitulo, fr_cabecera, 320, 14, 32, 32)
        Colocar(lblDll, fr_cabecera, 360, 22, 120, 16) : lblDll.Visible = False
        Colocar(Bandera, fr_cabecera, 490, 14, 32, 32) : Bandera.BorderStyle = BorderStyle.FixedSingle
        Colocar(lblInfo_bandera, fr_cabecera, 450, 46, 130, 14, "Configuración regional") : lblInfo_bandera.Visible = False
        Colocar(fr_Zoom1, fr_cabecera, 530, 18, 24, 24, "1") : Colocar(fr_Zoom2, fr_cabecera, 556, 18, 24, 24, "2")
        Colocar(fr_Zoom3, fr_cabecera, 582, 18, 24, 24, "3") : Colocar(fr_Zoom4, fr_cabecera, 608, 18, 24, 24, "4")
        Colocar(LblInfo_Zoom1, fr_cabecera, 530, 44, 120, 14, "Reducir resolución") : Colocar(LblInfo_Zoom2, fr_cabecera, 530, 44, 120, 14, "Cambiar colores")
        Colocar(LblInfo_Zoom3, fr_cabecera, 530, 44, 120, 14) : Colocar(LblInfo_Zoom4, fr_cabecera, 530, 44, 120, 14)
        For Each l As Label In {LblInfo_Zoom1, LblInfo_Zoom2, LblInfo_Zoom3, LblInfo_Zoom4} : l.Visible = False : Next
        Colocar(Frame4, fr_cabecera, 640, 4, 10, 10) : Frame4.Visible = False
        Colocar(lbIdiomas, Frame4, 0, 0, 10, 10)
        Colocar(BotonAyuda1, fr_cabecera, 660, 10, 40, 40)
        Colocar(cmd_Ayuda, fr_cabecera, 704, 14, 40, 32, "?")
        Colocar(cmd_Salir, fr_cabecera, 748, 14, 44, 32, "Salir")

        Colocar(fr_botones, Me, 0, 530, 800, 70) : fr_botones.Dock = DockStyle.Bottom
        Dim x As Integer = 8
        For Each b As Button In {cmdPrimero, cmdAnterior, cmdSiguiente, cmdUltimo, cmdNuevo, cmdBuscar, cmdEliminar, cmdRecuperar}
            Colocar(b, fr_botones, x, 8, 90, 30) : x += 96
        Next
        cmdPrimero.Text = "|<" : cmdAnterior.Text = "<" : cmdSiguiente.Text = ">" : cmdUltimo.Text = ">|"
        cmdNuevo.Text = "Nuevo" : cmdBuscar.Text = "Buscar" : cmdEliminar.Text = "Eliminar" : cmdRecuperar.Text = "Recuperar"
        Colocar(lblMensajeEliminar, fr_botones, 8, 44, 400, 20, "¿Desea eliminar esta sección?") : lblMensajeEliminar.Visible = False
        Colocar(fm_boton, fr_botones, 580, 38, 212, 30) : fm_boton.Visible = False
        Colocar(cmdAceptar, fm_boton, 0, 0, 100, 30, "Aceptar") : Colocar(cmdCancelar, fm_boton, 106, 0, 100, 30, "Cancelar")

        Colocar(frHijo, Me, 0, 60, 800, 470) : frHijo.Dock = DockStyle.Fill
        Colocar(lblCodigo, frHijo, 20, 20, 80, 20, "Código") : Colocar(txtcodigo, frHijo, 110, 18, 100, 20) : txtcodigo.ReadOnly = True
        Colocar(Label2, frHijo, 20, 50, 80, 20, "Nombre") : Colocar(txtnombre, frHijo, 110, 48, 300, 20)
        Colocar(Label3, frHijo, 20, 80, 80, 20, "Color") : Colocar(cmdColor, frHijo, 110, 76, 100, 26)
        Colocar(Label18, frHijo, 440, 20, 80, 20, "Posición")
        Colocar(Panel2, frHijo, 520, 14, 130, 30)
        Colocar(bt_botonAnt, Panel2, 0, 2, 30, 26, "<") : Colocar(lblPos, Panel2, 34, 6, 60, 20, "0") : Colocar(bt_botonSig, Panel2, 98, 2, 30, 26, ">")
        lblPos.TextAlign = ContentAlignment.MiddleCenter
        Colocar(fr_SeparacionH1, frHijo, 20, 112, 760, 2) : fr_SeparacionH1.BorderStyle = BorderStyle.FixedSingle
        Colocar(Panel1, frHijo, 20, 120, 760, 24) : Colocar(Label24, Panel1, 0, 2, 300, 20, "Secciones")
        Colocar(Panel4, frHijo, 20, 148, 760, 310)
        Colocar(panelSecciones, Panel4, 0, 0, 760, 310) : panelSecciones.Dock = DockStyle.Fill
        panelSecciones.NumFilasPanelInterno = 3 : panelSecciones.NumColumnasPanelInterno = 5
        Colocar(fr_Separacion1, frHijo, 20, 460, 2, 2) : Colocar(fr_Separacion2, frHijo, 24, 460, 2, 2)

        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New Size(800, 600)
        Me.Controls.SetChildIndex(frHijo, 0)
        Me.Name = "frm_Principal"
        ' Each control is named after its field, as a designer names them (WithEvents fields are kept as _Name).
        For Each campo In GetType(frm_Principal).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If TypeOf campo.GetValue(Me) Is Control AndAlso campo.Name.StartsWith("_") Then CType(campo.GetValue(Me), Control).Name = campo.Name.Substring(1)
        Next
        Me.Text = "Secciones"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

    Private Shared Sub Colocar(c As Control, padre As Control, x As Integer, y As Integer, ancho As Integer, alto As Integer, Optional texto As String = Nothing)
        c.SetBounds(x, y, ancho, alto)
        If texto IsNot Nothing Then c.Text = texto
        padre.Controls.Add(c)
    End Sub

End Class
