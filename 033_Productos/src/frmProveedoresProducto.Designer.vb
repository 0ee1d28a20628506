<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProveedoresProducto
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.lblPrincipal = New System.Windows.Forms.Label()
        Me.lstProveedores = New System.Windows.Forms.ListBox()
        Me.cboProveedorAdicional = New System.Windows.Forms.ComboBox()
        Me.btnAnadir = New System.Windows.Forms.Button()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.btnSubir = New System.Windows.Forms.Button()
        Me.btnBajar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProducto
        '
        Me.lblProducto.AutoSize = True
        Me.lblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular)
        Me.lblProducto.Location = New System.Drawing.Point(14, 13)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(329, 26)
        Me.lblProducto.TabIndex = 17
        '
        'lblPrincipal
        '
        Me.lblPrincipal.AutoSize = True
        Me.lblPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.lblPrincipal.Location = New System.Drawing.Point(15, 57)
        Me.lblPrincipal.Name = "lblPrincipal"
        Me.lblPrincipal.Size = New System.Drawing.Size(349, 21)
        Me.lblPrincipal.TabIndex = 18
        '
        'lstProveedores
        '
        Me.lstProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.lstProveedores.FormattingEnabled = True
        Me.lstProveedores.ItemHeight = 21
        Me.lstProveedores.Location = New System.Drawing.Point(18, 85)
        Me.lstProveedores.Name = "lstProveedores"
        Me.lstProveedores.Size = New System.Drawing.Size(521, 403)
        Me.lstProveedores.TabIndex = 19
        '
        'cboProveedorAdicional
        '
        Me.cboProveedorAdicional.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProveedorAdicional.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.cboProveedorAdicional.FormattingEnabled = True
        Me.cboProveedorAdicional.Location = New System.Drawing.Point(557, 85)
        Me.cboProveedorAdicional.Name = "cboProveedorAdicional"
        Me.cboProveedorAdicional.Size = New System.Drawing.Size(411, 29)
        Me.cboProveedorAdicional.TabIndex = 20
        '
        'btnAnadir
        '
        Me.btnAnadir.Location = New System.Drawing.Point(557, 140)
        Me.btnAnadir.Name = "btnAnadir"
        Me.btnAnadir.Size = New System.Drawing.Size(103, 39)
        Me.btnAnadir.TabIndex = 21
        Me.btnAnadir.Text = "Anadir"
        Me.btnAnadir.UseVisualStyleBackColor = True
        '
        'btnQuitar
        '
        Me.btnQuitar.Location = New System.Drawing.Point(557, 198)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(103, 39)
        Me.btnQuitar.TabIndex = 22
        Me.btnQuitar.Text = "Quitar"
        Me.btnQuitar.UseVisualStyleBackColor = True
        '
        'btnSubir
        '
        Me.btnSubir.Location = New System.Drawing.Point(557, 275)
        Me.btnSubir.Name = "btnSubir"
        Me.btnSubir.Size = New System.Drawing.Size(99, 39)
        Me.btnSubir.TabIndex = 23
        Me.btnSubir.Text = "Subir"
        Me.btnSubir.UseVisualStyleBackColor = True
        '
        'btnBajar
        '
        Me.btnBajar.Location = New System.Drawing.Point(557, 335)
        Me.btnBajar.Name = "btnBajar"
        Me.btnBajar.Size = New System.Drawing.Size(103, 39)
        Me.btnBajar.TabIndex = 24
        Me.btnBajar.Text = "Bajar"
        Me.btnBajar.UseVisualStyleBackColor = True
        '
        'btnCerrar
        '
        Me.btnCerrar.Location = New System.Drawing.Point(557, 449)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(110, 39)
        Me.btnCerrar.TabIndex = 25
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'frmProveedoresProducto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 512)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnBajar)
        Me.Controls.Add(Me.btnSubir)
        Me.Controls.Add(Me.btnQuitar)
        Me.Controls.Add(Me.btnAnadir)
        Me.Controls.Add(Me.cboProveedorAdicional)
        Me.Controls.Add(Me.lstProveedores)
        Me.Controls.Add(Me.lblPrincipal)
        Me.Controls.Add(Me.lblProducto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProveedoresProducto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proveedores Producto"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblProducto As Label
    Friend WithEvents lblPrincipal As Label
    Friend WithEvents lstProveedores As ListBox
    Friend WithEvents cboProveedorAdicional As ComboBox
    Friend WithEvents btnAnadir As Button
    Friend WithEvents btnQuitar As Button
    Friend WithEvents btnSubir As Button
    Friend WithEvents btnBajar As Button
    Friend WithEvents btnCerrar As Button
End Class
