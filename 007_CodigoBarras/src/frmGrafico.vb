' Shows a local ReportViewer report built from the public lists, which callers must fill before
' the form loads. On load, the main list is bound as DatosListados, and each subreport gets
' Observaciones and desgloseImpuestos through the SubreportProcessing handler. When nomArchivo is
' not empty, the form shrinks and hides itself, then writes the rendered report to that path as a
' PDF.
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class frmGrafico
    Public nomArchivo As String = ""
    Public tabla As List(Of DatosListados) = New List(Of DatosListados)
    Public desgloseImpuestos As List(Of DatosListados) = New List(Of DatosListados)
    Public Observaciones As List(Of DatosListados) = New List(Of DatosListados)

    Sub New()
        lanzarPrincipal()
    End Sub

    Public Sub lanzarPrincipal()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Private Sub frmGrafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ReportViewer1.LocalReport.DataSources.Clear()
        Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DatosListados", tabla))
        ' SubreportProcessing fires for each subreport instance, so this handler adds the same two
        ' lists every time.
        AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf infoParametros
        ReportViewer1.LocalReport.EnableExternalImages = True

        Me.ReportViewer1.RefreshReport()
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)

        If nomArchivo.Length > 0 Then
            Me.Size = New Size(0, 0)
            Me.Visible = False
            Me.TopMost = False
            guardarPdf(nomArchivo)
        End If
    End Sub

    Public Sub infoParametros(sender As Object, ByVal e As SubreportProcessingEventArgs)

        Dim r1 As New ReportDataSource
        r1.Name = "Observaciones"
        r1.Value = Observaciones
        e.DataSources.Add(r1)

        Dim r2 As New ReportDataSource
        r2.Name = "desgloseImpuestos"
        r2.Value = desgloseImpuestos
        e.DataSources.Add(r2)
    End Sub

    Private Sub guardarPdf(ByVal nombreArchivo As String)
        Dim buscar As String = nombreArchivo
        ' Any existing file is deleted first, although FileMode.Create below would also overwrite
        ' it.
        If File.Exists(buscar) Then
            File.Delete(buscar)
        End If

        Dim bytes As Byte()
        Dim mimeType As String
        Dim encoding As String
        Dim filenameExtension As String
        Dim streams As String()
        Dim warnings As Warning()
        warnings = Nothing
        mimeType = Nothing
        encoding = Nothing
        filenameExtension = Nothing
        streams = Nothing
        ' Renders the full report to PDF bytes with default device settings, and only the byte
        ' array is written to the file.
        bytes = Me.ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, filenameExtension, streams, warnings)

        Dim fs As FileStream = New FileStream(nombreArchivo, FileMode.Create)
        fs.Write(bytes, 0, bytes.Length)
        fs.Close()
        fs.Dispose()
    End Sub

    Private Sub frmGrafico_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


    End Sub
End Class
