<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActualizacion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActualizacion))
        Me.frPromocion_1 = New System.Windows.Forms.Panel()
        Me.lblWeb = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdComprarPromo = New System.Windows.Forms.Button()
        Me.tmrAbrir = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEspera = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fr_Separacion_H1 = New System.Windows.Forms.Panel()
        Me.fr_Separacion_H2 = New System.Windows.Forms.Panel()
        Me.frPromocion_1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frPromocion_1
        '
        Me.frPromocion_1.Controls.Add(Me.fr_Separacion_H1)
        Me.frPromocion_1.Controls.Add(Me.lblWeb)
        Me.frPromocion_1.Controls.Add(Me.Label13)
        Me.frPromocion_1.Controls.Add(Me.Label14)
        Me.frPromocion_1.Location = New System.Drawing.Point(1, 1)
        Me.frPromocion_1.Name = "frPromocion_1"
        Me.frPromocion_1.Size = New System.Drawing.Size(500, 175)
        Me.frPromocion_1.TabIndex = 73
        '
        'lblWeb
        '
        Me.lblWeb.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblWeb.ForeColor = System.Drawing.Color.White
        Me.lblWeb.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWeb.Location = New System.Drawing.Point(3, 113)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(494, 22)
        Me.lblWeb.TabIndex = 37
        Me.lblWeb.Text = "www.gestion-comercial.example/"
        Me.lblWeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(89, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(323, 47)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Algo falla o no va como se espera El Software que controla tu negocio o emrpesa?" &
    ""
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(3, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(494, 19)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "NOTIFICACION DE ACTUALIZACION"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSalir.Location = New System.Drawing.Point(252, 178)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(250, 33)
        Me.cmdSalir.TabIndex = 36
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'cmdComprarPromo
        '
        Me.cmdComprarPromo.BackColor = System.Drawing.Color.LimeGreen
        Me.cmdComprarPromo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdComprarPromo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdComprarPromo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdComprarPromo.Location = New System.Drawing.Point(2, 178)
        Me.cmdComprarPromo.Name = "cmdComprarPromo"
        Me.cmdComprarPromo.Size = New System.Drawing.Size(250, 33)
        Me.cmdComprarPromo.TabIndex = 32
        Me.cmdComprarPromo.Tag = "3329"
        Me.cmdComprarPromo.Text = "Actualizar"
        Me.cmdComprarPromo.UseVisualStyleBackColor = False
        '
        'tmrAbrir
        '
        Me.tmrAbrir.Enabled = True
        Me.tmrAbrir.Interval = 10
        '
        'tmrCerrar
        '
        Me.tmrCerrar.Interval = 10
        '
        'tmrEspera
        '
        Me.tmrEspera.Enabled = True
        Me.tmrEspera.Interval = 20000
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fr_Separacion_H2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(7, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 175)
        Me.Panel1.TabIndex = 38
        Me.Panel1.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(72, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(346, 46)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Si no dispones de una version Portable del navegador de Internet,  podras navega" &
    "r entrando dentro de tu disco de INSTALACION; buscando el directorio o carpeta d" &
    "e tu empresa especifica."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(72, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(346, 21)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Ahora pulsa en el boton de navegacion del SOFTWARE (globo terraqueo,...)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(72, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 21)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Entrar dentro del escritorio UNIDAD C: de tu PC windows"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(72, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 21)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Minimiza tu navegador FIREFOX, INTERNET EXPLORER,..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(494, 22)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "NOTIFICACION DE ACTUALIZACION"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fr_Separacion_H1
        '
        Me.fr_Separacion_H1.BackColor = System.Drawing.Color.Black
        Me.fr_Separacion_H1.Location = New System.Drawing.Point(0, 25)
        Me.fr_Separacion_H1.Name = "fr_Separacion_H1"
        Me.fr_Separacion_H1.Size = New System.Drawing.Size(500, 1)
        Me.fr_Separacion_H1.TabIndex = 38
        '
        'fr_Separacion_H2
        '
        Me.fr_Separacion_H2.BackColor = System.Drawing.Color.Black
        Me.fr_Separacion_H2.Location = New System.Drawing.Point(0, 25)
        Me.fr_Separacion_H2.Name = "fr_Separacion_H2"
        Me.fr_Separacion_H2.Size = New System.Drawing.Size(500, 1)
        Me.fr_Separacion_H2.TabIndex = 39
        '
        'frmActualizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 212)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdComprarPromo)
        Me.Controls.Add(Me.frPromocion_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmActualizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmActualizacion"
        Me.frPromocion_1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frPromocion_1 As Panel
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdComprarPromo As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents tmrAbrir As Timer
    Friend WithEvents tmrCerrar As Timer
    Friend WithEvents tmrEspera As Timer
    Friend WithEvents lblWeb As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents fr_Separacion_H1 As Panel
    Friend WithEvents fr_Separacion_H2 As Panel
End Class
