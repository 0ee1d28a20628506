<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMostrarInforme
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.InformesDataSet = New Clientes.InformesDataSet()
        Me.InformesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.InformesTableAdapter = New Clientes.InformesDataSetTableAdapters.InformesTableAdapter()
        Me.SuspendLayout()
        '
        'InformesBindingSource
        '
        Me.InformesBindingSource.DataMember = "Informes"
        Me.InformesBindingSource.DataSource = Me.InformesDataSet
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Dim origenInformes As New Microsoft.Reporting.WinForms.ReportDataSource()
        origenInformes.Name = "Informes"
        origenInformes.Value = Me.InformesBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(origenInformes)
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(1264, 662)
        Me.ReportViewer1.TabIndex = 0
        '
        'frmMostrarInforme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 662)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "frmMostrarInforme"
        Me.Text = "Informe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents InformesDataSet As InformesDataSet
    Friend WithEvents InformesBindingSource As BindingSource
    Friend WithEvents InformesTableAdapter As InformesDataSetTableAdapters.InformesTableAdapter
End Class
