Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImportarLibmod
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarLibmod))
        Me.pnlFondo = New System.Windows.Forms.Panel()
        Me.lblRuta = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.dgvAvisos = New System.Windows.Forms.DataGridView()
        Me.colEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsbn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblResumen = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.pnlCabecera = New System.Windows.Forms.Panel()
        Me.btnMarca = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlFondo.SuspendLayout()
        CType(Me.dgvAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlFondo.Controls.Add(Me.dgvAvisos)
        Me.pnlFondo.Controls.Add(Me.lblResumen)
        Me.pnlFondo.Controls.Add(Me.btnCerrar)
        Me.pnlFondo.Controls.Add(Me.pnlCabecera)
        Me.pnlFondo.Location = New System.Drawing.Point(0, 0)
        Me.pnlFondo.Name = "pnlFondo"
        Me.pnlFondo.Size = New System.Drawing.Size(985, 540)
        Me.pnlFondo.TabIndex = 0
        '
        'lblRuta
        '
        Me.lblRuta.AutoSize = True
        Me.lblRuta.Font = New System.Drawing.Font("", 9.75!)
        Me.lblRuta.Location = New System.Drawing.Point(20, 78)
        Me.lblRuta.Name = "lblRuta"
        Me.lblRuta.Size = New System.Drawing.Size(37, 16)
        Me.lblRuta.TabIndex = 0
        Me.lblRuta.Text = ""
        '
        'txtRuta
        '
        Me.txtRuta.Font = New System.Drawing.Font("", 9.75!)
        Me.txtRuta.Location = New System.Drawing.Point(80, 75)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(600, 22)
        Me.txtRuta.TabIndex = 1
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSeleccionar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSeleccionar.Font = New System.Drawing.Font("", 9.75!)
        Me.btnSeleccionar.Location = New System.Drawing.Point(690, 73)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(130, 27)
        Me.btnSeleccionar.TabIndex = 2
        Me.btnSeleccionar.Text = ""
        Me.btnSeleccionar.UseVisualStyleBackColor = False
        '
        'btnLeer
        '
        Me.btnLeer.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLeer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeer.Font = New System.Drawing.Font("", 9.75!)
        Me.btnLeer.Location = New System.Drawing.Point(830, 73)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(130, 27)
        Me.btnLeer.TabIndex = 3
        Me.btnLeer.Text = ""
        Me.btnLeer.UseVisualStyleBackColor = False
        '
        'lblResultado
        '
        Me.lblResultado.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Location = New System.Drawing.Point(20, 110)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(945, 23)
        Me.lblResultado.TabIndex = 4
        Me.lblResultado.Text = ""
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvAvisos
        '
        Me.dgvAvisos.AllowUserToAddRows = False
        Me.dgvAvisos.AllowUserToDeleteRows = False
        Me.dgvAvisos.AllowUserToResizeColumns = False
        Me.dgvAvisos.AllowUserToResizeRows = False
        Me.dgvAvisos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAvisos.BackgroundColor = System.Drawing.Color.White
        Me.dgvAvisos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Font = New System.Drawing.Font("", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAvisos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAvisos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvisos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEstado, Me.colIsbn, Me.colFecha, Me.colCodigo, Me.colNombre})
        Me.dgvAvisos.EnableHeadersVisualStyles = False
        Me.dgvAvisos.GridColor = System.Drawing.Color.WhiteSmoke
        Me.dgvAvisos.Location = New System.Drawing.Point(20, 140)
        Me.dgvAvisos.Name = "dgvAvisos"
        Me.dgvAvisos.ReadOnly = True
        Me.dgvAvisos.RowHeadersVisible = False
        Me.dgvAvisos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAvisos.Size = New System.Drawing.Size(945, 330)
        Me.dgvAvisos.TabIndex = 5
        '
        'colEstado
        '
        Me.colEstado.FillWeight = 15.0!
        Me.colEstado.HeaderText = ""
        Me.colEstado.Name = "colEstado"
        Me.colEstado.ReadOnly = True
        '
        'colIsbn
        '
        Me.colIsbn.FillWeight = 20.0!
        Me.colIsbn.HeaderText = ""
        Me.colIsbn.Name = "colIsbn"
        Me.colIsbn.ReadOnly = True
        '
        'colFecha
        '
        Me.colFecha.FillWeight = 15.0!
        Me.colFecha.HeaderText = ""
        Me.colFecha.Name = "colFecha"
        Me.colFecha.ReadOnly = True
        '
        'colCodigo
        '
        Me.colCodigo.FillWeight = 15.0!
        Me.colCodigo.HeaderText = ""
        Me.colCodigo.Name = "colCodigo"
        Me.colCodigo.ReadOnly = True
        '
        'colNombre
        '
        Me.colNombre.FillWeight = 35.0!
        Me.colNombre.HeaderText = ""
        Me.colNombre.Name = "colNombre"
        Me.colNombre.ReadOnly = True
        '
        'lblResumen
        '
        Me.lblResumen.Font = New System.Drawing.Font("", 9.75!)
        Me.lblResumen.Location = New System.Drawing.Point(20, 485)
        Me.lblResumen.Name = "lblResumen"
        Me.lblResumen.Size = New System.Drawing.Size(700, 40)
        Me.lblResumen.TabIndex = 6
        Me.lblResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("", 9.75!)
        Me.btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(845, 485)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(120, 40)
        Me.btnCerrar.TabIndex = 7
        Me.btnCerrar.Text = ""
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'pnlCabecera
        '
        Me.pnlCabecera.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlCabecera.Controls.Add(Me.btnMarca)
        Me.pnlCabecera.Controls.Add(Me.lblTitulo)
        Me.pnlCabecera.Location = New System.Drawing.Point(0, 0)
        Me.pnlCabecera.Name = "pnlCabecera"
        Me.pnlCabecera.Size = New System.Drawing.Size(985, 60)
        Me.pnlCabecera.TabIndex = 8
        '
        'btnMarca
        '
        Me.btnMarca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarca.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnMarca.Location = New System.Drawing.Point(3, 3)
        Me.btnMarca.Name = "btnMarca"
        Me.btnMarca.Size = New System.Drawing.Size(54, 54)
        Me.btnMarca.TabIndex = 0
        Me.btnMarca.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.Location = New System.Drawing.Point(63, 17)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(300, 25)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = ""
        '
        'frmImportarLibmod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCerrar
        Me.ClientSize = New System.Drawing.Size(985, 540)
        Me.Controls.Add(Me.pnlFondo)
        Me.Font = New System.Drawing.Font("", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarLibmod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.pnlFondo.ResumeLayout(False)
        Me.pnlFondo.PerformLayout()
        CType(Me.dgvAvisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCabecera.ResumeLayout(False)
        Me.pnlCabecera.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblRuta As Label
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents btnSeleccionar As Button
    Friend WithEvents btnLeer As Button
    Friend WithEvents dgvAvisos As DataGridView
    Friend WithEvents colEstado As DataGridViewTextBoxColumn
    Friend WithEvents colIsbn As DataGridViewTextBoxColumn
    Friend WithEvents colFecha As DataGridViewTextBoxColumn
    Friend WithEvents colCodigo As DataGridViewTextBoxColumn
    Friend WithEvents colNombre As DataGridViewTextBoxColumn
    Friend WithEvents lblResultado As Label
    Friend WithEvents lblResumen As Label
    Friend WithEvents btnCerrar As Button
    Friend WithEvents pnlFondo As Panel
    Friend WithEvents pnlCabecera As Panel
    Friend WithEvents btnMarca As Button
    Friend WithEvents lblTitulo As Label
End Class
