<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpleados
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmpleados))
        Me.fr_Empleados = New System.Windows.Forms.Panel()
        Me.fr_botones = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ImagenTitulo = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frClave = New System.Windows.Forms.Panel()
        Me.cmd_Aceptar = New System.Windows.Forms.Button()
        Me.lblNomEmpleado = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPW = New System.Windows.Forms.TextBox()
        Me.frTarifas = New System.Windows.Forms.Panel()
        Me.lblNomTarifa = New System.Windows.Forms.Label()
        Me.panelTarifas = New PanelTactil.PanelTactil()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.panelEmpleados = New PanelTactil.PanelTactil()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.fr_Empleados.SuspendLayout()
        Me.fr_botones.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frClave.SuspendLayout()
        Me.frTarifas.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_Empleados
        '
        Me.fr_Empleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.fr_Empleados.Controls.Add(Me.fr_botones)
        Me.fr_Empleados.Controls.Add(Me.ImagenTitulo)
        Me.fr_Empleados.Controls.Add(Me.lblTitulo)
        Me.fr_Empleados.Controls.Add(Me.Panel1)
        Me.fr_Empleados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_Empleados.Location = New System.Drawing.Point(0, 0)
        Me.fr_Empleados.Name = "fr_Empleados"
        Me.fr_Empleados.Size = New System.Drawing.Size(800, 600)
        Me.fr_Empleados.TabIndex = 0
        '
        'fr_botones
        '
        Me.fr_botones.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.fr_botones.Controls.Add(Me.cmdSalir)
        Me.fr_botones.Location = New System.Drawing.Point(12, 510)
        Me.fr_botones.Name = "fr_botones"
        Me.fr_botones.Size = New System.Drawing.Size(776, 80)
        Me.fr_botones.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSalir.Location = New System.Drawing.Point(656, 5)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(115, 70)
        Me.cmdSalir.TabIndex = 0
        Me.cmdSalir.Text = ""
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'ImagenTitulo
        '
        Me.ImagenTitulo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImagenTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImagenTitulo.Image = CType(resources.GetObject("ImagenTitulo.Image"), System.Drawing.Image)
        Me.ImagenTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImagenTitulo.Location = New System.Drawing.Point(12, 8)
        Me.ImagenTitulo.Name = "ImagenTitulo"
        Me.ImagenTitulo.Size = New System.Drawing.Size(48, 48)
        Me.ImagenTitulo.TabIndex = 1
        Me.ImagenTitulo.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitulo.Location = New System.Drawing.Point(66, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(0, 29)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.frClave)
        Me.Panel1.Controls.Add(Me.frTarifas)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.fr_SeparacionH1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(12, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 440)
        Me.Panel1.TabIndex = 3
        '
        'frClave
        '
        Me.frClave.Controls.Add(Me.cmd_Aceptar)
        Me.frClave.Controls.Add(Me.lblNomEmpleado)
        Me.frClave.Controls.Add(Me.txtPW)
        Me.frClave.Controls.Add(Me.Label2)
        Me.frClave.Location = New System.Drawing.Point(456, 276)
        Me.frClave.Name = "frClave"
        Me.frClave.Size = New System.Drawing.Size(312, 156)
        Me.frClave.TabIndex = 4
        '
        'cmd_Aceptar
        '
        Me.cmd_Aceptar.BackColor = System.Drawing.Color.White
        Me.cmd_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Aceptar.Image = CType(resources.GetObject("cmd_Aceptar.Image"), System.Drawing.Image)
        Me.cmd_Aceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Aceptar.Location = New System.Drawing.Point(191, 80)
        Me.cmd_Aceptar.Name = "cmd_Aceptar"
        Me.cmd_Aceptar.Size = New System.Drawing.Size(115, 70)
        Me.cmd_Aceptar.TabIndex = 2
        Me.cmd_Aceptar.Text = ""
        Me.cmd_Aceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Aceptar.UseVisualStyleBackColor = False
        '
        'lblNomEmpleado
        '
        Me.lblNomEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEmpleado.Location = New System.Drawing.Point(3, 3)
        Me.lblNomEmpleado.Name = "lblNomEmpleado"
        Me.lblNomEmpleado.Size = New System.Drawing.Size(306, 25)
        Me.lblNomEmpleado.TabIndex = 1
        Me.lblNomEmpleado.Text = ""
        Me.lblNomEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = ""
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPW
        '
        Me.txtPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPW.Location = New System.Drawing.Point(80, 38)
        Me.txtPW.Name = "txtPW"
        Me.txtPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPW.Size = New System.Drawing.Size(226, 29)
        Me.txtPW.TabIndex = 0
        '
        'frTarifas
        '
        Me.frTarifas.Controls.Add(Me.lblNomTarifa)
        Me.frTarifas.Controls.Add(Me.panelTarifas)
        Me.frTarifas.Controls.Add(Me.Label1)
        Me.frTarifas.Location = New System.Drawing.Point(456, 8)
        Me.frTarifas.Name = "frTarifas"
        Me.frTarifas.Size = New System.Drawing.Size(312, 260)
        Me.frTarifas.TabIndex = 3
        Me.frTarifas.Visible = False
        '
        'lblNomTarifa
        '
        Me.lblNomTarifa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomTarifa.Location = New System.Drawing.Point(3, 28)
        Me.lblNomTarifa.Name = "lblNomTarifa"
        Me.lblNomTarifa.Size = New System.Drawing.Size(306, 25)
        Me.lblNomTarifa.TabIndex = 2
        Me.lblNomTarifa.Text = "Label2"
        Me.lblNomTarifa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelTarifas
        '
        Me.panelTarifas.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panelTarifas.ColorActivado = False
        Me.panelTarifas.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panelTarifas.ColorVisible = False
        Me.panelTarifas.FlechaDerVisible = True
        Me.panelTarifas.FlechaIzqVisible = True
        Me.panelTarifas.Location = New System.Drawing.Point(3, 56)
        Me.panelTarifas.MovimientoActivado = True
        Me.panelTarifas.MovimientoVisible = True
        Me.panelTarifas.Name = "panelTarifas"
        Me.panelTarifas.NumColumnasPanelInterno = 2
        Me.panelTarifas.NumFilasPanelInterno = 3
        Me.panelTarifas.Size = New System.Drawing.Size(306, 200)
        Me.panelTarifas.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(306, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.panelEmpleados)
        Me.Panel2.Location = New System.Drawing.Point(8, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(440, 384)
        Me.Panel2.TabIndex = 2
        '
        'panelEmpleados
        '
        Me.panelEmpleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panelEmpleados.ColorActivado = False
        Me.panelEmpleados.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.panelEmpleados.ColorVisible = True
        Me.panelEmpleados.FlechaDerVisible = True
        Me.panelEmpleados.FlechaIzqVisible = True
        Me.panelEmpleados.Location = New System.Drawing.Point(0, 0)
        Me.panelEmpleados.MovimientoActivado = True
        Me.panelEmpleados.MovimientoVisible = True
        Me.panelEmpleados.Name = "panelEmpleados"
        Me.panelEmpleados.NumColumnasPanelInterno = 3
        Me.panelEmpleados.NumFilasPanelInterno = 4
        Me.panelEmpleados.Size = New System.Drawing.Size(440, 384)
        Me.panelEmpleados.TabIndex = 0
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(8, 40)
        Me.fr_SeparacionH1.Name = "fr_SeparacionH1"
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(440, 2)
        Me.fr_SeparacionH1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(440, 30)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = ""
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEmpleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.fr_Empleados)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(816, 639)
        Me.Name = "frmEmpleados"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.fr_Empleados.ResumeLayout(False)
        Me.fr_Empleados.PerformLayout()
        Me.fr_botones.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.frClave.ResumeLayout(False)
        Me.frClave.PerformLayout()
        Me.frTarifas.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fr_Empleados As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents fr_botones As System.Windows.Forms.Panel
    Friend WithEvents ImagenTitulo As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fr_SeparacionH1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents frTarifas As System.Windows.Forms.Panel
    Friend WithEvents panelTarifas As PanelTactil.PanelTactil
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNomTarifa As System.Windows.Forms.Label
    Friend WithEvents lblNomEmpleado As System.Windows.Forms.Label
    Friend WithEvents frClave As System.Windows.Forms.Panel
    Friend WithEvents txtPW As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_Aceptar As System.Windows.Forms.Button
End Class
