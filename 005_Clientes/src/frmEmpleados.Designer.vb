<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpleados
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fr_Empleados = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panelEmpleados = New PanelTactil.PanelTactil()
        Me.fr_Empleados.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_Empleados
        '
        Me.fr_Empleados.Controls.Add(Me.Label10)
        Me.fr_Empleados.Controls.Add(Me.panelEmpleados)
        Me.fr_Empleados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_Empleados.Location = New System.Drawing.Point(0, 0)
        Me.fr_Empleados.Name = "fr_Empleados"
        Me.fr_Empleados.Size = New System.Drawing.Size(615, 258)
        Me.fr_Empleados.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Epilogue", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(13, 218)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(589, 30)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "1=Consulta    2=Modificacion    3=Eliminacion"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelEmpleados
        '
        Me.panelEmpleados.ColorActivado = True
        Me.panelEmpleados.ColorVisible = False
        Me.panelEmpleados.FlechaDerVisible = True
        Me.panelEmpleados.FlechaIzqVisible = True
        Me.panelEmpleados.Location = New System.Drawing.Point(1, -1)
        Me.panelEmpleados.MovimientoActivado = True
        Me.panelEmpleados.MovimientoVisible = False
        Me.panelEmpleados.Name = "panelEmpleados"
        Me.panelEmpleados.NumColumnasPanelInterno = 3
        Me.panelEmpleados.NumFilasPanelInterno = 2
        Me.panelEmpleados.Size = New System.Drawing.Size(613, 212)
        Me.panelEmpleados.TabIndex = 34
        '
        'frmEmpleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 258)
        Me.Controls.Add(Me.fr_Empleados)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmEmpleados"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmEmpleados"
        Me.fr_Empleados.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fr_Empleados As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
End Class
