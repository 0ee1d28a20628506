' The part's own resources (My/Resources.resx), with only the entries its code reads.
Namespace My.Resources
    Friend Module Resources
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("Graficos.Resources", GetType(Resources).Assembly)
        Friend ReadOnly Property ActualizarObservacionesGrafico As String
            Get
                Return rm.GetString("ActualizarObservacionesGrafico")
            End Get
        End Property
        Friend ReadOnly Property CadenaConexionConta_Parte1 As String
            Get
                Return rm.GetString("CadenaConexionConta_Parte1")
            End Get
        End Property
        Friend ReadOnly Property CadenaConexionConta_Parte2 As String
            Get
                Return rm.GetString("CadenaConexionConta_Parte2")
            End Get
        End Property
        Friend ReadOnly Property campoIDGrafico As String
            Get
                Return rm.GetString("campoIDGrafico")
            End Get
        End Property
        Friend ReadOnly Property campoImporteGrafico As String
            Get
                Return rm.GetString("campoImporteGrafico")
            End Get
        End Property
        Friend ReadOnly Property campoIngreso As String
            Get
                Return rm.GetString("campoIngreso")
            End Get
        End Property
        Friend ReadOnly Property campoTexto As String
            Get
                Return rm.GetString("campoTexto")
            End Get
        End Property
        Friend ReadOnly Property campoTicsa As String
            Get
                Return rm.GetString("campoTicsa")
            End Get
        End Property
        Friend ReadOnly Property campoTipoObjetivo As String
            Get
                Return rm.GetString("campoTipoObjetivo")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja02 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja02")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja03 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja03")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja04 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja04")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja05 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja05")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja06 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja06")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja07 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja07")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja08_Parte1 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja08_Parte1")
            End Get
        End Property
        Friend ReadOnly Property ConsultaGraficoCaja08_Parte2 As String
            Get
                Return rm.GetString("ConsultaGraficoCaja08_Parte2")
            End Get
        End Property
        Friend ReadOnly Property DevueltoPorSaldoMovimientoCaja_Parte1 As String
            Get
                Return rm.GetString("DevueltoPorSaldoMovimientoCaja_Parte1")
            End Get
        End Property
        Friend ReadOnly Property DevueltoPorSaldoMovimientoCaja_Parte2 As String
            Get
                Return rm.GetString("DevueltoPorSaldoMovimientoCaja_Parte2")
            End Get
        End Property
        Friend ReadOnly Property FinActualizarObservacionesGrafico As String
            Get
                Return rm.GetString("FinActualizarObservacionesGrafico")
            End Get
        End Property
        Friend ReadOnly Property ImplantoGraficoTotalCobroTipoPago As String
            Get
                Return rm.GetString("ImplantoGraficoTotalCobroTipoPago")
            End Get
        End Property
        Friend ReadOnly Property ImplantoGraficoTotalCobroTipoPago2 As String
            Get
                Return rm.GetString("ImplantoGraficoTotalCobroTipoPago2")
            End Get
        End Property
        Friend ReadOnly Property ImplantoGraficoTotalDevueltoTipoPago As String
            Get
                Return rm.GetString("ImplantoGraficoTotalDevueltoTipoPago")
            End Get
        End Property
        Friend ReadOnly Property ImplantoGraficoTotalDevueltoTipoPago2 As String
            Get
                Return rm.GetString("ImplantoGraficoTotalDevueltoTipoPago2")
            End Get
        End Property
        Friend ReadOnly Property InfVentasXClientesAComparacionDosAños_v1 As String
            Get
                Return rm.GetString("InfVentasXClientesAComparacionDosAños_v1")
            End Get
        End Property
        Friend ReadOnly Property InfVentasXClientesComparacionDosAños_v1 As String
            Get
                Return rm.GetString("InfVentasXClientesComparacionDosAños_v1")
            End Get
        End Property
        Friend ReadOnly Property Insertar2ValoresGrafico2 As String
            Get
                Return rm.GetString("Insertar2ValoresGrafico2")
            End Get
        End Property
        Friend ReadOnly Property InsertarGraficoCaja As String
            Get
                Return rm.GetString("InsertarGraficoCaja")
            End Get
        End Property
        Friend ReadOnly Property InsertarIDGrabacion As String
            Get
                Return rm.GetString("InsertarIDGrabacion")
            End Get
        End Property
        Friend ReadOnly Property NombreFicheroConta As String
            Get
                Return rm.GetString("NombreFicheroConta")
            End Get
        End Property
        Friend ReadOnly Property SelectTablaGrafico As String
            Get
                Return rm.GetString("SelectTablaGrafico")
            End Get
        End Property
        Friend ReadOnly Property SeparadorRuta As String
            Get
                Return rm.GetString("SeparadorRuta")
            End Get
        End Property
    End Module
End Namespace
