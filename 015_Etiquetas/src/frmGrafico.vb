' Loads the Informes and SubInformes tables and binds Informes to the viewer's local report under
' the data source name "dsEtiquetas". Subreports get SubInformes through the SubreportProcessing
' handler. If nomArchivo is set before Load, the form hides itself, writes the report as a PDF to
' that path and closes; otherwise it shows the report.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing


Public Class frmGrafico

    Dim valor1 As Double
    Dim valor2 As Double

    Public nomArchivo As String

    Public Sub New()
        MyBase.New()
        lanzarPrincipal()
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()
    End Sub


    Private Sub frmGrafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.InformesTableAdapter.Fill(Me.InformesDataSet.Informes)
        Dim dato = Me.SubInformesTableAdapter.Fill(Me.InformesDataSet.SubInformes)

        ' The handler is attached before RefreshReport, so every subreport is given the
        ' SubInformes table under the same name "dsEtiquetas".
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf infoParametros

        Dim MyRDS2 As New ReportDataSource
        MyRDS2.Name = "dsEtiquetas"
        MyRDS2.Value = Me.InformesDataSet.Informes
        ReportViewer1.LocalReport.DataSources.Add(MyRDS2)

        ReportViewer1.RefreshReport()
        ReportViewer1.LocalReport.EnableExternalImages = True

        ' nomArchivo must be assigned after construction and before the form loads to switch into
        ' export mode.
        If (Not String.IsNullOrEmpty(nomArchivo)) Then
            Me.Size = New Size(0, 0)
            Me.Visible = False
            Me.TopMost = False
            mostrarInforme(nomArchivo)
        End If

    End Sub

    Public Sub infoParametros(sender As Object, e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        Dim MyRDS2 As New ReportDataSource
        MyRDS2.Name = "dsEtiquetas"
        MyRDS2.Value = Me.InformesDataSet.SubInformes
        e.DataSources.Add(MyRDS2)
    End Sub

    Private Sub mostrarInforme(ByVal nombre As String)
        ' Any existing file at the path is deleted, so the export replaces it.
        If System.IO.File.Exists(nombre) = True Then
            System.IO.File.Delete(nombre)

        End If

        Dim warnings As Warning() = Nothing
        Dim streamids As String() = Nothing
        Dim mimeType As String = Nothing
        Dim encoding As String = Nothing
        Dim extension As String = Nothing

        ' Render fills mimeType, encoding, extension, streamids and warnings through its ByRef
        ' arguments, and its returned bytes are the whole PDF.
        Dim bytes As Byte() = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)
        Dim fs As New System.IO.FileStream(nombre, System.IO.FileMode.Create)

        fs.Write(bytes, 0, bytes.Length)
        fs.Close()
        fs.Dispose()

        While Not System.IO.File.Exists(nombre)

        End While
        Me.Close()
    End Sub


End Class
