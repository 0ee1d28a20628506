Partial Class frmEnvio
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnvio))
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.frConfirmacionEnvio = New System.Windows.Forms.Panel()
        Me.lblFin = New System.Windows.Forms.Label()
        Me.cmdConfirmar = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.frAdvertencias = New System.Windows.Forms.Panel()
        Me.chkCondiciones = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCorreo = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTiempoEspera = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblNumEnvios = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH12 = New System.Windows.Forms.Panel()
        Me.frEspera = New System.Windows.Forms.Panel()
        Me.lblCuentaEnvios = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.progreso = New System.Windows.Forms.ProgressBar()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdAyudaHtml = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me._childPanel = New System.Windows.Forms.Panel()
        Me.frPedirUsuario = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtContraseña = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdBorrarArchivo = New System.Windows.Forms.Button()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.lblNomAdjuntos = New System.Windows.Forms.Label()
        Me.cmdAdjuntarArchivo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAsunto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNomRemitente = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDirecciones = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtRemitente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tmrEspera = New System.Windows.Forms.Timer(Me._components)
        Me.tmrEnvios = New System.Windows.Forms.Timer(Me._components)
        Me.tmrAdvertencias = New System.Windows.Forms.Timer(Me._components)
        Me.fr_cabecera.SuspendLayout()
        Me.frConfirmacionEnvio.SuspendLayout()
        Me.frAdvertencias.SuspendLayout()
        Me.frEspera.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._childPanel.SuspendLayout()
        Me.frPedirUsuario.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.frConfirmacionEnvio)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me._childPanel)
        Me.fr_cabecera.Location = New System.Drawing.Point(10, 10)
        Me.fr_cabecera.Name = "fr_cabecera"
        Me.fr_cabecera.Size = New System.Drawing.Size(538, 986)
        Me.fr_cabecera.TabIndex = 1872
        '
        'frConfirmacionEnvio
        '
        Me.frConfirmacionEnvio.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.frConfirmacionEnvio.Controls.Add(Me.lblFin)
        Me.frConfirmacionEnvio.Controls.Add(Me.cmdConfirmar)
        Me.frConfirmacionEnvio.Controls.Add(Me.Button3)
        Me.frConfirmacionEnvio.Controls.Add(Me.frAdvertencias)
        Me.frConfirmacionEnvio.Controls.Add(Me.lblTiempoEspera)
        Me.frConfirmacionEnvio.Controls.Add(Me.Label13)
        Me.frConfirmacionEnvio.Controls.Add(Me.lblNumEnvios)
        Me.frConfirmacionEnvio.Controls.Add(Me.Label10)
        Me.frConfirmacionEnvio.Controls.Add(Me.Label14)
        Me.frConfirmacionEnvio.Controls.Add(Me.fr_SeparacionH12)
        Me.frConfirmacionEnvio.Controls.Add(Me.frEspera)
        Me.frConfirmacionEnvio.Location = New System.Drawing.Point(10, 10)
        Me.frConfirmacionEnvio.Name = "frConfirmacionEnvio"
        Me.frConfirmacionEnvio.Size = New System.Drawing.Size(400, 558)
        Me.frConfirmacionEnvio.TabIndex = 1904
        Me.frConfirmacionEnvio.Visible = False
        '
        'lblFin
        '
        Me.lblFin.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblFin.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFin.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lblFin.Location = New System.Drawing.Point(10, 520)
        Me.lblFin.Name = "lblFin"
        Me.lblFin.Size = New System.Drawing.Size(360, 28)
        Me.lblFin.TabIndex = 1948
        Me.lblFin.Text = "¡Entrega finalizada con exitos!"
        Me.lblFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFin.Visible = False
        '
        'cmdConfirmar
        '
        Me.cmdConfirmar.BackColor = System.Drawing.Color.White
        Me.cmdConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConfirmar.Image = CType(resources.GetObject("cmdConfirmar.Image"), System.Drawing.Image)
        Me.cmdConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConfirmar.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdConfirmar.Location = New System.Drawing.Point(136, 478)
        Me.cmdConfirmar.Name = "cmdConfirmar"
        Me.cmdConfirmar.Size = New System.Drawing.Size(120, 36)
        Me.cmdConfirmar.TabIndex = 1988
        Me.cmdConfirmar.Text = "CONFIRMAR Y ENVIAR"
        Me.cmdConfirmar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdConfirmar.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Button3.Location = New System.Drawing.Point(10, 478)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 36)
        Me.Button3.TabIndex = 2040
        Me.Button3.Text = "Regresar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'frAdvertencias
        '
        Me.frAdvertencias.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.frAdvertencias.Controls.Add(Me.chkCondiciones)
        Me.frAdvertencias.Controls.Add(Me.Label12)
        Me.frAdvertencias.Controls.Add(Me.lblCorreo)
        Me.frAdvertencias.Controls.Add(Me.Label18)
        Me.frAdvertencias.Controls.Add(Me.Label17)
        Me.frAdvertencias.Controls.Add(Me.Label16)
        Me.frAdvertencias.Controls.Add(Me.Label15)
        Me.frAdvertencias.Location = New System.Drawing.Point(10, 226)
        Me.frAdvertencias.Name = "frAdvertencias"
        Me.frAdvertencias.Size = New System.Drawing.Size(380, 246)
        Me.frAdvertencias.TabIndex = 2080
        '
        'chkCondiciones
        '
        Me.chkCondiciones.AutoSize = True
        Me.chkCondiciones.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.chkCondiciones.Location = New System.Drawing.Point(10, 214)
        Me.chkCondiciones.Name = "chkCondiciones"
        Me.chkCondiciones.Size = New System.Drawing.Size(360, 22)
        Me.chkCondiciones.TabIndex = 2120
        Me.chkCondiciones.Text = "Acepto y confirmo estar de acuerdo con lo especificado."
        Me.chkCondiciones.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(360, 28)
        Me.Label12.TabIndex = 2160
        Me.Label12.Text = "Una vez enviados los correos, estos serán marcados como ENVIADOS en el Sistema de" & _
    " Envíos, por lo que no serán internados nuevamente, TAMPOCO reversible."
        '
        'lblCorreo
        '
        Me.lblCorreo.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblCorreo.Location = New System.Drawing.Point(10, 146)
        Me.lblCorreo.Name = "lblCorreo"
        Me.lblCorreo.Size = New System.Drawing.Size(360, 28)
        Me.lblCorreo.TabIndex = 2196
        Me.lblCorreo.Text = "19mil200 correos"
        Me.lblCorreo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(360, 28)
        Me.Label18.TabIndex = 2236
        Me.Label18.Text = "Tipo envío:"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 78)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(360, 28)
        Me.Label17.TabIndex = 2272
        Me.Label17.Text = "Enviar hoy"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(360, 28)
        Me.Label16.TabIndex = 2308
        Me.Label16.Text = "Sin enviar"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(360, 28)
        Me.Label15.TabIndex = 2344
        Me.Label15.Text = "Imprimir"
        '
        'lblTiempoEspera
        '
        Me.lblTiempoEspera.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTiempoEspera.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTiempoEspera.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lblTiempoEspera.Location = New System.Drawing.Point(10, 192)
        Me.lblTiempoEspera.Name = "lblTiempoEspera"
        Me.lblTiempoEspera.Size = New System.Drawing.Size(360, 28)
        Me.lblTiempoEspera.TabIndex = 2384
        Me.lblTiempoEspera.Text = "00:00:00"
        Me.lblTiempoEspera.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label13.Location = New System.Drawing.Point(10, 158)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(360, 28)
        Me.Label13.TabIndex = 2420
        Me.Label13.Text = "Tiempo restante:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumEnvios
        '
        Me.lblNumEnvios.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNumEnvios.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNumEnvios.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lblNumEnvios.Location = New System.Drawing.Point(10, 124)
        Me.lblNumEnvios.Name = "lblNumEnvios"
        Me.lblNumEnvios.Size = New System.Drawing.Size(360, 28)
        Me.lblNumEnvios.TabIndex = 2464
        Me.lblNumEnvios.Text = "De 100 enviados."
        Me.lblNumEnvios.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label10.Location = New System.Drawing.Point(10, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(360, 28)
        Me.Label10.TabIndex = 2500
        Me.Label10.Text = "Enviando..."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label14.Location = New System.Drawing.Point(10, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(360, 28)
        Me.Label14.TabIndex = 2536
        Me.Label14.Text = "Bienvenido"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_SeparacionH12
        '
        Me.fr_SeparacionH12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH12.Location = New System.Drawing.Point(10, 10)
        Me.fr_SeparacionH12.Name = "fr_SeparacionH12"
        Me.fr_SeparacionH12.Size = New System.Drawing.Size(120, 40)
        Me.fr_SeparacionH12.TabIndex = 2560
        '
        'frEspera
        '
        Me.frEspera.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.frEspera.Controls.Add(Me.lblCuentaEnvios)
        Me.frEspera.Controls.Add(Me.Label9)
        Me.frEspera.Controls.Add(Me.progreso)
        Me.frEspera.Location = New System.Drawing.Point(10, 10)
        Me.frEspera.Name = "frEspera"
        Me.frEspera.Size = New System.Drawing.Size(380, 108)
        Me.frEspera.TabIndex = 2592
        Me.frEspera.Visible = False
        '
        'lblCuentaEnvios
        '
        Me.lblCuentaEnvios.AutoSize = True
        Me.lblCuentaEnvios.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblCuentaEnvios.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCuentaEnvios.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lblCuentaEnvios.Location = New System.Drawing.Point(10, 70)
        Me.lblCuentaEnvios.Name = "lblCuentaEnvios"
        Me.lblCuentaEnvios.Size = New System.Drawing.Size(360, 28)
        Me.lblCuentaEnvios.TabIndex = 2632
        Me.lblCuentaEnvios.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Label9.Location = New System.Drawing.Point(10, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(360, 28)
        Me.Label9.TabIndex = 2668
        Me.Label9.Text = "Enviando:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'progreso
        '
        Me.progreso.Location = New System.Drawing.Point(10, 10)
        Me.progreso.Name = "progreso"
        Me.progreso.Size = New System.Drawing.Size(360, 20)
        Me.progreso.TabIndex = 2692
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImagenTitulo.Image = CType(resources.GetObject("ImagenTitulo.Image"), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ImagenTitulo.Location = New System.Drawing.Point(10, 940)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Size = New System.Drawing.Size(120, 36)
        Me.ImagenTitulo.TabIndex = 2720
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.cmdEnviar)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        Me.fr_botones.Controls.Add(Me.cmdAyudaHtml)
        Me.fr_botones.Location = New System.Drawing.Point(10, 878)
        Me.fr_botones.Name = "fr_botones"
        Me.fr_botones.Size = New System.Drawing.Size(518, 56)
        Me.fr_botones.TabIndex = 2756
        '
        'cmdEnviar
        '
        Me.cmdEnviar.BackColor = System.Drawing.Color.White
        Me.cmdEnviar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviar.Font = New System.Drawing.Font("Calibri", 2.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdEnviar.Image = CType(resources.GetObject("cmdEnviar.Image"), System.Drawing.Image)
        Me.cmdEnviar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnviar.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdEnviar.Location = New System.Drawing.Point(388, 10)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(120, 36)
        Me.cmdEnviar.TabIndex = 2804
        Me.cmdEnviar.Text = "CONFIRMAR Y ENVIAR"
        Me.cmdEnviar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEnviar.UseVisualStyleBackColor = False
        Me.cmdEnviar.Visible = False
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.cmd_Ayuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Ayuda.Image = CType(resources.GetObject("cmd_Ayuda.Image"), System.Drawing.Image)
        Me.cmd_Ayuda.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmd_Ayuda.Location = New System.Drawing.Point(262, 10)
        Me.cmd_Ayuda.Name = "cmd_Ayuda"
        Me.cmd_Ayuda.Size = New System.Drawing.Size(120, 36)
        Me.cmd_Ayuda.TabIndex = 2856
        Me.cmd_Ayuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Ayuda.UseVisualStyleBackColor = False
        Me.cmd_Ayuda.Visible = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmd_Salir.Location = New System.Drawing.Point(136, 10)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(120, 36)
        Me.cmd_Salir.TabIndex = 2928
        Me.cmd_Salir.Text = "Regresar"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'cmdAyudaHtml
        '
        Me.cmdAyudaHtml.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.cmdAyudaHtml.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAyudaHtml.Image = CType(resources.GetObject("cmdAyudaHtml.Image"), System.Drawing.Image)
        Me.cmdAyudaHtml.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdAyudaHtml.Location = New System.Drawing.Point(10, 10)
        Me.cmdAyudaHtml.Name = "cmdAyudaHtml"
        Me.cmdAyudaHtml.Size = New System.Drawing.Size(120, 36)
        Me.cmdAyudaHtml.TabIndex = 2976
        Me.cmdAyudaHtml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAyudaHtml.UseVisualStyleBackColor = False
        Me.cmdAyudaHtml.Visible = False
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject("Bandera.Image"), System.Drawing.Image)
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Bandera.Location = New System.Drawing.Point(10, 840)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(32, 32)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Bandera.TabIndex = 3016
        Me.Bandera.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lblTitulo.Location = New System.Drawing.Point(10, 806)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(360, 28)
        Me.lblTitulo.TabIndex = 3056
        Me.lblTitulo.Text = "ENVÍO DE EMAILS"
        '
        '_childPanel
        '
        Me._childPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(65, Byte), Integer))
        Me._childPanel.Controls.Add(Me.frPedirUsuario)
        Me._childPanel.Controls.Add(Me.Panel2)
        Me._childPanel.Controls.Add(Me.Panel1)
        Me._childPanel.Controls.Add(Me.fr_SeparacionH1)
        Me._childPanel.Location = New System.Drawing.Point(10, 10)
        Me._childPanel.Name = "frHijo"
        Me._childPanel.Size = New System.Drawing.Size(420, 790)
        Me._childPanel.TabIndex = 3088
        '
        'frPedirUsuario
        '
        Me.frPedirUsuario.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.frPedirUsuario.Controls.Add(Me.Label19)
        Me.frPedirUsuario.Controls.Add(Me.Label8)
        Me.frPedirUsuario.Controls.Add(Me.cmdGuardar)
        Me.frPedirUsuario.Controls.Add(Me.Label7)
        Me.frPedirUsuario.Controls.Add(Me.txtContraseña)
        Me.frPedirUsuario.Controls.Add(Me.Label6)
        Me.frPedirUsuario.Controls.Add(Me.txtUsuario)
        Me.frPedirUsuario.Controls.Add(Me.Label5)
        Me.frPedirUsuario.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.frPedirUsuario.Location = New System.Drawing.Point(10, 10)
        Me.frPedirUsuario.Name = "frPedirUsuario"
        Me.frPedirUsuario.Size = New System.Drawing.Size(380, 298)
        Me.frPedirUsuario.TabIndex = 3136
        Me.frPedirUsuario.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 260)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(360, 28)
        Me.Label19.TabIndex = 3164
        Me.Label19.Text = "@empresa.example"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 226)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(360, 28)
        Me.Label8.TabIndex = 3188
        Me.Label8.Text = "Su contraseña será guardada de forma encriptada en nuestro sistema y solo el serv" & _
    "idor podrá acceder a ella."
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackColor = System.Drawing.Color.White
        Me.cmdGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGuardar.Image = CType(resources.GetObject("cmdGuardar.Image"), System.Drawing.Image)
        Me.cmdGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGuardar.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdGuardar.Location = New System.Drawing.Point(10, 184)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(120, 36)
        Me.cmdGuardar.TabIndex = 3220
        Me.cmdGuardar.Text = "Guardar datos "
        Me.cmdGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGuardar.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(360, 28)
        Me.Label7.TabIndex = 3264
        Me.Label7.Text = "Contraseña correo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContraseña
        '
        Me.txtContraseña.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContraseña.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtContraseña.Location = New System.Drawing.Point(10, 114)
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseña.Size = New System.Drawing.Size(360, 30)
        Me.txtContraseña.TabIndex = 3312
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(360, 28)
        Me.Label6.TabIndex = 3336
        Me.Label6.Text = "Correo electronico"
        '
        'txtUsuario
        '
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUsuario.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(10, 44)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(360, 30)
        Me.txtUsuario.TabIndex = 3376
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(360, 28)
        Me.Label5.TabIndex = 3400
        Me.Label5.Text = "Usuario clave "
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtAsunto)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(10, 408)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 372)
        Me.Panel2.TabIndex = 3432
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdBorrarArchivo)
        Me.Panel3.Controls.Add(Me.txtMensaje)
        Me.Panel3.Controls.Add(Me.lblNomAdjuntos)
        Me.Panel3.Controls.Add(Me.cmdAdjuntarArchivo)
        Me.Panel3.Location = New System.Drawing.Point(10, 114)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(380, 248)
        Me.Panel3.TabIndex = 3452
        '
        'cmdBorrarArchivo
        '
        Me.cmdBorrarArchivo.BackColor = System.Drawing.Color.White
        Me.cmdBorrarArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBorrarArchivo.Image = CType(resources.GetObject("cmdBorrarArchivo.Image"), System.Drawing.Image)
        Me.cmdBorrarArchivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarArchivo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdBorrarArchivo.Location = New System.Drawing.Point(10, 202)
        Me.cmdBorrarArchivo.Name = "cmdBorrarArchivo"
        Me.cmdBorrarArchivo.Size = New System.Drawing.Size(120, 36)
        Me.cmdBorrarArchivo.TabIndex = 3484
        Me.cmdBorrarArchivo.Text = "Limpiar"
        Me.cmdBorrarArchivo.UseVisualStyleBackColor = False
        Me.cmdBorrarArchivo.Visible = False
        '
        'txtMensaje
        '
        Me.txtMensaje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMensaje.Location = New System.Drawing.Point(10, 86)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(360, 110)
        Me.txtMensaje.TabIndex = 3520
        '
        'lblNomAdjuntos
        '
        Me.lblNomAdjuntos.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblNomAdjuntos.Location = New System.Drawing.Point(10, 52)
        Me.lblNomAdjuntos.Name = "lblNomAdjuntos"
        Me.lblNomAdjuntos.Size = New System.Drawing.Size(360, 28)
        Me.lblNomAdjuntos.TabIndex = 3556
        '
        'cmdAdjuntarArchivo
        '
        Me.cmdAdjuntarArchivo.BackColor = System.Drawing.Color.White
        Me.cmdAdjuntarArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdjuntarArchivo.Image = CType(resources.GetObject("cmdAdjuntarArchivo.Image"), System.Drawing.Image)
        Me.cmdAdjuntarArchivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAdjuntarArchivo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmdAdjuntarArchivo.Location = New System.Drawing.Point(10, 10)
        Me.cmdAdjuntarArchivo.Name = "cmdAdjuntarArchivo"
        Me.cmdAdjuntarArchivo.Size = New System.Drawing.Size(120, 36)
        Me.cmdAdjuntarArchivo.TabIndex = 3588
        Me.cmdAdjuntarArchivo.Text = "Añadir archivo "
        Me.cmdAdjuntarArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAdjuntarArchivo.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(360, 28)
        Me.Label3.TabIndex = 3636
        Me.Label3.Text = "Mensaje"
        '
        'txtAsunto
        '
        Me.txtAsunto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAsunto.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtAsunto.Location = New System.Drawing.Point(10, 44)
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.Size = New System.Drawing.Size(360, 30)
        Me.txtAsunto.TabIndex = 3676
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(360, 28)
        Me.Label4.TabIndex = 3716
        Me.Label4.Text = "Asunto "
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtNomRemitente)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtDirecciones)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.txtRemitente)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(10, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 346)
        Me.Panel1.TabIndex = 3748
        '
        'txtNomRemitente
        '
        Me.txtNomRemitente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNomRemitente.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtNomRemitente.Location = New System.Drawing.Point(10, 306)
        Me.txtNomRemitente.Name = "txtNomRemitente"
        Me.txtNomRemitente.Size = New System.Drawing.Size(360, 30)
        Me.txtNomRemitente.TabIndex = 3788
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 272)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(360, 28)
        Me.Label11.TabIndex = 3828
        Me.Label11.Text = "Nombre Remitente"
        '
        'txtDirecciones
        '
        Me.txtDirecciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDirecciones.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtDirecciones.Location = New System.Drawing.Point(10, 156)
        Me.txtDirecciones.Multiline = True
        Me.txtDirecciones.Name = "txtDirecciones"
        Me.txtDirecciones.ReadOnly = True
        Me.txtDirecciones.Size = New System.Drawing.Size(360, 110)
        Me.txtDirecciones.TabIndex = 3876
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 28)
        Me.Label2.TabIndex = 3916
        Me.Label2.Text = "Direcciones "
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Button1.Location = New System.Drawing.Point(10, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 36)
        Me.Button1.TabIndex = 3948
        Me.Button1.Text = "Detener"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtRemitente
        '
        Me.txtRemitente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRemitente.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.txtRemitente.Location = New System.Drawing.Point(10, 44)
        Me.txtRemitente.Name = "txtRemitente"
        Me.txtRemitente.ReadOnly = True
        Me.txtRemitente.Size = New System.Drawing.Size(360, 30)
        Me.txtRemitente.TabIndex = 3996
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 28)
        Me.Label1.TabIndex = 4036
        Me.Label1.Text = "Remitente "
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(10, 10)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(120, 40)
        Me.fr_SeparacionH1.TabIndex = 4056
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "cFicherosAdjuntos"
        '
        'tmrEspera
        '
        Me.tmrEspera.Enabled = True
        Me.tmrEspera.Interval = 4064
        '
        'tmrEnvios
        '
        Me.tmrEnvios.Interval = 4068
        '
        'tmrAdvertencias
        '
        Me.tmrAdvertencias.Interval = 4072
        '
        'frmEnvio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 1006)
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(320, 240)
        Me.Name = "frmEnvio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Envio Emails"
        Me.fr_cabecera.ResumeLayout(False)
        Me.fr_cabecera.PerformLayout()
        Me.frConfirmacionEnvio.ResumeLayout(False)
        Me.frAdvertencias.ResumeLayout(False)
        Me.frAdvertencias.PerformLayout()
        Me.frEspera.ResumeLayout(False)
        Me.frEspera.PerformLayout()
        Me.fr_botones.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me._childPanel.ResumeLayout(False)
        Me.frPedirUsuario.ResumeLayout(False)
        Me.frPedirUsuario.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
