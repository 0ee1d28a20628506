' Handles the modify-sale button. Under one license type it only shows a status dialog. Otherwise
' it lets the user pick a closed sale and moves it from the previous database when needed. For
' pharmacy or optics business lines it writes a rectifying document. It then returns the sale
' through oVenta and closes this form with DialogResult.Yes. Accion and VentaModificar are set
' just before closing for the caller to read. esBoleta is form-level state that carries into every
' later step.
Imports System.Data.OleDb
Imports Utilidades.Utilidades1
Imports PanelTactil.PanelTactil
Imports LocucionVoz

Partial Public Class frmOpcionesCaja
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Private oUtiles As Utilidades.Utilidades1

#End Region

#Region "Eventos Formulario"

    Private Sub cmdModificacion_Click(sender As Object, e As EventArgs) Handles cmdModificacion.Click
        ' Under the Cache license type only the license-status dialog is shown. Its result is
        ' ignored and no sale is touched.
        If oUtiles.ObtenerTipoLic = Utilidades.Monedero.TipoLic.Cache Then
            Dim EstadoLic As New Avisos.frmModCaducado(Constantes.NumLineasNegocio, Constantes.NumCajas, Constantes.NumUsuarios, Constantes.NumOperarios, Constantes.RazonSocial)
            Dim result As DialogResult = EstadoLic.ShowDialog()
            Exit Sub
        End If

        ' The selector opens at this form's position and size and receives the clicked button's
        ' text.
        Dim _formSelecVenta As New frmSeleccionVentasCerradas(New Point(Me.Location), New Size(Me.Size), sender.Text)
        Dim resultado As DialogResult = _formSelecVenta.ShowDialog()

        If resultado = DialogResult.OK Then
            ' For an albarán selection esBoleta is left unchanged and keeps whatever value it held
            ' before.
            If _formSelecVenta.tipoVenta <> enumTipoVentana.TipoAlbaran Then
                esBoleta = If(_formSelecVenta.tipoVenta = TipoTicketVenta, True, False)
            End If

            ' Sales from the previous database are passed over before the rectifying document and
            ' return steps run.
            If _formSelecVenta.EsBDAnterior Then
                PasarABDNueva(_formSelecVenta.Valor, esBoleta)
            End If

            ' Header and detail share the NumAbono fetched just before. The selected sale number
            ' is passed in both sale positions.
            If Constantes.LineaNegocioFarmacia = True Or Constantes.LineaNegocioOptica = True Then
                Dim conexion As New FacturacionElectronicaPV.ConexionNet(Constantes.oConexion._conexion)
                Constantes.NumAbono = FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerNumAbonoTpv(conexion)
                FacturacionElectronicaPV.FuncionesModificacionFacturas.GrabarCabecera_Rectificativa_tpv(conexion,
                                                                                        "",
                                                                                        Constantes.NumAbono,
                                                                                        _formSelecVenta.Valor,
                                                                                        1, 0,
                                                                                        _formSelecVenta.Valor,
                                                                                        esBoleta, False)

                FacturacionElectronicaPV.FuncionesModificacionFacturas.GrabarDetalle_Rectificativa_tpv(conexion,
                                                                                                       Constantes.NumAbono,
                                                                                                       _formSelecVenta.Valor,
                                                                                                       _formSelecVenta.Valor,
                                                                                                       esBoleta,
                                                                                                       Global.Caja_TPV.Modificacion.DevolucionParcial, False)
            End If
            ' numVenta starts at VentaDevolverTodo and is the value later stored in
            ' VentaModificar.
            Dim numVenta As Long = Global.Caja_TPV.Modificacion.VentaDevolverTodo
            oVenta.DevolverVenta(oConexion, _formSelecVenta.Valor, numVenta, esBoleta)

            ' A modification is signalled by DialogResult.Yes together with Accion set to
            ' "Modificar".
            Me.Accion = "Modificar"
            Me.VentaModificar = numVenta
            Me.DialogResult = Windows.Forms.DialogResult.Yes

            Me.Close()
        End If

    End Sub

#End Region

End Class
