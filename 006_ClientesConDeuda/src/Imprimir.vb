Imports System.Drawing.Printing

Namespace Global.Ticket
    ''' <summary>
    ''' The ticket of a debt collection, printed on the till's ticket printer: header, debt, amounts and the end lines
    ''' of the ticket kept in Deudas.Observ (frmCobro writes this collection's figures there while it prints).
    ''' </summary>
    Public Class Imprimir
        Private ReadOnly _bd As Utilidades.ConexionBD
        Private ReadOnly _puesto As String
        Private ReadOnly _decimales As Integer
        Private _lineas As List(Of String)

        Public Sub New(bd As Utilidades.ConexionBD, puesto As String, decimales As Integer)
            _bd = bd
            _puesto = puesto
            _decimales = decimales
        End Sub

        Public Sub ImprimirTicketCobroDeuda(impresora As String, copias As Integer, numDeuda As Long, importe As String, pagado As String,
                                            pendiente As String, pendienteTotal As String, cabecera As String, pie As String)
            _lineas = New List(Of String) From {cabecera, "", "COBRO DE DEUDA Nº " & numDeuda, Date.Now.ToString("g") & "  (" & _puesto & ")", "",
                "Importe:          " & FormatNumber(CDbl(importe), _decimales), "Pagado:           " & FormatNumber(CDbl(pagado), _decimales),
                "Pendiente:        " & pendiente, "Total pendiente:  " & pendienteTotal, ""}
            Dim dr As DataTableReader = _bd.ConsultaBD_DataTableReader("SELECT Observ FROM Deudas WHERE Observ <> '' ORDER BY IdLinea")
            While dr.Read
                _lineas.Add(dr("Observ").ToString)
            End While
            dr.Close()
            _lineas.Add(pie)
            Using doc As New PrintDocument
                doc.PrinterSettings.PrinterName = impresora
                doc.PrinterSettings.Copies = CShort(Math.Max(1, copias))
                AddHandler doc.PrintPage, AddressOf ImprimirPagina
                doc.Print()
            End Using
        End Sub

        Private Sub ImprimirPagina(sender As Object, e As PrintPageEventArgs)
            Using letra As New Font("Courier New", 9)
                Dim y As Single = e.MarginBounds.Top
                For Each linea In _lineas
                    e.Graphics.DrawString(linea, letra, Brushes.Black, e.MarginBounds.Left, y)
                    y += letra.GetHeight(e.Graphics)
                Next
            End Using
        End Sub
    End Class
End Namespace
