' Handles two actions of the payment form: printing the delivery note with a chosen number of
' copies, and picking the client to invoice when the invoice option is checked. Printing
' temporarily changes NumCopiasImprimir, asks for a format, prints, closes the form and then
' restores the previous count. Client selection takes one of two paths, chosen by the mandatory
' TicketBAI and VeriFactu flags. The first path is a plain selection dialog. The second is a
' lookup that creates the client when needed, checks the client's fiscal data and hands the code
' to CargarSelClienteFacturaXCodigo. Both paths skip their work once ofrmSelClienteFactura holds a
' selection.
#Region "Imports"

Imports PanelTactil.clases
Imports System.Data.SqlClient
Imports PanelTactil.LogicaAplicacion
Imports ServicioCorreos
Imports System.Drawing.Printing

#End Region

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

	''' <summary>
	''' Cached invoice client. Once it is set, ComprobarSelClienteFactura reuses it for the label
	''' instead of asking again, and CargarSelClienteFactura does nothing at all.
	''' </summary>
	Dim ofrmSelClienteFactura As ClienteFactura
	''' <summary>
	''' Passed to the selection and client-creation forms. Its idAliquotaClientes, nombre and
	''' descripcion are read when a new client must be created, so it must be set before that path
	''' runs.
	''' </summary>
	Dim aliquotaCliente As Aliquota

#End Region

#Region "Eventos"

	''' <summary>
	''' One handler for the three copy buttons. It tells them apart by comparing the sender's Name
	''' with each button's Name, so the count becomes 3, 2 or 1.
	''' </summary>
	Private Sub cmdTipoAlbaran(sender As Object, e As EventArgs) Handles cmd3Copia.Click, cmd2Copia.Click, cmd1Copia.Click
		' Keeps the previous copy count so it can be put back after this print.
		Dim numcopias As Integer = NumCopiasImprimir
		Dim tipoAlabran As String

		If sender.Name = cmd3Copia.Name Then
			NumCopiasImprimir = 3
		ElseIf sender.Name = cmd2Copia.Name Then
			NumCopiasImprimir = 2
		ElseIf sender.Name = cmd1Copia.Name Then
			NumCopiasImprimir = 1
		End If

		tipoAlabran = MostrarFrmFormatoFactura()

		ImprimeAlbaran(tipoAlabran)
		Me.DialogResult = DialogResult.OK
		Me.Close()
		' Runs after Close, so later prints from elsewhere use the count that was in force before
		' the button was pressed.
		NumCopiasImprimir = numcopias
	End Sub

	Private Function MostrarFrmFormatoFactura() As String
		' The value read from OFrm.formato afterwards replaces this initial value, however the
		' dialog was closed.
		Dim tipoAlabran As String = sTicketAlbaran

		Dim OFrm As New Ticket.frmFormatoAlbaran(nCodCliente, nNumSerie, nNumFactura, Me.Size, Me.Location, Usuario)
		Call OFrm.ShowDialog()
		tipoAlabran = OFrm.formato

		Return tipoAlabran
	End Function

	Private Sub optFactura_CheckedChanged(sender As Object, e As EventArgs) Handles optFactura.CheckedChanged

		' Only a change to checked does anything; unchecking the option leaves the cached client
		' and label as they are.
		If optFactura.Checked = True Then
		 ' When either kind of electronic invoicing data is mandatory, the client must be checked
		 ' for fiscal data; otherwise a plain selection is enough.
		 If bDatosTicketBaiObligatorio Or bDatosVeriFactuObligatorio Then
			 CargarSelClienteFactura(sender)
		 Else
			ComprobarSelClienteFactura(sender)
		 End If

	 End If

	End Sub

#End Region

#Region "Funciones"

	Private Sub ComprobarSelClienteFactura(ByVal sender As Object)

		'-----------------     Llamamos al Clientes SelCl    -----------------------
		If ofrmSelClienteFactura Is Nothing Then
			Dim posAux As New System.Drawing.Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
			Dim tamAux As New System.Drawing.Size(Me.Width - posAux.X, Me.Height - fr_SeparacionH1.Height)
			Dim frmTemp As New frmSelClienteFactura(posAux, tamAux, aliquotaCliente, sender.Checked)
			If frmTemp.ShowDialog() = Windows.Forms.DialogResult.OK Then
				ofrmSelClienteFactura = frmTemp.ofrmSelClienteFactura
			Else
				' On cancel the option is unchecked again. That raises CheckedChanged once more,
				' but the handler ignores an unchecked option.
				sender.checked = False
			End If
		End If

		' With a cached client the dialog is skipped and the label is simply refreshed from it.
		If sender.checked = True Then
				lblNomCliente.Text = "Seleccionado: " & ofrmSelClienteFactura.Nombre & " - " & ofrmSelClienteFactura.numcliente
				lblNomCliente.Visible = True
		End If
		'----------------- End Llamamos al Clientes SelCl    -----------------------
	End Sub

	''' <summary>
	''' The Nothing check is made only once. If both flags are set, the VeriFactu block still runs
	''' after the TicketBAI block, even if that block has already chosen a client.
	''' </summary>
	Private Sub CargarSelClienteFactura(ByVal sender As Object)

		'-----------------     Llamamos al Clientes SelCl    -----------------------
		If ofrmSelClienteFactura Is Nothing Then

			If bDatosTicketBaiObligatorio Then

				Dim _ConexionFacturacion As New FacturacionElectronicaPV.ConexionNet(_ConexionTABLAS._conexion)
				' 		Verificamos si esta completo con la tabla ClientesTicketBAI para los datos TicketBai

				Dim posAux As New System.Drawing.Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
				Dim tamAux As New System.Drawing.Size(Me.Width - posAux.X, Me.Height - fr_SeparacionH1.Height)

				Dim Acliente As String

				Dim _BuscarCliente As New Buscar.Clientes

				' The result is compared with sECliente, then with the empty string, and otherwise
				' is read as "code|name".
				Acliente = _BuscarCliente.Buscar(nCodCliente)

				' Matching sECliente opens the client creation form; the new client's code is then
				' read from frm.Valor.
				If Acliente = sECliente Then

					Dim frm As New Clientes.frmAltaClientesCaja(nCodCliente, nNumSerie, nNumFactura, nNumAlbaran, tamAux, Usuario, aliquotaCliente.idAliquotaClientes, aliquotaCliente.nombre & " - " & aliquotaCliente.descripcion, posAux)

					'---------- EDITAR CLIENTE -----------------

					Dim resp As DialogResult = frm.ShowDialog

					If resp = Windows.Forms.DialogResult.OK Then

						Dim siNombre As String = ""
						Dim siIdFiscal As String = ""
						Dim siNombreVia As String = ""
						Dim siMunicipio As String = ""
						Dim sDatos As String = ""

						sDatos = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosTicketBaiClienteXCodigo(_ConexionFacturacion, frm.Valor, siNombre, siIdFiscal, siNombreVia, siMunicipio)

						' TicketBAI needs name, fiscal id, street and municipality all non-empty,
						' together with the returned data string.
						If sDatos.Length > 0 And siNombre.Length > 0 And siIdFiscal.Length > 0 And siNombreVia.Length > 0 And siMunicipio.Length > 0 Then
							CargarSelClienteFacturaXCodigo(frm.Valor)
						Else
							Dim OFrmAvisoClienteIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto
							' The warning form lets the user accept an incomplete client; only an
							' OK result goes on to load the client.
							OFrmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(nCodCliente, nNumSerie, nNumFactura, Usuario, posAux, tamAux, frm.Valor)
							Dim respuesta As DialogResult = OFrmAvisoClienteIncompleto.ShowDialog
							If respuesta = Windows.Forms.DialogResult.OK Then
								CargarSelClienteFacturaXCodigo(frm.Valor)
							End If
						End If
					End If
				ElseIf Acliente <> "" Then
					' For example, "123|Name" gives sCodigo "123", which CLng turns into 123. An
					' empty result matches neither branch, so nothing is loaded.
					Dim sCodigo As String = Split(Acliente, "|")(0)
					Dim sNomCliente As String = Split(Acliente, "|")(1)

					Dim siNombre As String = ""
					Dim siIdFiscal As String = ""
					Dim siNombreVia As String = ""
					Dim siMunicipio As String = ""
					Dim sDatos As String = ""

					sDatos = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosTicketBaiClienteXCodigo(_ConexionFacturacion, CLng(sCodigo), siNombre, siIdFiscal, siNombreVia, siMunicipio)

					Dim datosTicketBaiCorrectos = False
					If sDatos.Length > 0 And siNombre.Length > 0 And siIdFiscal.Length > 0 And siNombreVia.Length > 0 And siMunicipio.Length > 0 Then
						datosTicketBaiCorrectos = True
					Else
						Dim OFrmAvisoClienteIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto
						OFrmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(nCodCliente, nNumSerie, nNumFactura, Usuario, posAux, tamAux, CLng(sCodigo))
						Dim respuesta As DialogResult = OFrmAvisoClienteIncompleto.ShowDialog
						If respuesta = Windows.Forms.DialogResult.OK Then
							datosTicketBaiCorrectos = True
						End If
					End If

					If datosTicketBaiCorrectos Then
						CargarSelClienteFacturaXCodigo(CLng(sCodigo))
					End If
				End If
			End If

			' Same flow as the TicketBAI block, but the data is read through the VeriFactu query.
			If bDatosVeriFactuObligatorio Then

				Dim _ConexionFacturacion As New FacturacionElectronicaPV.ConexionNet(_ConexionTABLAS._conexion)

				Dim posAux As New System.Drawing.Point(Me.Left + fr_SeparacionV.Left + fr_SeparacionV.Width, Me.Top + fr_SeparacionH1.Height)
				Dim tamAux As New System.Drawing.Size(Me.Width - posAux.X, Me.Height - fr_SeparacionH1.Height)

				Dim Acliente As String

				Dim _BuscarCliente As New Buscar.Clientes

				Acliente = _BuscarCliente.Buscar(nCodCliente)

				If Acliente = sECliente Then

					Dim frm As New Clientes.frmAltaClientesCaja(nCodCliente, nNumSerie, nNumFactura, nNumAlbaran, tamAux, Usuario, aliquotaCliente.idAliquotaClientes, aliquotaCliente.nombre & " - " & aliquotaCliente.descripcion, posAux)

					'---------- EDITAR CLIENTE -----------------

					Dim resp As DialogResult = frm.ShowDialog

					If resp = Windows.Forms.DialogResult.OK Then

						Dim siNombre As String = ""
						Dim siIdFiscal As String = ""
						Dim siNombreVia As String = ""
						Dim siMunicipio As String = ""
						Dim sDatos As String = ""

						sDatos = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosVeriFactuClienteXCodigo(_ConexionFacturacion, frm.Valor, siNombre, siIdFiscal, siNombreVia, siMunicipio)

						' VeriFactu checks only the data string, name and fiscal id. Street and
						' municipality are read but not required.
						If sDatos.Length > 0 And siNombre.Length > 0 And siIdFiscal.Length > 0 Then
							CargarSelClienteFacturaXCodigo(frm.Valor)
						Else
							Dim OFrmAvisoClienteIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto
							OFrmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(nCodCliente, nNumSerie, nNumFactura, Usuario, posAux, tamAux, frm.Valor)
							Dim respuesta As DialogResult = OFrmAvisoClienteIncompleto.ShowDialog
							If respuesta = Windows.Forms.DialogResult.OK Then
								CargarSelClienteFacturaXCodigo(frm.Valor)
							End If
						End If
					End If
				ElseIf Acliente <> "" Then
					Dim sCodigo As String = Split(Acliente, "|")(0)
					Dim sNomCliente As String = Split(Acliente, "|")(1)

					Dim siNombre As String = ""
					Dim siIdFiscal As String = ""
					Dim siNombreVia As String = ""
					Dim siMunicipio As String = ""
					Dim sDatos As String = ""

					sDatos = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosVeriFactuClienteXCodigo(_ConexionFacturacion, CLng(sCodigo), siNombre, siIdFiscal, siNombreVia, siMunicipio)

					Dim datosVeriFactuCorrectos = False
					If sDatos.Length > 0 And siNombre.Length > 0 And siIdFiscal.Length > 0 Then
						datosVeriFactuCorrectos = True
					Else
						Dim OFrmAvisoClienteIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto
						OFrmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(nCodCliente, nNumSerie, nNumFactura, Usuario, posAux, tamAux, CLng(sCodigo))
						Dim respuesta As DialogResult = OFrmAvisoClienteIncompleto.ShowDialog
						If respuesta = Windows.Forms.DialogResult.OK Then
							datosVeriFactuCorrectos = True
						End If
					End If

					' The client is loaded only when the data was complete or the user accepted
					' the warning; otherwise no client is cached.
					If datosVeriFactuCorrectos Then
						CargarSelClienteFacturaXCodigo(CLng(sCodigo))
					End If
				End If
			End If

		End If
		'-----------------    End llamamos al Clientes ---------------------------


	End Sub

#End Region

End Class
