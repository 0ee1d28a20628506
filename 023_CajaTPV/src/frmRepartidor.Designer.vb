<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepartidor
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRepartidor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblNomEmpledo = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtObservacionesPedido = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panelEmpleados = New PanelTactil.PanelTactil()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCopia1 = New System.Windows.Forms.Button()
        Me.btnCopia2 = New System.Windows.Forms.Button()
        Me.btnCopia3 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCopia3)
        Me.Panel1.Controls.Add(Me.btnCopia2)
        Me.Panel1.Controls.Add(Me.btnCopia1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblNomEmpledo)
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdAceptar)
        Me.Panel1.Controls.Add(Me.txtObservacionesPedido)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.panelEmpleados)
        Me.Panel1.Location = New System.Drawing.Point(225, 98)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(830, 414)
        Me.Panel1.TabIndex = 3
        '
        'lblNomEmpledo
        '
        Me.lblNomEmpledo.Font = New System.Drawing.Font("A1Presto90", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEmpledo.Location = New System.Drawing.Point(113, 36)
        Me.lblNomEmpledo.Name = "lblNomEmpledo"
        Me.lblNomEmpledo.Size = New System.Drawing.Size(116, 31)
        Me.lblNomEmpledo.TabIndex = 19
        Me.lblNomEmpledo.Text = "Nombre"
        Me.lblNomEmpledo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.Font = New System.Drawing.Font("A1Presto90", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelar.Location = New System.Drawing.Point(687, 353)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(130, 47)
        Me.cmdCancelar.TabIndex = 24
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptar.Font = New System.Drawing.Font("A1Presto90", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptar.Location = New System.Drawing.Point(539, 353)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(130, 47)
        Me.cmdAceptar.TabIndex = 23
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'txtObservacionesPedido
        '
        Me.txtObservacionesPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacionesPedido.Font = New System.Drawing.Font("A1Presto90", 11.0!, System.Drawing.FontStyle.Regular)
        Me.txtObservacionesPedido.Location = New System.Drawing.Point(24, 295)
        Me.txtObservacionesPedido.MaxLength = 200
        Me.txtObservacionesPedido.Multiline = True
        Me.txtObservacionesPedido.Name = "txtObservacionesPedido"
        Me.txtObservacionesPedido.Size = New System.Drawing.Size(793, 46)
        Me.txtObservacionesPedido.TabIndex = 17
        Me.txtObservacionesPedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("A1Presto90", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(22, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(135, 18)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Observaciones"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("A1Presto90", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(22, 2)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(120, 18)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Empleadas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelEmpleados
        '
        Me.panelEmpleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panelEmpleados.ColorActivado = True
        Me.panelEmpleados.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panelEmpleados.ColorVisible = True
        Me.panelEmpleados.FlechaDerVisible = True
        Me.panelEmpleados.FlechaIzqVisible = True
        Me.panelEmpleados.Location = New System.Drawing.Point(15, 40)
        Me.panelEmpleados.MovimientoActivado = True
        Me.panelEmpleados.MovimientoVisible = True
        Me.panelEmpleados.Name = "panelEmpleados"
        Me.panelEmpleados.NumColumnasPanelInterno = 8
        Me.panelEmpleados.NumFilasPanelInterno = 1
        Me.panelEmpleados.Size = New System.Drawing.Size(803, 92)
        Me.panelEmpleados.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("A1Presto90", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(21, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(219, 18)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Copia de impresión"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCopia1
        '
        Me.btnCopia1.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCopia1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCopia1.Font = New System.Drawing.Font("A1Presto90", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopia1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopia1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCopia1.Location = New System.Drawing.Point(46, 183)
        Me.btnCopia1.Name = "btnCopia1"
        Me.btnCopia1.Size = New System.Drawing.Size(130, 47)
        Me.btnCopia1.TabIndex = 27
        Me.btnCopia1.Text = "One"
        Me.btnCopia1.UseVisualStyleBackColor = True
        '
        'btnCopia2
        '
        Me.btnCopia2.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCopia2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCopia2.Font = New System.Drawing.Font("A1Presto90", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopia2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopia2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCopia2.Location = New System.Drawing.Point(192, 183)
        Me.btnCopia2.Name = "btnCopia2"
        Me.btnCopia2.Size = New System.Drawing.Size(130, 47)
        Me.btnCopia2.TabIndex = 28
        Me.btnCopia2.Text = "Two"
        Me.btnCopia2.UseVisualStyleBackColor = True
        '
        'btnCopia3
        '
        Me.btnCopia3.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.btnCopia3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCopia3.Font = New System.Drawing.Font("A1Presto90", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopia3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopia3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCopia3.Location = New System.Drawing.Point(333, 183)
        Me.btnCopia3.Name = "btnCopia3"
        Me.btnCopia3.Size = New System.Drawing.Size(130, 47)
        Me.btnCopia3.TabIndex = 29
        Me.btnCopia3.Text = "Three"
        Me.btnCopia3.UseVisualStyleBackColor = True
        '
        'frmRepartidor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1174, 610)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmRepartidor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRepartidor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents Label1 As Label
    Friend WithEvents txtObservacionesPedido As TextBox
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents lblNomEmpledo As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCopia3 As Button
    Friend WithEvents btnCopia2 As Button
    Friend WithEvents btnCopia1 As Button
    Friend WithEvents objPanel_Empleado As PanelTactil.ObjetoPanel
End Class
