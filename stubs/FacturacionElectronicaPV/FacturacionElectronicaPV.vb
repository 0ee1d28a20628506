' Stand-in for the electronic invoicing library (TicketBAI / VeriFactu submission to the tax authorities) that the
' till calls as FacturacionElectronicaPV. The tax-authority services can't be had here: nothing is subscribed, so
' TicketBAI and VeriFactu read as not activated and nothing is pending. The connection, colour and resize classes
' are 008_RenbeDex's (ConexionNet, ColorearNet, RedimensionarNet); only the members the till calls are here.

Public Class ConexionNet
    Inherits Global.RenbeDex.ConexionNet

    Public Sub New(ByVal conexion As OleDbConnection)
        MyBase.New(conexion)
    End Sub
End Class

Public Class ColorearNet
    Inherits Global.RenbeDex.ColorearNet

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal llamador As String)
        MyBase.New(conexion, disco, proc, llamador)
    End Sub
End Class

Public Class RedimensionarNet
    Inherits Global.RenbeDex.RedimensionarNet

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String)
        MyBase.New(conexion, disco, proc)
    End Sub
End Class

Public Enum TipoIdentificacionAeat_Enum
    NoDefinido
    NIF
    Pasaporte
    Otro
End Enum

Public NotInheritable Class FuncionesComunes
    ' TicketBAI data of the company; CargarDatosTicketBai fills them where a subscription exists (none here).
    Public Shared claveCertificadoTicketbai As String = ""
    Public Shared NombrecertificadoTicketbai As String = ""
    Public Shared dniTicketbai As String = ""
    Public Shared tlfTicketbai As String = ""
    Public Shared RazonTicketbai As String = ""
    Public Shared CiudadTicketbai As String = ""
    Public Shared ProvinciaTicketbai As String = ""

    Public Shared Sub CargarDatosTicketBai(ByVal conexion As ConexionNet)
    End Sub

    Public Shared Sub CargarDatosVeriFactu(ByVal conexion As ConexionNet)
    End Sub

    Public Shared Function TieneActivadoTicketbai(ByVal conexion As ConexionNet) As Boolean
        Return False
    End Function

    Public Shared Function TieneActivadoVeriFactu(ByVal conexion As ConexionNet) As Boolean
        Return False
    End Function

    Public Shared Function TieneActivadoConsentimientoVeriFactu(ByVal conexion As ConexionNet) As Boolean
        Return False
    End Function

    Public Shared Function EnviosPendientesTicketBai(ByVal conexion As ConexionNet) As Integer
        Return 0
    End Function

    Public Shared Function EnviosPendientesVeriFactu(ByVal conexion As ConexionNet) As Integer
        Return 0
    End Function

    ''' <summary>Whether TicketBAI admits the tax rate (none is registered here).</summary>
    Public Shared Function ComprobarImpuesto(ByVal conexion As ConexionNet, ByVal impuesto As Double) As Boolean
        Return False
    End Function

    ''' <summary>Whether the rate is one the AEAT no longer admits.</summary>
    Public Shared Function ComprobarImpuestoTB(ByVal impuesto As Double) As Boolean
        Return False
    End Function

    ''' <summary>Checks the control letter of a Spanish NIF/NIE (8 digits + letter; X/Y/Z stand for 0/1/2).</summary>
    Public Shared Function ComprobarLetraNifTicketBaiTPV(ByVal conexion As ConexionNet, ByVal nif As String) As Boolean
        Const letras As String = "TRWAGMYFPDXBNJZSQVHLCKE"
        Dim n As String = UCase(Trim(nif))
        If n.Length <> 9 Then Return False
        Dim inicial As Integer = "XYZ".IndexOf(n(0))
        If inicial >= 0 Then n = CStr(inicial) & n.Substring(1)
        Dim numero As Long
        If Not Long.TryParse(n.Substring(0, 8), numero) Then Return False
        Return letras(CInt(numero Mod 23)) = n(8)
    End Function

    ''' <summary>The customer's TicketBAI data; empty where the customer has none registered.</summary>
    Public Shared Function ObtenerDatosTicketBaiClienteXCodigo(ByVal conexion As ConexionNet, ByVal codigo As Long, ByRef nombre As String, ByRef idFiscal As String, ByRef nombreVia As String, ByRef municipio As String) As String
        nombre = "" : idFiscal = "" : nombreVia = "" : municipio = ""
        Return ""
    End Function

    Public Shared Function ObtenerDatosVeriFactuClienteXCodigo(ByVal conexion As ConexionNet, ByVal codigo As Long, ByRef nombre As String, ByRef idFiscal As String, ByRef nombreVia As String, ByRef municipio As String) As String
        Return ObtenerDatosTicketBaiClienteXCodigo(conexion, codigo, nombre, idFiscal, nombreVia, municipio)
    End Function
End Class

''' <summary>Credit notes (rectificativas) of a modified sale.</summary>
Public NotInheritable Class FuncionesModificacionFacturas
    Public Shared Function ObtenerNumAbonoTpv(ByVal conexion As ConexionNet) As Long
        Dim dr As DataTableReader = conexion.ConsultaBD_DataTableReader("SELECT MAX(numAbono) AS ultimo FROM abonos")
        Dim numero As Long = 1
        If dr.Read AndAlso Not IsDBNull(dr("ultimo")) Then numero = CLng(dr("ultimo")) + 1
        dr.Close()
        Return numero
    End Function

    Public Shared Sub GrabarCabecera_Rectificativa_tpv(ByVal conexion As ConexionNet, ByVal serie As String, ByVal numAbono As Long, ByVal numFactura As Long, ByVal tipo As Integer, ByVal importe As Double, ByVal numFacturaOrigen As Long, ByVal esBoleta As Boolean, ByVal enviar As Boolean)
    End Sub

    Public Shared Sub GrabarDetalle_Rectificativa_tpv(ByVal conexion As ConexionNet, ByVal numAbono As Long, ByVal numFactura As Long, ByVal numFacturaOrigen As Long, ByVal esBoleta As Boolean, ByVal modo As Integer, ByVal enviar As Boolean)
    End Sub

    Public Shared Function ObtenerDatosFactura(ByVal conexion As ConexionNet, ByVal numFactura As Long, ByRef importeCesta As Double, ByRef importeTarjetaRegalo As Double, ByRef impresionTickets As Boolean) As Double
        Return importeTarjetaRegalo
    End Function

    Public Shared Function ObtenerDatosFacturaTemp(ByVal conexion As ConexionNet, ByVal numFactura As Long, ByRef importeIva As Double, ByRef importeCesta As Double, ByRef importeTarjetaRegalo As Double) As Double
        Return importeCesta
    End Function
End Class

Public Class clsFacturacion
End Class

''' <summary>The warning that the customer's fiscal data are incomplete.</summary>
Public Class frmAvisoClienteIncompleto
    Inherits Form

    Public Sub New(ByVal codCliente As Object, ByVal serie As Object, ByVal factura As Object, ByVal usuario As Object, ByVal posicion As Point, ByVal tamaño As Size, ByVal cliente As Long)
        Text = "Cliente incompleto"
        StartPosition = FormStartPosition.Manual
        Location = posicion
        Size = tamaño
        Dim ok As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.Add(ok)
        AcceptButton = ok
    End Sub
End Class

''' <summary>The Basque "bono denda" shop-voucher dialog (its service can't be had: no voucher is taken).</summary>
Public Class frmBonoDenda
    Inherits Form

    Public importeBonoDenda As Double

    Public Sub New(ByVal rutaFichero As String, ByVal sistema As Boolean, ByVal tipoImpresora As Integer, ByVal tipoConexion As Integer, ByVal posicion As Point, ByVal tamaño As Size)
        StartPosition = FormStartPosition.Manual
        Location = posicion
        Size = tamaño
        Dim cancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
        Controls.Add(cancelar)
        CancelButton = cancelar
    End Sub
End Class

''' <summary>The electronic ticket of a closed sale as a page (FacturasEntregadas + FacturasDetalle), printed through
''' System.Drawing.Printing; with a file path the page goes to that file. ImprimirFacturaVF_T is the VeriFactu one.</summary>
Public Class ImprimirFactura_T
    Private ReadOnly conexion As ConexionNet
    Private ReadOnly ruta As String
    Private ReadOnly lineas As New List(Of String)

    Public Sub New(ByVal conexionEmpresa As OleDbConnection, ByVal conexionTicket As OleDbConnection, ByVal posicion As Point, ByVal tamaño As Size, ByVal colorear As ColorearNet, ByVal redimensionar As RedimensionarNet, ByVal rutaInforme As String, ByVal ruta As String)
        conexion = New ConexionNet(conexionTicket)
        Me.ruta = ruta
    End Sub

    Public Sub CrearTicket(ByVal numVenta As Long)
        lineas.Clear()
        Dim cab As DataTable = conexion.ConsultaBD_DataTable("SELECT numFactura, fecha, total FROM FacturasEntregadas WHERE numVenta = " & numVenta)
        If cab.Rows.Count = 0 Then Return
        lineas.Add("Factura " & cab.Rows(0)("numFactura").ToString() & "   " & cab.Rows(0)("fecha").ToString())
        For Each r As DataRow In conexion.ConsultaBD_DataTable("SELECT Descripcion, Cantidad, Total FROM FacturasDetalle WHERE numFactura = " & CLng(cab.Rows(0)("numFactura")) & " ORDER BY linea").Rows
            lineas.Add(String.Format("{0,-24} {1,6} {2,10:N2}", r("Descripcion"), r("Cantidad"), r("Total")))
        Next
        lineas.Add(String.Format("{0,-31} {1,10:N2}", "TOTAL", cab.Rows(0)("total")))
        Using doc As New Printing.PrintDocument
            If ruta <> "" Then
                doc.PrinterSettings.PrintToFile = True
                doc.PrinterSettings.PrintFileName = ruta
            End If
            AddHandler doc.PrintPage, Sub(s, e)
                                          Using fuente As New Font(FontFamily.GenericMonospace, 9)
                                              Dim y As Single = e.MarginBounds.Top
                                              For Each l In lineas
                                                  e.Graphics.DrawString(l, fuente, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += fuente.GetHeight(e.Graphics)
                                              Next
                                          End Using
                                      End Sub
            doc.Print()
        End Using
    End Sub
End Class

Public Class ImprimirFacturaVF_T
    Inherits ImprimirFactura_T

    Public Sub New(ByVal conexionEmpresa As OleDbConnection, ByVal conexionTicket As OleDbConnection, ByVal posicion As Point, ByVal tamaño As Size, ByVal colorear As ColorearNet, ByVal redimensionar As RedimensionarNet, ByVal rutaInforme As String, ByVal ruta As String)
        MyBase.New(conexionEmpresa, conexionTicket, posicion, tamaño, colorear, redimensionar, rutaInforme, ruta)
    End Sub
End Class
