<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTipoVenta
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdBoletas As System.Windows.Forms.Button

    Friend WithEvents cmdFacturas As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelTipoVenta))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdBoletas = New System.Windows.Forms.Button()
        Me.cmdFacturas = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.cmd_Salir)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(477, 258)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdBoletas)
        Me.Panel2.Controls.Add(Me.cmdFacturas)
        Me.Panel2.Location = New System.Drawing.Point(45, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(386, 149)
        Me.Panel2.TabIndex = 7
        '
        'cmdBoletas
        '
        Me.cmdBoletas.BackColor = System.Drawing.Color.White
        Me.cmdBoletas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdBoletas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBoletas.Font = New System.Drawing.Font("Century Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoletas.Image = CType(resources.GetObject("cmdBoletas.Image"), System.Drawing.Image)
        Me.cmdBoletas.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBoletas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdBoletas.Location = New System.Drawing.Point(25, 9)
        Me.cmdBoletas.Name = "cmdBoletas"
        Me.cmdBoletas.Size = New System.Drawing.Size(158, 131)
        Me.cmdBoletas.TabIndex = 5
        Me.cmdBoletas.Text = "Boleta"
        Me.cmdBoletas.UseVisualStyleBackColor = False
        '
        'cmdFacturas
        '
        Me.cmdFacturas.BackColor = System.Drawing.Color.White
        Me.cmdFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFacturas.Font = New System.Drawing.Font("Century Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFacturas.Image = CType(resources.GetObject("cmdFacturas.Image"), System.Drawing.Image)
        Me.cmdFacturas.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFacturas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdFacturas.Location = New System.Drawing.Point(202, 9)
        Me.cmdFacturas.Name = "cmdFacturas"
        Me.cmdFacturas.Size = New System.Drawing.Size(158, 131)
        Me.cmdFacturas.TabIndex = 4
        Me.cmdFacturas.Text = "Factura"
        Me.cmdFacturas.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(353, 213)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(105, 40)
        Me.cmd_Salir.TabIndex = 3
        Me.cmd_Salir.Text = "Cerrar"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(1, 5)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(477, 45)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Seleccionar Tipo de Venta"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSelTipoVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 258)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSelTipoVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSelTipoVenta"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
