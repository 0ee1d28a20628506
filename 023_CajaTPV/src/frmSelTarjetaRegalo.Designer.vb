<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTarjetaRegalo
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelTarjetaRegalo))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdAplicaTRegalo = New System.Windows.Forms.Button()
        Me.cmdCancelaTRegalo = New System.Windows.Forms.Button()
        Me.frNoExisteVale = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblCaducidad = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEmpleado = New System.Windows.Forms.Label()
        Me.lblFactura = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtnumVale = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.Panel1.SuspendLayout()
        Me.frNoExisteVale.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LocucionVoz1)
        Me.Panel1.Controls.Add(Me.cmdAplicaTRegalo)
        Me.Panel1.Controls.Add(Me.cmdCancelaTRegalo)
        Me.Panel1.Controls.Add(Me.frNoExisteVale)
        Me.Panel1.Controls.Add(Me.txtnumVale)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 261)
        Me.Panel1.TabIndex = 0
        '
        'cmdAplicaTRegalo
        '
        Me.cmdAplicaTRegalo.BackColor = System.Drawing.Color.White
        Me.cmdAplicaTRegalo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAplicaTRegalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAplicaTRegalo.Image = CType(resources.GetObject("cmdAplicaTRegalo.Image"), System.Drawing.Image)
        Me.cmdAplicaTRegalo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAplicaTRegalo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAplicaTRegalo.Location = New System.Drawing.Point(268, 196)
        Me.cmdAplicaTRegalo.Name = "cmdAplicaTRegalo"
        Me.cmdAplicaTRegalo.Size = New System.Drawing.Size(100, 52)
        Me.cmdAplicaTRegalo.TabIndex = 1
        Me.cmdAplicaTRegalo.Text = ""
        Me.cmdAplicaTRegalo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAplicaTRegalo.UseVisualStyleBackColor = False
        '
        'cmdCancelaTRegalo
        '
        Me.cmdCancelaTRegalo.BackColor = System.Drawing.Color.White
        Me.cmdCancelaTRegalo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelaTRegalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelaTRegalo.Image = CType(resources.GetObject("cmdCancelaTRegalo.Image"), System.Drawing.Image)
        Me.cmdCancelaTRegalo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelaTRegalo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelaTRegalo.Location = New System.Drawing.Point(374, 196)
        Me.cmdCancelaTRegalo.Name = "cmdCancelaTRegalo"
        Me.cmdCancelaTRegalo.Size = New System.Drawing.Size(100, 52)
        Me.cmdCancelaTRegalo.TabIndex = 2
        Me.cmdCancelaTRegalo.Text = ""
        Me.cmdCancelaTRegalo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelaTRegalo.UseVisualStyleBackColor = False
        '
        'frNoExisteVale
        '
        Me.frNoExisteVale.Controls.Add(Me.Panel2)
        Me.frNoExisteVale.Controls.Add(Me.Label16)
        Me.frNoExisteVale.Location = New System.Drawing.Point(12, 58)
        Me.frNoExisteVale.Name = "frNoExisteVale"
        Me.frNoExisteVale.Size = New System.Drawing.Size(462, 132)
        Me.frNoExisteVale.TabIndex = 3
        Me.frNoExisteVale.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblFecha)
        Me.Panel2.Controls.Add(Me.lblCaducidad)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblEmpleado)
        Me.Panel2.Controls.Add(Me.lblFactura)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(456, 95)
        Me.Panel2.TabIndex = 1
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(110, 50)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(0, 16)
        Me.lblFecha.TabIndex = 7
        Me.lblFecha.Text = ""
        '
        'lblCaducidad
        '
        Me.lblCaducidad.AutoSize = True
        Me.lblCaducidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaducidad.Location = New System.Drawing.Point(110, 72)
        Me.lblCaducidad.Name = "lblCaducidad"
        Me.lblCaducidad.Size = New System.Drawing.Size(0, 16)
        Me.lblCaducidad.TabIndex = 6
        Me.lblCaducidad.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = ""
        '
        'lblEmpleado
        '
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpleado.Location = New System.Drawing.Point(110, 28)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.Size = New System.Drawing.Size(0, 16)
        Me.lblEmpleado.TabIndex = 4
        Me.lblEmpleado.Text = ""
        '
        'lblFactura
        '
        Me.lblFactura.AutoSize = True
        Me.lblFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFactura.Location = New System.Drawing.Point(110, 6)
        Me.lblFactura.Name = "lblFactura"
        Me.lblFactura.Size = New System.Drawing.Size(0, 16)
        Me.lblFactura.TabIndex = 3
        Me.lblFactura.Text = ""
        Me.lblFactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(456, 28)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = ""
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtnumVale
        '
        Me.txtnumVale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnumVale.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumVale.Location = New System.Drawing.Point(250, 18)
        Me.txtnumVale.Name = "txtnumVale"
        Me.txtnumVale.Size = New System.Drawing.Size(160, 29)
        Me.txtnumVale.TabIndex = 0
        Me.txtnumVale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(232, 29)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = ""
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = ""
        Me.LocucionVoz1.AudiosNomPrograma = ""
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVoz1.CambiarTextoBoton = ""
        Me.LocucionVoz1.IdAudio = ""
        Me.LocucionVoz1.Location = New System.Drawing.Point(12, 196)
        Me.LocucionVoz1.Name = "LocucionVoz1"
        Me.LocucionVoz1.Size = New System.Drawing.Size(52, 52)
        Me.LocucionVoz1.TabIndex = 5
        '
        'frmSelTarjetaRegalo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSelTarjetaRegalo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = ""
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frNoExisteVale.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdAplicaTRegalo As System.Windows.Forms.Button
    Friend WithEvents cmdCancelaTRegalo As System.Windows.Forms.Button
    Friend WithEvents frNoExisteVale As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblCaducidad As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblEmpleado As System.Windows.Forms.Label
    Friend WithEvents lblFactura As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtnumVale As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
End Class
