Option Strict On
Option Explicit On

Imports Emails.Generated

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmListadoClientes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadoClientes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fr_cabecera = New System.Windows.Forms.Panel()
        Me.frListaCorreos = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeleccionados = New System.Windows.Forms.TextBox()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.cmdMostrarTodos = New System.Windows.Forms.Button()
        Me.cmdEnviarEmail = New System.Windows.Forms.Button()
        Me.cmdMostrarSeleccionados = New System.Windows.Forms.Button()
        Me.cmdSoloValidos = New System.Windows.Forms.Button()
        Me.cmd_Ayuda = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me._helpHtmlButton2 = New System.Windows.Forms.Button()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.ChildPanel = New System.Windows.Forms.Panel()
        Me.txtEmailsSeleccionados = New System.Windows.Forms.TextBox()
        Me.chkMarcarTodos = New System.Windows.Forms.CheckBox()
        Me.cmdCopiarEmails = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_Clientes = New System.Windows.Forms.DataGridView()
        Me.CodigoCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apellidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Visitas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enviar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_cabecera.SuspendLayout()
        Me.frListaCorreos.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChildPanel.SuspendLayout()
        CType(Me.grid_Clientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_cabecera
        '
        Me.fr_cabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.fr_cabecera.Controls.Add(Me.frListaCorreos)
        Me.fr_cabecera.Controls.Add(Me.ImagenTitulo)
        Me.fr_cabecera.Controls.Add(Me.fr_botones)
        Me.fr_cabecera.Controls.Add(Me.Bandera)
        Me.fr_cabecera.Controls.Add(Me.lblTitulo)
        Me.fr_cabecera.Controls.Add(Me.ChildPanel)
        Me.fr_cabecera.Location = New System.Drawing.Point(IntConstants.GetInt32(4588), IntConstants.GetInt32(4592))
        Me.fr_cabecera.Name = StringConstants.GetString(4761)
        Me.fr_cabecera.Size = New System.Drawing.Size(IntConstants.GetInt32(4596), IntConstants.GetInt32(4600))
        Me.fr_cabecera.TabIndex = IntConstants.GetInt32(4604)
        '
        'frListaCorreos
        '
        Me.frListaCorreos.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.frListaCorreos.Controls.Add(Me.Panel1)
        Me.frListaCorreos.Controls.Add(Me.Button1)
        Me.frListaCorreos.Controls.Add(Me.Label4)
        Me.frListaCorreos.Controls.Add(Me.Label3)
        Me.frListaCorreos.Controls.Add(Me.txtSeleccionados)
        Me.frListaCorreos.Location = New System.Drawing.Point(IntConstants.GetInt32(4608), IntConstants.GetInt32(4612))
        Me.frListaCorreos.Name = StringConstants.GetString(8050)
        Me.frListaCorreos.Size = New System.Drawing.Size(IntConstants.GetInt32(4616), IntConstants.GetInt32(4620))
        Me.frListaCorreos.TabIndex = IntConstants.GetInt32(4624)
        Me.frListaCorreos.Visible = IntConstants.GetInt32(4628) <> 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Location = New System.Drawing.Point(IntConstants.GetInt32(4632), IntConstants.GetInt32(4636))
        Me.Panel1.Name = StringConstants.GetString(730)
        Me.Panel1.Size = New System.Drawing.Size(IntConstants.GetInt32(4640), IntConstants.GetInt32(4644))
        Me.Panel1.TabIndex = IntConstants.GetInt32(4648)
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(4652), IntConstants.GetInt32(4656), IntConstants.GetInt32(4660))
        Me.Button1.FlatStyle = CType(IntConstants.GetInt32(4664), System.Windows.Forms.FlatStyle)
        Me.Button1.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4668), CType(IntConstants.GetInt32(4672), System.Drawing.FontStyle), CType(IntConstants.GetInt32(4676), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(4680)))
        Me.Button1.Image = CType(resources.GetObject(StringConstants.GetString(595)), System.Drawing.Image)
        Me.Button1.ImageAlign = CType(IntConstants.GetInt32(4684), System.Drawing.ContentAlignment)
        Me.Button1.ImeMode = CType(IntConstants.GetInt32(4688), System.Windows.Forms.ImeMode)
        Me.Button1.Location = New System.Drawing.Point(IntConstants.GetInt32(4692), IntConstants.GetInt32(4696))
        Me.Button1.Name = StringConstants.GetString(622)
        Me.Button1.Size = New System.Drawing.Size(IntConstants.GetInt32(4700), IntConstants.GetInt32(4704))
        Me.Button1.TabIndex = IntConstants.GetInt32(4708)
        Me.Button1.Text = StringConstants.GetString(8079)
        Me.Button1.TextAlign = CType(IntConstants.GetInt32(4712), System.Drawing.ContentAlignment)
        Me.Button1.UseVisualStyleBackColor = IntConstants.GetInt32(4716) <> 0
        '
        'Label4
        '
        Me.Label4.AutoSize = IntConstants.GetInt32(4720) <> 0
        Me.Label4.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4724), CType(IntConstants.GetInt32(4728), System.Drawing.FontStyle), CType(IntConstants.GetInt32(4732), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(4736)))
        Me.Label4.Location = New System.Drawing.Point(IntConstants.GetInt32(4740), IntConstants.GetInt32(4744))
        Me.Label4.Name = StringConstants.GetString(2845)
        Me.Label4.Size = New System.Drawing.Size(IntConstants.GetInt32(4748), IntConstants.GetInt32(4752))
        Me.Label4.TabIndex = IntConstants.GetInt32(4756)
        Me.Label4.Text = StringConstants.GetString(8092)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4760), CType(IntConstants.GetInt32(4764), System.Drawing.FontStyle))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.ImeMode = CType(IntConstants.GetInt32(4768), System.Windows.Forms.ImeMode)
        Me.Label3.Location = New System.Drawing.Point(IntConstants.GetInt32(4772), IntConstants.GetInt32(4776))
        Me.Label3.Name = StringConstants.GetString(3102)
        Me.Label3.Size = New System.Drawing.Size(IntConstants.GetInt32(4780), IntConstants.GetInt32(4784))
        Me.Label3.TabIndex = IntConstants.GetInt32(4788)
        Me.Label3.Text = StringConstants.GetString(8378)
        Me.Label3.TextAlign = CType(IntConstants.GetInt32(4792), System.Drawing.ContentAlignment)
        '
        'txtSeleccionados
        '
        Me.txtSeleccionados.BorderStyle = CType(IntConstants.GetInt32(4796), System.Windows.Forms.BorderStyle)
        Me.txtSeleccionados.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4800), CType(IntConstants.GetInt32(4804), System.Drawing.FontStyle), CType(IntConstants.GetInt32(4808), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(4812)))
        Me.txtSeleccionados.Location = New System.Drawing.Point(IntConstants.GetInt32(4816), IntConstants.GetInt32(4820))
        Me.txtSeleccionados.Multiline = IntConstants.GetInt32(4824) <> 0
        Me.txtSeleccionados.Name = StringConstants.GetString(8439)
        Me.txtSeleccionados.Size = New System.Drawing.Size(IntConstants.GetInt32(4828), IntConstants.GetInt32(4832))
        Me.txtSeleccionados.TabIndex = IntConstants.GetInt32(4836)
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = CType(IntConstants.GetInt32(4840), System.Windows.Forms.FlatStyle)
        Me.ImagenTitulo.Image = CType(resources.GetObject(StringConstants.GetString(6099)), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = CType(IntConstants.GetInt32(4844), System.Windows.Forms.ImeMode)
        Me.ImagenTitulo.Location = New System.Drawing.Point(IntConstants.GetInt32(4848), IntConstants.GetInt32(4852))
        Me.ImagenTitulo.Name = StringConstants.GetString(6136)
        Me.ImagenTitulo.Size = New System.Drawing.Size(IntConstants.GetInt32(4856), IntConstants.GetInt32(4860))
        Me.ImagenTitulo.TabIndex = IntConstants.GetInt32(4864)
        Me.ImagenTitulo.UseVisualStyleBackColor = IntConstants.GetInt32(4868) <> 0
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(4872), IntConstants.GetInt32(4876), IntConstants.GetInt32(4880))
        Me.fr_botones.Controls.Add(Me.cmdMostrarTodos)
        Me.fr_botones.Controls.Add(Me.cmdEnviarEmail)
        Me.fr_botones.Controls.Add(Me.cmdMostrarSeleccionados)
        Me.fr_botones.Controls.Add(Me.cmdSoloValidos)
        Me.fr_botones.Controls.Add(Me.cmd_Ayuda)
        Me.fr_botones.Controls.Add(Me.cmd_Salir)
        Me.fr_botones.Controls.Add(Me._helpHtmlButton2)
        Me.fr_botones.Location = New System.Drawing.Point(IntConstants.GetInt32(4884), IntConstants.GetInt32(4888))
        Me.fr_botones.Name = StringConstants.GetString(6161)
        Me.fr_botones.Size = New System.Drawing.Size(IntConstants.GetInt32(4892), IntConstants.GetInt32(4896))
        Me.fr_botones.TabIndex = IntConstants.GetInt32(4900)
        '
        'cmdMostrarTodos
        '
        Me.cmdMostrarTodos.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(4904), IntConstants.GetInt32(4908), IntConstants.GetInt32(4912))
        Me.cmdMostrarTodos.FlatStyle = CType(IntConstants.GetInt32(4916), System.Windows.Forms.FlatStyle)
        Me.cmdMostrarTodos.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4920), CType(IntConstants.GetInt32(4924), System.Drawing.FontStyle), CType(IntConstants.GetInt32(4928), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(4932)))
        Me.cmdMostrarTodos.Image = CType(resources.GetObject(StringConstants.GetString(8472)), System.Drawing.Image)
        Me.cmdMostrarTodos.ImageAlign = CType(IntConstants.GetInt32(4936), System.Drawing.ContentAlignment)
        Me.cmdMostrarTodos.ImeMode = CType(IntConstants.GetInt32(4940), System.Windows.Forms.ImeMode)
        Me.cmdMostrarTodos.Location = New System.Drawing.Point(IntConstants.GetInt32(4944), IntConstants.GetInt32(4948))
        Me.cmdMostrarTodos.Name = StringConstants.GetString(8515)
        Me.cmdMostrarTodos.Size = New System.Drawing.Size(IntConstants.GetInt32(4952), IntConstants.GetInt32(4956))
        Me.cmdMostrarTodos.TabIndex = IntConstants.GetInt32(4960)
        Me.cmdMostrarTodos.Text = StringConstants.GetString(8546)
        Me.cmdMostrarTodos.TextAlign = CType(IntConstants.GetInt32(4964), System.Drawing.ContentAlignment)
        Me.cmdMostrarTodos.UseVisualStyleBackColor = IntConstants.GetInt32(4968) <> 0
        Me.cmdMostrarTodos.Visible = IntConstants.GetInt32(4972) <> 0
        '
        'cmdEnviarEmail
        '
        Me.cmdEnviarEmail.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(4976), IntConstants.GetInt32(4980), IntConstants.GetInt32(4984))
        Me.cmdEnviarEmail.FlatStyle = CType(IntConstants.GetInt32(4988), System.Windows.Forms.FlatStyle)
        Me.cmdEnviarEmail.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(4992), CType(IntConstants.GetInt32(4996), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5000), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5004)))
        Me.cmdEnviarEmail.Image = CType(resources.GetObject(StringConstants.GetString(8573)), System.Drawing.Image)
        Me.cmdEnviarEmail.ImageAlign = CType(IntConstants.GetInt32(5008), System.Drawing.ContentAlignment)
        Me.cmdEnviarEmail.ImeMode = CType(IntConstants.GetInt32(5012), System.Windows.Forms.ImeMode)
        Me.cmdEnviarEmail.Location = New System.Drawing.Point(IntConstants.GetInt32(5016), IntConstants.GetInt32(5020))
        Me.cmdEnviarEmail.Name = StringConstants.GetString(8614)
        Me.cmdEnviarEmail.Size = New System.Drawing.Size(IntConstants.GetInt32(5024), IntConstants.GetInt32(5028))
        Me.cmdEnviarEmail.TabIndex = IntConstants.GetInt32(5032)
        Me.cmdEnviarEmail.Text = StringConstants.GetString(8643)
        Me.cmdEnviarEmail.TextAlign = CType(IntConstants.GetInt32(5036), System.Drawing.ContentAlignment)
        Me.cmdEnviarEmail.UseVisualStyleBackColor = IntConstants.GetInt32(5040) <> 0
        Me.cmdEnviarEmail.Visible = IntConstants.GetInt32(5044) <> 0
        '
        'cmdMostrarSeleccionados
        '
        Me.cmdMostrarSeleccionados.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5048), IntConstants.GetInt32(5052), IntConstants.GetInt32(5056))
        Me.cmdMostrarSeleccionados.FlatStyle = CType(IntConstants.GetInt32(5060), System.Windows.Forms.FlatStyle)
        Me.cmdMostrarSeleccionados.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5064), CType(IntConstants.GetInt32(5068), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5072), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5076)))
        Me.cmdMostrarSeleccionados.Image = CType(resources.GetObject(StringConstants.GetString(8718)), System.Drawing.Image)
        Me.cmdMostrarSeleccionados.ImageAlign = CType(IntConstants.GetInt32(5080), System.Drawing.ContentAlignment)
        Me.cmdMostrarSeleccionados.ImeMode = CType(IntConstants.GetInt32(5084), System.Windows.Forms.ImeMode)
        Me.cmdMostrarSeleccionados.Location = New System.Drawing.Point(IntConstants.GetInt32(5088), IntConstants.GetInt32(5092))
        Me.cmdMostrarSeleccionados.Name = StringConstants.GetString(8777)
        Me.cmdMostrarSeleccionados.Size = New System.Drawing.Size(IntConstants.GetInt32(5096), IntConstants.GetInt32(5100))
        Me.cmdMostrarSeleccionados.TabIndex = IntConstants.GetInt32(5104)
        Me.cmdMostrarSeleccionados.Text = StringConstants.GetString(8824)
        Me.cmdMostrarSeleccionados.TextAlign = CType(IntConstants.GetInt32(5108), System.Drawing.ContentAlignment)
        Me.cmdMostrarSeleccionados.UseVisualStyleBackColor = IntConstants.GetInt32(5112) <> 0
        Me.cmdMostrarSeleccionados.Visible = IntConstants.GetInt32(5116) <> 0
        '
        'cmdSoloValidos
        '
        Me.cmdSoloValidos.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5120), IntConstants.GetInt32(5124), IntConstants.GetInt32(5128))
        Me.cmdSoloValidos.FlatStyle = CType(IntConstants.GetInt32(5132), System.Windows.Forms.FlatStyle)
        Me.cmdSoloValidos.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5136), CType(IntConstants.GetInt32(5140), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5144), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5148)))
        Me.cmdSoloValidos.Image = CType(resources.GetObject(StringConstants.GetString(8881)), System.Drawing.Image)
        Me.cmdSoloValidos.ImageAlign = CType(IntConstants.GetInt32(5152), System.Drawing.ContentAlignment)
        Me.cmdSoloValidos.ImeMode = CType(IntConstants.GetInt32(5156), System.Windows.Forms.ImeMode)
        Me.cmdSoloValidos.Location = New System.Drawing.Point(IntConstants.GetInt32(5160), IntConstants.GetInt32(5164))
        Me.cmdSoloValidos.Name = StringConstants.GetString(8922)
        Me.cmdSoloValidos.Size = New System.Drawing.Size(IntConstants.GetInt32(5168), IntConstants.GetInt32(5172))
        Me.cmdSoloValidos.TabIndex = IntConstants.GetInt32(5176)
        Me.cmdSoloValidos.Text = StringConstants.GetString(8951)
        Me.cmdSoloValidos.TextAlign = CType(IntConstants.GetInt32(5180), System.Drawing.ContentAlignment)
        Me.cmdSoloValidos.UseVisualStyleBackColor = IntConstants.GetInt32(5184) <> 0
        '
        'cmd_Ayuda
        '
        Me.cmd_Ayuda.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5188), IntConstants.GetInt32(5192), IntConstants.GetInt32(5196))
        Me.cmd_Ayuda.FlatStyle = CType(IntConstants.GetInt32(5200), System.Windows.Forms.FlatStyle)
        Me.cmd_Ayuda.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5204), CType(IntConstants.GetInt32(5208), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5212), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5216)))
        Me.cmd_Ayuda.Image = CType(resources.GetObject(StringConstants.GetString(6232)), System.Drawing.Image)
        Me.cmd_Ayuda.ImeMode = CType(IntConstants.GetInt32(5220), System.Windows.Forms.ImeMode)
        Me.cmd_Ayuda.Location = New System.Drawing.Point(IntConstants.GetInt32(5224), IntConstants.GetInt32(5228))
        Me.cmd_Ayuda.Name = StringConstants.GetString(6263)
        Me.cmd_Ayuda.Size = New System.Drawing.Size(IntConstants.GetInt32(5232), IntConstants.GetInt32(5236))
        Me.cmd_Ayuda.TabIndex = IntConstants.GetInt32(5240)
        Me.cmd_Ayuda.TextAlign = CType(IntConstants.GetInt32(5244), System.Drawing.ContentAlignment)
        Me.cmd_Ayuda.UseVisualStyleBackColor = IntConstants.GetInt32(5248) <> 0
        Me.cmd_Ayuda.Visible = IntConstants.GetInt32(5252) <> 0
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5256), IntConstants.GetInt32(5260), IntConstants.GetInt32(5264))
        Me.cmd_Salir.FlatStyle = CType(IntConstants.GetInt32(5268), System.Windows.Forms.FlatStyle)
        Me.cmd_Salir.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5272), CType(IntConstants.GetInt32(5276), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5280), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5284)))
        Me.cmd_Salir.Image = CType(resources.GetObject(StringConstants.GetString(6282)), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = CType(IntConstants.GetInt32(5288), System.Drawing.ContentAlignment)
        Me.cmd_Salir.ImeMode = CType(IntConstants.GetInt32(5292), System.Windows.Forms.ImeMode)
        Me.cmd_Salir.Location = New System.Drawing.Point(IntConstants.GetInt32(5296), IntConstants.GetInt32(5300))
        Me.cmd_Salir.Name = StringConstants.GetString(6313)
        Me.cmd_Salir.Size = New System.Drawing.Size(IntConstants.GetInt32(5304), IntConstants.GetInt32(5308))
        Me.cmd_Salir.TabIndex = IntConstants.GetInt32(5312)
        Me.cmd_Salir.Text = StringConstants.GetString(450)
        Me.cmd_Salir.TextAlign = CType(IntConstants.GetInt32(5316), System.Drawing.ContentAlignment)
        Me.cmd_Salir.UseVisualStyleBackColor = IntConstants.GetInt32(5320) <> 0
        '
        '_helpHtmlButton2
        '
        Me._helpHtmlButton2.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5324), IntConstants.GetInt32(5328), IntConstants.GetInt32(5332))
        Me._helpHtmlButton2.FlatStyle = CType(IntConstants.GetInt32(5336), System.Windows.Forms.FlatStyle)
        Me._helpHtmlButton2.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5340), CType(IntConstants.GetInt32(5344), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5348), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5352)))
        Me._helpHtmlButton2.Image = CType(resources.GetObject(StringConstants.GetString(668)), System.Drawing.Image)
        Me._helpHtmlButton2.ImeMode = CType(IntConstants.GetInt32(5356), System.Windows.Forms.ImeMode)
        Me._helpHtmlButton2.Location = New System.Drawing.Point(IntConstants.GetInt32(5360), IntConstants.GetInt32(5364))
        Me._helpHtmlButton2.Name = StringConstants.GetString(705)
        Me._helpHtmlButton2.Size = New System.Drawing.Size(IntConstants.GetInt32(5368), IntConstants.GetInt32(5372))
        Me._helpHtmlButton2.TabIndex = IntConstants.GetInt32(5376)
        Me._helpHtmlButton2.TextAlign = CType(IntConstants.GetInt32(5380), System.Drawing.ContentAlignment)
        Me._helpHtmlButton2.UseVisualStyleBackColor = IntConstants.GetInt32(5384) <> 0
        Me._helpHtmlButton2.Visible = IntConstants.GetInt32(5388) <> 0
        '
        'Bandera
        '
        Me.Bandera.Image = CType(resources.GetObject(StringConstants.GetString(743)), System.Drawing.Image)
        Me.Bandera.ImeMode = CType(IntConstants.GetInt32(5392), System.Windows.Forms.ImeMode)
        Me.Bandera.Location = New System.Drawing.Point(IntConstants.GetInt32(5396), IntConstants.GetInt32(5400))
        Me.Bandera.Name = StringConstants.GetString(770)
        Me.Bandera.Size = New System.Drawing.Size(IntConstants.GetInt32(5404), IntConstants.GetInt32(5408))
        Me.Bandera.SizeMode = CType(IntConstants.GetInt32(5412), System.Windows.Forms.PictureBoxSizeMode)
        Me.Bandera.TabIndex = IntConstants.GetInt32(5416)
        Me.Bandera.TabStop = IntConstants.GetInt32(5420) <> 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = IntConstants.GetInt32(5424) <> 0
        Me.lblTitulo.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5428), CType(IntConstants.GetInt32(5432), System.Drawing.FontStyle))
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = CType(IntConstants.GetInt32(5436), System.Windows.Forms.ImeMode)
        Me.lblTitulo.Location = New System.Drawing.Point(IntConstants.GetInt32(5440), IntConstants.GetInt32(5444))
        Me.lblTitulo.Name = StringConstants.GetString(6332)
        Me.lblTitulo.Size = New System.Drawing.Size(IntConstants.GetInt32(5448), IntConstants.GetInt32(5452))
        Me.lblTitulo.TabIndex = IntConstants.GetInt32(5456)
        Me.lblTitulo.Text = StringConstants.GetString(9010)
        '
        'ChildPanel
        '
        Me.ChildPanel.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5460), IntConstants.GetInt32(5464), IntConstants.GetInt32(5468))
        Me.ChildPanel.Controls.Add(Me.txtEmailsSeleccionados)
        Me.ChildPanel.Controls.Add(Me.chkMarcarTodos)
        Me.ChildPanel.Controls.Add(Me.cmdCopiarEmails)
        Me.ChildPanel.Controls.Add(Me.Label2)
        Me.ChildPanel.Controls.Add(Me.txtCantidad)
        Me.ChildPanel.Controls.Add(Me.Label1)
        Me.ChildPanel.Controls.Add(Me.grid_Clientes)
        Me.ChildPanel.Controls.Add(Me.fr_SeparacionH1)
        Me.ChildPanel.Location = New System.Drawing.Point(IntConstants.GetInt32(5472), IntConstants.GetInt32(5476))
        Me.ChildPanel.Name = StringConstants.GetString(6378)
        Me.ChildPanel.Size = New System.Drawing.Size(IntConstants.GetInt32(5480), IntConstants.GetInt32(5484))
        Me.ChildPanel.TabIndex = IntConstants.GetInt32(5488)
        '
        'txtEmailsSeleccionados
        '
        Me.txtEmailsSeleccionados.BorderStyle = CType(IntConstants.GetInt32(5492), System.Windows.Forms.BorderStyle)
        Me.txtEmailsSeleccionados.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5496), CType(IntConstants.GetInt32(5500), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5504), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5508)))
        Me.txtEmailsSeleccionados.Location = New System.Drawing.Point(IntConstants.GetInt32(5512), IntConstants.GetInt32(5516))
        Me.txtEmailsSeleccionados.Name = StringConstants.GetString(9045)
        Me.txtEmailsSeleccionados.ReadOnly = IntConstants.GetInt32(5520) <> 0
        Me.txtEmailsSeleccionados.Size = New System.Drawing.Size(IntConstants.GetInt32(5524), IntConstants.GetInt32(5528))
        Me.txtEmailsSeleccionados.TabIndex = IntConstants.GetInt32(5532)
        Me.txtEmailsSeleccionados.TextAlign = CType(IntConstants.GetInt32(5536), System.Windows.Forms.HorizontalAlignment)
        '
        'chkMarcarTodos
        '
        Me.chkMarcarTodos.AutoSize = IntConstants.GetInt32(5540) <> 0
        Me.chkMarcarTodos.CheckAlign = CType(IntConstants.GetInt32(5544), System.Drawing.ContentAlignment)
        Me.chkMarcarTodos.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5548), CType(IntConstants.GetInt32(5552), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5556), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5560)))
        Me.chkMarcarTodos.Location = New System.Drawing.Point(IntConstants.GetInt32(5564), IntConstants.GetInt32(5568))
        Me.chkMarcarTodos.Name = StringConstants.GetString(9090)
        Me.chkMarcarTodos.Size = New System.Drawing.Size(IntConstants.GetInt32(5572), IntConstants.GetInt32(5576))
        Me.chkMarcarTodos.TabIndex = IntConstants.GetInt32(5580)
        Me.chkMarcarTodos.Text = StringConstants.GetString(9119)
        Me.chkMarcarTodos.UseVisualStyleBackColor = IntConstants.GetInt32(5584) <> 0
        '
        'cmdCopiarEmails
        '
        Me.cmdCopiarEmails.BackColor = System.Drawing.Color.FromArgb(IntConstants.GetInt32(5588), IntConstants.GetInt32(5592), IntConstants.GetInt32(5596))
        Me.cmdCopiarEmails.FlatStyle = CType(IntConstants.GetInt32(5600), System.Windows.Forms.FlatStyle)
        Me.cmdCopiarEmails.ImageAlign = CType(IntConstants.GetInt32(5604), System.Drawing.ContentAlignment)
        Me.cmdCopiarEmails.ImeMode = CType(IntConstants.GetInt32(5608), System.Windows.Forms.ImeMode)
        Me.cmdCopiarEmails.Location = New System.Drawing.Point(IntConstants.GetInt32(5612), IntConstants.GetInt32(5616))
        Me.cmdCopiarEmails.Name = StringConstants.GetString(9144)
        Me.cmdCopiarEmails.Size = New System.Drawing.Size(IntConstants.GetInt32(5620), IntConstants.GetInt32(5624))
        Me.cmdCopiarEmails.TabIndex = IntConstants.GetInt32(5628)
        Me.cmdCopiarEmails.Text = StringConstants.GetString(9175)
        Me.cmdCopiarEmails.UseVisualStyleBackColor = IntConstants.GetInt32(5632) <> 0
        Me.cmdCopiarEmails.Visible = IntConstants.GetInt32(5636) <> 0
        '
        'Label2
        '
        Me.Label2.AutoSize = IntConstants.GetInt32(5640) <> 0
        Me.Label2.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5644), CType(IntConstants.GetInt32(5648), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5652), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5656)))
        Me.Label2.Location = New System.Drawing.Point(IntConstants.GetInt32(5660), IntConstants.GetInt32(5664))
        Me.Label2.Name = StringConstants.GetString(1001)
        Me.Label2.Size = New System.Drawing.Size(IntConstants.GetInt32(5668), IntConstants.GetInt32(5672))
        Me.Label2.TabIndex = IntConstants.GetInt32(5676)
        Me.Label2.Text = StringConstants.GetString(9266)
        '
        'txtCantidad
        '
        Me.txtCantidad.BorderStyle = CType(IntConstants.GetInt32(5680), System.Windows.Forms.BorderStyle)
        Me.txtCantidad.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5684), CType(IntConstants.GetInt32(5688), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5692), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5696)))
        Me.txtCantidad.Location = New System.Drawing.Point(IntConstants.GetInt32(5700), IntConstants.GetInt32(5704))
        Me.txtCantidad.Name = StringConstants.GetString(9311)
        Me.txtCantidad.ReadOnly = IntConstants.GetInt32(5708) <> 0
        Me.txtCantidad.Size = New System.Drawing.Size(IntConstants.GetInt32(5712), IntConstants.GetInt32(5716))
        Me.txtCantidad.TabIndex = IntConstants.GetInt32(5720)
        Me.txtCantidad.TextAlign = CType(IntConstants.GetInt32(5724), System.Windows.Forms.HorizontalAlignment)
        '
        'Label1
        '
        Me.Label1.AutoSize = IntConstants.GetInt32(5728) <> 0
        Me.Label1.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5732), CType(IntConstants.GetInt32(5736), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5740), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5744)))
        Me.Label1.Location = New System.Drawing.Point(IntConstants.GetInt32(5748), IntConstants.GetInt32(5752))
        Me.Label1.Name = StringConstants.GetString(785)
        Me.Label1.Size = New System.Drawing.Size(IntConstants.GetInt32(5756), IntConstants.GetInt32(5760))
        Me.Label1.TabIndex = IntConstants.GetInt32(5764)
        Me.Label1.Text = StringConstants.GetString(9334)
        '
        'grid_Clientes
        '
        Me.grid_Clientes.AccessibleRole = CType(IntConstants.GetInt32(5768), System.Windows.Forms.AccessibleRole)
        Me.grid_Clientes.AllowUserToAddRows = IntConstants.GetInt32(5772) <> 0
        Me.grid_Clientes.AllowUserToDeleteRows = IntConstants.GetInt32(5776) <> 0
        Me.grid_Clientes.AllowUserToResizeColumns = IntConstants.GetInt32(5780) <> 0
        Me.grid_Clientes.AllowUserToResizeRows = IntConstants.GetInt32(5784) <> 0
        Me.grid_Clientes.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = CType(IntConstants.GetInt32(5788), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5792), CType(IntConstants.GetInt32(5796), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5800), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5804)))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(IntConstants.GetInt32(5808), System.Windows.Forms.DataGridViewTriState)
        Me.grid_Clientes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_Clientes.ColumnHeadersHeightSizeMode = CType(IntConstants.GetInt32(5812), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.grid_Clientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoCliente, Me.Nombre, Me.Apellidos, Me.Email, Me.Importe, Me.Visitas, Me.Enviar})
        DataGridViewCellStyle2.Alignment = CType(IntConstants.GetInt32(5848), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringConstants.GetString(389), IntConstants.GetSingle(5852), CType(IntConstants.GetInt32(5856), System.Drawing.FontStyle), CType(IntConstants.GetInt32(5860), System.Drawing.GraphicsUnit), CByte(IntConstants.GetInt32(5864)))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(IntConstants.GetInt32(5868), System.Windows.Forms.DataGridViewTriState)
        Me.grid_Clientes.DefaultCellStyle = DataGridViewCellStyle2
        Me.grid_Clientes.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Clientes.Location = New System.Drawing.Point(IntConstants.GetInt32(5872), IntConstants.GetInt32(5876))
        Me.grid_Clientes.Name = StringConstants.GetString(9431)
        Me.grid_Clientes.RowHeadersVisible = IntConstants.GetInt32(5880) <> 0
        Me.grid_Clientes.SelectionMode = CType(IntConstants.GetInt32(5884), System.Windows.Forms.DataGridViewSelectionMode)
        Me.grid_Clientes.Size = New System.Drawing.Size(IntConstants.GetInt32(5888), IntConstants.GetInt32(5892))
        Me.grid_Clientes.TabIndex = IntConstants.GetInt32(5896)
        '
        'CodigoCliente
        '
        Me.CodigoCliente.AutoSizeMode = CType(IntConstants.GetInt32(5900), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.CodigoCliente.DataPropertyName = StringConstants.GetString(9458)
        Me.CodigoCliente.FillWeight = IntConstants.GetSingle(5904)
        Me.CodigoCliente.HeaderText = StringConstants.GetString(9485)
        Me.CodigoCliente.Name = StringConstants.GetString(9458)
        Me.CodigoCliente.ReadOnly = IntConstants.GetInt32(5908) <> 0
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = CType(IntConstants.GetInt32(5912), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Nombre.DataPropertyName = StringConstants.GetString(9498)
        Me.Nombre.FillWeight = IntConstants.GetSingle(5916)
        Me.Nombre.HeaderText = StringConstants.GetString(9498)
        Me.Nombre.Name = StringConstants.GetString(9498)
        Me.Nombre.ReadOnly = IntConstants.GetInt32(5920) <> 0
        '
        'Apellidos
        '
        Me.Apellidos.AutoSizeMode = CType(IntConstants.GetInt32(5924), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Apellidos.DataPropertyName = StringConstants.GetString(9511)
        Me.Apellidos.FillWeight = IntConstants.GetSingle(5928)
        Me.Apellidos.HeaderText = StringConstants.GetString(9511)
        Me.Apellidos.Name = StringConstants.GetString(9511)
        Me.Apellidos.ReadOnly = IntConstants.GetInt32(5932) <> 0
        '
        'Email
        '
        Me.Email.AutoSizeMode = CType(IntConstants.GetInt32(5936), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Email.DataPropertyName = StringConstants.GetString(9530)
        Me.Email.FillWeight = IntConstants.GetSingle(5940)
        Me.Email.HeaderText = StringConstants.GetString(9541)
        Me.Email.Name = StringConstants.GetString(9541)
        Me.Email.ReadOnly = IntConstants.GetInt32(5944) <> 0
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = CType(IntConstants.GetInt32(5948), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Importe.DataPropertyName = StringConstants.GetString(9552)
        DataGridViewCellStyle3.Alignment = CType(IntConstants.GetInt32(5952), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle3.Format = StringConstants.GetString(9567)
        DataGridViewCellStyle3.NullValue = ValueConstants.NullCellValue
        Me.Importe.DefaultCellStyle = DataGridViewCellStyle3
        Me.Importe.FillWeight = IntConstants.GetSingle(5956)
        Me.Importe.HeaderText = StringConstants.GetString(9552)
        Me.Importe.Name = StringConstants.GetString(9552)
        Me.Importe.ReadOnly = IntConstants.GetInt32(5960) <> 0
        '
        'Visitas
        '
        Me.Visitas.AutoSizeMode = CType(IntConstants.GetInt32(5964), System.Windows.Forms.DataGridViewAutoSizeColumnMode)
        Me.Visitas.DataPropertyName = StringConstants.GetString(9572)
        DataGridViewCellStyle4.Alignment = CType(IntConstants.GetInt32(5968), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle4.Format = StringConstants.GetString(9587)
        DataGridViewCellStyle4.NullValue = ValueConstants.NullCellValue
        Me.Visitas.DefaultCellStyle = DataGridViewCellStyle4
        Me.Visitas.FillWeight = IntConstants.GetSingle(5972)
        Me.Visitas.HeaderText = StringConstants.GetString(9592)
        Me.Visitas.Name = StringConstants.GetString(9592)
        Me.Visitas.ReadOnly = IntConstants.GetInt32(5976) <> 0
        '
        'Enviar
        '
        DataGridViewCellStyle5.Alignment = CType(IntConstants.GetInt32(5980), System.Windows.Forms.DataGridViewContentAlignment)
        Me.Enviar.DefaultCellStyle = DataGridViewCellStyle5
        Me.Enviar.HeaderText = StringConstants.GetString(4943)
        Me.Enviar.Name = StringConstants.GetString(4943)
        Me.Enviar.ReadOnly = IntConstants.GetInt32(5984) <> 0
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(IntConstants.GetInt32(5988), IntConstants.GetInt32(5992))
        Me.fr_SeparacionH1.Name = StringConstants.GetString(7114)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(IntConstants.GetInt32(5996), IntConstants.GetInt32(6000))
        Me.fr_SeparacionH1.TabIndex = IntConstants.GetInt32(6004)
        '
        'frmListadoClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(IntConstants.GetSingle(6008), IntConstants.GetSingle(6012))
        Me.AutoScaleMode = CType(IntConstants.GetInt32(6016), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(IntConstants.GetInt32(6020), IntConstants.GetInt32(6024))
        Me.Controls.Add(Me.fr_cabecera)
        Me.Icon = CType(resources.GetObject(StringConstants.GetString(3448)), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(IntConstants.GetInt32(6028), IntConstants.GetInt32(6032))
        Me.Name = StringConstants.GetString(9607)
        Me.StartPosition = CType(IntConstants.GetInt32(6036), System.Windows.Forms.FormStartPosition)
        Me.Text = StringConstants.GetString(9644)
        Me.fr_cabecera.ResumeLayout(IntConstants.GetInt32(6040) <> 0)
        Me.fr_cabecera.PerformLayout()
        Me.frListaCorreos.ResumeLayout(IntConstants.GetInt32(6044) <> 0)
        Me.frListaCorreos.PerformLayout()
        Me.fr_botones.ResumeLayout(IntConstants.GetInt32(6048) <> 0)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChildPanel.ResumeLayout(IntConstants.GetInt32(6052) <> 0)
        Me.ChildPanel.PerformLayout()
        CType(Me.grid_Clientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(IntConstants.GetInt32(6056) <> 0)

    End Sub

    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents cmd_Ayuda As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents ChildPanel As System.Windows.Forms.Panel
    Friend WithEvents grid_Clientes As System.Windows.Forms.DataGridView
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSoloValidos As System.Windows.Forms.Button
    Friend WithEvents txtEmailsSeleccionados As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdEnviarEmail As System.Windows.Forms.Button
    Friend WithEvents cmdMostrarSeleccionados As System.Windows.Forms.Button
    Friend WithEvents frListaCorreos As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeleccionados As System.Windows.Forms.TextBox
    Friend WithEvents cmdCopiarEmails As System.Windows.Forms.Button
    Friend WithEvents cmdMostrarTodos As System.Windows.Forms.Button
    Friend WithEvents chkMarcarTodos As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CodigoCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apellidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Visitas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Enviar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _helpHtmlButton2 As System.Windows.Forms.Button
End Class
