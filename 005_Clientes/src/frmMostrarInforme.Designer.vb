<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMostrarInforme
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents InformesDataSet As InformesDataSet
    Friend WithEvents InformesBindingSource As BindingSource
    Friend WithEvents InformesTableAdapter As InformesDataSetTableAdapters.InformesTableAdapter
End Class
