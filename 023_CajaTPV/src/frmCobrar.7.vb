' Handles gift card bookkeeping for a sale being charged, plus emailing the sale's invoice as a
' PDF. The gift card helpers read the temporary payment lines for the current CodigoPaso and read,
' update or insert rows in TarjetasRegalo_Devoluciones and TarjetasRegalo through oBD_Local. Field
' lists are passed as comma-separated "Campo=valor" text, and conditions as SQL text. EnviarEmail
' deletes any earlier PDF for the sale, regenerates it with a printer class chosen by the EsFe and
' EsVt flags, and sends it only if the file then exists. The keypad buttons all forward to
' EscribirTeclado.
Imports System.IO
Imports System.Drawing.Printing


Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

#Region "DECLARACIONES PRIVADAS"
    ''' <summary>
    ''' Used only by the plain Ticket.ImprimirFactura branch of EnviarEmail; the electronic-invoice
    ''' branches declare their own local Colorear, which hides this field.
    ''' </summary>
    Dim Colorear As Utilidades.Colorear

    ''' <summary>
    ''' Passed to EnviarCorreo as its second argument when the invoice PDF is mailed.
    ''' </summary>
    Dim EmailConfirmacionVenta As String
#End Region

#Region "FUNCIONES PRIVADAS"

    ''' <summary>
    ''' Updates every returns row whose Factura_Original equals NumeroFactura, and writes that same
    ''' number into NumeroFactura. A pending amount of 0 marks the row Utilizada=True; any other
    ''' value, for example 5.5, leaves it Utilizada=False.
    ''' </summary>
    Private Sub ActualizarImporteTarjetaRegalo(ImportePendiente As Double, ImporteAbonado As Double, NumeroFactura As Long)
        Dim condicion As String = "Factura_Original=" & NumeroFactura
        Dim aCampos As String

        If ImportePendiente = 0 Then
            aCampos = "Utilizada=True,NumeroFactura=" & NumeroFactura
        Else
            aCampos = "Utilizada=False,NumeroFactura=" & NumeroFactura
        End If

        oBD_Local.Update_BD_Local("TarjetasRegalo_Devoluciones", aCampos, CadenaConexion_LocaloDATA, UsarConexionDATA_Local, condicion, False, "", "", "", CodigoUsuario)
    End Sub

    ''' <summary>
    ''' Same update as ActualizarImporteTarjetaRegalo, except that the row is always marked
    ''' Utilizada=True, whatever amount is left.
    ''' </summary>
    Private Sub ActualizarDevolucionTarjetaRegalo(ld As Long)
        Dim condicion As String = "Factura_Original=" & ld
        Dim aCampos As String
        aCampos = "Utilizada=True,NumeroFactura=" & ld

        oBD_Local.Update_BD_Local("TarjetasRegalo_Devoluciones", aCampos, CadenaConexion_LocaloDATA, UsarConexionDATA_Local, condicion, False, "", "", "", CodigoUsuario)
    End Sub


    ''' <summary>
    ''' Inserts one movement row for a gift card, copying the payment method of the real invoice so
    ''' the row records how the original sale was paid.
    ''' </summary>
    Public Sub GraboinformacionVentaenTarjetaRegalo(numTarjeta As Long, NumeroFacturaReal As Long, NuevoImporte As Double, AnteriorImporte As Double, fechacaja As Date)
        'primer veo cual era la forma de pago de la factura original
        Dim fp As String
        Dim SQL As String = "SELECT * FROM DatosFacturasTiendas WHERE Factura=" & NumeroFacturaReal
        Dim drt As DataTableReader = oBD_Local.ConsultaBD_DataTableReader(SQL)

        ' When no invoice row matches, FormadePagoPV is stored as an empty value.
        If drt.Read Then
            fp = drt("FormaPago")
        Else
            fp = ""
        End If
        drt.Close()

        ' Diferencia is the amount taken from the card: Anterior 50 and Nuevo 30 give 20.
        Dim Dif As Double = AnteriorImporte - NuevoImporte
        Dim aCampos As String = "Numero_de=" & numTarjeta & ","
        aCampos = aCampos & "Anterior=" & AnteriorImporte & ","
        aCampos = aCampos & "Nuevo=" & NuevoImporte & ","
        aCampos = aCampos & "Diferencia=" & Dif & ","
        aCampos = aCampos & "Fecha=" & fechacaja.ToShortDateString & ","
        ' The date comes from the till date passed in, but the time comes from the machine clock
        ' at the moment of insertion.
        aCampos = aCampos & "Hora=" & Now.ToShortTimeString & ","
        aCampos = aCampos & "Factura_Original_Devol=" & NumeroFacturaReal & ","
        aCampos = aCampos & "FormadePagoPV=" & fp & ","
        oBD_Local.Insert_BD_Local("TarjetasRegalo_Devoluciones", aCampos, CadenaConexion_LocaloDATA, UsarConexionDATA_Local, "")
    End Sub

    ''' <summary>
    ''' Reads only the first row found for the card number. It returns True only when that row's
    ''' Nuevo is non-null and greater than zero, so a card whose balance is used up counts as not
    ''' found.
    ''' </summary>
    Private Function ComprobarNumTarjetaRegalo2(ByVal ncd As Long) As Boolean
        Dim Encontrada As Boolean = False
        Dim SQL As String = "SELECT * FROM TarjetasRegalo_Devoluciones WHERE Numero_de=" & ncd
        Dim drt As DataTableReader = oBD_Local.ConsultaBD_DataTableReader(SQL)
        If drt.Read Then
            If IsDBNull(drt("Nuevo")) = False Then
                If drt("Nuevo") > 0 Then
                    Encontrada = True
                End If
            End If
        End If
        drt.Close()
        Return Encontrada
    End Function

    ''' <summary>
    ''' Scans all temporary payment lines of the current ticket. A null method counts as Efectivo.
    ''' If several lines are TARJETA REGALO, the Entrega of the last one read ends up in
    ''' ImporteporVales.
    ''' </summary>
    Private Function ComprobarSiUsaTarjetaRegalo(ByRef ImporteporVales As Double, ByRef ImportePorSobres As Double) As Boolean
        Dim pagoTargetaRegalo As Boolean = False

        Dim SQL As String = "SELECT * FROM FormasPago_TemporalTickets WHERE CodigoTemporal=" & CodigoPaso

        Dim drFPT As DataTableReader = oBD_Local.ConsultaBD_DataTableReader(SQL)
        While drFPT.Read
            Dim fp As String = IIf(IsDBNull(drFPT("Forma_Pago")), "Efectivo", drFPT("Forma_Pago"))
            If (fp = "TARJETA REGALO") Then
                ImporteporVales = IIf(IsDBNull(drFPT("Entrega")), 0, drFPT("Entrega"))
                pagoTargetaRegalo = True
            End If
        End While
        drFPT.Close()
        ' ImportePorSobres is read only when a gift card payment exists, and only from the first
        ' used card row for this CodigoPaso. Otherwise both ByRef values keep what the caller
        ' passed in.
        If (pagoTargetaRegalo = True) Then

            SQL = "SELECT * FROM TarjetasRegalo_Temporal WHERE Usada=TRUE AND Codigo_paso=" & CodigoPaso
            Dim dtrTarjetasRegalo = oBD_Local.ConsultaBD_DataTableReader(SQL)

            If dtrTarjetasRegalo.Read Then
                ImportePorSobres = IIf(IsDBNull(dtrTarjetasRegalo("ImporteUsado")), 0, dtrTarjetasRegalo("ImporteUsado"))
            End If
            dtrTarjetasRegalo.Close()
        End If
        Return pagoTargetaRegalo
    End Function

    ''' <summary>
    ''' Subtracts the refunded amount from the balance and clamps the result at zero. A balance of
    ''' 40 minus 15 stores 25; a balance of 20 minus 25 stores 0.
    ''' </summary>
    Private Sub DevolucionImporteTarjetaRegalo(importeAdevolver As Double, numTarjeta As Long)
        Dim ImporteAtarjeta As Double = obtenerImporteDeTarjetaRegalo(numTarjeta)
        ImporteAtarjeta = ImporteAtarjeta - importeAdevolver
        If ImporteAtarjeta < 0 Then
            ImporteAtarjeta = 0
        End If
        Dim condicion As String = "Numero_de=" & numTarjeta
        Dim aCampos As String = "ImporteActual=" & ImporteAtarjeta
        oBD_Local.Update_BD_Local("TarjetasRegalo", aCampos, CadenaConexion_LocaloDATA, UsarConexionDATA_Local, condicion, False, "", "", "TiposRegalo", CodigoUsuario)
    End Sub

    Private Function obtenerImporteDeTarjetaRegalo(numTarjeta As Long) As Double
        ' Returns 0 when no row is read.
        Dim Importe As Double = 0
        Dim drt As DataTableReader = oBD_Local.ConsultaBD_DataTableReader("" & numTarjeta)
        If drt.Read Then
            Importe = IIf(IsDBNull(drt("")), 0, drt(""))
        End If
        drt.Close()
        Return Importe
    End Function

    Private Function ComprobarFormaPagoTemporal() As Boolean
        Dim Encontrada As Boolean = False

        Dim SQL As String = "SELECT * FROM FormasPago_TemporalTickets WHERE CodigoTemporal=" & CodigoPaso

        Dim drFPT As DataTableReader = oBD_Local.ConsultaBD_DataTableReader(SQL)
        While drFPT.Read
            Dim fp As String = IIf(IsDBNull(drFPT("")), "Efectivo", drFPT(""))
            If fp = "" Then
                Encontrada = True
            End If
        End While
        drFPT.Close()
        Return Encontrada
    End Function


    ''' <summary>
    ''' An empty address only shows a warning; nothing is generated or sent.
    ''' </summary>
    Public Sub EnviarEmail(ByVal numeroVenta As Long, ByVal email As String)
        If email.Length > 0 Then
            Dim FicheroEmail As String = "envios\factura_" & numeroVenta & ".pdf"

            Dim Ruta As String = Application.StartupPath & "\" & FicheroEmail

            ' The old PDF is deleted first so that the later File.Exists checks succeed only for
            ' the file generated in this call.
            If File.Exists(Ruta) Then
                My.Computer.FileSystem.DeleteFile(Ruta)
            End If
            If File.Exists(Ruta) = False Then
                ' The preview position is derived from the form size: a 900×700 form gives (190,
                ' 196).
                Dim TamaTicket As New Point(Me.Width / 3 - 110, Me.Height / 2 - 154)
                Dim tamaFicha = New Size(300, 165)
                ' The ticket connection must be open while CrearTicket runs, and it is closed
                ' right after.
                LocalConexion_LocaloDATA_Ticket.Open()
                ' EsFe takes priority over EsVt. Only the final branch uses
                ' CambiarNombreImpresoras instead of RedimensionarNet.
                If EsFe = True Then
                    Dim Colorear As New FacturacionElectronicaPV.ColorearNet(NumeroEmpresa, NombreTienda, CP_Tienda, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())
                    Dim RedimensionarPdf As New FacturacionElectronicaPV.RedimensionarNet(NumeroEmpresa, NombreTienda, CP_Tienda)

                    Dim Ft As New FacturacionElectronicaPV.ImprimirFacturaVF_T(NumeroEmpresa, LocalConexion_LocaloDATA_Ticket, TamaTicket, tamaFicha, Colorear, RedimensionarPdf, RutaInformeTicket, Ruta)
                    Ft.CrearTicket(numeroVenta)
                ElseIf EsVt = True Then
                    Dim Colorear As New FacturacionElectronicaPV.ColorearNet(NumeroEmpresa, NombreTienda, CP_Tienda, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType().ToString())
                    Dim RedimensionarPdf As New FacturacionElectronicaPV.RedimensionarNet(NumeroEmpresa, NombreTienda, CP_Tienda)

                    Dim Ft As New FacturacionElectronicaPV.ImprimirFactura_T(NumeroEmpresa, LocalConexion_LocaloDATA_Ticket, TamaTicket, tamaFicha, Colorear, RedimensionarPdf, RutaInformeTicket, Ruta)
                    Ft.CrearTicket(numeroVenta)
                Else

                    Dim Ft As New Ticket.ImprimirFactura(NumeroEmpresa, LocalConexion_LocaloDATA_Ticket, TamaTicket, tamaFicha, Colorear, CambiarNombreImpresoras, RutaInformeTicket, Ruta)
                    Ft.CrearTicket(numeroVenta)
                End If

                LocalConexion_LocaloDATA_Ticket.Close()


                Dim c As Long = 0

                ' Checks for the file up to ten more times in a row, with no pause between checks.
                Do Until c >= 10 Or File.Exists(Ruta)
                    c += 1
                Loop

                ' If the PDF never appeared, the method ends without sending or reporting
                ' anything.
                If File.Exists(Ruta) Then
                    Dim archivosAenviar As New List(Of String)
                    archivosAenviar.Add(Ruta)
                    Dim MiEnvio As New ServicioCorreos.EnviarCorreo(oBD_Local, EmailConfirmacionVenta, "YOUR_MAIL_SERVICE_KEY", "", email, archivosAenviar, "", "usuario.envios")
                    MiEnvio.EnviarTicket()
                End If
            End If
        Else
            MsgBox("No hay ninguna cuenta de email asignada.", MsgBoxStyle.Exclamation, "Enviar Email.")
        End If
    End Sub

    ''' <summary>
    ''' All twelve keypad buttons share this handler, and the clicked button is passed on as sender.
    ''' </summary>
    Private Sub BotonTeclado_Click(sender As Object, e As EventArgs) Handles Button12.Click, Button9.Click, Button10.Click, Button11.Click, Button6.Click, Button7.Click, Button8.Click, Button5.Click, Button4.Click, Button3.Click, Button1.Click, Button2.Click
        EscribirTeclado(sender)
    End Sub


#End Region

End Class
