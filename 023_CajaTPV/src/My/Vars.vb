' My.Vars: the state of the sale screen that frm_Caja reads and sets.
Namespace My

    Public Module Vars

        ''' <summary>A customer as a sale's header holds it.</summary>
        Public Class DatosPersona
            Public Codigo As Long
            Public Nombre As String = ""
        End Class

        Public NumVenta As Long
        Public NumFactura As Long
        Public flagCodBarras As Boolean
        Public PermitirCambiarFechaActual As Boolean = True
        Public ModificarConFechaActual As Boolean
        Public VentaDeReParada As Boolean
        Public TEMPORALES As Boolean = True
        Public CodigoActiveUser As Long
        Public TipoUsuario As String = ""
        Public CantidadDecimales As Integer = 2
        Public TiempoCierreYCentrado As Integer
        Public Impresora As String = ""
        Public FacturaFormatosPapel As String = ""
        Public CerrarVenta As String = ""

        Public ReadOnly Property DB_Datos As Utilidades.ConexionBD
            Get
                Return _ConexionBD
            End Get
        End Property

        Public ReadOnly Property ConexionTrabajo As Utilidades.ConexionBD
            Get
                Return _ConexionBD
            End Get
        End Property

        Public ReadOnly Property Venta As Global.Caja_TPV.Venta
            Get
                Return cl_Ventas
            End Get
        End Property

        ''' <summary>Parked sales still open.</summary>
        Public ReadOnly Property NumVentasPendientes As Integer
            Get
                Return cl_Ventas.ObtenerCantidadVentasActivas(_ConexionBD)
            End Get
        End Property

        ''' <summary>Whether the licence type is the full one (the check of 037's licence reader stays in force).</summary>
        Public Function EsLicenciaCompleta(ByVal tipoLic As Integer) As Boolean
            Return tipoLic = Utilidades.Monedero.TipoLic.Completa
        End Function

        ''' <summary>Drops the open temporary sale's lines and header: a new sale starts empty.</summary>
        Public Sub DescartarVentaTemporal()
            _ConexionBD.GrabacionBD("DELETE FROM Detalle_Factura_Temp WHERE Id_Usuario_Accion = '" & Replace(Constantes.USUARIO, "'", "''") & "' AND Id_Detalle_Factura = " & cl_Ventas.NumVentaTemporal)
            _ConexionBD.GrabacionBD("DELETE FROM Factura_Temp WHERE Id_Usuario_Accion = '" & Replace(Constantes.USUARIO, "'", "''") & "' AND numFactura = " & cl_Ventas.NumVentaTemporal)
            cl_Ventas.NumVentaTemporal = 0
        End Sub

        ''' <summary>Makes the sale shown the one the next lines are added to.</summary>
        Public Sub ActualizarFormaPago(ByVal numVenta As String)
            cl_Ventas.NumVentaTemporal = CLng(numVenta)
        End Sub

        Public Function ObtenerFormaPagoNombre(ByVal bd As Utilidades.ConexionBD, ByVal idFormaPago As String) As String
            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader("SELECT Titulo FROM fpagos WHERE idFormaPago = " & CLng(idFormaPago))
            Dim nombre As String = ""
            If dr.Read Then nombre = CStr(dr("Titulo"))
            dr.Close()
            Return nombre
        End Function

    End Module

End Namespace
