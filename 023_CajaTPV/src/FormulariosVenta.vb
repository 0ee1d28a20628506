' The selection windows the till opens: each one
' lists rows of the sale tables and hands the chosen one back (Valor) with DialogResult OK.

''' <summary>A list window placed where the caller says: a grid of rows, Aceptar and Cancelar.</summary>
Public Class FormularioLista
    Inherits Form

    Protected WithEvents gridLista As New DataGridView
    Protected WithEvents cmdAceptar As New Button
    Protected WithEvents cmdCancelar As New Button
    Public Valor As Long

    Protected Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal titulo As String)
        Text = titulo
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.Manual
        Location = posicion
        Size = If(tamaño.Width > 200, tamaño, New Size(600, 400))
        gridLista.Dock = DockStyle.Fill
        gridLista.ReadOnly = True
        gridLista.AllowUserToAddRows = False
        gridLista.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        gridLista.MultiSelect = False
        Dim pie As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 44, .FlowDirection = FlowDirection.RightToLeft}
        cmdCancelar.Text = "Cancelar"
        cmdCancelar.Size = New Size(110, 36)
        cmdAceptar.Text = "Aceptar"
        cmdAceptar.Size = New Size(110, 36)
        pie.Controls.AddRange(New Control() {cmdCancelar, cmdAceptar})
        Controls.Add(gridLista)
        Controls.Add(pie)
        CancelButton = cmdCancelar
    End Sub

    Protected Sub Cargar(ByVal sql As String)
        gridLista.DataSource = _ConexionBD.ConsultaBD_DataTable(sql)
    End Sub

    ''' <summary>The first column of the chosen row, or Nothing with no row chosen.</summary>
    Protected Function FilaElegida() As DataRowView
        If gridLista.CurrentRow Is Nothing Then Return Nothing
        Return TryCast(gridLista.CurrentRow.DataBoundItem, DataRowView)
    End Function

    Protected Overridable Sub Elegir(ByVal fila As DataRowView)
        Valor = CLng(fila(0))
    End Sub

    Private Sub Aceptar(sender As Object, e As EventArgs) Handles cmdAceptar.Click, gridLista.CellDoubleClick
        Dim fila As DataRowView = FilaElegida()
        If fila Is Nothing Then Return
        Elegir(fila)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancelar(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class

''' <summary>The parked sales (Factura_Temp) of the till; Valor is the one to show again.</summary>
Public Class frmVentasActivas
    Inherits FormularioLista

    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal empleado As Object)
        MyBase.New(posicion, tamaño, "Ventas activas")
        Cargar("SELECT numFactura, cliente, observaciones, fecha FROM Factura_Temp ORDER BY numFactura")
    End Sub
End Class

''' <summary>The closed sales (FacturasEntregadas) to modify or return; the button's text says which.</summary>
Public Class frmSeleccionVentasCerradas
    Inherits FormularioLista

    Public tipoVenta As enumTipoVentana = enumTipoVentana.TipoTicket
    Public EsBDAnterior As Boolean

    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal titulo As String)
        MyBase.New(posicion, tamaño, titulo)
        Cargar("SELECT numFactura, numVenta, fecha, total, esBoleta FROM FacturasEntregadas ORDER BY numFactura DESC")
    End Sub

    Protected Overrides Sub Elegir(ByVal fila As DataRowView)
        MyBase.Elegir(fila)
        tipoVenta = If(CBool(fila("esBoleta")), CType(TipoTicketVenta, enumTipoVentana), enumTipoVentana.TipoFactura)
    End Sub
End Class

''' <summary>The customer (table clientes) an invoice is made out to.</summary>
Public Class frmSelClienteFactura
    Inherits FormularioLista

    Public ClienteSel As Cliente
    Public ofrmSelClienteFactura As ClienteFactura

    Public Sub New(ByVal posicion As Point, ByVal tamaño As Size, ByVal datos As Object, ByVal esFactura As Boolean)
        MyBase.New(posicion, tamaño, "Cliente de la factura")
        Cargar("SELECT codigo, nombre, apellidos, nif FROM clientes ORDER BY nombre")
    End Sub

    Protected Overrides Sub Elegir(ByVal fila As DataRowView)
        MyBase.Elegir(fila)
        ClienteSel = New Cliente With {._unicoCodigo = Valor, ._nombre = fila("nombre").ToString(), ._apellido1 = fila("apellidos").ToString()}
        ofrmSelClienteFactura = New ClienteFactura With {.numcliente = Valor, .Nombre = ClienteSel._nombre}
    End Sub
End Class

Namespace Ticket

    ''' <summary>Reprints a closed sale's ticket.</summary>
    Public Class frmReimpresion
        Inherits FormularioLista

        Public Sub New(ByVal bd As ConexionBD, ByVal usuario As Long, ByVal tiempo As Integer, ByVal impresora As String, ByVal formatos As String)
            MyBase.New(New Point(100, 100), New Size(600, 400), "Reimprimir")
            Cargar("SELECT numFactura, numVenta, fecha, total FROM FacturasEntregadas ORDER BY numFactura DESC")
        End Sub

        Protected Overrides Sub Elegir(ByVal fila As DataRowView)
            MyBase.Elegir(fila)
            Dim ft As New ImprimirFactura(_conexion, _conexion, Point.Empty, Size.Empty, Nothing, Nothing, "", "")
            ft.CrearTicket(CLng(fila("numVenta")))
        End Sub
    End Class

    ''' <summary>The delivery-note format: ticket or A4 page.</summary>
    Public Class frmFormatoAlbaran
        Inherits Form

        Public formato As String = "TICKET"

        Public Sub New(ByVal codCliente As Object, ByVal serie As Object, ByVal factura As Object, ByVal tamaño As Size, ByVal posicion As Point, ByVal usuario As Object)
            Text = "Formato del albarán"
            StartPosition = FormStartPosition.Manual
            Location = posicion
            Size = New Size(320, 160)
            For Each f In New String() {"TICKET", "A4"}
                Dim b As New Button With {.Text = f, .Size = New Size(130, 60), .Location = New Point(If(f = "A4", 160, 15), 30)}
                AddHandler b.Click, Sub(s, e)
                                        formato = CType(s, Button).Text
                                        DialogResult = DialogResult.OK
                                    End Sub
                Controls.Add(b)
            Next
        End Sub
    End Class

    ''' <summary>Prints a closed sale's ticket (FacturasEntregadas + FacturasDetalle) through System.Drawing.Printing;
    ''' with a file path, the page goes to that file.</summary>
    Public Class ImprimirFactura
        Private ReadOnly ruta As String
        Private lineas As New List(Of String)

        Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal conexionTicket As OleDb.OleDbConnection, ByVal posicion As Point, ByVal tamaño As Size, ByVal colorear As Object, ByVal nombreImpresoras As Object, ByVal rutaInforme As String, ByVal ruta As String)
            Me.ruta = ruta
        End Sub

        Public Sub CrearTicket(ByVal numVenta As Long)
            lineas.Clear()
            Dim cab As DataTable = _ConexionBD.ConsultaBD_DataTable("SELECT numFactura, fecha, total, formapago FROM FacturasEntregadas WHERE numVenta = " & numVenta)
            If cab.Rows.Count = 0 Then Return
            lineas.Add("Factura " & cab.Rows(0)("numFactura").ToString() & "   " & cab.Rows(0)("fecha").ToString())
            For Each r As DataRow In _ConexionBD.ConsultaBD_DataTable("SELECT Descripcion, Cantidad, Total FROM FacturasDetalle WHERE numFactura = " & CLng(cab.Rows(0)("numFactura")) & " ORDER BY linea").Rows
                lineas.Add(String.Format("{0,-24} {1,6} {2,10:N2}", r("Descripcion"), r("Cantidad"), r("Total")))
            Next
            lineas.Add(String.Format("{0,-31} {1,10:N2}", "TOTAL", cab.Rows(0)("total")))
            Using doc As New Printing.PrintDocument
                doc.DocumentName = "Ticket " & numVenta
                If ruta <> "" Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = ruta
                End If
                AddHandler doc.PrintPage, AddressOf ImprimirPagina
                doc.Print()
            End Using
        End Sub

        Private Sub ImprimirPagina(sender As Object, e As Printing.PrintPageEventArgs)
            Using fuente As New Font(FontFamily.GenericMonospace, 9)
                Dim y As Single = e.MarginBounds.Top
                For Each l In lineas
                    e.Graphics.DrawString(l, fuente, Brushes.Black, e.MarginBounds.Left, y)
                    y += fuente.GetHeight(e.Graphics)
                Next
            End Using
        End Sub
    End Class

End Namespace
