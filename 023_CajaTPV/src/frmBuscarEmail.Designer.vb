Partial Class frmBuscarEmail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuscarEmail))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.grid_Clientes = New System.Windows.Forms.DataGridView()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.E_mail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomCli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Movil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codigo_Postal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Piso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Puerta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Direccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Poblacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Provincia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.picCorreo = New System.Windows.Forms.PictureBox()
        Me.PicTel = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCorreo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.bt_salir = New System.Windows.Forms.Button()
        Me.btn_nuevo = New System.Windows.Forms.Button()
        Me.lb_nuevo = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        CType(Me.grid_Clientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCorreo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button40)
        Me.Panel2.Controls.Add(Me.Button42)
        Me.Panel2.Controls.Add(Me.Button44)
        Me.Panel2.Controls.Add(Me.Button58)
        Me.Panel2.Controls.Add(Me.Button62)
        Me.Panel2.Controls.Add(Me.Button64)
        Me.Panel2.Controls.Add(Me.Button66)
        Me.Panel2.Controls.Add(Me.Button69)
        Me.Panel2.Controls.Add(Me.Button71)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button46)
        Me.Panel2.Controls.Add(Me.Button48)
        Me.Panel2.Controls.Add(Me.Button50)
        Me.Panel2.Controls.Add(Me.Button56)
        Me.Panel2.Controls.Add(Me.Button63)
        Me.Panel2.Controls.Add(Me.Button65)
        Me.Panel2.Controls.Add(Me.Button67)
        Me.Panel2.Controls.Add(Me.Button68)
        Me.Panel2.Controls.Add(Me.Button70)
        Me.Panel2.Controls.Add(Me.Button72)
        Me.Panel2.Controls.Add(Me.Button75)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button37)
        Me.Panel2.Controls.Add(Me.Button39)
        Me.Panel2.Controls.Add(Me.Button41)
        Me.Panel2.Controls.Add(Me.Button43)
        Me.Panel2.Controls.Add(Me.Button45)
        Me.Panel2.Controls.Add(Me.Button47)
        Me.Panel2.Controls.Add(Me.Button49)
        Me.Panel2.Controls.Add(Me.Button51)
        Me.Panel2.Controls.Add(Me.Button53)
        Me.Panel2.Controls.Add(Me.Button55)
        Me.Panel2.Controls.Add(Me.Button38)
        Me.Panel2.Controls.Add(Me.Button52)
        Me.Panel2.Controls.Add(Me.Button54)
        Me.Panel2.Controls.Add(Me.Button57)
        Me.Panel2.Controls.Add(Me.Button59)
        Me.Panel2.Controls.Add(Me.Button60)
        Me.Panel2.Controls.Add(Me.Button61)
        Me.Panel2.Controls.Add(Me.Button73)
        Me.Panel2.Controls.Add(Me.Button74)
        Me.Panel2.Controls.Add(Me.Button76)
        Me.Panel2.Controls.Add(Me.Button77)
        Me.Panel2.Location = New System.Drawing.Point(382, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(915, 416)
        Me.Panel2.TabIndex = 89
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(565, 250)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 80)
        Me.Button4.TabIndex = 110
        Me.Button4.Tag = "S"
        Me.Button4.Text = "S"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button40.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(405, 250)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(80, 80)
        Me.Button40.TabIndex = 111
        Me.Button40.Tag = "X"
        Me.Button40.Text = "X"
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button42
        '
        Me.Button42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button42.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(485, 250)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(80, 80)
        Me.Button42.TabIndex = 112
        Me.Button42.Tag = "V"
        Me.Button42.Text = "V"
        Me.Button42.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button44.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Location = New System.Drawing.Point(645, 250)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(80, 80)
        Me.Button44.TabIndex = 113
        Me.Button44.Tag = "ñ"
        Me.Button44.Text = "ñ"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'Button58
        '
        Me.Button58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button58.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.Location = New System.Drawing.Point(245, 250)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(80, 80)
        Me.Button58.TabIndex = 114
        Me.Button58.Tag = "Z"
        Me.Button58.Text = "Z"
        Me.Button58.UseVisualStyleBackColor = False
        '
        'Button62
        '
        Me.Button62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button62.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.Location = New System.Drawing.Point(325, 250)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(80, 80)
        Me.Button62.TabIndex = 115
        Me.Button62.Tag = "."
        Me.Button62.Text = "."
        Me.Button62.UseVisualStyleBackColor = False
        '
        'Button64
        '
        Me.Button64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button64.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.Location = New System.Drawing.Point(165, 250)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(80, 80)
        Me.Button64.TabIndex = 116
        Me.Button64.Tag = "Y"
        Me.Button64.Text = "Y"
        Me.Button64.UseVisualStyleBackColor = False
        '
        'Button66
        '
        Me.Button66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button66.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.Location = New System.Drawing.Point(85, 250)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(80, 80)
        Me.Button66.TabIndex = 117
        Me.Button66.Tag = "T"
        Me.Button66.Text = "T"
        Me.Button66.UseVisualStyleBackColor = False
        '
        'Button69
        '
        Me.Button69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button69.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(725, 250)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(80, 80)
        Me.Button69.TabIndex = 118
        Me.Button69.Tag = "Nuevo"
        Me.Button69.Text = "Nuevo"
        Me.Button69.UseVisualStyleBackColor = False
        '
        'Button71
        '
        Me.Button71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button71.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(5, 250)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(80, 80)
        Me.Button71.TabIndex = 119
        Me.Button71.Tag = "º"
        Me.Button71.Text = "º"
        Me.Button71.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(805, 250)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 80)
        Me.Button1.TabIndex = 120
        Me.Button1.Tag = "Del"
        Me.Button1.Text = "Del"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button46
        '
        Me.Button46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button46.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.Location = New System.Drawing.Point(645, 165)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(80, 80)
        Me.Button46.TabIndex = 129
        Me.Button46.Tag = "+"
        Me.Button46.Text = "+"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Me.Button48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button48.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.Location = New System.Drawing.Point(565, 165)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(80, 80)
        Me.Button48.TabIndex = 130
        Me.Button48.Tag = "*"
        Me.Button48.Text = "*"
        Me.Button48.UseVisualStyleBackColor = False
        '
        'Button50
        '
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button50.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.Location = New System.Drawing.Point(485, 165)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(80, 80)
        Me.Button50.TabIndex = 131
        Me.Button50.Tag = "/"
        Me.Button50.Text = "/"
        Me.Button50.UseVisualStyleBackColor = False
        '
        'Button56
        '
        Me.Button56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button56.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.Location = New System.Drawing.Point(405, 165)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(80, 80)
        Me.Button56.TabIndex = 132
        Me.Button56.Tag = "9"
        Me.Button56.Text = "9"
        Me.Button56.UseVisualStyleBackColor = False
        '
        'Button63
        '
        Me.Button63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button63.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.Location = New System.Drawing.Point(325, 165)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(80, 80)
        Me.Button63.TabIndex = 133
        Me.Button63.Tag = "8"
        Me.Button63.Text = "8"
        Me.Button63.UseVisualStyleBackColor = False
        '
        'Button65
        '
        Me.Button65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button65.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.Location = New System.Drawing.Point(245, 165)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(80, 80)
        Me.Button65.TabIndex = 134
        Me.Button65.Tag = "7"
        Me.Button65.Text = "7"
        Me.Button65.UseVisualStyleBackColor = False
        '
        'Button67
        '
        Me.Button67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button67.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.Location = New System.Drawing.Point(165, 165)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(80, 80)
        Me.Button67.TabIndex = 135
        Me.Button67.Tag = "6"
        Me.Button67.Text = "6"
        Me.Button67.UseVisualStyleBackColor = False
        '
        'Button68
        '
        Me.Button68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button68.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.Location = New System.Drawing.Point(85, 165)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(80, 80)
        Me.Button68.TabIndex = 136
        Me.Button68.Tag = "5"
        Me.Button68.Text = "5"
        Me.Button68.UseVisualStyleBackColor = False
        '
        'Button70
        '
        Me.Button70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button70.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(725, 165)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(80, 80)
        Me.Button70.TabIndex = 137
        Me.Button70.Tag = "-"
        Me.Button70.Text = "-"
        Me.Button70.UseVisualStyleBackColor = False
        '
        'Button72
        '
        Me.Button72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button72.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button72.Location = New System.Drawing.Point(805, 165)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(80, 80)
        Me.Button72.TabIndex = 138
        Me.Button72.Tag = ","
        Me.Button72.Text = ","
        Me.Button72.UseVisualStyleBackColor = False
        '
        'Button75
        '
        Me.Button75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button75.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.Location = New System.Drawing.Point(5, 165)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(80, 80)
        Me.Button75.TabIndex = 139
        Me.Button75.Tag = "4"
        Me.Button75.Text = "4"
        Me.Button75.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(726, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(160, 80)
        Me.Button3.TabIndex = 140
        Me.Button3.Tag = "retroceso"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button37.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Image = CType(resources.GetObject("Button37.Image"), System.Drawing.Image)
        Me.Button37.Location = New System.Drawing.Point(90, 80)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(75, 80)
        Me.Button37.TabIndex = 141
        Me.Button37.Tag = "€"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button39.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Image = CType(resources.GetObject("Button39.Image"), System.Drawing.Image)
        Me.Button39.Location = New System.Drawing.Point(570, 80)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(75, 80)
        Me.Button39.TabIndex = 142
        Me.Button39.Tag = "tab"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button41.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Image = CType(resources.GetObject("Button41.Image"), System.Drawing.Image)
        Me.Button41.Location = New System.Drawing.Point(165, 80)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(80, 80)
        Me.Button41.TabIndex = 143
        Me.Button41.Tag = "+"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button43
        '
        Me.Button43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button43.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Image = CType(resources.GetObject("Button43.Image"), System.Drawing.Image)
        Me.Button43.Location = New System.Drawing.Point(245, 80)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(80, 80)
        Me.Button43.TabIndex = 144
        Me.Button43.Tag = "!"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Button45
        '
        Me.Button45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button45.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Image = CType(resources.GetObject("Button45.Image"), System.Drawing.Image)
        Me.Button45.Location = New System.Drawing.Point(325, 80)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(80, 80)
        Me.Button45.TabIndex = 145
        Me.Button45.Tag = "á"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'Button47
        '
        Me.Button47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button47.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.Image = CType(resources.GetObject("Button47.Image"), System.Drawing.Image)
        Me.Button47.Location = New System.Drawing.Point(405, 80)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(80, 80)
        Me.Button47.TabIndex = 146
        Me.Button47.Tag = "é"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'Button49
        '
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button49.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Image = CType(resources.GetObject("Button49.Image"), System.Drawing.Image)
        Me.Button49.Location = New System.Drawing.Point(485, 80)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(80, 80)
        Me.Button49.TabIndex = 147
        Me.Button49.Tag = "í"
        Me.Button49.UseVisualStyleBackColor = False
        '
        'Button51
        '
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button51.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Image = CType(resources.GetObject("Button51.Image"), System.Drawing.Image)
        Me.Button51.Location = New System.Drawing.Point(645, 80)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(80, 80)
        Me.Button51.TabIndex = 148
        Me.Button51.Tag = "ó"
        Me.Button51.UseVisualStyleBackColor = False
        '
        'Button53
        '
        Me.Button53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button53.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Image = CType(resources.GetObject("Button53.Image"), System.Drawing.Image)
        Me.Button53.Location = New System.Drawing.Point(725, 80)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(80, 80)
        Me.Button53.TabIndex = 149
        Me.Button53.Tag = "ú"
        Me.Button53.UseVisualStyleBackColor = False
        '
        'Button55
        '
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button55.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.Location = New System.Drawing.Point(805, 80)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(80, 80)
        Me.Button55.TabIndex = 150
        Me.Button55.Tag = ";"
        Me.Button55.Text = ";"
        Me.Button55.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button38.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(5, 80)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(80, 80)
        Me.Button38.TabIndex = 151
        Me.Button38.Tag = "¿"
        Me.Button38.Text = "¿"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'Button52
        '
        Me.Button52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button52.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.Location = New System.Drawing.Point(645, 335)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(80, 80)
        Me.Button52.TabIndex = 152
        Me.Button52.Tag = ">"
        Me.Button52.Text = ">"
        Me.Button52.UseVisualStyleBackColor = False
        '
        'Button54
        '
        Me.Button54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button54.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.Location = New System.Drawing.Point(565, 335)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(80, 80)
        Me.Button54.TabIndex = 153
        Me.Button54.Tag = "<"
        Me.Button54.Text = "<"
        Me.Button54.UseVisualStyleBackColor = False
        '
        'Button57
        '
        Me.Button57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button57.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.Location = New System.Drawing.Point(485, 335)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(80, 80)
        Me.Button57.TabIndex = 154
        Me.Button57.Tag = "?"
        Me.Button57.Text = "?"
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Button59
        '
        Me.Button59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button59.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.Location = New System.Drawing.Point(245, 335)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(80, 80)
        Me.Button59.TabIndex = 155
        Me.Button59.Tag = "M"
        Me.Button59.Text = "M"
        Me.Button59.UseVisualStyleBackColor = False
        '
        'Button60
        '
        Me.Button60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button60.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.Location = New System.Drawing.Point(5, 335)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(80, 80)
        Me.Button60.TabIndex = 156
        Me.Button60.Tag = "alt"
        Me.Button60.Text = "alt"
        Me.Button60.UseVisualStyleBackColor = False
        '
        'Button61
        '
        Me.Button61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button61.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.Location = New System.Drawing.Point(85, 335)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(80, 80)
        Me.Button61.TabIndex = 157
        Me.Button61.Tag = "N"
        Me.Button61.Text = "N"
        Me.Button61.UseVisualStyleBackColor = False
        '
        'Button73
        '
        Me.Button73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button73.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.Location = New System.Drawing.Point(165, 335)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(80, 80)
        Me.Button73.TabIndex = 158
        Me.Button73.Tag = "B"
        Me.Button73.Text = "B"
        Me.Button73.UseVisualStyleBackColor = False
        '
        'Button74
        '
        Me.Button74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button74.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.Location = New System.Drawing.Point(325, 335)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(80, 80)
        Me.Button74.TabIndex = 159
        Me.Button74.Tag = "¡"
        Me.Button74.Text = "¡"
        Me.Button74.UseVisualStyleBackColor = False
        '
        'Button76
        '
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button76.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(405, 335)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(80, 80)
        Me.Button76.TabIndex = 160
        Me.Button76.Tag = ":"
        Me.Button76.Text = ":"
        Me.Button76.UseVisualStyleBackColor = False
        '
        'Button77
        '
        Me.Button77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button77.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.Location = New System.Drawing.Point(726, 334)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(160, 80)
        Me.Button77.TabIndex = 161
        Me.Button77.Tag = "espacio"
        Me.Button77.Text = "espacio"
        Me.Button77.UseVisualStyleBackColor = False
        '
        'grid_Clientes
        '
        Me.grid_Clientes.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grid_Clientes.AllowUserToAddRows = False
        Me.grid_Clientes.AllowUserToDeleteRows = False
        Me.grid_Clientes.AllowUserToResizeColumns = False
        Me.grid_Clientes.AllowUserToResizeRows = False
        Me.grid_Clientes.BackgroundColor = System.Drawing.Color.White
        Me.grid_Clientes.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Clientes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grid_Clientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Clientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigo, Me.E_mail, Me.nomCli, Me.Telefono, Me.Movil, Me.Codigo_Postal, Me.cif, Me.Numero, Me.Piso, Me.Puerta, Me.Direccion, Me.Poblacion, Me.Provincia})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_Clientes.DefaultCellStyle = DataGridViewCellStyle15
        Me.grid_Clientes.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_Clientes.Location = New System.Drawing.Point(2, 447)
        Me.grid_Clientes.MultiSelect = False
        Me.grid_Clientes.Name = "grid_Clientes"
        Me.grid_Clientes.ReadOnly = True
        Me.grid_Clientes.RowHeadersVisible = False
        Me.grid_Clientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_Clientes.Size = New System.Drawing.Size(1376, 370)
        Me.grid_Clientes.TabIndex = 88
        Me.grid_Clientes.Tag = "clientes"
        '
        'codigo
        '
        Me.codigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codigo.DataPropertyName = "id"
        Me.codigo.HeaderText = "id"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.Visible = False
        '
        'E_mail
        '
        Me.E_mail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.E_mail.DataPropertyName = "E_mail"
        Me.E_mail.FillWeight = 130.0!
        Me.E_mail.HeaderText = "E_mail"
        Me.E_mail.Name = "E_mail"
        Me.E_mail.ReadOnly = True
        Me.E_mail.Width = 250
        '
        'nomCli
        '
        Me.nomCli.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomCli.DataPropertyName = "nomcli"
        Me.nomCli.FillWeight = 300.0!
        Me.nomCli.HeaderText = "NOMBRE/RAZON SOCIAL"
        Me.nomCli.Name = "nomCli"
        Me.nomCli.ReadOnly = True
        '
        'Telefono
        '
        Me.Telefono.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Telefono.DataPropertyName = "telefono"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Telefono.DefaultCellStyle = DataGridViewCellStyle16
        Me.Telefono.FillWeight = 140.0!
        Me.Telefono.HeaderText = "Telefono"
        Me.Telefono.Name = "Telefono"
        Me.Telefono.ReadOnly = True
        '
        'Movil
        '
        Me.Movil.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Movil.DataPropertyName = "Movil"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.Movil.DefaultCellStyle = DataGridViewCellStyle19
        Me.Movil.FillWeight = 140.0!
        Me.Movil.HeaderText = "Movil"
        Me.Movil.Name = "Movil"
        Me.Movil.ReadOnly = True
        Me.Movil.Visible = False
        '
        'Codigo_Postal
        '
        Me.Codigo_Postal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Codigo_Postal.DataPropertyName = "Codigo_Postal"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "N0"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.Codigo_Postal.DefaultCellStyle = DataGridViewCellStyle17
        Me.Codigo_Postal.FillWeight = 125.0!
        Me.Codigo_Postal.HeaderText = "Cod Postal"
        Me.Codigo_Postal.Name = "Codigo_Postal"
        Me.Codigo_Postal.ReadOnly = True
        Me.Codigo_Postal.Visible = False
        '
        'cif
        '
        Me.cif.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cif.DataPropertyName = "cif"
        Me.cif.FillWeight = 140.0!
        Me.cif.HeaderText = "DNI/CIF"
        Me.cif.Name = "cif"
        Me.cif.ReadOnly = True
        Me.cif.Visible = False
        '
        'Numero
        '
        Me.Numero.DataPropertyName = "Numero"
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Visible = False
        '
        'Piso
        '
        Me.Piso.DataPropertyName = "Piso"
        Me.Piso.HeaderText = "Piso"
        Me.Piso.Name = "Piso"
        Me.Piso.ReadOnly = True
        Me.Piso.Visible = False
        '
        'Puerta
        '
        Me.Puerta.DataPropertyName = "Puerta"
        Me.Puerta.HeaderText = "Puerta"
        Me.Puerta.Name = "Puerta"
        Me.Puerta.ReadOnly = True
        Me.Puerta.Visible = False
        '
        'Direccion
        '
        Me.Direccion.DataPropertyName = "Direccion"
        Me.Direccion.HeaderText = "Direccion"
        Me.Direccion.Name = "Direccion"
        Me.Direccion.ReadOnly = True
        Me.Direccion.Visible = False
        '
        'Poblacion
        '
        Me.Poblacion.DataPropertyName = "Poblacion"
        Me.Poblacion.HeaderText = "Poblacion"
        Me.Poblacion.Name = "Poblacion"
        Me.Poblacion.ReadOnly = True
        Me.Poblacion.Visible = False
        '
        'Provincia
        '
        Me.Provincia.DataPropertyName = "Provincia"
        Me.Provincia.HeaderText = "Provincia"
        Me.Provincia.Name = "Provincia"
        Me.Provincia.ReadOnly = True
        Me.Provincia.Visible = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Black
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(1229, 51)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(148, 77)
        Me.btnBuscar.TabIndex = 100
        Me.btnBuscar.Text = "BUSCAR"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'picCorreo
        '
        Me.picCorreo.Image = CType(resources.GetObject("picCorreo.Image"), System.Drawing.Image)
        Me.picCorreo.Location = New System.Drawing.Point(12, 45)
        Me.picCorreo.Name = "picCorreo"
        Me.picCorreo.Size = New System.Drawing.Size(94, 55)
        Me.picCorreo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCorreo.TabIndex = 138
        Me.picCorreo.TabStop = False
        Me.picCorreo.Visible = False
        '
        'PicTel
        '
        Me.PicTel.Image = CType(resources.GetObject("PicTel.Image"), System.Drawing.Image)
        Me.PicTel.Location = New System.Drawing.Point(12, 45)
        Me.PicTel.Name = "PicTel"
        Me.PicTel.Size = New System.Drawing.Size(55, 55)
        Me.PicTel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicTel.TabIndex = 144
        Me.PicTel.TabStop = False
        Me.PicTel.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(101, 206)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 20)
        Me.Label6.TabIndex = 142
        Me.Label6.Text = "Email ->"
        '
        'txtCorreo
        '
        Me.txtCorreo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorreo.Location = New System.Drawing.Point(170, 195)
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(174, 30)
        Me.txtCorreo.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 20)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Razon social ->"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(51, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 20)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "NOMBRE/RAZON SOCIAL"
        '
        'txtNombre
        '
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Location = New System.Drawing.Point(205, 147)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(174, 30)
        Me.txtNombre.TabIndex = 1
        '
        'txtTelefono
        '
        Me.txtTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono.Location = New System.Drawing.Point(182, 99)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(174, 30)
        Me.txtTelefono.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(120, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Movil ->"
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Black
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.Location = New System.Drawing.Point(1098, 51)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(126, 119)
        Me.btnAceptar.TabIndex = 145
        Me.btnAceptar.Text = "OK"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'bt_salir
        '
        Me.bt_salir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir.ForeColor = System.Drawing.Color.Black
        Me.bt_salir.Image = CType(resources.GetObject("bt_salir.Image"), System.Drawing.Image)
        Me.bt_salir.Location = New System.Drawing.Point(866, 2)
        Me.bt_salir.Name = "bt_salir"
        Me.bt_salir.Size = New System.Drawing.Size(78, 82)
        Me.bt_salir.TabIndex = 148
        Me.bt_salir.Text = "Atras"
        Me.bt_salir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.bt_salir.UseVisualStyleBackColor = False
        '
        'btn_nuevo
        '
        Me.btn_nuevo.BackColor = System.Drawing.Color.NavajoWhite
        Me.btn_nuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_nuevo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_nuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_nuevo.ForeColor = System.Drawing.Color.Black
        Me.btn_nuevo.Image = CType(resources.GetObject("btn_nuevo.Image"), System.Drawing.Image)
        Me.btn_nuevo.Location = New System.Drawing.Point(1427, 262)
        Me.btn_nuevo.Name = "btn_nuevo"
        Me.btn_nuevo.Size = New System.Drawing.Size(148, 129)
        Me.btn_nuevo.TabIndex = 146
        Me.btn_nuevo.Text = "NUEVO"
        Me.btn_nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_nuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_nuevo.UseVisualStyleBackColor = True
        '
        'lb_nuevo
        '
        Me.lb_nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_nuevo.Location = New System.Drawing.Point(1427, 403)
        Me.lb_nuevo.Name = "lb_nuevo"
        Me.lb_nuevo.Size = New System.Drawing.Size(123, 58)
        Me.lb_nuevo.TabIndex = 147
        Me.lb_nuevo.Text = "¿No encuentra el ?"
        Me.lb_nuevo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lb_nuevo.Visible = False
        '
        'frmBuscarEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1381, 817)
        Me.Controls.Add(Me.lb_nuevo)
        Me.Controls.Add(Me.btn_nuevo)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grid_Clientes)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.picCorreo)
        Me.Controls.Add(Me.PicTel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCorreo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.bt_salir)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBuscarEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar cliente por Email/telefono"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        CType(Me.grid_Clientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCorreo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
