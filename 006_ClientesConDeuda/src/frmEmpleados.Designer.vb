<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEmpleados
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmpleados))
        Me.fr_Empleados = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panelEmpleados = New PanelTactil.PanelTactil()
        Me.fr_Empleados.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_Empleados
        '
        Me.fr_Empleados.Controls.Add(Me.cmdSalir)
        Me.fr_Empleados.Controls.Add(Me.Label10)
        Me.fr_Empleados.Controls.Add(Me.panelEmpleados)
        Me.fr_Empleados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_Empleados.Location = New System.Drawing.Point(0, 0)
        Me.fr_Empleados.Name = "fr_Empleados"
        Me.fr_Empleados.Size = New System.Drawing.Size(308, 359)
        Me.fr_Empleados.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSalir.Location = New System.Drawing.Point(233, 318)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(71, 35)
        Me.cmdSalir.TabIndex = 5
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(12, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(296, 33)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Seleccionar Empleado"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelEmpleados
        '
        Me.panelEmpleados.ColorActivado = True
        Me.panelEmpleados.ColorFondoPanel = System.Drawing.SystemColors.Control
        Me.panelEmpleados.ColorVisible = True
        Me.panelEmpleados.FlechaDerVisible = True
        Me.panelEmpleados.FlechaIzqVisible = True
        Me.panelEmpleados.Location = New System.Drawing.Point(12, 41)
        Me.panelEmpleados.MovimientoActivado = True
        Me.panelEmpleados.MovimientoVisible = True
        Me.panelEmpleados.Name = "panelEmpleados"
        Me.panelEmpleados.NumColumnasPanelInterno = 5
        Me.panelEmpleados.NumFilasPanelInterno = 2
        Me.panelEmpleados.Size = New System.Drawing.Size(293, 271)
        Me.panelEmpleados.TabIndex = 25
        '
        'frmEmpleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 359)
        Me.Controls.Add(Me.fr_Empleados)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEmpleados"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmEmpleados"
        Me.TopMost = True
        Me.fr_Empleados.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fr_Empleados As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
End Class
