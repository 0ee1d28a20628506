<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImporteDinDep
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImporteDinDep))
        Me.frDescuento = New System.Windows.Forms.Panel()
        Me.BotonAyuda_tarjeta = New BotonAyuda.BotonAyuda()
        Me.lblTarjetaRegalo = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionV = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.lblDescImporte = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.LocucionVoz1 = New LocucionVoz.LocucionVoz()
        Me.frDescuento.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'frDescuento
        '
        Me.frDescuento.BackColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.frDescuento.Controls.Add(Me.LocucionVoz1)
        Me.frDescuento.Controls.Add(Me.BotonAyuda_tarjeta)
        Me.frDescuento.Controls.Add(Me.lblTarjetaRegalo)
        Me.frDescuento.Controls.Add(Me.Button12)
        Me.frDescuento.Controls.Add(Me.Button9)
        Me.frDescuento.Controls.Add(Me.Button10)
        Me.frDescuento.Controls.Add(Me.Button11)
        Me.frDescuento.Controls.Add(Me.Button6)
        Me.frDescuento.Controls.Add(Me.Button7)
        Me.frDescuento.Controls.Add(Me.Button8)
        Me.frDescuento.Controls.Add(Me.Button5)
        Me.frDescuento.Controls.Add(Me.Button4)
        Me.frDescuento.Controls.Add(Me.Button3)
        Me.frDescuento.Controls.Add(Me.Button1)
        Me.frDescuento.Controls.Add(Me.Button2)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionH2)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionH1)
        Me.frDescuento.Controls.Add(Me.fr_SeparacionV)
        Me.frDescuento.Controls.Add(Me.Panel4)
        Me.frDescuento.Controls.Add(Me.cmdCancelar)
        Me.frDescuento.Controls.Add(Me.cmdAceptar)
        Me.frDescuento.Controls.Add(Me.lblTitulo)
        Me.frDescuento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frDescuento.Location = New System.Drawing.Point(0, 0)
        Me.frDescuento.Name = "frDescuento"
        Me.frDescuento.Size = New System.Drawing.Size(450, 358)
        Me.frDescuento.TabIndex = 9
        '
        'BotonAyuda_tarjeta
        '
        Me.BotonAyuda_tarjeta.Location = New System.Drawing.Point(391, 10)
        Me.BotonAyuda_tarjeta.Name = "BotonAyuda_tarjeta"
        Me.BotonAyuda_tarjeta.Size = New System.Drawing.Size(50, 50)
        Me.BotonAyuda_tarjeta.TabIndex = 146
        Me.BotonAyuda_tarjeta.WebAyuda = "Caja/frmImporteDinDep/Default.htm"
        '
        'lblTarjetaRegalo
        '
        Me.lblTarjetaRegalo.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTarjetaRegalo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTarjetaRegalo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTarjetaRegalo.Location = New System.Drawing.Point(12, 18)
        Me.lblTarjetaRegalo.Name = "lblTarjetaRegalo"
        Me.lblTarjetaRegalo.Size = New System.Drawing.Size(355, 25)
        Me.lblTarjetaRegalo.TabIndex = 145
        Me.lblTarjetaRegalo.Text = "Tarjeta Regalo"
        Me.lblTarjetaRegalo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTarjetaRegalo.Visible = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button12.Location = New System.Drawing.Point(0, 297)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(150, 60)
        Me.Button12.TabIndex = 140
        Me.Button12.Tag = "&"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button9.Location = New System.Drawing.Point(150, 239)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(150, 60)
        Me.Button9.TabIndex = 133
        Me.Button9.Tag = ","
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button10.Location = New System.Drawing.Point(150, 181)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 60)
        Me.Button10.TabIndex = 132
        Me.Button10.Tag = "+"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button11.Location = New System.Drawing.Point(150, 297)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(150, 60)
        Me.Button11.TabIndex = 131
        Me.Button11.Tag = "0"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(300, 181)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(150, 60)
        Me.Button6.TabIndex = 130
        Me.Button6.Tag = "6"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button7.Location = New System.Drawing.Point(0, 239)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(150, 60)
        Me.Button7.TabIndex = 129
        Me.Button7.Tag = "7"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button8.Location = New System.Drawing.Point(150, 123)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 60)
        Me.Button8.TabIndex = 128
        Me.Button8.Tag = "8"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(0, 181)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 60)
        Me.Button5.TabIndex = 127
        Me.Button5.Tag = "5"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(0, 123)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(150, 60)
        Me.Button4.TabIndex = 126
        Me.Button4.Tag = "4"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(300, 65)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 60)
        Me.Button3.TabIndex = 125
        Me.Button3.Tag = "3"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(0, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 60)
        Me.Button1.TabIndex = 123
        Me.Button1.Tag = "1"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(150, 65)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 60)
        Me.Button2.TabIndex = 124
        Me.Button2.Tag = "2"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'fr_SeparacionH2
        '
        Me.fr_SeparacionH2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH2.Location = New System.Drawing.Point(0, 292)
        Me.fr_SeparacionH2.Name = "fr_SeparacionH2"
        Me.fr_SeparacionH2.Size = New System.Drawing.Size(450, 7)
        Me.fr_SeparacionH2.TabIndex = 122
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(0, 60)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(450, 7)
        Me.fr_SeparacionH1.TabIndex = 121
        '
        'fr_SeparacionV
        '
        Me.fr_SeparacionV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionV.Location = New System.Drawing.Point(150, 60)
        Me.fr_SeparacionV.Name = "fr_SeparacionV"
        Me.fr_SeparacionV.Size = New System.Drawing.Size(7, 300)
        Me.fr_SeparacionV.TabIndex = 120
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtImporte)
        Me.Panel4.Controls.Add(Me.lblDescImporte)
        Me.Panel4.Location = New System.Drawing.Point(156, 61)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(294, 236)
        Me.Panel4.TabIndex = 119
        '
        'txtImporte
        '
        Me.txtImporte.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold)
        Me.txtImporte.Location = New System.Drawing.Point(9, 39)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(279, 53)
        Me.txtImporte.TabIndex = 6
        '
        'lblDescImporte
        '
        Me.lblDescImporte.AutoSize = True
        Me.lblDescImporte.Font = New System.Drawing.Font("Arial", 14.0!)
        Me.lblDescImporte.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDescImporte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescImporte.Location = New System.Drawing.Point(104, 3)
        Me.lblDescImporte.Name = "lblDescImporte"
        Me.lblDescImporte.Size = New System.Drawing.Size(90, 25)
        Me.lblDescImporte.TabIndex = 117
        Me.lblDescImporte.Text = "Importe"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelar.Location = New System.Drawing.Point(226, 303)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(214, 52)
        Me.cmdCancelar.TabIndex = 100
        Me.cmdCancelar.Text = "&CANCELAR"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptar.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptar.Location = New System.Drawing.Point(8, 303)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(214, 52)
        Me.cmdAceptar.TabIndex = 99
        Me.cmdAceptar.Text = "&ACEPTAR"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(7, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(398, 25)
        Me.lblTitulo.TabIndex = 11
        Me.lblTitulo.Text = "ENTREGADO A CUENTA"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LocucionVoz1
        '
        Me.LocucionVoz1.AudiosBotonAyuda = ""
        Me.LocucionVoz1.AudiosNomPrograma = "frmImporteDinDep"
        Me.LocucionVoz1.AudiosTipoProgramaAyuda = ""
        Me.LocucionVoz1.CambiarTextoBoton = ""
        Me.LocucionVoz1.IdAudio = "&"
        Me.LocucionVoz1.Location = New System.Drawing.Point(0, 0)
        Me.LocucionVoz1.Name = "LocucionVoz1"
        Me.LocucionVoz1.Size = New System.Drawing.Size(148, 57)
        Me.LocucionVoz1.TabIndex = 147
        '
        'frmImporteDinDep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 358)
        Me.Controls.Add(Me.frDescuento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImporteDinDep"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.frDescuento.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frDescuento As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtImporte As TextBox
    Friend WithEvents lblDescImporte As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents lblTitulo As Label
    Friend WithEvents fr_SeparacionH2 As Panel
    Friend WithEvents fr_SeparacionH1 As Panel
    Friend WithEvents fr_SeparacionV As Panel
    Friend WithEvents Button12 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents lblTarjetaRegalo As Label
    Friend WithEvents BotonAyuda_tarjeta As BotonAyuda.BotonAyuda
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
End Class
