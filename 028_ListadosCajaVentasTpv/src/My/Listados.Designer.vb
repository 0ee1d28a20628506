' The part's own resources (My/Listados.resx), with only the entries its code reads.
Namespace My.Resources
    Friend Module Listados
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("Listados_Caja_Ventas_Tpv.Listados", GetType(Listados).Assembly)
        Friend ReadOnly Property devoluciontasa As String
            Get
                Return rm.GetString("devoluciontasa")
            End Get
        End Property
        Friend ReadOnly Property Impuestos As String
            Get
                Return rm.GetString("Impuestos")
            End Get
        End Property
        Friend ReadOnly Property Impuestosincl As String
            Get
                Return rm.GetString("Impuestosincl")
            End Get
        End Property
        Friend ReadOnly Property Totalestasu As String
            Get
                Return rm.GetString("Totalestasu")
            End Get
        End Property
        Friend ReadOnly Property totalimpuestos As String
            Get
                Return rm.GetString("totalimpuestos")
            End Get
        End Property
        Friend ReadOnly Property Ventasbol As String
            Get
                Return rm.GetString("Ventasbol")
            End Get
        End Property
    End Module
End Namespace
