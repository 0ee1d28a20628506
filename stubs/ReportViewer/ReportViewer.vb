' Stand-in for the WinForms report viewer (Microsoft.Reporting.WinForms), which no registry serves and which is not
' runnable here. It does not read .rdlc layouts: whatever report is named, the viewer shows each data source it is
' handed (and those a subreport handler hands it) as a grid, one tab each. Only the members the code calls.
Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _local As New LocalReport
        Private ReadOnly tabs As New TabControl
        Private ReadOnly titulo As New Label
        Private _modo As DisplayMode = DisplayMode.Normal

        Public Sub New()
            tabs.Dock = DockStyle.Fill
            titulo.Dock = DockStyle.Top
            titulo.Height = 22
            Controls.Add(tabs)
            Controls.Add(titulo)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _local
            End Get
        End Property

        Public Sub SetDisplayMode(modo As DisplayMode)
            _modo = modo
        End Sub

        ''' <summary>Shows the report name and one grid per data source.</summary>
        Public Sub RefreshReport()
            titulo.Text = _local.ReportEmbeddedResource
            tabs.TabPages.Clear()
            For Each ds As ReportDataSource In _local.TodasLasFuentes()
                Dim pagina As New TabPage(ds.Name)
                Dim grid As New DataGridView
                grid.Dock = DockStyle.Fill
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.DataSource = LocalReport.ComoTabla(ds.Value)
                pagina.Controls.Add(grid)
                tabs.TabPages.Add(pagina)
            Next
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
        Public Event SubreportProcessing As SubreportProcessingEventHandler

        ''' <summary>The report's own sources, then those the subreport handlers add.</summary>
        Friend Function TodasLasFuentes() As List(Of ReportDataSource)
            Dim lista As New List(Of ReportDataSource)(DataSources)
            Dim e As New SubreportProcessingEventArgs
            RaiseEvent SubreportProcessing(Me, e)
            lista.AddRange(e.DataSources)
            Return lista
        End Function

        ''' <summary>A data source value (DataTable, DataView, BindingSource or list of objects) as a DataTable.</summary>
        Friend Shared Function ComoTabla(valor As Object) As DataTable
            If TypeOf valor Is DataTable Then Return valor
            If TypeOf valor Is DataView Then Return CType(valor, DataView).ToTable()
            Dim tabla As New DataTable
            If TypeOf valor Is BindingSource Then valor = CType(valor, BindingSource).List
            If Not TypeOf valor Is IEnumerable Then Return tabla
            Dim props As ComponentModel.PropertyDescriptorCollection = Nothing
            For Each item As Object In CType(valor, IEnumerable)
                If props Is Nothing Then
                    props = ComponentModel.TypeDescriptor.GetProperties(item)
                    For Each p As ComponentModel.PropertyDescriptor In props
                        tabla.Columns.Add(p.Name)
                    Next
                End If
                Dim fila As DataRow = tabla.NewRow
                For Each p As ComponentModel.PropertyDescriptor In props
                    fila(p.Name) = If(p.GetValue(item), DBNull.Value)
                Next
                tabla.Rows.Add(fila)
            Next
            Return tabla
        End Function

        ''' <summary>
        ''' Export: "PDF" gives a plain PDF listing each data source's rows as text lines; any other format gives the
        ''' same lines as tab-separated text.
        ''' </summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim lineas As New List(Of String) From {ReportEmbeddedResource}
            For Each ds As ReportDataSource In TodasLasFuentes()
                Dim tabla As DataTable = ComoTabla(ds.Value)
                lineas.Add(ds.Name)
                lineas.Add(String.Join(vbTab, tabla.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each fila As DataRow In tabla.Rows
                    lineas.Add(String.Join(vbTab, fila.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            streams = New String() {}
            warnings = New Warning() {}
            encoding = Nothing
            If String.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase) Then
                mimeType = "application/pdf"
                fileNameExtension = "pdf"
                Return Pdf(lineas)
            End If
            mimeType = "text/plain"
            fileNameExtension = "txt"
            Return Text.Encoding.UTF8.GetBytes(String.Join(vbCrLf, lineas))
        End Function

        Private Shared Function Pdf(lineas As List(Of String)) As Byte()
            Const PorPagina As Integer = 60
            Dim paginas As Integer = Math.Max(1, CInt(Math.Ceiling(lineas.Count / PorPagina)))
            Dim objetos As New List(Of String)
            Dim hijos As String = String.Join(" ", Enumerable.Range(0, paginas).Select(Function(i) (4 + 2 * i) & " 0 R"))
            objetos.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objetos.Add("<< /Type /Pages /Kids [" & hijos & "] /Count " & paginas & " >>")
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            For i As Integer = 0 To paginas - 1
                Dim sb As New Text.StringBuilder("BT /F1 8 Tf 30 810 Td 12 TL")
                For Each l As String In lineas.Skip(i * PorPagina).Take(PorPagina)
                    sb.Append(" (" & l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)").Replace(vbTab, "   ") & ") '")
                Next
                sb.Append(" ET")
                objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
                objetos.Add("<< /Length " & sb.Length & " >>" & vbLf & "stream" & vbLf & sb.ToString() & vbLf & "endstream")
            Next
            Dim cp As Text.Encoding = Text.Encoding.GetEncoding(1252)
            Dim ms As New IO.MemoryStream
            Dim escribir = Sub(s As String)
                               Dim b As Byte() = cp.GetBytes(s)
                               ms.Write(b, 0, b.Length)
                           End Sub
            Dim posiciones As New List(Of Long)
            escribir("%PDF-1.4" & vbLf)
            For i As Integer = 0 To objetos.Count - 1
                posiciones.Add(ms.Position)
                escribir((i + 1) & " 0 obj" & vbLf & objetos(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref As Long = ms.Position
            escribir("xref" & vbLf & "0 " & (objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each p As Long In posiciones
                escribir(p.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            escribir("trailer" & vbLf & "<< /Size " & (objetos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            Return ms.ToArray()
        End Function
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSourceCollection
        Inherits ObjectModel.Collection(Of ReportDataSource)
    End Class

    Public Class Warning
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)

End Namespace
