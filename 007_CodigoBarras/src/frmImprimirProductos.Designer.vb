<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImprimirProductos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImprimirProductos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lb_nombreproducto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbEtiquetas = New System.Windows.Forms.ComboBox()
        Me.txt_cantidadetiquetas = New System.Windows.Forms.TextBox()
        Me.lb_cantidad = New System.Windows.Forms.Label()
        Me.bt_salir_imprimir = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tmrEspera = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAbrir = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbTallas = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbColores = New System.Windows.Forms.ComboBox()
        Me.frTallaColor = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.frTallaColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.frTallaColor)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lb_nombreproducto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbEtiquetas)
        Me.Panel1.Controls.Add(Me.txt_cantidadetiquetas)
        Me.Panel1.Controls.Add(Me.lb_cantidad)
        Me.Panel1.Controls.Add(Me.bt_salir_imprimir)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(348, 328)
        Me.Panel1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(66, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Número de etiquetas a imprimir"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_nombreproducto
        '
        Me.lb_nombreproducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_nombreproducto.Location = New System.Drawing.Point(6, 28)
        Me.lb_nombreproducto.Name = "lb_nombreproducto"
        Me.lb_nombreproducto.Size = New System.Drawing.Size(339, 23)
        Me.lb_nombreproducto.TabIndex = 38
        Me.lb_nombreproducto.Text = "Nombre del producto"
        Me.lb_nombreproducto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(3, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 16)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Tamaño de etiquetas a imprimir"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEtiquetas
        '
        Me.cmbEtiquetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbEtiquetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmbEtiquetas.FormattingEnabled = True
        Me.cmbEtiquetas.Items.AddRange(New Object() {".", ".."})
        Me.cmbEtiquetas.Location = New System.Drawing.Point(182, 107)
        Me.cmbEtiquetas.Name = "cmbEtiquetas"
        Me.cmbEtiquetas.Size = New System.Drawing.Size(149, 22)
        Me.cmbEtiquetas.TabIndex = 36
        '
        'txt_cantidadetiquetas
        '
        Me.txt_cantidadetiquetas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_cantidadetiquetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cantidadetiquetas.Location = New System.Drawing.Point(182, 143)
        Me.txt_cantidadetiquetas.Name = "txt_cantidadetiquetas"
        Me.txt_cantidadetiquetas.Size = New System.Drawing.Size(149, 46)
        Me.txt_cantidadetiquetas.TabIndex = 35
        Me.txt_cantidadetiquetas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_cantidad
        '
        Me.lb_cantidad.AutoSize = True
        Me.lb_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_cantidad.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_cantidad.Location = New System.Drawing.Point(3, 159)
        Me.lb_cantidad.Name = "lb_cantidad"
        Me.lb_cantidad.Size = New System.Drawing.Size(159, 16)
        Me.lb_cantidad.TabIndex = 34
        Me.lb_cantidad.Text = "Cantidad Etiquetas a imprimir"
        Me.lb_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_salir_imprimir
        '
        Me.bt_salir_imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir_imprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir_imprimir.Image = CType(resources.GetObject("bt_salir_imprimir.Image"), System.Drawing.Image)
        Me.bt_salir_imprimir.Location = New System.Drawing.Point(182, 256)
        Me.bt_salir_imprimir.Name = "bt_salir_imprimir"
        Me.bt_salir_imprimir.Size = New System.Drawing.Size(163, 62)
        Me.bt_salir_imprimir.TabIndex = 33
        Me.bt_salir_imprimir.Text = "Salir"
        Me.bt_salir_imprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir_imprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir_imprimir.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 256)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(163, 62)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Imprimir"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tmrEspera
        '
        Me.tmrEspera.Interval = 20000
        '
        'tmrCerrar
        '
        Me.tmrCerrar.Interval = 10
        '
        'tmrAbrir
        '
        Me.tmrAbrir.Enabled = True
        Me.tmrAbrir.Interval = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(2, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Selección de talla:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbTallas
        '
        Me.cbTallas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbTallas.FormattingEnabled = True
        Me.cbTallas.Items.AddRange(New Object() {".", ".."})
        Me.cbTallas.Location = New System.Drawing.Point(181, 3)
        Me.cbTallas.Name = "cbTallas"
        Me.cbTallas.Size = New System.Drawing.Size(149, 22)
        Me.cbTallas.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(2, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 16)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Selección de color:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbColores
        '
        Me.cbColores.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbColores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cbColores.FormattingEnabled = True
        Me.cbColores.Items.AddRange(New Object() {".", ".."})
        Me.cbColores.Location = New System.Drawing.Point(181, 31)
        Me.cbColores.Name = "cbColores"
        Me.cbColores.Size = New System.Drawing.Size(149, 22)
        Me.cbColores.TabIndex = 42
        '
        'frTallaColor
        '
        Me.frTallaColor.Controls.Add(Me.cbTallas)
        Me.frTallaColor.Controls.Add(Me.Label4)
        Me.frTallaColor.Controls.Add(Me.Label3)
        Me.frTallaColor.Controls.Add(Me.cbColores)
        Me.frTallaColor.Location = New System.Drawing.Point(1, 197)
        Me.frTallaColor.Name = "frTallaColor"
        Me.frTallaColor.Size = New System.Drawing.Size(348, 58)
        Me.frTallaColor.TabIndex = 44
        Me.frTallaColor.Visible = False
        '
        'frmImprimirProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 330)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImprimirProductos"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmImprimirProductos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frTallaColor.ResumeLayout(False)
        Me.frTallaColor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lb_nombreproducto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbEtiquetas As System.Windows.Forms.ComboBox
    Friend WithEvents txt_cantidadetiquetas As System.Windows.Forms.TextBox
    Friend WithEvents lb_cantidad As System.Windows.Forms.Label
    Friend WithEvents bt_salir_imprimir As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrEspera As System.Windows.Forms.Timer
    Friend WithEvents tmrCerrar As System.Windows.Forms.Timer
    Friend WithEvents tmrAbrir As System.Windows.Forms.Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents cbTallas As ComboBox
    Friend WithEvents frTallaColor As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents cbColores As ComboBox
End Class
