<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class btnOnOff
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOn = New System.Windows.Forms.Button()
        Me.cmdOff = New System.Windows.Forms.Button()
        Me.chkCentrado = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmdOn
        '
        Me.cmdOn.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOn.Location = New System.Drawing.Point(0, 0)
        Me.cmdOn.Name = "cmdOn"
        Me.cmdOn.Size = New System.Drawing.Size(41, 21)
        Me.cmdOn.TabIndex = 0
        Me.cmdOn.Text = "ON"
        Me.cmdOn.UseVisualStyleBackColor = True
        '
        'cmdOff
        '
        Me.cmdOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOff.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOff.Location = New System.Drawing.Point(40, 0)
        Me.cmdOff.Name = "cmdOff"
        Me.cmdOff.Size = New System.Drawing.Size(41, 21)
        Me.cmdOff.TabIndex = 1
        Me.cmdOff.Text = "OFF"
        Me.cmdOff.UseVisualStyleBackColor = False
        '
        'chkCentrado
        '
        Me.chkCentrado.AutoSize = True
        Me.chkCentrado.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentrado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentrado.Location = New System.Drawing.Point(99, 2)
        Me.chkCentrado.Name = "chkCentrado"
        Me.chkCentrado.Size = New System.Drawing.Size(85, 18)
        Me.chkCentrado.TabIndex = 2
        Me.chkCentrado.Text = "Centrado"
        Me.chkCentrado.UseVisualStyleBackColor = True
        Me.chkCentrado.Visible = False
        '
        'btnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.chkCentrado)
        Me.Controls.Add(Me.cmdOff)
        Me.Controls.Add(Me.cmdOn)
        Me.Name = "btnOnOff"
        Me.Size = New System.Drawing.Size(198, 21)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdOn As Button
    Friend WithEvents cmdOff As Button
    Public WithEvents chkCentrado As CheckBox
End Class
