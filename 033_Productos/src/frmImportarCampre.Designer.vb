<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarCampre
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarCampre))
        Me.pnlFondo = New System.Windows.Forms.Panel()
        Me.lblRuta = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.dgvCambios = New System.Windows.Forms.DataGridView()
        Me.colEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrecioActual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrecioNuevo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblResumen = New System.Windows.Forms.Label()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.pnlCabecera = New System.Windows.Forms.Panel()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.pnlFondo.SuspendLayout()
        CType(Me.dgvCambios, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlFondo.Controls.Add(Me.dgvCambios)
        Me.pnlFondo.Controls.Add(Me.lblResumen)
        Me.pnlFondo.Controls.Add(Me.btnAplicar)
        Me.pnlFondo.Controls.Add(Me.btnCerrar)
        Me.pnlFondo.Controls.Add(Me.pnlCabecera)
        Me.pnlFondo.Location = New System.Drawing.Point(318, 67)
        Me.pnlFondo.Name = "pnlFondo"
        Me.pnlFondo.Size = New System.Drawing.Size(728, 586)
        Me.pnlFondo.TabIndex = 1
        '
        'lblRuta
        '
        Me.lblRuta.AutoSize = True
        Me.lblRuta.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.lblRuta.Location = New System.Drawing.Point(19, 103)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(46, 20)
        Me.lblRuta.TabIndex = 31
        Me.lblRuta.Text = "Ruta:"
        '
        'txtRuta
        '
        Me.txtRuta.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.txtRuta.Location = New System.Drawing.Point(66, 99)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(556, 26)
        Me.txtRuta.TabIndex = 30
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSeleccionar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeleccionar.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.btnSeleccionar.Location = New System.Drawing.Point(627, 95)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(89, 34)
        Me.btnSeleccionar.TabIndex = 29
        Me.btnSeleccionar.Text = "Seleccionar"
        Me.btnSeleccionar.UseVisualStyleBackColor = False
        '
        'btnLeer
        '
        Me.btnLeer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLeer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeer.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.btnLeer.Location = New System.Drawing.Point(164, 135)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(420, 34)
        Me.btnLeer.TabIndex = 28
        Me.btnLeer.Text = "&Leer"
        Me.btnLeer.UseVisualStyleBackColor = False
        '
        'lblResultado
        '
        Me.lblResultado.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Location = New System.Drawing.Point(12, 177)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(93, 23)
        Me.lblResultado.TabIndex = 27
        Me.lblResultado.Text = "Resultado:"
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvCambios
        '
        Me.dgvCambios.AllowUserToAddRows = False
        Me.dgvCambios.AllowUserToDeleteRows = False
        Me.dgvCambios.AllowUserToResizeColumns = False
        Me.dgvCambios.AllowUserToResizeRows = False
        Me.dgvCambios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCambios.BackgroundColor = System.Drawing.Color.White
        Me.dgvCambios.BorderStyle = System.Windows.Forms.BorderStyle.None
        CellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        CellStyle1.BackColor = System.Drawing.Color.Gainsboro
        CellStyle1.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        CellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCambios.ColumnHeadersDefaultCellStyle = CellStyle1
        Me.dgvCambios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCambios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEstado, Me.colIsbn, Me.colCodigo, Me.colNombre, Me.colPrecioActual, Me.colPrecioNuevo, Me.colTipo})
        Me.dgvCambios.EnableHeadersVisualStyles = False
        Me.dgvCambios.GridColor = System.Drawing.Color.WhiteSmoke
        Me.dgvCambios.Location = New System.Drawing.Point(8, 201)
        Me.dgvCambios.Name = "dgvCambios"
        Me.dgvCambios.ReadOnly = True
        Me.dgvCambios.RowHeadersVisible = False
        Me.dgvCambios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCambios.Size = New System.Drawing.Size(708, 310)
        Me.dgvCambios.TabIndex = 26
        '
        'colEstado
        '
        Me.colEstado.FillWeight = 45.0!
        Me.colEstado.HeaderText = "Estado"
        Me.colEstado.Name = "colEstado"
        Me.colEstado.ReadOnly = True
        '
        'colIsbn
        '
        Me.colIsbn.FillWeight = 45.0!
        Me.colIsbn.HeaderText = "ISBN"
        Me.colIsbn.Name = "colIsbn"
        Me.colIsbn.ReadOnly = True
        '
        'colCodigo
        '
        Me.colCodigo.FillWeight = 50.0!
        Me.colCodigo.HeaderText = "Código"
        Me.colCodigo.Name = "colCodigo"
        Me.colCodigo.ReadOnly = True
        '
        'colNombre
        '
        Me.colNombre.FillWeight = 180.0!
        Me.colNombre.HeaderText = "Nombre"
        Me.colNombre.Name = "colNombre"
        Me.colNombre.ReadOnly = True
        '
        'colPrecioActual
        '
        Me.colPrecioActual.FillWeight = 55.0!
        Me.colPrecioActual.HeaderText = "Precio actual"
        Me.colPrecioActual.Name = "colPrecioActual"
        Me.colPrecioActual.ReadOnly = True
        '
        'colPrecioNuevo
        '
        Me.colPrecioNuevo.FillWeight = 55.0!
        Me.colPrecioNuevo.HeaderText = "Precio nuevo"
        Me.colPrecioNuevo.Name = "colPrecioNuevo"
        Me.colPrecioNuevo.ReadOnly = True
        '
        'colTipo
        '
        Me.colTipo.FillWeight = 45.0!
        Me.colTipo.HeaderText = "Tipo"
        Me.colTipo.Name = "colTipo"
        Me.colTipo.ReadOnly = True
        '
        'lblResumen
        '
        Me.lblResumen.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.lblResumen.Location = New System.Drawing.Point(111, 177)
        Me.lblResumen.Name = "lblResumen"
        Me.lblResumen.Size = New System.Drawing.Size(605, 23)
        Me.lblResumen.TabIndex = 2
        Me.lblResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAplicar
        '
        Me.btnAplicar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAplicar.Enabled = False
        Me.btnAplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAplicar.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicar.Location = New System.Drawing.Point(448, 527)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(120, 38)
        Me.btnAplicar.TabIndex = 1
        Me.btnAplicar.Text = "Aplicar"
        Me.btnAplicar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAplicar.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerrar.Location = New System.Drawing.Point(580, 527)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(136, 38)
        Me.btnCerrar.TabIndex = 0
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'pnlCabecera
        '
        Me.pnlCabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlCabecera.Controls.Add(Me.fr_SeparacionH1)
        Me.pnlCabecera.Controls.Add(Me.btnMarca)
        Me.pnlCabecera.Controls.Add(Me.lblTitulo)
        Me.pnlCabecera.Location = New System.Drawing.Point(12, 7)
        Me.pnlCabecera.Name = "pnlCabecera"
        Me.pnlCabecera.Size = New System.Drawing.Size(700, 70)
        Me.pnlCabecera.TabIndex = 14
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarca.Location = New System.Drawing.Point(640, 3)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(56, 64)
        Me.btnMarca.TabIndex = 8
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Location = New System.Drawing.Point(3, 10)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(123, 20)
        Me.lblTitulo.TabIndex = 6
        Me.lblTitulo.Text = "Actualizaciones"
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(580, 3)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(2, 64)
        Me.fr_SeparacionH1.TabIndex = 31
        '
        'frmImportarCampre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(1365, 720)
        Me.Controls.Add(Me.pnlFondo)
        Me.Font = New System.Drawing.Font("Arial Narrow", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarCampre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar cambios de campre"
        Me.pnlFondo.ResumeLayout(False)
        Me.pnlFondo.PerformLayout()
        CType(Me.dgvCambios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCabecera.ResumeLayout(False)
        Me.pnlCabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFondo As System.Windows.Forms.Panel
    Friend WithEvents pnlCabecera As System.Windows.Forms.Panel
    Friend WithEvents btnMarca As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblRuta As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents btnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents dgvCambios As System.Windows.Forms.DataGridView
    Friend WithEvents colEstado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsbn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrecioActual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrecioNuevo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblResultado As System.Windows.Forms.Label
    Friend WithEvents lblResumen As System.Windows.Forms.Label
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
End Class
