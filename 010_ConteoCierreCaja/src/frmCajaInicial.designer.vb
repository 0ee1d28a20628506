<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCajaInicial
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCajaInicial))
        Me.fr_menu = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCajaInicial = New System.Windows.Forms.TextBox()
        Me.SeparacionH2 = New System.Windows.Forms.Panel()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmd_Aceptar = New System.Windows.Forms.Button()
        Me.SeparacionH1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.fr_menu.SuspendLayout()
        Me.SeparacionH2.SuspendLayout()
        Me.SeparacionH1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_menu
        '
        Me.fr_menu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.fr_menu.Controls.Add(Me.Label1)
        Me.fr_menu.Controls.Add(Me.Label2)
        Me.fr_menu.Controls.Add(Me.txtCajaInicial)
        Me.fr_menu.Location = New System.Drawing.Point(0, 50)
        Me.fr_menu.Name = "fr_menu"
        Me.fr_menu.Padding = New System.Windows.Forms.Padding(24)
        Me.fr_menu.Size = New System.Drawing.Size(420, 130)
        Me.fr_menu.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 40)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 40)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Caja Inicial"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCajaInicial
        '
        Me.txtCajaInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCajaInicial.Location = New System.Drawing.Point(200, 65)
        Me.txtCajaInicial.Name = "txtCajaInicial"
        Me.txtCajaInicial.Size = New System.Drawing.Size(200, 40)
        Me.txtCajaInicial.TabIndex = 144
        Me.txtCajaInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SeparacionH2
        '
        Me.SeparacionH2.BackColor = System.Drawing.Color.Black
        Me.SeparacionH2.Controls.Add(Me.cmd_Salir)
        Me.SeparacionH2.Controls.Add(Me.cmd_Aceptar)
        Me.SeparacionH2.Location = New System.Drawing.Point(0, 180)
        Me.SeparacionH2.Name = "SeparacionH2"
        Me.SeparacionH2.Size = New System.Drawing.Size(420, 80)
        Me.SeparacionH2.TabIndex = 168
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.Yellow
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd_Salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(215, 10)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(195, 60)
        Me.cmd_Salir.TabIndex = 212
        Me.cmd_Salir.UseVisualStyleBackColor = True
        '
        'cmd_Aceptar
        '
        Me.cmd_Aceptar.BackColor = System.Drawing.Color.White
        Me.cmd_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Aceptar.Image = CType(resources.GetObject("cmd_Aceptar.Image"), System.Drawing.Image)
        Me.cmd_Aceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Aceptar.Location = New System.Drawing.Point(10, 10)
        Me.cmd_Aceptar.Name = "cmd_Aceptar"
        Me.cmd_Aceptar.Size = New System.Drawing.Size(195, 60)
        Me.cmd_Aceptar.TabIndex = 260
        Me.cmd_Aceptar.Text = "Label5"
        Me.cmd_Aceptar.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmd_Aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmd_Aceptar.UseVisualStyleBackColor = True
        '
        'SeparacionH1
        '
        Me.SeparacionH1.BackColor = System.Drawing.Color.Black
        Me.SeparacionH1.Controls.Add(Me.lblTitulo)
        Me.SeparacionH1.Location = New System.Drawing.Point(0, 0)
        Me.SeparacionH1.Name = "SeparacionH1"
        Me.SeparacionH1.Size = New System.Drawing.Size(420, 50)
        Me.SeparacionH1.TabIndex = 292
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(420, 50)
        Me.lblTitulo.TabIndex = 324
        Me.lblTitulo.Text = "Caja inicial"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCajaInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.fr_menu)
        Me.Controls.Add(Me.SeparacionH2)
        Me.Controls.Add(Me.SeparacionH1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(436, 299)
        Me.Name = "frmCajaInicial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caja Inicial"
        Me.fr_menu.ResumeLayout(False)
        Me.fr_menu.PerformLayout()
        Me.SeparacionH2.ResumeLayout(False)
        Me.SeparacionH1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fr_menu As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCajaInicial As System.Windows.Forms.TextBox
    Friend WithEvents SeparacionH2 As System.Windows.Forms.Panel
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents cmd_Aceptar As System.Windows.Forms.Button
    Friend WithEvents SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
End Class
