<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarSinli
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarSinli))
        Me.pnlFondo = New System.Windows.Forms.Panel()
        Me.lblRuta = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.lblProveedor = New System.Windows.Forms.Label()
        Me.cboProveedor = New System.Windows.Forms.ComboBox()
        Me.lblSeccion = New System.Windows.Forms.Label()
        Me.cboSeccion = New System.Windows.Forms.ComboBox()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.dgvLibros = New System.Windows.Forms.DataGridView()
        Me.colEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAutores = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEditorial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPvp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblResumen = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.pnlCabecera = New System.Windows.Forms.Panel()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.pnlFondo.SuspendLayout()
        CType(Me.dgvLibros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCabecera.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFondo
        '
        Me.pnlFondo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlFondo.Controls.Add(Me.lblRuta)
        Me.pnlFondo.Controls.Add(Me.txtRuta)
        Me.pnlFondo.Controls.Add(Me.btnSeleccionar)
        Me.pnlFondo.Controls.Add(Me.btnLeer)
        Me.pnlFondo.Controls.Add(Me.lblProveedor)
        Me.pnlFondo.Controls.Add(Me.cboProveedor)
        Me.pnlFondo.Controls.Add(Me.lblSeccion)
        Me.pnlFondo.Controls.Add(Me.cboSeccion)
        Me.pnlFondo.Controls.Add(Me.lblResultado)
        Me.pnlFondo.Controls.Add(Me.dgvLibros)
        Me.pnlFondo.Controls.Add(Me.lblResumen)
        Me.pnlFondo.Controls.Add(Me.btnImportar)
        Me.pnlFondo.Controls.Add(Me.btnCerrar)
        Me.pnlFondo.Controls.Add(Me.pnlCabecera)
        Me.pnlFondo.Location = New System.Drawing.Point(0, 0)
        Me.pnlFondo.Name = "pnlFondo"
        Me.pnlFondo.Size = New System.Drawing.Size(875, 578)
        Me.pnlFondo.TabIndex = 0
        '
        'lblRuta
        '
        Me.lblRuta.AutoSize = True
        Me.lblRuta.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblRuta.Location = New System.Drawing.Point(60, 79)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(120, 17)
        Me.lblRuta.TabIndex = 1
        Me.lblRuta.Text = "Fichero a importar:"
        '
        'txtRuta
        '
        Me.txtRuta.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtRuta.Location = New System.Drawing.Point(390, 76)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(245, 25)
        Me.txtRuta.TabIndex = 2
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnSeleccionar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeleccionar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnSeleccionar.Location = New System.Drawing.Point(645, 74)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(100, 29)
        Me.btnSeleccionar.TabIndex = 3
        Me.btnSeleccionar.Text = "Seleccionar"
        Me.btnSeleccionar.UseVisualStyleBackColor = False
        '
        'btnLeer
        '
        Me.btnLeer.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnLeer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeer.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnLeer.Location = New System.Drawing.Point(755, 74)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(100, 29)
        Me.btnLeer.TabIndex = 4
        Me.btnLeer.Text = "Leer fichero"
        Me.btnLeer.UseVisualStyleBackColor = False
        '
        'lblProveedor
        '
        Me.lblProveedor.AutoSize = True
        Me.lblProveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblProveedor.Location = New System.Drawing.Point(60, 114)
        Me.lblProveedor.Name = "lblProveedor"
        Me.lblProveedor.Size = New System.Drawing.Size(70, 17)
        Me.lblProveedor.TabIndex = 5
        Me.lblProveedor.Text = "Proveedor:"
        '
        'cboProveedor
        '
        Me.cboProveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboProveedor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cboProveedor.FormattingEnabled = True
        Me.cboProveedor.Location = New System.Drawing.Point(390, 111)
        Me.cboProveedor.Name = "cboProveedor"
        Me.cboProveedor.Size = New System.Drawing.Size(300, 25)
        Me.cboProveedor.TabIndex = 6
        '
        'lblSeccion
        '
        Me.lblSeccion.AutoSize = True
        Me.lblSeccion.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblSeccion.Location = New System.Drawing.Point(60, 149)
        Me.lblSeccion.Name = "lblSeccion"
        Me.lblSeccion.Size = New System.Drawing.Size(56, 17)
        Me.lblSeccion.TabIndex = 7
        Me.lblSeccion.Text = "Sección:"
        '
        'cboSeccion
        '
        Me.cboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeccion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSeccion.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cboSeccion.FormattingEnabled = True
        Me.cboSeccion.Location = New System.Drawing.Point(390, 146)
        Me.cboSeccion.Name = "cboSeccion"
        Me.cboSeccion.Size = New System.Drawing.Size(300, 25)
        Me.cboSeccion.TabIndex = 8
        '
        'lblResultado
        '
        Me.lblResultado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Location = New System.Drawing.Point(700, 111)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(155, 60)
        Me.lblResultado.TabIndex = 9
        Me.lblResultado.Text = "Sin fichero leído"
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvLibros
        '
        Me.dgvLibros.AllowUserToAddRows = False
        Me.dgvLibros.AllowUserToDeleteRows = False
        Me.dgvLibros.AllowUserToResizeColumns = False
        Me.dgvLibros.AllowUserToResizeRows = False
        Me.dgvLibros.BackgroundColor = System.Drawing.Color.White
        Me.dgvLibros.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLibros.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLibros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLibros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEstado, Me.colIsbn, Me.colEan, Me.colTitulo, Me.colAutores, Me.colEditorial, Me.colPvp, Me.colIva})
        Me.dgvLibros.EnableHeadersVisualStyles = False
        Me.dgvLibros.GridColor = System.Drawing.Color.WhiteSmoke
        Me.dgvLibros.Location = New System.Drawing.Point(20, 185)
        Me.dgvLibros.MultiSelect = False
        Me.dgvLibros.Name = "dgvLibros"
        Me.dgvLibros.ReadOnly = True
        Me.dgvLibros.RowHeadersVisible = False
        Me.dgvLibros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLibros.Size = New System.Drawing.Size(835, 300)
        Me.dgvLibros.TabIndex = 10
        '
        'colEstado
        '
        Me.colEstado.HeaderText = "Estado"
        Me.colEstado.Name = "colEstado"
        Me.colEstado.ReadOnly = True
        Me.colEstado.Width = 170
        '
        'colIsbn
        '
        Me.colIsbn.HeaderText = "ISBN"
        Me.colIsbn.Name = "colIsbn"
        Me.colIsbn.ReadOnly = True
        '
        'colEan
        '
        Me.colEan.HeaderText = "EAN"
        Me.colEan.Name = "colEan"
        Me.colEan.ReadOnly = True
        '
        'colTitulo
        '
        Me.colTitulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTitulo.HeaderText = "Título"
        Me.colTitulo.Name = "colTitulo"
        Me.colTitulo.ReadOnly = True
        '
        'colAutores
        '
        Me.colAutores.HeaderText = "Autores"
        Me.colAutores.Name = "colAutores"
        Me.colAutores.ReadOnly = True
        Me.colAutores.Width = 150
        '
        'colEditorial
        '
        Me.colEditorial.HeaderText = "Editorial"
        Me.colEditorial.Name = "colEditorial"
        Me.colEditorial.ReadOnly = True
        Me.colEditorial.Width = 130
        '
        'colPvp
        '
        Me.colPvp.HeaderText = "PVP"
        Me.colPvp.Name = "colPvp"
        Me.colPvp.ReadOnly = True
        Me.colPvp.Width = 70
        '
        'colIva
        '
        Me.colIva.HeaderText = "% IVA"
        Me.colIva.Name = "colIva"
        Me.colIva.ReadOnly = True
        Me.colIva.Width = 60
        '
        'lblResumen
        '
        Me.lblResumen.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblResumen.Location = New System.Drawing.Point(20, 495)
        Me.lblResumen.Name = "lblResumen"
        Me.lblResumen.Size = New System.Drawing.Size(600, 25)
        Me.lblResumen.TabIndex = 11
        Me.lblResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnImportar
        '
        Me.btnImportar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnImportar.Enabled = False
        Me.btnImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnImportar.Image = CType(resources.GetObject("btnImportar.Image"), System.Drawing.Image)
        Me.btnImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportar.Location = New System.Drawing.Point(635, 528)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(105, 40)
        Me.btnImportar.TabIndex = 12
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportar.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(750, 528)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 40)
        Me.btnCerrar.TabIndex = 13
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'pnlCabecera
        '
        Me.pnlCabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlCabecera.Controls.Add(Me.fr_SeparacionH1)
        Me.pnlCabecera.Controls.Add(Me.btnMarca)
        Me.pnlCabecera.Controls.Add(Me.lblTitulo)
        Me.pnlCabecera.Location = New System.Drawing.Point(0, 0)
        Me.pnlCabecera.Name = "pnlCabecera"
        Me.pnlCabecera.Size = New System.Drawing.Size(875, 60)
        Me.pnlCabecera.TabIndex = 14
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarca.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnMarca.Location = New System.Drawing.Point(12, 8)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(44, 44)
        Me.btnMarca.TabIndex = 0
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Location = New System.Drawing.Point(68, 17)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(250, 25)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Importar libros de proveedor"
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(0, 58)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(875, 2)
        Me.fr_SeparacionH1.TabIndex = 2
        '
        'frmImportarSinli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 578)
        Me.Controls.Add(Me.pnlFondo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarSinli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importar libros"
        Me.pnlFondo.ResumeLayout(False)
        Me.pnlFondo.PerformLayout()
        CType(Me.dgvLibros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCabecera.ResumeLayout(False)
        Me.pnlCabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblRuta As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents cboProveedor As System.Windows.Forms.ComboBox
    Friend WithEvents lblSeccion As System.Windows.Forms.Label
    Friend WithEvents cboSeccion As System.Windows.Forms.ComboBox
    Friend WithEvents dgvLibros As System.Windows.Forms.DataGridView
    Friend WithEvents colEstado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAutores As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEditorial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPvp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblResultado As System.Windows.Forms.Label
    Friend WithEvents lblResumen As System.Windows.Forms.Label
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents pnlFondo As System.Windows.Forms.Panel
    Friend WithEvents pnlCabecera As System.Windows.Forms.Panel
    Friend WithEvents btnMarca As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
End Class
