' The part's own resources (My/Resources.resx), with only the entries its code reads.
Namespace My.Resources
    Friend Module Resources
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("Asistencia.Resources", GetType(Resources).Assembly)
        Friend ReadOnly Property BDEMPRESA As String
            Get
                Return rm.GetString("BDEMPRESA")
            End Get
        End Property
        Friend ReadOnly Property CadenaProveedorMDB As String
            Get
                Return rm.GetString("CadenaProveedorMDB")
            End Get
        End Property
        Friend ReadOnly Property Caption As String
            Get
                Return rm.GetString("Caption")
            End Get
        End Property
        Friend ReadOnly Property CorreoAplicacion_consultaNombre As String
            Get
                Return rm.GetString("CorreoAplicacion_consultaNombre")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_anual As String
            Get
                Return rm.GetString("CorreoCliente_anual")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_asunto As String
            Get
                Return rm.GetString("CorreoCliente_asunto")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_autorizador As String
            Get
                Return rm.GetString("CorreoCliente_autorizador")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_autorizador_desactualizado As String
            Get
                Return rm.GetString("CorreoCliente_autorizador_desactualizado")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_eRRORESTRUCTURA As String
            Get
                Return rm.GetString("CorreoCliente_eRRORESTRUCTURA")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_errorMica As String
            Get
                Return rm.GetString("CorreoCliente_errorMica")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_errorMovil As String
            Get
                Return rm.GetString("CorreoCliente_errorMovil")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_indefinida As String
            Get
                Return rm.GetString("CorreoCliente_indefinida")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_indeterminada As String
            Get
                Return rm.GetString("CorreoCliente_indeterminada")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_local As String
            Get
                Return rm.GetString("CorreoCliente_local")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_mensual As String
            Get
                Return rm.GetString("CorreoCliente_mensual")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_prueba As String
            Get
                Return rm.GetString("CorreoCliente_prueba")
            End Get
        End Property
        Friend ReadOnly Property CorreoCliente_trimestral As String
            Get
                Return rm.GetString("CorreoCliente_trimestral")
            End Get
        End Property
        Friend ReadOnly Property FalloConsulta As String
            Get
                Return rm.GetString("FalloConsulta")
            End Get
        End Property
        Friend ReadOnly Property IngresandoConsultaAzure As String
            Get
                Return rm.GetString("IngresandoConsultaAzure")
            End Get
        End Property
        Friend ReadOnly Property SinInternet As String
            Get
                Return rm.GetString("SinInternet")
            End Get
        End Property
        Friend ReadOnly Property SinRutFuncionario As String
            Get
                Return rm.GetString("SinRutFuncionario")
            End Get
        End Property
        Friend ReadOnly Property acordarancosatdi As String
            Get
                Return rm.GetString("acordarancosatdi")
            End Get
        End Property
        Friend ReadOnly Property ambosmcerror As String
            Get
                Return rm.GetString("ambosmcerror")
            End Get
        End Property
        Friend ReadOnly Property caducidad As String
            Get
                Return rm.GetString("caducidad")
            End Get
        End Property
        Friend ReadOnly Property caracteres As String
            Get
                Return rm.GetString("caracteres")
            End Get
        End Property
        Friend ReadOnly Property caracteristicasPC As String
            Get
                Return rm.GetString("caracteristicasPC")
            End Get
        End Property
        Friend ReadOnly Property conInforme As String
            Get
                Return rm.GetString("conInforme")
            End Get
        End Property
        Friend ReadOnly Property correoAplic As String
            Get
                Return rm.GetString("correoAplic")
            End Get
        End Property
        Friend ReadOnly Property correoTestimonio2 As String
            Get
                Return rm.GetString("correoTestimonio2")
            End Get
        End Property
        Friend ReadOnly Property correoUsuario As String
            Get
                Return rm.GetString("correoUsuario")
            End Get
        End Property
        Friend ReadOnly Property datosAplicacion As String
            Get
                Return rm.GetString("datosAplicacion")
            End Get
        End Property
        Friend ReadOnly Property empresaInstobrint As String
            Get
                Return rm.GetString("empresaInstobrint")
            End Get
        End Property
        Friend ReadOnly Property escribadescontento As String
            Get
                Return rm.GetString("escribadescontento")
            End Get
        End Property
        Friend ReadOnly Property frmTestimonio_DameBD_Abrir_bbdd As String
            Get
                Return rm.GetString("frmTestimonio_DameBD_Abrir_bbdd")
            End Get
        End Property
        Friend ReadOnly Property general_Error_al_abrir As String
            Get
                Return rm.GetString("general_Error_al_abrir")
            End Get
        End Property
        Friend ReadOnly Property idioma_Portugues As String
            Get
                Return rm.GetString("idioma_Portugues")
            End Get
        End Property
        Friend ReadOnly Property implemque As String
            Get
                Return rm.GetString("implemque")
            End Get
        End Property
        Friend ReadOnly Property info As String
            Get
                Return rm.GetString("info")
            End Get
        End Property
        Friend ReadOnly Property mientras5 As String
            Get
                Return rm.GetString("mientras5")
            End Get
        End Property
        Friend ReadOnly Property mientras501 As String
            Get
                Return rm.GetString("mientras501")
            End Get
        End Property
        Friend ReadOnly Property mientras502 As String
            Get
                Return rm.GetString("mientras502")
            End Get
        End Property
        Friend ReadOnly Property sinNet As String
            Get
                Return rm.GetString("sinNet")
            End Get
        End Property
        Friend ReadOnly Property tabla As String
            Get
                Return rm.GetString("tabla")
            End Get
        End Property
        Friend ReadOnly Property version1 As String
            Get
                Return rm.GetString("version1")
            End Get
        End Property
        Friend ReadOnly Property versiondobtnida_Procesador As String
            Get
                Return rm.GetString("versiondobtnida_Procesador")
            End Get
        End Property
        Friend ReadOnly Property versionobtnidaGestion As String
            Get
                Return rm.GetString("versionobtnidaGestion")
            End Get
        End Property
    End Module
End Namespace
