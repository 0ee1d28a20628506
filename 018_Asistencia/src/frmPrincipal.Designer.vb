Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblEmailNoValido = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtConsulta = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.optAveria = New System.Windows.Forms.RadioButton()
        Me.optConsulta = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.lblDll = New System.Windows.Forms.Label()
        Me.lblInfoNoDatos = New System.Windows.Forms.Label()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.progreso = New System.Windows.Forms.ProgressBar()
        Me.lblWhatsApp = New System.Windows.Forms.Label()
        Me.lblCabeceraAzure = New System.Windows.Forms.Label()
        Me.lblSubCabeceraAzure = New System.Windows.Forms.Label()
        Me.pnlNuevaConsultaAzure = New System.Windows.Forms.Panel()
        Me.lblNuevaConsultaAzure = New System.Windows.Forms.Label()
        Me.lblNuevaConsultaInfoAzure = New System.Windows.Forms.Label()
        Me.lblTipoConsultaAzure = New System.Windows.Forms.Label()
        Me.lblCorreoAzure = New System.Windows.Forms.Label()
        Me.lblConsultaAzure = New System.Windows.Forms.Label()
        Me.lblEstadoAzure = New System.Windows.Forms.Label()
        Me.pnlWhatsAzure = New System.Windows.Forms.Panel()
        Me.pnlHistorialAzure = New System.Windows.Forms.Panel()
        Me.lblHistorialAzure = New System.Windows.Forms.Label()
        Me.lblHistorialInfoAzure = New System.Windows.Forms.Label()
        Me.btnActualizarAzure = New System.Windows.Forms.Button()
        Me.dgvConsultasAzure = New System.Windows.Forms.DataGridView()
        Me.colIndiceAzure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFechaAzure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHoraAzure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colConsultaAzure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEstadoAzure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEliminarAzure = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblDetalleAzure = New System.Windows.Forms.Label()
        Me.txtRespuestaAzure = New System.Windows.Forms.TextBox()
        Me.tmrActualizarAzure = New System.Windows.Forms.Timer(Me.components)
        Me.frHijo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConsultasAzure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        Me.fr_cabecera.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.frHijo.Controls.Add(Me.lblWhatsApp)
        Me.frHijo.Controls.Add(Me.PictureBox2)
        Me.frHijo.Controls.Add(Me.Label9)
        Me.frHijo.Controls.Add(Me.Panel3)
        Me.frHijo.Controls.Add(Me.Panel2)
        Me.frHijo.Controls.Add(Me.Panel1)
        Me.frHijo.Controls.Add(Me.Label3)
        Me.frHijo.Controls.Add(Me.Label1)
        Me.frHijo.Controls.Add(Me.fr_SeparacionH)
        resources.ApplyResources(Me.frHijo, "frHijo")
        Me.frHijo.Name = "frHijo"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = ""
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Name = "Label9"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblEmailNoValido)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtTelefono)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtEmail)
        Me.Panel3.Controls.Add(Me.cmdEnviar)
        Me.Panel3.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'lblEmailNoValido
        '
        resources.ApplyResources(Me.lblEmailNoValido, "lblEmailNoValido")
        Me.lblEmailNoValido.Name = "lblEmailNoValido"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtTelefono
        '
        Me.txtTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTelefono, "txtTelefono")
        Me.txtTelefono.Name = "txtTelefono"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'cmdEnviar
        '
        Me.cmdEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(125, Byte), Integer))
        resources.ApplyResources(Me.cmdEnviar, "cmdEnviar")
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Name = "Label2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtConsulta)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'txtConsulta
        '
        Me.txtConsulta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtConsulta, "txtConsulta")
        Me.txtConsulta.Name = "txtConsulta"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(125, Byte), Integer))
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Name = "Label5"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.optAveria)
        Me.Panel1.Controls.Add(Me.optConsulta)
        Me.Panel1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(125, Byte), Integer))
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'optAveria
        '
        resources.ApplyResources(Me.optAveria, "optAveria")
        Me.optAveria.Name = "optAveria"
        Me.optAveria.UseVisualStyleBackColor = False
        '
        'optConsulta
        '
        resources.ApplyResources(Me.optConsulta, "optConsulta")
        Me.optConsulta.Checked = True
        Me.optConsulta.Name = "optConsulta"
        Me.optConsulta.TabStop = True
        Me.optConsulta.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Name = "Label1"
        '
        'fr_SeparacionH
        '
        resources.ApplyResources(Me.fr_SeparacionH, "fr_SeparacionH")
        Me.fr_SeparacionH.Name = "fr_SeparacionH"
        '
        'lblTitulo
        '
        resources.ApplyResources(Me.lblTitulo, "lblTitulo")
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Name = "lblTitulo"
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.lblDll)
        Me.fr_botones.Controls.Add(Me.lblInfoNoDatos)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        resources.ApplyResources(Me.fr_botones, "fr_botones")
        Me.fr_botones.Name = "fr_botones"
        '
        'lblDll
        '
        resources.ApplyResources(Me.lblDll, "lblDll")
        Me.lblDll.Name = "lblDll"
        '
        'lblInfoNoDatos
        '
        resources.ApplyResources(Me.lblInfoNoDatos, "lblInfoNoDatos")
        Me.lblInfoNoDatos.Name = "lblInfoNoDatos"
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(125, Byte), Integer))
        resources.ApplyResources(Me.cmd_Salir, "cmd_Salir")
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ImagenTitulo, "ImagenTitulo")
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.Panel4)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.frHijo)
        resources.ApplyResources(Me.fr_cabecera, "fr_cabecera")
        Me.fr_cabecera.Name = "fr_cabecera"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.progreso)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Name = "Label8"
        '
        'progreso
        '
        resources.ApplyResources(Me.progreso, "progreso")
        Me.progreso.Name = "progreso"
        '
        'lblWhatsApp
        '
        resources.ApplyResources(Me.lblWhatsApp, "lblWhatsApp")
        Me.lblWhatsApp.Name = "lblWhatsApp"
        '
        'lblCabeceraAzure
        '
        Me.lblCabeceraAzure.AutoSize = True
        Me.lblCabeceraAzure.Font = New System.Drawing.Font("Comfortaa", 15.75!, System.Drawing.FontStyle.Italic)
        Me.lblCabeceraAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.lblCabeceraAzure.Location = New System.Drawing.Point(290, 23)
        Me.lblCabeceraAzure.Name = "lblCabeceraAzure"
        Me.lblCabeceraAzure.Size = New System.Drawing.Size(634, 37)
        Me.lblCabeceraAzure.TabIndex = 574
        Me.lblCabeceraAzure.Text = "Contacta directamente con el servicio de mantenimiento - CALNENIA S.L."
        '
        'lblSubCabeceraAzure
        '
        Me.lblSubCabeceraAzure.AutoSize = True
        Me.lblSubCabeceraAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!, System.Drawing.FontStyle.Regular)
        Me.lblSubCabeceraAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblSubCabeceraAzure.Location = New System.Drawing.Point(660, 60)
        Me.lblSubCabeceraAzure.Name = "lblSubCabeceraAzure"
        Me.lblSubCabeceraAzure.Size = New System.Drawing.Size(668, 24)
        Me.lblSubCabeceraAzure.TabIndex = 576
        Me.lblSubCabeceraAzure.Text = "Te llamaremos para solucionar el problema y te informaremos sobre el presupuesto " &
    "de la reparación."
        '
        'pnlNuevaConsultaAzure
        '
        Me.pnlNuevaConsultaAzure.BackColor = System.Drawing.Color.White
        Me.pnlNuevaConsultaAzure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblNuevaConsultaAzure)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblNuevaConsultaInfoAzure)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblCorreoAzure)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.txtEmail)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblEmailNoValido)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblConsultaAzure)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.txtConsulta)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.cmdEnviar)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.lblEstadoAzure)
        Me.pnlNuevaConsultaAzure.Controls.Add(Me.pnlWhatsAzure)
        Me.pnlNuevaConsultaAzure.Location = New System.Drawing.Point(684, 122)
        Me.pnlNuevaConsultaAzure.Name = "pnlNuevaConsultaAzure"
        Me.pnlNuevaConsultaAzure.Size = New System.Drawing.Size(692, 666)
        Me.pnlNuevaConsultaAzure.TabIndex = 575
        '
        'lblNuevaConsultaAzure
        '
        Me.lblNuevaConsultaAzure.AutoSize = True
        Me.lblNuevaConsultaAzure.Font = New System.Drawing.Font("Comfortaa", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblNuevaConsultaAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblNuevaConsultaAzure.Location = New System.Drawing.Point(26, 21)
        Me.lblNuevaConsultaAzure.Name = "lblNuevaConsultaAzure"
        Me.lblNuevaConsultaAzure.Size = New System.Drawing.Size(190, 27)
        Me.lblNuevaConsultaAzure.TabIndex = 580
        Me.lblNuevaConsultaAzure.Text = "Nueva consulta"
        Me.lblNuevaConsultaAzure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNuevaConsultaInfoAzure
        '
        Me.lblNuevaConsultaInfoAzure.AutoSize = True
        Me.lblNuevaConsultaInfoAzure.Font = New System.Drawing.Font("Comfortaa", 9.0!)
        Me.lblNuevaConsultaInfoAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblNuevaConsultaInfoAzure.Location = New System.Drawing.Point(28, 52)
        Me.lblNuevaConsultaInfoAzure.Name = "lblNuevaConsultaInfoAzure"
        Me.lblNuevaConsultaInfoAzure.Size = New System.Drawing.Size(420, 18)
        Me.lblNuevaConsultaInfoAzure.TabIndex = 579
        Me.lblNuevaConsultaInfoAzure.Text = "Envíanos una consulta y te ayudaremos a resolver tu problema"
        Me.lblNuevaConsultaInfoAzure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTipoConsultaAzure
        '
        Me.lblTipoConsultaAzure.AutoSize = True
        Me.lblTipoConsultaAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTipoConsultaAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblTipoConsultaAzure.Location = New System.Drawing.Point(26, 212)
        Me.lblTipoConsultaAzure.Name = "lblTipoConsultaAzure"
        Me.lblTipoConsultaAzure.Size = New System.Drawing.Size(177, 24)
        Me.lblTipoConsultaAzure.TabIndex = 836
        Me.lblTipoConsultaAzure.Text = "Tipo de consulta *"
        '
        'optConsulta
        '
        Me.optConsulta.AutoSize = True
        Me.optConsulta.BackColor = System.Drawing.Color.White
        Me.optConsulta.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.optConsulta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.optConsulta.Location = New System.Drawing.Point(220, 208)
        Me.optConsulta.Size = New System.Drawing.Size(180, 28)
        Me.optConsulta.Text = "Avería / Consulta"
        Me.optConsulta.Visible = False
        '
        'optAveria
        '
        Me.optAveria.AutoSize = True
        Me.optAveria.BackColor = System.Drawing.Color.White
        Me.optAveria.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.optAveria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.optAveria.Location = New System.Drawing.Point(615, 208)
        Me.optAveria.Size = New System.Drawing.Size(139, 28)
        Me.optAveria.Text = "Avería cita"
        Me.optAveria.Visible = False
        '
        'lblCorreoAzure
        '
        Me.lblCorreoAzure.AutoSize = True
        Me.lblCorreoAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblCorreoAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblCorreoAzure.Location = New System.Drawing.Point(26, 257)
        Me.lblCorreoAzure.Name = "lblCorreoAzure"
        Me.lblCorreoAzure.Size = New System.Drawing.Size(55, 24)
        Me.lblCorreoAzure.TabIndex = 960
        Me.lblCorreoAzure.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.txtEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtEmail.Location = New System.Drawing.Point(30, 286)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Size = New System.Drawing.Size(448, 26)
        Me.txtEmail.Visible = False
        '
        'lblEmailNoValido
        '
        Me.lblEmailNoValido.AutoSize = True
        Me.lblEmailNoValido.Font = New System.Drawing.Font("Comfortaa", 8.25!)
        Me.lblEmailNoValido.ForeColor = System.Drawing.Color.Firebrick
        Me.lblEmailNoValido.Location = New System.Drawing.Point(30, 311)
        Me.lblEmailNoValido.Size = New System.Drawing.Size(96, 13)
        Me.lblEmailNoValido.Text = "El email no es válido."
        Me.lblEmailNoValido.Visible = False
        '
        'lblConsultaAzure
        '
        Me.lblConsultaAzure.AutoSize = True
        Me.lblConsultaAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblConsultaAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblConsultaAzure.Location = New System.Drawing.Point(26, 341)
        Me.lblConsultaAzure.Name = "lblConsultaAzure"
        Me.lblConsultaAzure.Size = New System.Drawing.Size(79, 24)
        Me.lblConsultaAzure.TabIndex = 576
        Me.lblConsultaAzure.Text = "Consulta"
        '
        'txtConsulta
        '
        Me.txtConsulta.BackColor = System.Drawing.Color.White
        Me.txtConsulta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsulta.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.txtConsulta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtConsulta.Location = New System.Drawing.Point(30, 370)
        Me.txtConsulta.MaxLength = 750
        Me.txtConsulta.Multiline = True
        Me.txtConsulta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConsulta.Size = New System.Drawing.Size(640, 126)
        Me.txtConsulta.Visible = False
        '
        'cmdEnviar
        '
        Me.cmdEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cmdEnviar.FlatAppearance.BorderSize = 0
        Me.cmdEnviar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviar.Font = New System.Drawing.Font("Comfortaa", 11.0!, System.Drawing.FontStyle.Bold)
        Me.cmdEnviar.ForeColor = System.Drawing.Color.White
        Me.cmdEnviar.Location = New System.Drawing.Point(30, 584)
        Me.cmdEnviar.Size = New System.Drawing.Size(214, 56)
        Me.cmdEnviar.Text = "Enviar consulta"
        Me.cmdEnviar.UseVisualStyleBackColor = False
        Me.cmdEnviar.Visible = False
        '
        'lblEstadoAzure
        '
        Me.lblEstadoAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.lblEstadoAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblEstadoAzure.Location = New System.Drawing.Point(30, 486)
        Me.lblEstadoAzure.Name = "lblEstadoAzure"
        Me.lblEstadoAzure.Size = New System.Drawing.Size(640, 108)
        Me.lblEstadoAzure.TabIndex = 797
        '
        'pnlWhatsAzure
        '
        Me.pnlWhatsAzure.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.pnlWhatsAzure.Controls.Add(Me.PictureBox2)
        Me.pnlWhatsAzure.Controls.Add(Me.Label9)
        Me.pnlWhatsAzure.Controls.Add(Me.lblWhatsApp)
        Me.pnlWhatsAzure.Location = New System.Drawing.Point(-2095, -378)
        Me.pnlWhatsAzure.Name = "pnlWhatsAzure"
        Me.pnlWhatsAzure.Size = New System.Drawing.Size(640, 75)
        Me.pnlWhatsAzure.TabIndex = 840
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(11, 12)
        Me.PictureBox2.Size = New System.Drawing.Size(44, 49)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Comfortaa", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(61, 39)
        Me.Label9.Text = "Consultas por Whatsapp"
        Me.Label9.Visible = False
        '
        'lblWhatsApp
        '
        Me.lblWhatsApp.AutoSize = True
        Me.lblWhatsApp.BackColor = System.Drawing.Color.Transparent
        Me.lblWhatsApp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWhatsApp.Font = New System.Drawing.Font("Comfortaa", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblWhatsApp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.lblWhatsApp.Location = New System.Drawing.Point(395, 39)
        Me.lblWhatsApp.Visible = False
        '
        'pnlHistorialAzure
        '
        Me.pnlHistorialAzure.BackColor = System.Drawing.Color.White
        Me.pnlHistorialAzure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHistorialAzure.Controls.Add(Me.lblHistorialAzure)
        Me.pnlHistorialAzure.Controls.Add(Me.lblHistorialInfoAzure)
        Me.pnlHistorialAzure.Controls.Add(Me.btnActualizarAzure)
        Me.pnlHistorialAzure.Controls.Add(Me.dgvConsultasAzure)
        Me.pnlHistorialAzure.Controls.Add(Me.lblDetalleAzure)
        Me.pnlHistorialAzure.Controls.Add(Me.txtRespuestaAzure)
        Me.pnlHistorialAzure.Location = New System.Drawing.Point(-2095, -379)
        Me.pnlHistorialAzure.Name = "pnlHistorialAzure"
        Me.pnlHistorialAzure.Size = New System.Drawing.Size(1360, 664)
        Me.pnlHistorialAzure.TabIndex = 577
        '
        'lblHistorialAzure
        '
        Me.lblHistorialAzure.AutoSize = True
        Me.lblHistorialAzure.Font = New System.Drawing.Font("Comfortaa", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblHistorialAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblHistorialAzure.Location = New System.Drawing.Point(25, 22)
        Me.lblHistorialAzure.Name = "lblHistorialAzure"
        Me.lblHistorialAzure.Size = New System.Drawing.Size(240, 27)
        Me.lblHistorialAzure.TabIndex = 580
        Me.lblHistorialAzure.Text = "Historial de consultas"
        Me.lblHistorialAzure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHistorialInfoAzure
        '
        Me.lblHistorialInfoAzure.AutoSize = True
        Me.lblHistorialInfoAzure.Font = New System.Drawing.Font("Comfortaa", 9.0!)
        Me.lblHistorialInfoAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblHistorialInfoAzure.Location = New System.Drawing.Point(28, 53)
        Me.lblHistorialInfoAzure.Name = "lblHistorialInfoAzure"
        Me.lblHistorialInfoAzure.Size = New System.Drawing.Size(288, 18)
        Me.lblHistorialInfoAzure.TabIndex = 581
        Me.lblHistorialInfoAzure.Text = "Aquí podrás ver todas las consultas enviadas"
        Me.lblHistorialInfoAzure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnActualizarAzure
        '
        Me.btnActualizarAzure.BackColor = System.Drawing.Color.White
        Me.btnActualizarAzure.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnActualizarAzure.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnActualizarAzure.Font = New System.Drawing.Font("Comfortaa", 10.0!)
        Me.btnActualizarAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnActualizarAzure.Location = New System.Drawing.Point(848, 80)
        Me.btnActualizarAzure.Name = "btnActualizarAzure"
        Me.btnActualizarAzure.Size = New System.Drawing.Size(491, 31)
        Me.btnActualizarAzure.TabIndex = 575
        Me.btnActualizarAzure.Text = "Actualizar consultas"
        Me.btnActualizarAzure.UseVisualStyleBackColor = False
        '
        'dgvConsultasAzure
        '
        Me.dgvConsultasAzure.AllowUserToAddRows = False
        Me.dgvConsultasAzure.AllowUserToDeleteRows = False
        Me.dgvConsultasAzure.AllowUserToResizeRows = False
        Me.dgvConsultasAzure.BackgroundColor = System.Drawing.Color.White
        Me.dgvConsultasAzure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvConsultasAzure.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvConsultasAzure.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvConsultasAzure.ColumnHeadersHeight = 22
        Me.dgvConsultasAzure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvConsultasAzure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIndiceAzure, Me.colFechaAzure, Me.colHoraAzure, Me.colConsultaAzure, Me.colEstadoAzure, Me.colEliminarAzure})
        Me.dgvConsultasAzure.EnableHeadersVisualStyles = False
        Me.dgvConsultasAzure.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Comfortaa", 10.0!, System.Drawing.FontStyle.Bold)
        Me.dgvConsultasAzure.DefaultCellStyle.Font = New System.Drawing.Font("Comfortaa", 9.0!)
        Me.dgvConsultasAzure.Font = New System.Drawing.Font("Comfortaa", 10.0!)
        Me.dgvConsultasAzure.GridColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.dgvConsultasAzure.Location = New System.Drawing.Point(13, 117)
        Me.dgvConsultasAzure.MultiSelect = False
        Me.dgvConsultasAzure.Name = "dgvConsultasAzure"
        Me.dgvConsultasAzure.ReadOnly = True
        Me.dgvConsultasAzure.RowHeadersVisible = False
        Me.dgvConsultasAzure.RowTemplate.Height = 22
        Me.dgvConsultasAzure.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConsultasAzure.Size = New System.Drawing.Size(1327, 529)
        Me.dgvConsultasAzure.TabIndex = 576
        '
        'colIndiceAzure
        '
        Me.colIndiceAzure.HeaderText = "#"
        Me.colIndiceAzure.Name = "colIndiceAzure"
        Me.colIndiceAzure.ReadOnly = True
        Me.colIndiceAzure.Width = 20
        '
        'colFechaAzure
        '
        Me.colFechaAzure.HeaderText = "Fecha"
        Me.colFechaAzure.Name = "Fecha"
        Me.colFechaAzure.ReadOnly = True
        Me.colFechaAzure.Width = 80
        '
        'colHoraAzure
        '
        Me.colHoraAzure.HeaderText = "Hora"
        Me.colHoraAzure.Name = "Hora"
        Me.colHoraAzure.ReadOnly = True
        Me.colHoraAzure.Width = 40
        '
        'colConsultaAzure
        '
        Me.colConsultaAzure.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colConsultaAzure.HeaderText = "Consulta"
        Me.colConsultaAzure.MinimumWidth = 200
        Me.colConsultaAzure.Name = "Consulta"
        Me.colConsultaAzure.ReadOnly = True
        '
        'colEstadoAzure
        '
        Me.colEstadoAzure.HeaderText = "Estado"
        Me.colEstadoAzure.Name = "Estado"
        Me.colEstadoAzure.ReadOnly = True
        Me.colEstadoAzure.Width = 70
        '
        'colEliminarAzure
        '
        Me.colEliminarAzure.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.colEliminarAzure.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.colEliminarAzure.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.colEliminarAzure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colEliminarAzure.HeaderText = ""
        Me.colEliminarAzure.Name = "Borrar"
        Me.colEliminarAzure.ReadOnly = True
        Me.colEliminarAzure.Text = "Borrar"
        Me.colEliminarAzure.UseColumnTextForButtonValue = True
        Me.colEliminarAzure.Width = 58
        '
        'lblDetalleAzure
        '
        Me.lblDetalleAzure.Font = New System.Drawing.Font("Comfortaa", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDetalleAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.lblDetalleAzure.Location = New System.Drawing.Point(23, 672)
        Me.lblDetalleAzure.Name = "lblDetalleAzure"
        Me.lblDetalleAzure.Size = New System.Drawing.Size(1322, 20)
        Me.lblDetalleAzure.TabIndex = 798
        Me.lblDetalleAzure.Text = "Doble click sobre la consulta para ver la respuesta"
        '
        'txtRespuestaAzure
        '
        Me.txtRespuestaAzure.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtRespuestaAzure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespuestaAzure.Font = New System.Drawing.Font("Comfortaa", 11.0!)
        Me.txtRespuestaAzure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtRespuestaAzure.Location = New System.Drawing.Point(23, 701)
        Me.txtRespuestaAzure.Multiline = True
        Me.txtRespuestaAzure.Name = "txtRespuestaAzure"
        Me.txtRespuestaAzure.ReadOnly = True
        Me.txtRespuestaAzure.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRespuestaAzure.WordWrap = False
        Me.txtRespuestaAzure.Size = New System.Drawing.Size(1319, 240)
        Me.txtRespuestaAzure.TabIndex = 799
        Me.txtRespuestaAzure.Text = "-"
        '
        'tmrActualizarAzure
        '
        Me.tmrActualizarAzure.Enabled = True
        Me.tmrActualizarAzure.Interval = 180000
        Me.Panel1.Visible = False
        Me.Panel2.Visible = False
        Me.Panel3.Visible = False
        Me.Label1.Visible = False
        Me.Label3.Visible = False
        Me.fr_SeparacionH.Visible = False
        Me.lblInfoNoDatos.Visible = False
        Me.frHijo.Controls.Add(Me.lblCabeceraAzure)
        Me.frHijo.Controls.Add(Me.lblSubCabeceraAzure)
        Me.frHijo.Controls.Add(Me.pnlNuevaConsultaAzure)
        Me.frHijo.Controls.Add(Me.pnlHistorialAzure)
        '
        'frmPrincipal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fr_cabecera)
        Me.Name = "frmPrincipal"
        Me.frHijo.ResumeLayout(False)
        Me.frHijo.PerformLayout()
        CType(Me.dgvConsultasAzure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.fr_botones.ResumeLayout(False)
        Me.fr_botones.PerformLayout()
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
