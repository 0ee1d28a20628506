Imports Embedded

Namespace Buscar_Actualizaciones
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMensajeRenovacion
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrCerrar = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAbrir = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblFecha)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = CType(EmbeddedResource.ReadInt32(2072), System.Windows.Forms.DockStyle)
        Me.Panel1.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2076), EmbeddedResource.ReadInt32(2080))
        Me.Panel1.Name = StringPool.ReadString(6632)
        Me.Panel1.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2084), EmbeddedResource.ReadInt32(2088))
        Me.Panel1.TabIndex = EmbeddedResource.ReadInt32(2092)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font(StringPool.ReadString(6340), EmbeddedResource.ReadSingle(2096), CType(EmbeddedResource.ReadInt32(2100), System.Drawing.FontStyle), CType(EmbeddedResource.ReadInt32(2104), System.Drawing.GraphicsUnit), CByte(EmbeddedResource.ReadInt32(2108)))
        Me.Label5.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2112), EmbeddedResource.ReadInt32(2116))
        Me.Label5.Name = StringPool.ReadString(6645)
        Me.Label5.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2120), EmbeddedResource.ReadInt32(2124))
        Me.Label5.TabIndex = EmbeddedResource.ReadInt32(2128)
        Me.Label5.Text = StringPool.ReadString(6658)
        Me.Label5.TextAlign = CType(EmbeddedResource.ReadInt32(2132), System.Drawing.ContentAlignment)
        '
        'lblFecha
        '
        Me.lblFecha.Font = New System.Drawing.Font(StringPool.ReadString(6340), EmbeddedResource.ReadSingle(2136), CType(EmbeddedResource.ReadInt32(2140), System.Drawing.FontStyle), CType(EmbeddedResource.ReadInt32(2144), System.Drawing.GraphicsUnit), CByte(EmbeddedResource.ReadInt32(2148)))
        Me.lblFecha.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2152), EmbeddedResource.ReadInt32(2156))
        Me.lblFecha.Name = StringPool.ReadString(7006)
        Me.lblFecha.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2160), EmbeddedResource.ReadInt32(2164))
        Me.lblFecha.TabIndex = EmbeddedResource.ReadInt32(2168)
        Me.lblFecha.Text = StringPool.ReadString(7023)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font(StringPool.ReadString(6340), EmbeddedResource.ReadSingle(2172), CType(EmbeddedResource.ReadInt32(2176), System.Drawing.FontStyle), CType(EmbeddedResource.ReadInt32(2180), System.Drawing.GraphicsUnit), CByte(EmbeddedResource.ReadInt32(2184)))
        Me.Label3.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2188), EmbeddedResource.ReadInt32(2192))
        Me.Label3.Name = StringPool.ReadString(6757)
        Me.Label3.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2196), EmbeddedResource.ReadInt32(2200))
        Me.Label3.TabIndex = EmbeddedResource.ReadInt32(2204)
        Me.Label3.Text = StringPool.ReadString(7044)
        Me.Label3.TextAlign = CType(EmbeddedResource.ReadInt32(2208), System.Drawing.ContentAlignment)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font(StringPool.ReadString(6340), EmbeddedResource.ReadSingle(2212), CType(EmbeddedResource.ReadInt32(2216), System.Drawing.FontStyle), CType(EmbeddedResource.ReadInt32(2220), System.Drawing.GraphicsUnit), CByte(EmbeddedResource.ReadInt32(2224)))
        Me.Label2.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2228), EmbeddedResource.ReadInt32(2232))
        Me.Label2.Name = StringPool.ReadString(6813)
        Me.Label2.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2236), EmbeddedResource.ReadInt32(2240))
        Me.Label2.TabIndex = EmbeddedResource.ReadInt32(2244)
        Me.Label2.Text = StringPool.ReadString(7099)
        Me.Label2.TextAlign = CType(EmbeddedResource.ReadInt32(2248), System.Drawing.ContentAlignment)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(StringPool.ReadString(6340), EmbeddedResource.ReadSingle(2252), CType(EmbeddedResource.ReadInt32(2256), System.Drawing.FontStyle), CType(EmbeddedResource.ReadInt32(2260), System.Drawing.GraphicsUnit), CByte(EmbeddedResource.ReadInt32(2264)))
        Me.Label1.Location = New System.Drawing.Point(EmbeddedResource.ReadInt32(2268), EmbeddedResource.ReadInt32(2272))
        Me.Label1.Name = StringPool.ReadString(6355)
        Me.Label1.Size = New System.Drawing.Size(EmbeddedResource.ReadInt32(2276), EmbeddedResource.ReadInt32(2280))
        Me.Label1.TabIndex = EmbeddedResource.ReadInt32(2284)
        Me.Label1.Text = StringPool.ReadString(6909)
        Me.Label1.TextAlign = CType(EmbeddedResource.ReadInt32(2288), System.Drawing.ContentAlignment)
        '
        'tmrCerrar
        '
        Me.tmrCerrar.Interval = EmbeddedResource.ReadInt32(2292)
        '
        'tmrAbrir
        '
        Me.tmrAbrir.Enabled = EmbeddedResource.ReadInt32(2296) <> 0
        '
        'frmMensajeRenovacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(EmbeddedResource.ReadSingle(2300), EmbeddedResource.ReadSingle(2304))
        Me.AutoScaleMode = CType(EmbeddedResource.ReadInt32(2308), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(EmbeddedResource.ReadInt32(2312), EmbeddedResource.ReadInt32(2316))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = CType(EmbeddedResource.ReadInt32(2320), System.Windows.Forms.FormBorderStyle)
        Me.Name = StringPool.ReadString(7174)
        Me.ShowInTaskbar = EmbeddedResource.ReadInt32(2324) <> 0
        Me.StartPosition = CType(EmbeddedResource.ReadInt32(2328), System.Windows.Forms.FormStartPosition)
        Me.Text = StringPool.ReadString(7174)
        Me.Panel1.ResumeLayout(EmbeddedResource.ReadInt32(2332) <> 0)
        Me.ResumeLayout(EmbeddedResource.ReadInt32(2336) <> 0)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents lblFecha As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tmrCerrar As Timer
    Friend WithEvents tmrAbrir As Timer
End Class
End Namespace
