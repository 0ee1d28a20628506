<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_principal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_principal))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.tmrMovBoton = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LocucionVozMini4 = New LocucionVoz.LocucionVozMini()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.fr_horizontal = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frOpcion = New System.Windows.Forms.Panel()
        Me.cmdGondola = New System.Windows.Forms.Button()
        Me.LocucionVozMini3 = New LocucionVoz.LocucionVozMini()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.LocucionVozMini2 = New LocucionVoz.LocucionVozMini()
        Me.cmdVer = New System.Windows.Forms.Button()
        Me.LocucionVozMini1 = New LocucionVoz.LocucionVozMini()
        Me.lb_titulolistaetiquetas = New System.Windows.Forms.Label()
        Me.grid_etiquetas = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoEtiqueta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VerDiseno = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Eliminar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.bt_generar = New System.Windows.Forms.Button()
        Me.bt_diseno = New System.Windows.Forms.Button()
        Me.cmdGondola40 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.frOpcion.SuspendLayout()
        CType(Me.grid_etiquetas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 79)
        Me.Panel1.TabIndex = 35
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(67, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(84, 22)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(129, 29)
        Me.lblTitulo.TabIndex = 8
        Me.lblTitulo.Text = "Etiquetas"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrMovBoton
        '
        Me.tmrMovBoton.Interval = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LocucionVozMini4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.BotonAyuda1)
        Me.Panel2.Controls.Add(Me.fr_horizontal)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.frOpcion)
        Me.Panel2.Controls.Add(Me.lb_titulolistaetiquetas)
        Me.Panel2.Controls.Add(Me.grid_etiquetas)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.bt_generar)
        Me.Panel2.Controls.Add(Me.bt_diseno)
        Me.Panel2.Location = New System.Drawing.Point(0, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 692)
        Me.Panel2.TabIndex = 54
        '
        'LocucionVozMini4
        '
        Me.LocucionVozMini4.AudiosBotonAyuda = ""
        Me.LocucionVozMini4.AudiosNomPrograma = "LocucionesEtiquetas"
        Me.LocucionVozMini4.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini4.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini4.IdAudio = "GENERARETIQUETAS"
        Me.LocucionVozMini4.Location = New System.Drawing.Point(422, 420)
        Me.LocucionVozMini4.Name = "LocucionVozMini4"
        Me.LocucionVozMini4.Size = New System.Drawing.Size(11, 11)
        Me.LocucionVozMini4.TabIndex = 70
        Me.LocucionVozMini4.Tag = "0"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(62, 559)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(432, 34)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Puedes modificar el contenido de cada etiqueta  "
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(62, 541)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(432, 34)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Podrás crear nuevos formatos de etiquetas. "
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(62, 512)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(432, 34)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Te permite conocer el código de las etiquetas creadas."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(46, 490)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Administrar etiquetas."
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(25, 594)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(125, 63)
        Me.BotonAyuda1.TabIndex = 62
        Me.BotonAyuda1.WebAyuda = "Etiquetas"
        '
        'fr_horizontal
        '
        Me.fr_horizontal.BackColor = System.Drawing.SystemColors.Highlight
        Me.fr_horizontal.Location = New System.Drawing.Point(0, 0)
        Me.fr_horizontal.Name = "fr_horizontal"
        Me.fr_horizontal.Size = New System.Drawing.Size(1024, 1)
        Me.fr_horizontal.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(21, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(983, 29)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Etiquetas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frOpcion
        '
        Me.frOpcion.Controls.Add(Me.cmdGondola40)
        Me.frOpcion.Controls.Add(Me.cmdGondola)
        Me.frOpcion.Controls.Add(Me.LocucionVozMini3)
        Me.frOpcion.Controls.Add(Me.cmdNuevo)
        Me.frOpcion.Controls.Add(Me.LocucionVozMini2)
        Me.frOpcion.Controls.Add(Me.cmdVer)
        Me.frOpcion.Controls.Add(Me.LocucionVozMini1)
        Me.frOpcion.Location = New System.Drawing.Point(418, 160)
        Me.frOpcion.Name = "frOpcion"
        Me.frOpcion.Size = New System.Drawing.Size(276, 212)
        Me.frOpcion.TabIndex = 59
        Me.frOpcion.Visible = False
        '
        'cmdGondola
        '
        Me.cmdGondola.BackColor = System.Drawing.Color.White
        Me.cmdGondola.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGondola.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmdGondola.Image = CType(resources.GetObject("cmdGondola.Image"), System.Drawing.Image)
        Me.cmdGondola.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGondola.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGondola.Location = New System.Drawing.Point(0, 158)
        Me.cmdGondola.Name = "cmdGondola"
        Me.cmdGondola.Size = New System.Drawing.Size(262, 50)
        Me.cmdGondola.TabIndex = 63
        Me.cmdGondola.Text = "Etiqueta Gondola"
        Me.cmdGondola.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGondola.UseVisualStyleBackColor = False
        '
        'LocucionVozMini3
        '
        Me.LocucionVozMini3.AudiosBotonAyuda = ""
        Me.LocucionVozMini3.AudiosNomPrograma = "LocucionesEtiquetas"
        Me.LocucionVozMini3.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini3.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini3.IdAudio = "NUEVAETIQUETAGONDOLA"
        Me.LocucionVozMini3.Location = New System.Drawing.Point(262, 179)
        Me.LocucionVozMini3.Name = "LocucionVozMini3"
        Me.LocucionVozMini3.Size = New System.Drawing.Size(11, 11)
        Me.LocucionVozMini3.TabIndex = 69
        Me.LocucionVozMini3.Tag = "0"
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNuevo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdNuevo.Location = New System.Drawing.Point(0, 106)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(262, 50)
        Me.cmdNuevo.TabIndex = 17
        Me.cmdNuevo.Text = "Etiqueta Folio"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'LocucionVozMini2
        '
        Me.LocucionVozMini2.AudiosBotonAyuda = ""
        Me.LocucionVozMini2.AudiosNomPrograma = "LocucionesEtiquetas"
        Me.LocucionVozMini2.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini2.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini2.IdAudio = "NUEVAETIQUETAFOLIO"
        Me.LocucionVozMini2.Location = New System.Drawing.Point(262, 125)
        Me.LocucionVozMini2.Name = "LocucionVozMini2"
        Me.LocucionVozMini2.Size = New System.Drawing.Size(11, 11)
        Me.LocucionVozMini2.TabIndex = 68
        Me.LocucionVozMini2.Tag = "0"
        '
        'cmdVer
        '
        Me.cmdVer.BackColor = System.Drawing.Color.White
        Me.cmdVer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdVer.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmdVer.Image = CType(resources.GetObject("cmdVer.Image"), System.Drawing.Image)
        Me.cmdVer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdVer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdVer.Location = New System.Drawing.Point(0, 2)
        Me.cmdVer.Name = "cmdVer"
        Me.cmdVer.Size = New System.Drawing.Size(262, 50)
        Me.cmdVer.TabIndex = 16
        Me.cmdVer.Text = "Etiqueta Manual"
        Me.cmdVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdVer.UseVisualStyleBackColor = False
        '
        'LocucionVozMini1
        '
        Me.LocucionVozMini1.AudiosBotonAyuda = ""
        Me.LocucionVozMini1.AudiosNomPrograma = "LocucionesEtiquetas"
        Me.LocucionVozMini1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVozMini1.ColorFondoBoton = System.Drawing.Color.Yellow
        Me.LocucionVozMini1.IdAudio = "NUEVAETIQUETAFOLIO"
        Me.LocucionVozMini1.Location = New System.Drawing.Point(262, 21)
        Me.LocucionVozMini1.Name = "LocucionVozMini1"
        Me.LocucionVozMini1.Size = New System.Drawing.Size(11, 11)
        Me.LocucionVozMini1.TabIndex = 67
        Me.LocucionVozMini1.Tag = "0"
        '
        'lb_titulolistaetiquetas
        '
        Me.lb_titulolistaetiquetas.AutoSize = True
        Me.lb_titulolistaetiquetas.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_titulolistaetiquetas.Location = New System.Drawing.Point(608, 94)
        Me.lb_titulolistaetiquetas.Name = "lb_titulolistaetiquetas"
        Me.lb_titulolistaetiquetas.Size = New System.Drawing.Size(259, 18)
        Me.lb_titulolistaetiquetas.TabIndex = 58
        Me.lb_titulolistaetiquetas.Text = "Etiquetas disponibles en la base"
        '
        'grid_etiquetas
        '
        Me.grid_etiquetas.AllowUserToAddRows = False
        Me.grid_etiquetas.AllowUserToDeleteRows = False
        Me.grid_etiquetas.BackgroundColor = System.Drawing.Color.White
        Me.grid_etiquetas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grid_etiquetas.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_etiquetas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grid_etiquetas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_etiquetas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Nombre, Me.TipoEtiqueta, Me.Fecha, Me.VerDiseno, Me.Eliminar})
        Me.grid_etiquetas.EnableHeadersVisualStyles = False
        Me.grid_etiquetas.GridColor = System.Drawing.Color.WhiteSmoke
        Me.grid_etiquetas.Location = New System.Drawing.Point(513, 124)
        Me.grid_etiquetas.Name = "grid_etiquetas"
        Me.grid_etiquetas.ReadOnly = True
        Me.grid_etiquetas.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_etiquetas.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grid_etiquetas.RowHeadersVisible = False
        Me.grid_etiquetas.ShowRowErrors = False
        Me.grid_etiquetas.Size = New System.Drawing.Size(432, 431)
        Me.grid_etiquetas.TabIndex = 57
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Codigo"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.ReadOnly = True
        Me.Codigo.Visible = False
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nombre.DefaultCellStyle = DataGridViewCellStyle13
        Me.Nombre.FillWeight = 50.0!
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        '
        'TipoEtiqueta
        '
        Me.TipoEtiqueta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoEtiqueta.DefaultCellStyle = DataGridViewCellStyle14
        Me.TipoEtiqueta.FillWeight = 20.0!
        Me.TipoEtiqueta.HeaderText = "TipoEtiqueta"
        Me.TipoEtiqueta.Name = "TipoEtiqueta"
        Me.TipoEtiqueta.ReadOnly = True
        '
        'Fecha
        '
        Me.Fecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.DefaultCellStyle = DataGridViewCellStyle15
        Me.Fecha.FillWeight = 20.0!
        Me.Fecha.HeaderText = "Ultimo Diseño"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        '
        'VerDiseno
        '
        Me.VerDiseno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.VerDiseno.HeaderText = "Modificar"
        Me.VerDiseno.Image = CType(resources.GetObject("VerDiseno.Image"), System.Drawing.Image)
        Me.VerDiseno.Name = "VerDiseno"
        Me.VerDiseno.ReadOnly = True
        Me.VerDiseno.Width = 81
        '
        'Eliminar
        '
        Me.Eliminar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Eliminar.HeaderText = "Eliminar"
        Me.Eliminar.Image = CType(resources.GetObject("Eliminar.Image"), System.Drawing.Image)
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Width = 71
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(513, 594)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(432, 63)
        Me.Button3.TabIndex = 56
        Me.Button3.Text = "Salir"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'bt_generar
        '
        Me.bt_generar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_generar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_generar.Image = CType(resources.GetObject("bt_generar.Image"), System.Drawing.Image)
        Me.bt_generar.Location = New System.Drawing.Point(49, 382)
        Me.bt_generar.Name = "bt_generar"
        Me.bt_generar.Size = New System.Drawing.Size(363, 105)
        Me.bt_generar.TabIndex = 55
        Me.bt_generar.Text = "Generar etiqueta"
        Me.bt_generar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_generar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_generar.UseVisualStyleBackColor = True
        '
        'bt_diseno
        '
        Me.bt_diseno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_diseno.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_diseno.Image = CType(resources.GetObject("bt_diseno.Image"), System.Drawing.Image)
        Me.bt_diseno.Location = New System.Drawing.Point(49, 159)
        Me.bt_diseno.Name = "bt_diseno"
        Me.bt_diseno.Size = New System.Drawing.Size(363, 105)
        Me.bt_diseno.TabIndex = 54
        Me.bt_diseno.Text = "Diseñar nueva etiqueta"
        Me.bt_diseno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_diseno.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_diseno.UseVisualStyleBackColor = True
        '
        'cmdGondola40
        '
        Me.cmdGondola40.BackColor = System.Drawing.Color.White
        Me.cmdGondola40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGondola40.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmdGondola40.Image = CType(resources.GetObject("cmdGondola40.Image"), System.Drawing.Image)
        Me.cmdGondola40.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGondola40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGondola40.Location = New System.Drawing.Point(0, 54)
        Me.cmdGondola40.Name = "cmdGondola40"
        Me.cmdGondola40.Size = New System.Drawing.Size(262, 50)
        Me.cmdGondola40.TabIndex = 70
        Me.cmdGondola40.Text = "Etiqueta Gondola 40"
        Me.cmdGondola40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGondola40.UseVisualStyleBackColor = False
        '
        'frm_principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frm_principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Generar etiqueta"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.frOpcion.ResumeLayout(False)
        CType(Me.grid_etiquetas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblTitulo As Label
    Friend WithEvents tmrMovBoton As Timer
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents frOpcion As System.Windows.Forms.Panel
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdVer As System.Windows.Forms.Button
    Friend WithEvents lb_titulolistaetiquetas As System.Windows.Forms.Label
    Friend WithEvents grid_etiquetas As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents bt_generar As System.Windows.Forms.Button
    Friend WithEvents bt_diseno As System.Windows.Forms.Button
    Friend WithEvents fr_horizontal As System.Windows.Forms.Panel
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoEtiqueta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VerDiseno As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmdGondola As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents LocucionVozMini4 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini3 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini2 As LocucionVoz.LocucionVozMini
    Friend WithEvents LocucionVozMini1 As LocucionVoz.LocucionVozMini
    Friend WithEvents cmdGondola40 As Button
End Class
