<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDinDeposito
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDinDeposito))
        Me.frInfoDinDep = New System.Windows.Forms.Panel()
        Me.cmdCancelarDinDep = New System.Windows.Forms.Button()
        Me.cmdAceptarDinDep = New System.Windows.Forms.Button()
        Me.lblNomclienteDindep = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtDinDep = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.frInfoDinDep.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'frInfoDinDep
        '
        Me.frInfoDinDep.Controls.Add(Me.cmdCancelarDinDep)
        Me.frInfoDinDep.Controls.Add(Me.cmdAceptarDinDep)
        Me.frInfoDinDep.Controls.Add(Me.lblNomclienteDindep)
        Me.frInfoDinDep.Controls.Add(Me.Label6)
        Me.frInfoDinDep.Controls.Add(Me.Panel2)
        Me.frInfoDinDep.Location = New System.Drawing.Point(33, 54)
        Me.frInfoDinDep.Name = "frInfoDinDep"
        Me.frInfoDinDep.Size = New System.Drawing.Size(315, 179)
        Me.frInfoDinDep.TabIndex = 2
        '
        'cmdCancelarDinDep
        '
        Me.cmdCancelarDinDep.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.cmdCancelarDinDep.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarDinDep.Image = CType(resources.GetObject("cmdCancelarDinDep.Image"), System.Drawing.Image)
        Me.cmdCancelarDinDep.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelarDinDep.Location = New System.Drawing.Point(176, 64)
        Me.cmdCancelarDinDep.Name = "cmdCancelarDinDep"
        Me.cmdCancelarDinDep.Size = New System.Drawing.Size(124, 40)
        Me.cmdCancelarDinDep.TabIndex = 2
        Me.cmdCancelarDinDep.Text = "Cancelar"
        Me.cmdCancelarDinDep.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarDinDep.UseVisualStyleBackColor = False
        '
        'cmdAceptarDinDep
        '
        Me.cmdAceptarDinDep.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.cmdAceptarDinDep.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarDinDep.Image = CType(resources.GetObject("cmdAceptarDinDep.Image"), System.Drawing.Image)
        Me.cmdAceptarDinDep.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarDinDep.Location = New System.Drawing.Point(8, 64)
        Me.cmdAceptarDinDep.Name = "cmdAceptarDinDep"
        Me.cmdAceptarDinDep.Size = New System.Drawing.Size(146, 40)
        Me.cmdAceptarDinDep.TabIndex = 1
        Me.cmdAceptarDinDep.Text = "Aceptar"
        Me.cmdAceptarDinDep.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarDinDep.UseVisualStyleBackColor = False
        '
        'lblNomclienteDindep
        '
        Me.lblNomclienteDindep.Font = New System.Drawing.Font("DejaVu Sans Mono", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomclienteDindep.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomclienteDindep.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomclienteDindep.Location = New System.Drawing.Point(7, 30)
        Me.lblNomclienteDindep.Name = "lblNomclienteDindep"
        Me.lblNomclienteDindep.Size = New System.Drawing.Size(293, 29)
        Me.lblNomclienteDindep.TabIndex = 13
        Me.lblNomclienteDindep.Text = "Cliente: XXXXXXXX"
        Me.lblNomclienteDindep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("DejaVu Sans Mono", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(0, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(315, 29)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Introduzca la Cantidad"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel2.Controls.Add(Me.txtDinDep)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(8, 111)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(293, 61)
        Me.Panel2.TabIndex = 0
        '
        'txtDinDep
        '
        Me.txtDinDep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDinDep.Font = New System.Drawing.Font("Courier New", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDinDep.Location = New System.Drawing.Point(15, 16)
        Me.txtDinDep.MaxLength = 8
        Me.txtDinDep.Name = "txtDinDep"
        Me.txtDinDep.ReadOnly = True
        Me.txtDinDep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDinDep.Size = New System.Drawing.Size(270, 32)
        Me.txtDinDep.TabIndex = 0
        Me.txtDinDep.Text = "0.00"
        Me.txtDinDep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("DejaVu Sans Mono", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(293, 29)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Importe en Euros:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDinDeposito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 278)
        Me.Controls.Add(Me.frInfoDinDep)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDinDeposito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDinDeposito"
        Me.frInfoDinDep.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frInfoDinDep As Panel
    Friend WithEvents cmdCancelarDinDep As Button
    Friend WithEvents cmdAceptarDinDep As Button
    Friend WithEvents lblNomclienteDindep As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtDinDep As TextBox
    Friend WithEvents Label5 As Label
End Class
