Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Principal))
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.lbIdiomas = New System.Windows.Forms.ListBox()
        Me.fr_Zoom4 = New System.Windows.Forms.Button()
        Me.fr_Zoom3 = New System.Windows.Forms.Button()
        Me.fr_Zoom2 = New System.Windows.Forms.Button()
        Me.fr_Zoom1 = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.lblDll = New System.Windows.Forms.Label()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.fm_boton = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblMensajeEliminar = New System.Windows.Forms.Label()
        Me.cmdContConfi = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdRecuperar = New System.Windows.Forms.Button()
        Me.cmdUltimo = New System.Windows.Forms.Button()
        Me.cmdSiguiente = New System.Windows.Forms.Button()
        Me.cmdAnterior = New System.Windows.Forms.Button()
        Me.cmdPrimero = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.chkControlHorario = New System.Windows.Forms.CheckBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdQuitarColor = New System.Windows.Forms.Button()
        Me.cmdQuitarFoto = New System.Windows.Forms.Button()
        Me.lblEjemploColor = New System.Windows.Forms.Label()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.picColor = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblPos = New System.Windows.Forms.Label()
        Me.bt_botonSig = New System.Windows.Forms.Button()
        Me.bt_botonAnt = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkCaja = New System.Windows.Forms.CheckBox()
        Me.chkComercial = New System.Windows.Forms.CheckBox()
        Me.dpFechaBaja = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSS = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAgenda = New System.Windows.Forms.CheckBox()
        Me.dpFechaAlta = New System.Windows.Forms.DateTimePicker()
        Me.cbSexo = New System.Windows.Forms.ComboBox()
        Me.dpCumpleaños = New System.Windows.Forms.DateTimePicker()
        Me.txtNIF = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTlfFijo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPoblacion = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTlfMovil = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grid_Empleados = New System.Windows.Forms.DataGridView()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apellidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtapellidos = New System.Windows.Forms.TextBox()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom2 = New System.Windows.Forms.Label()
        Me.lblInfo_bandera = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom1 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom4 = New System.Windows.Forms.Label()
        Me.LblInfo_Zoom3 = New System.Windows.Forms.Label()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me.components)
        Me.chkNivelAcceso = New System.Windows.Forms.CheckBox()
        Me.fr_cabecera.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        Me.fm_boton.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frHijo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_Empleados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.Frame4)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.frHijo)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom2)
        Me.fr_cabecera.Controls.Add(Me.lblInfo_bandera)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom1)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom4)
        Me.fr_cabecera.Controls.Add(Me.LblInfo_Zoom3)
        resources.ApplyResources(Me.fr_cabecera, "fr_cabecera")
        Me.fr_cabecera.Name = "fr_cabecera"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Frame4.Controls.Add(Me.lbIdiomas)
        Me.Frame4.Controls.Add(Me.fr_Zoom4)
        Me.Frame4.Controls.Add(Me.fr_Zoom3)
        Me.Frame4.Controls.Add(Me.fr_Zoom2)
        Me.Frame4.Controls.Add(Me.fr_Zoom1)
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.Name = "Frame4"
        '
        'lbIdiomas
        '
        Me.lbIdiomas.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.lbIdiomas, "lbIdiomas")
        Me.lbIdiomas.FormattingEnabled = True
        Me.lbIdiomas.Items.AddRange(New Object() {resources.GetString("lbIdiomas.Items"), resources.GetString("lbIdiomas.Items1"), resources.GetString("lbIdiomas.Items2"), resources.GetString("lbIdiomas.Items3"), resources.GetString("lbIdiomas.Items4"), resources.GetString("lbIdiomas.Items5"), resources.GetString("lbIdiomas.Items6")})
        Me.lbIdiomas.Name = "lbIdiomas"
        '
        'fr_Zoom4
        '
        Me.fr_Zoom4.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.fr_Zoom4, "fr_Zoom4")
        Me.fr_Zoom4.Name = "fr_Zoom4"
        Me.fr_Zoom4.UseVisualStyleBackColor = False
        '
        'fr_Zoom3
        '
        Me.fr_Zoom3.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_Zoom3, "fr_Zoom3")
        Me.fr_Zoom3.Name = "fr_Zoom3"
        Me.fr_Zoom3.UseVisualStyleBackColor = False
        '
        'fr_Zoom2
        '
        Me.fr_Zoom2.BackColor = System.Drawing.Color.DarkGray
        Me.fr_Zoom2.FlatAppearance.BorderColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.fr_Zoom2, "fr_Zoom2")
        Me.fr_Zoom2.Name = "fr_Zoom2"
        Me.fr_Zoom2.UseVisualStyleBackColor = False
        '
        'fr_Zoom1
        '
        Me.fr_Zoom1.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.fr_Zoom1, "fr_Zoom1")
        Me.fr_Zoom1.Name = "fr_Zoom1"
        Me.fr_Zoom1.UseVisualStyleBackColor = False
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ImagenTitulo, "ImagenTitulo")
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.lblDll)
        Me.fr_botones.Controls.Add(Me.BotonAyuda1)
        Me.fr_botones.Controls.Add(Me.fm_boton)
        Me.fr_botones.Controls.Add(Me.cmdContConfi)
        Me.fr_botones.Controls.Add(Me.cmdEliminar)
        Me.fr_botones.Controls.Add(Me.cmdBuscar)
        Me.fr_botones.Controls.Add(Me.cmdNuevo)
        Me.fr_botones.Controls.Add(Me.cmdRecuperar)
        Me.fr_botones.Controls.Add(Me.cmdUltimo)
        Me.fr_botones.Controls.Add(Me.cmdSiguiente)
        Me.fr_botones.Controls.Add(Me.cmdAnterior)
        Me.fr_botones.Controls.Add(Me.cmdPrimero)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        resources.ApplyResources(Me.fr_botones, "fr_botones")
        Me.fr_botones.Name = "fr_botones"
        '
        'lblDll
        '
        resources.ApplyResources(Me.lblDll, "lblDll")
        Me.lblDll.Name = "lblDll"
        '
        'BotonAyuda1
        '
        resources.ApplyResources(Me.BotonAyuda1, "BotonAyuda1")
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.WebAyuda = "http://www.ayuda.example"
        '
        'fm_boton
        '
        Me.fm_boton.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.fm_boton.Controls.Add(Me.cmdCancelar)
        Me.fm_boton.Controls.Add(Me.cmdAceptar)
        Me.fm_boton.Controls.Add(Me.lblMensajeEliminar)
        resources.ApplyResources(Me.fm_boton, "fm_boton")
        Me.fm_boton.Name = "fm_boton"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.cmdCancelar, "cmdCancelar")
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.cmdAceptar, "cmdAceptar")
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'lblMensajeEliminar
        '
        Me.lblMensajeEliminar.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.lblMensajeEliminar, "lblMensajeEliminar")
        Me.lblMensajeEliminar.Name = "lblMensajeEliminar"
        '
        'cmdContConfi
        '
        Me.cmdContConfi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdContConfi, "cmdContConfi")
        Me.cmdContConfi.Name = "cmdContConfi"
        Me.cmdContConfi.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdEliminar, "cmdEliminar")
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdBuscar, "cmdBuscar")
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdNuevo, "cmdNuevo")
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'cmdRecuperar
        '
        Me.cmdRecuperar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdRecuperar, "cmdRecuperar")
        Me.cmdRecuperar.Name = "cmdRecuperar"
        Me.cmdRecuperar.UseVisualStyleBackColor = False
        '
        'cmdUltimo
        '
        Me.cmdUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdUltimo, "cmdUltimo")
        Me.cmdUltimo.Name = "cmdUltimo"
        Me.cmdUltimo.UseVisualStyleBackColor = False
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdSiguiente, "cmdSiguiente")
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.UseVisualStyleBackColor = False
        '
        'cmdAnterior
        '
        Me.cmdAnterior.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdAnterior, "cmdAnterior")
        Me.cmdAnterior.Name = "cmdAnterior"
        Me.cmdAnterior.UseVisualStyleBackColor = False
        '
        'cmdPrimero
        '
        Me.cmdPrimero.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmdPrimero, "cmdPrimero")
        Me.cmdPrimero.Name = "cmdPrimero"
        Me.cmdPrimero.UseVisualStyleBackColor = False
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmd_Ayuda, "cmd_Ayuda")
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.cmd_Salir, "cmd_Salir")
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'Bandera
        '
        resources.ApplyResources(Me.Bandera, "Bandera")
        Me.Bandera.Name = "Bandera"
        Me.Bandera.TabStop = False
        '
        'lblTitulo
        '
        resources.ApplyResources(Me.lblTitulo, "lblTitulo")
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Name = "lblTitulo"
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.frHijo.Controls.Add(Me.chkNivelAcceso)
        Me.frHijo.Controls.Add(Me.chkControlHorario)
        Me.frHijo.Controls.Add(Me.txtObservaciones)
        Me.frHijo.Controls.Add(Me.Label9)
        Me.frHijo.Controls.Add(Me.Panel3)
        Me.frHijo.Controls.Add(Me.Panel4)
        Me.frHijo.Controls.Add(Me.chkCaja)
        Me.frHijo.Controls.Add(Me.chkComercial)
        Me.frHijo.Controls.Add(Me.dpFechaBaja)
        Me.frHijo.Controls.Add(Me.Label3)
        Me.frHijo.Controls.Add(Me.txtSS)
        Me.frHijo.Controls.Add(Me.Label1)
        Me.frHijo.Controls.Add(Me.chkAgenda)
        Me.frHijo.Controls.Add(Me.dpFechaAlta)
        Me.frHijo.Controls.Add(Me.cbSexo)
        Me.frHijo.Controls.Add(Me.dpCumpleaños)
        Me.frHijo.Controls.Add(Me.txtNIF)
        Me.frHijo.Controls.Add(Me.Label22)
        Me.frHijo.Controls.Add(Me.Label21)
        Me.frHijo.Controls.Add(Me.Label18)
        Me.frHijo.Controls.Add(Me.Label19)
        Me.frHijo.Controls.Add(Me.txtCategoria)
        Me.frHijo.Controls.Add(Me.Label16)
        Me.frHijo.Controls.Add(Me.txtTlfFijo)
        Me.frHijo.Controls.Add(Me.Label13)
        Me.frHijo.Controls.Add(Me.txtCP)
        Me.frHijo.Controls.Add(Me.Label14)
        Me.frHijo.Controls.Add(Me.txtProvincia)
        Me.frHijo.Controls.Add(Me.Label11)
        Me.frHijo.Controls.Add(Me.txtPoblacion)
        Me.frHijo.Controls.Add(Me.Label12)
        Me.frHijo.Controls.Add(Me.txtDireccion)
        Me.frHijo.Controls.Add(Me.Label10)
        Me.frHijo.Controls.Add(Me.txtTlfMovil)
        Me.frHijo.Controls.Add(Me.Label6)
        Me.frHijo.Controls.Add(Me.Panel1)
        Me.frHijo.Controls.Add(Me.txtapellidos)
        Me.frHijo.Controls.Add(Me.txtnombre)
        Me.frHijo.Controls.Add(Me.Label2)
        Me.frHijo.Controls.Add(Me.txtcodigo)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH1)
        Me.frHijo.Controls.Add(Me.Label4)
        Me.frHijo.Controls.Add(Me.lblCodigo)
        resources.ApplyResources(Me.frHijo, "frHijo")
        Me.frHijo.Name = "frHijo"
        '
        'chkControlHorario
        '
        resources.ApplyResources(Me.chkControlHorario, "chkControlHorario")
        Me.chkControlHorario.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkControlHorario.Name = "chkControlHorario"
        Me.chkControlHorario.UseVisualStyleBackColor = False
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtObservaciones, "txtObservaciones")
        Me.txtObservaciones.Name = "txtObservaciones"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Name = "Label9"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Controls.Add(Me.cmdQuitarColor)
        Me.Panel3.Controls.Add(Me.cmdQuitarFoto)
        Me.Panel3.Controls.Add(Me.lblEjemploColor)
        Me.Panel3.Controls.Add(Me.picFoto)
        Me.Panel3.Controls.Add(Me.picColor)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'cmdQuitarColor
        '
        Me.cmdQuitarColor.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.cmdQuitarColor, "cmdQuitarColor")
        Me.cmdQuitarColor.Name = "cmdQuitarColor"
        Me.cmdQuitarColor.UseVisualStyleBackColor = False
        '
        'cmdQuitarFoto
        '
        Me.cmdQuitarFoto.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.cmdQuitarFoto, "cmdQuitarFoto")
        Me.cmdQuitarFoto.Name = "cmdQuitarFoto"
        Me.cmdQuitarFoto.UseVisualStyleBackColor = False
        '
        'lblEjemploColor
        '
        Me.lblEjemploColor.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblEjemploColor, "lblEjemploColor")
        Me.lblEjemploColor.Name = "lblEjemploColor"
        '
        'picFoto
        '
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.picFoto, "picFoto")
        Me.picFoto.Name = "picFoto"
        Me.picFoto.TabStop = False
        '
        'picColor
        '
        Me.picColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picColor, "picColor")
        Me.picColor.Name = "picColor"
        Me.picColor.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Controls.Add(Me.lblPos)
        Me.Panel4.Controls.Add(Me.bt_botonSig)
        Me.Panel4.Controls.Add(Me.bt_botonAnt)
        Me.Panel4.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lblPos
        '
        resources.ApplyResources(Me.lblPos, "lblPos")
        Me.lblPos.Name = "lblPos"
        '
        'bt_botonSig
        '
        Me.bt_botonSig.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.bt_botonSig, "bt_botonSig")
        Me.bt_botonSig.Name = "bt_botonSig"
        Me.bt_botonSig.UseVisualStyleBackColor = False
        '
        'bt_botonAnt
        '
        Me.bt_botonAnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        resources.ApplyResources(Me.bt_botonAnt, "bt_botonAnt")
        Me.bt_botonAnt.Name = "bt_botonAnt"
        Me.bt_botonAnt.UseVisualStyleBackColor = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'chkCaja
        '
        resources.ApplyResources(Me.chkCaja, "chkCaja")
        Me.chkCaja.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkCaja.Name = "chkCaja"
        Me.chkCaja.UseVisualStyleBackColor = False
        '
        'chkComercial
        '
        resources.ApplyResources(Me.chkComercial, "chkComercial")
        Me.chkComercial.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkComercial.Name = "chkComercial"
        Me.chkComercial.UseVisualStyleBackColor = False
        '
        'dpFechaBaja
        '
        resources.ApplyResources(Me.dpFechaBaja, "dpFechaBaja")
        Me.dpFechaBaja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaBaja.Name = "dpFechaBaja"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
        '
        'txtSS
        '
        Me.txtSS.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtSS, "txtSS")
        Me.txtSS.Name = "txtSS"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Name = "Label1"
        '
        'chkAgenda
        '
        resources.ApplyResources(Me.chkAgenda, "chkAgenda")
        Me.chkAgenda.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkAgenda.Name = "chkAgenda"
        Me.chkAgenda.UseVisualStyleBackColor = False
        '
        'dpFechaAlta
        '
        resources.ApplyResources(Me.dpFechaAlta, "dpFechaAlta")
        Me.dpFechaAlta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaAlta.Name = "dpFechaAlta"
        '
        'cbSexo
        '
        resources.ApplyResources(Me.cbSexo, "cbSexo")
        Me.cbSexo.FormattingEnabled = True
        Me.cbSexo.Items.AddRange(New Object() {resources.GetString("cbSexo.Items"), resources.GetString("cbSexo.Items1")})
        Me.cbSexo.Name = "cbSexo"
        '
        'dpCumpleaños
        '
        resources.ApplyResources(Me.dpCumpleaños, "dpCumpleaños")
        Me.dpCumpleaños.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpCumpleaños.Name = "dpCumpleaños"
        '
        'txtNIF
        '
        Me.txtNIF.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtNIF, "txtNIF")
        Me.txtNIF.Name = "txtNIF"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Name = "Label21"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.Name = "Label19"
        '
        'txtCategoria
        '
        Me.txtCategoria.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCategoria, "txtCategoria")
        Me.txtCategoria.Name = "txtCategoria"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Name = "Label16"
        '
        'txtTlfFijo
        '
        Me.txtTlfFijo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTlfFijo, "txtTlfFijo")
        Me.txtTlfFijo.Name = "txtTlfFijo"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Name = "Label13"
        '
        'txtCP
        '
        Me.txtCP.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCP, "txtCP")
        Me.txtCP.Name = "txtCP"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Name = "Label14"
        '
        'txtProvincia
        '
        Me.txtProvincia.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtProvincia, "txtProvincia")
        Me.txtProvincia.Name = "txtProvincia"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Name = "Label11"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtPoblacion, "txtPoblacion")
        Me.txtPoblacion.Name = "txtPoblacion"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Name = "Label12"
        '
        'txtDireccion
        '
        Me.txtDireccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDireccion, "txtDireccion")
        Me.txtDireccion.Name = "txtDireccion"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Name = "Label10"
        '
        'txtTlfMovil
        '
        Me.txtTlfMovil.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTlfMovil, "txtTlfMovil")
        Me.txtTlfMovil.Name = "txtTlfMovil"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Name = "Label6"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.grid_Empleados)
        Me.Panel1.Controls.Add(Me.Label24)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'grid_Empleados
        '
        Me.grid_Empleados.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip
        Me.grid_Empleados.AllowUserToAddRows = False
        Me.grid_Empleados.AllowUserToDeleteRows = False
        Me.grid_Empleados.AllowUserToOrderColumns = True
        Me.grid_Empleados.AllowUserToResizeColumns = False
        Me.grid_Empleados.AllowUserToResizeRows = False
        Me.grid_Empleados.BackgroundColor = System.Drawing.Color.White
        Me.grid_Empleados.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Empleados.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_Empleados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Empleados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCliente, Me.Nombre, Me.Apellidos})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_Empleados.DefaultCellStyle = DataGridViewCellStyle2
        Me.grid_Empleados.GridColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.grid_Empleados, "grid_Empleados")
        Me.grid_Empleados.Name = "grid_Empleados"
        Me.grid_Empleados.ReadOnly = True
        Me.grid_Empleados.RowHeadersVisible = False
        Me.grid_Empleados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'CodigoCliente
        '
        Me.CodigoCliente.DataPropertyName = "CodigoCliente"
        resources.ApplyResources(Me.CodigoCliente, "CodigoCliente")
        Me.CodigoCliente.Name = "CodigoCliente"
        Me.CodigoCliente.ReadOnly = True
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nombre.DataPropertyName = "Nombre"
        resources.ApplyResources(Me.Nombre, "Nombre")
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        '
        'Apellidos
        '
        Me.Apellidos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Apellidos.DataPropertyName = "Apellidos"
        Me.Apellidos.FillWeight = 200.0!
        resources.ApplyResources(Me.Apellidos, "Apellidos")
        Me.Apellidos.Name = "Apellidos"
        Me.Apellidos.ReadOnly = True
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtapellidos
        '
        Me.txtapellidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtapellidos, "txtapellidos")
        Me.txtapellidos.Name = "txtapellidos"
        '
        'txtnombre
        '
        Me.txtnombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtnombre, "txtnombre")
        Me.txtnombre.Name = "txtnombre"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Name = "Label2"
        '
        'txtcodigo
        '
        Me.txtcodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtcodigo, "txtcodigo")
        Me.txtcodigo.Name = "txtcodigo"
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.fr_SeparacionH1, "fr_SeparacionH1")
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Name = "Label4"
        '
        'lblCodigo
        '
        resources.ApplyResources(Me.lblCodigo, "lblCodigo")
        Me.lblCodigo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCodigo.Name = "lblCodigo"
        '
        'LblInfo_Zoom2
        '
        resources.ApplyResources(Me.LblInfo_Zoom2, "LblInfo_Zoom2")
        Me.LblInfo_Zoom2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom2.Name = "LblInfo_Zoom2"
        '
        'lblInfo_bandera
        '
        resources.ApplyResources(Me.lblInfo_bandera, "lblInfo_bandera")
        Me.lblInfo_bandera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfo_bandera.Name = "lblInfo_bandera"
        '
        'LblInfo_Zoom1
        '
        resources.ApplyResources(Me.LblInfo_Zoom1, "LblInfo_Zoom1")
        Me.LblInfo_Zoom1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom1.Name = "LblInfo_Zoom1"
        '
        'LblInfo_Zoom4
        '
        resources.ApplyResources(Me.LblInfo_Zoom4, "LblInfo_Zoom4")
        Me.LblInfo_Zoom4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom4.Name = "LblInfo_Zoom4"
        '
        'LblInfo_Zoom3
        '
        resources.ApplyResources(Me.LblInfo_Zoom3, "LblInfo_Zoom3")
        Me.LblInfo_Zoom3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblInfo_Zoom3.Name = "LblInfo_Zoom3"
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 250
        '
        'chkNivelAcceso
        '
        resources.ApplyResources(Me.chkNivelAcceso, "chkNivelAcceso")
        Me.chkNivelAcceso.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkNivelAcceso.Name = "chkNivelAcceso"
        Me.chkNivelAcceso.UseVisualStyleBackColor = False
        '
        'frm_Principal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frm_Principal"
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.fr_botones.ResumeLayout(False)
        Me.fr_botones.PerformLayout()
        Me.fm_boton.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frHijo.ResumeLayout(False)
        Me.frHijo.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_Empleados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
