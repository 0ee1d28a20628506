' The part's own resources (My/Resources.resx), with only the entries its code reads.
Namespace My.Resources
    Friend Module Resources
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("Listados_Caja_Ventas_Tpv.Resources", GetType(Resources).Assembly)
        Friend ReadOnly Property A_NOM_PRO As String
            Get
                Return rm.GetString("A_NOM_PRO")
            End Get
        End Property
        Friend ReadOnly Property Actualizar_Margen_Beneficios As String
            Get
                Return rm.GetString("Actualizar_Margen_Beneficios")
            End Get
        End Property
        Friend ReadOnly Property ALB_alb_total As String
            Get
                Return rm.GetString("ALB_alb_total")
            End Get
        End Property
        Friend ReadOnly Property alb_cod As String
            Get
                Return rm.GetString("alb_cod")
            End Get
        End Property
        Friend ReadOnly Property alb_cod_Tipo As String
            Get
                Return rm.GetString("alb_cod_Tipo")
            End Get
        End Property
        Friend ReadOnly Property AUT_nombre As String
            Get
                Return rm.GetString("AUT_nombre")
            End Get
        End Property
        Friend ReadOnly Property borrar_Detalle_Beneficios As String
            Get
                Return rm.GetString("borrar_Detalle_Beneficios")
            End Get
        End Property
        Friend ReadOnly Property c_cod As String
            Get
                Return rm.GetString("c_cod")
            End Get
        End Property
        Friend ReadOnly Property c_S As String
            Get
                Return rm.GetString("c_S")
            End Get
        End Property
        Friend ReadOnly Property CAC_cod As String
            Get
                Return rm.GetString("CAC_cod")
            End Get
        End Property
        Friend ReadOnly Property CAC_coment As String
            Get
                Return rm.GetString("CAC_coment")
            End Get
        End Property
        Friend ReadOnly Property CAC_fecha As String
            Get
                Return rm.GetString("CAC_fecha")
            End Get
        End Property
        Friend ReadOnly Property Consulta_Detalle_Beneficios As String
            Get
                Return rm.GetString("Consulta_Detalle_Beneficios")
            End Get
        End Property
        Friend ReadOnly Property DIV_total As String
            Get
                Return rm.GetString("DIV_total")
            End Get
        End Property
        Friend ReadOnly Property MigracionTiendas As String
            Get
                Return rm.GetString("MigracionTiendas")
            End Get
        End Property
        Friend ReadOnly Property Pro_grupo As String
            Get
                Return rm.GetString("Pro_grupo")
            End Get
        End Property
        Friend ReadOnly Property PRO_razpro As String
            Get
                Return rm.GetString("PRO_razpro")
            End Get
        End Property
        Friend ReadOnly Property PRO_tarifa_compra As String
            Get
                Return rm.GetString("PRO_tarifa_compra")
            End Get
        End Property
        Friend ReadOnly Property Rfa_prov_rfa_cab As String
            Get
                Return rm.GetString("Rfa_prov_rfa_cab")
            End Get
        End Property
        Friend ReadOnly Property Sql_and_Fecha As String
            Get
                Return rm.GetString("Sql_and_Fecha")
            End Get
        End Property
        Friend ReadOnly Property Sql_or_GAS_tie_cod_alb As String
            Get
                Return rm.GetString("Sql_or_GAS_tie_cod_alb")
            End Get
        End Property
        Friend ReadOnly Property Sql_or_tie_cod_ven As String
            Get
                Return rm.GetString("Sql_or_tie_cod_ven")
            End Get
        End Property
        Friend ReadOnly Property Sql_where_GAS_tie_cod As String
            Get
                Return rm.GetString("Sql_where_GAS_tie_cod")
            End Get
        End Property
        Friend ReadOnly Property Sql_where_tie_cod As String
            Get
                Return rm.GetString("Sql_where_tie_cod")
            End Get
        End Property
        Friend ReadOnly Property Tarifa As String
            Get
                Return rm.GetString("Tarifa")
            End Get
        End Property
        Friend ReadOnly Property Where_detalle_beneficios_fecha As String
            Get
                Return rm.GetString("Where_detalle_beneficios_fecha")
            End Get
        End Property
    End Module
End Namespace
