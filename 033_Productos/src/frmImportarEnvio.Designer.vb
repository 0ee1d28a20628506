<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImportarEnvio
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFondo As Panel
    Friend WithEvents pnlCabecera As Panel
    Friend WithEvents btnMarca As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents lblRuta As Label
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents btnSeleccionar As Button
    Friend WithEvents btnLeer As Button
    Friend WithEvents dgvEnvio As DataGridView
    Friend WithEvents colEstado As DataGridViewTextBoxColumn
    Friend WithEvents colIsbn As DataGridViewTextBoxColumn
    Friend WithEvents colCodigo As DataGridViewTextBoxColumn
    Friend WithEvents colNombre As DataGridViewTextBoxColumn
    Friend WithEvents colCantidad As DataGridViewTextBoxColumn
    Friend WithEvents colStock As DataGridViewTextBoxColumn
    Friend WithEvents colTipo As DataGridViewTextBoxColumn
    Friend WithEvents lblResultado As Label
    Friend WithEvents lblResumen As Label
    Friend WithEvents btnImportar As Button
    Friend WithEvents btnCerrar As Button
    Friend WithEvents fr_SeparacionH1 As Panel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarEnvio))
        Me.pnlFondo = New System.Windows.Forms.Panel()
        Me.lblRuta = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.dgvEnvio = New System.Windows.Forms.DataGridView()
        Me.colEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblResumen = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.pnlCabecera = New System.Windows.Forms.Panel()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.pnlFondo.SuspendLayout()
        CType(Me.dgvEnvio, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlFondo.Controls.Add(Me.lblResultado)
        Me.pnlFondo.Controls.Add(Me.dgvEnvio)
        Me.pnlFondo.Controls.Add(Me.lblResumen)
        Me.pnlFondo.Controls.Add(Me.btnImportar)
        Me.pnlFondo.Controls.Add(Me.btnCerrar)
        Me.pnlFondo.Controls.Add(Me.pnlCabecera)
        Me.pnlFondo.Location = New System.Drawing.Point(0, 0)
        Me.pnlFondo.Name = "pnlFondo"
        Me.pnlFondo.Size = New System.Drawing.Size(900, 560)
        Me.pnlFondo.TabIndex = 0
        '
        'lblRuta
        '
        Me.lblRuta.AutoSize = True
        Me.lblRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblRuta.Location = New System.Drawing.Point(12, 79)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(45, 16)
        Me.lblRuta.TabIndex = 1
        Me.lblRuta.Text = ""
        '
        'txtRuta
        '
        Me.txtRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtRuta.Location = New System.Drawing.Point(110, 76)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(560, 22)
        Me.txtRuta.TabIndex = 2
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnSeleccionar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeleccionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnSeleccionar.Location = New System.Drawing.Point(680, 73)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(100, 28)
        Me.btnSeleccionar.TabIndex = 3
        Me.btnSeleccionar.Text = ""
        Me.btnSeleccionar.UseVisualStyleBackColor = False
        '
        'btnLeer
        '
        Me.btnLeer.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnLeer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnLeer.Location = New System.Drawing.Point(788, 73)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(100, 28)
        Me.btnLeer.TabIndex = 4
        Me.btnLeer.Text = ""
        Me.btnLeer.UseVisualStyleBackColor = False
        '
        'lblResultado
        '
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Location = New System.Drawing.Point(12, 112)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(876, 20)
        Me.lblResultado.TabIndex = 5
        Me.lblResultado.Text = ""
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvEnvio
        '
        Me.dgvEnvio.AllowUserToAddRows = False
        Me.dgvEnvio.AllowUserToDeleteRows = False
        Me.dgvEnvio.AllowUserToResizeColumns = False
        Me.dgvEnvio.AllowUserToResizeRows = False
        Me.dgvEnvio.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvEnvio.BackgroundColor = System.Drawing.Color.White
        Me.dgvEnvio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEnvio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEnvio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEnvio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEstado, Me.colIsbn, Me.colCodigo, Me.colNombre, Me.colCantidad, Me.colStock, Me.colTipo})
        Me.dgvEnvio.EnableHeadersVisualStyles = False
        Me.dgvEnvio.GridColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEnvio.Location = New System.Drawing.Point(12, 138)
        Me.dgvEnvio.Name = "dgvEnvio"
        Me.dgvEnvio.ReadOnly = True
        Me.dgvEnvio.RowHeadersVisible = False
        Me.dgvEnvio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEnvio.Size = New System.Drawing.Size(876, 320)
        Me.dgvEnvio.TabIndex = 6
        '
        'colEstado
        '
        Me.colEstado.FillWeight = 80.0!
        Me.colEstado.HeaderText = ""
        Me.colEstado.Name = "colEstado"
        Me.colEstado.ReadOnly = True
        '
        'colIsbn
        '
        Me.colIsbn.HeaderText = ""
        Me.colIsbn.Name = "colIsbn"
        Me.colIsbn.ReadOnly = True
        '
        'colCodigo
        '
        Me.colCodigo.FillWeight = 80.0!
        Me.colCodigo.HeaderText = ""
        Me.colCodigo.Name = "colCodigo"
        Me.colCodigo.ReadOnly = True
        '
        'colNombre
        '
        Me.colNombre.FillWeight = 200.0!
        Me.colNombre.HeaderText = ""
        Me.colNombre.Name = "colNombre"
        Me.colNombre.ReadOnly = True
        '
        'colCantidad
        '
        Me.colCantidad.FillWeight = 50.0!
        Me.colCantidad.HeaderText = ""
        Me.colCantidad.Name = "colCantidad"
        Me.colCantidad.ReadOnly = True
        '
        'colStock
        '
        Me.colStock.FillWeight = 50.0!
        Me.colStock.HeaderText = ""
        Me.colStock.Name = "colStock"
        Me.colStock.ReadOnly = True
        '
        'colTipo
        '
        Me.colTipo.FillWeight = 60.0!
        Me.colTipo.HeaderText = ""
        Me.colTipo.Name = "colTipo"
        Me.colTipo.ReadOnly = True
        '
        'lblResumen
        '
        Me.lblResumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblResumen.Location = New System.Drawing.Point(12, 466)
        Me.lblResumen.Name = "lblResumen"
        Me.lblResumen.Size = New System.Drawing.Size(640, 80)
        Me.lblResumen.TabIndex = 7
        Me.lblResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnImportar
        '
        Me.btnImportar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnImportar.Enabled = False
        Me.btnImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnImportar.Image = CType(resources.GetObject("btnImportar.Image"), System.Drawing.Image)
        Me.btnImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportar.Location = New System.Drawing.Point(668, 490)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(105, 45)
        Me.btnImportar.TabIndex = 8
        Me.btnImportar.Text = ""
        Me.btnImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportar.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(783, 490)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(105, 45)
        Me.btnCerrar.TabIndex = 9
        Me.btnCerrar.Text = ""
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
        Me.pnlCabecera.Size = New System.Drawing.Size(900, 60)
        Me.pnlCabecera.TabIndex = 10
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarca.Location = New System.Drawing.Point(12, 6)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(48, 48)
        Me.btnMarca.TabIndex = 0
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Location = New System.Drawing.Point(76, 18)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(200, 24)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = ""
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(0, 58)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(900, 2)
        Me.fr_SeparacionH1.TabIndex = 2
        '
        'frmImportarEnvio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.pnlFondo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarEnvio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ""
        Me.pnlFondo.ResumeLayout(False)
        Me.pnlFondo.PerformLayout()
        CType(Me.dgvEnvio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCabecera.ResumeLayout(False)
        Me.pnlCabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
