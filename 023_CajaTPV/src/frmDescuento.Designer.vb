<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDescuento
    Inherits System.Windows.Forms.Form

    Friend WithEvents frDescuento As System.Windows.Forms.Panel
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDescuento))
        Me.frDescuento = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.lblDescPorcentaje = New System.Windows.Forms.Label()
        Me.lblDescImporte = New System.Windows.Forms.Label()
        Me.cmdCancelarDescuento = New System.Windows.Forms.Button()
        Me.cmdAceptarDescuento = New System.Windows.Forms.Button()
        Me.lblInfoDescuento = New System.Windows.Forms.Label()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.frDescuento.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'frDescuento
        '
        Me.frDescuento.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.frDescuento.Controls.Add(Me.BotonAyuda1)
        Me.frDescuento.Controls.Add(Me.Panel4)
        Me.frDescuento.Controls.Add(Me.cmdCancelarDescuento)
        Me.frDescuento.Controls.Add(Me.cmdAceptarDescuento)
        Me.frDescuento.Controls.Add(Me.lblInfoDescuento)
        Me.frDescuento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frDescuento.Location = New System.Drawing.Point(0, 0)
        Me.frDescuento.Name = "frDescuento"
        Me.frDescuento.Size = New System.Drawing.Size(360, 200)
        Me.frDescuento.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtDescuento)
        Me.Panel4.Controls.Add(Me.lblDescPorcentaje)
        Me.Panel4.Controls.Add(Me.lblDescImporte)
        Me.Panel4.Location = New System.Drawing.Point(20, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 50)
        Me.Panel4.TabIndex = 1
        '
        'txtDescuento
        '
        Me.txtDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.txtDescuento.Location = New System.Drawing.Point(10, 10)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(200, 29)
        Me.txtDescuento.TabIndex = 0
        '
        'lblDescPorcentaje
        '
        Me.lblDescPorcentaje.AutoSize = True
        Me.lblDescPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescPorcentaje.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescPorcentaje.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescPorcentaje.Location = New System.Drawing.Point(220, 13)
        Me.lblDescPorcentaje.Name = "lblDescPorcentaje"
        Me.lblDescPorcentaje.Size = New System.Drawing.Size(90, 24)
        Me.lblDescPorcentaje.TabIndex = 1
        Me.lblDescPorcentaje.Text = ""
        Me.lblDescPorcentaje.Visible = False
        '
        'lblDescImporte
        '
        Me.lblDescImporte.AutoSize = True
        Me.lblDescImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lblDescImporte.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescImporte.Location = New System.Drawing.Point(220, 13)
        Me.lblDescImporte.Name = "lblDescImporte"
        Me.lblDescImporte.Size = New System.Drawing.Size(90, 24)
        Me.lblDescImporte.TabIndex = 2
        Me.lblDescImporte.Text = ""
        Me.lblDescImporte.Visible = False
        '
        'cmdCancelarDescuento
        '
        Me.cmdCancelarDescuento.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.cmdCancelarDescuento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarDescuento.Image = CType(resources.GetObject("cmdCancelarDescuento.Image"), System.Drawing.Image)
        Me.cmdCancelarDescuento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarDescuento.Location = New System.Drawing.Point(190, 130)
        Me.cmdCancelarDescuento.Name = "cmdCancelarDescuento"
        Me.cmdCancelarDescuento.Size = New System.Drawing.Size(150, 55)
        Me.cmdCancelarDescuento.TabIndex = 3
        Me.cmdCancelarDescuento.Text = ""
        Me.cmdCancelarDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarDescuento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarDescuento.UseVisualStyleBackColor = False
        '
        'cmdAceptarDescuento
        '
        Me.cmdAceptarDescuento.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.cmdAceptarDescuento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarDescuento.Image = CType(resources.GetObject("cmdAceptarDescuento.Image"), System.Drawing.Image)
        Me.cmdAceptarDescuento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarDescuento.Location = New System.Drawing.Point(20, 130)
        Me.cmdAceptarDescuento.Name = "cmdAceptarDescuento"
        Me.cmdAceptarDescuento.Size = New System.Drawing.Size(150, 55)
        Me.cmdAceptarDescuento.TabIndex = 2
        Me.cmdAceptarDescuento.Text = ""
        Me.cmdAceptarDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarDescuento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarDescuento.UseVisualStyleBackColor = False
        '
        'lblInfoDescuento
        '
        Me.lblInfoDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblInfoDescuento.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblInfoDescuento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblInfoDescuento.Location = New System.Drawing.Point(20, 15)
        Me.lblInfoDescuento.Name = "lblInfoDescuento"
        Me.lblInfoDescuento.Size = New System.Drawing.Size(280, 35)
        Me.lblInfoDescuento.TabIndex = 0
        Me.lblInfoDescuento.Text = ""
        Me.lblInfoDescuento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(305, 15)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(35, 35)
        Me.BotonAyuda1.TabIndex = 4
        Me.BotonAyuda1.WebAyuda = ""
        '
        'frmDescuento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.frDescuento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDescuento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmDescuento"
        Me.frDescuento.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents lblDescPorcentaje As System.Windows.Forms.Label
    Friend WithEvents lblDescImporte As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarDescuento As System.Windows.Forms.Button
    Friend WithEvents cmdAceptarDescuento As System.Windows.Forms.Button
    Friend WithEvents lblInfoDescuento As System.Windows.Forms.Label
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
End Class
