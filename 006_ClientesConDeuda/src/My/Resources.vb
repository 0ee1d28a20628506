' The part's own resources (My/Resources.resx), with the entries its code reads. Their values are coded texts of the
' program (read through Utilidades.Encriptar.DesEncriptar): hidden, so they are not in the file and read as Nothing.
' In the global My namespace: SharedState (namespace CustomerDebtSupport, outside the root namespace) reads them.
Namespace Global.My.Resources
    Friend Module Resources
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("ClientesConDeuda.Resources", GetType(Resources).Assembly)
        Friend ReadOnly Property Libre44 As String
            Get
                Return rm.GetString("Libre44")
            End Get
        End Property
        Friend ReadOnly Property Libre45 As String
            Get
                Return rm.GetString("Libre45")
            End Get
        End Property
        Friend ReadOnly Property Libre46 As String
            Get
                Return rm.GetString("Libre46")
            End Get
        End Property
        Friend ReadOnly Property Libre47 As String
            Get
                Return rm.GetString("Libre47")
            End Get
        End Property
        Friend ReadOnly Property Libre48 As String
            Get
                Return rm.GetString("Libre48")
            End Get
        End Property
        Friend ReadOnly Property Libre49 As String
            Get
                Return rm.GetString("Libre49")
            End Get
        End Property
        Friend ReadOnly Property Libre50 As String
            Get
                Return rm.GetString("Libre50")
            End Get
        End Property
        Friend ReadOnly Property Libre51 As String
            Get
                Return rm.GetString("Libre51")
            End Get
        End Property
        Friend ReadOnly Property Libre52 As String
            Get
                Return rm.GetString("Libre52")
            End Get
        End Property
        Friend ReadOnly Property Libre53 As String
            Get
                Return rm.GetString("Libre53")
            End Get
        End Property
        Friend ReadOnly Property Libre54 As String
            Get
                Return rm.GetString("Libre54")
            End Get
        End Property
        Friend ReadOnly Property Libre55 As String
            Get
                Return rm.GetString("Libre55")
            End Get
        End Property
        Friend ReadOnly Property Libre56 As String
            Get
                Return rm.GetString("Libre56")
            End Get
        End Property
        Friend ReadOnly Property Libre57 As String
            Get
                Return rm.GetString("Libre57")
            End Get
        End Property
        Friend ReadOnly Property Libre58 As String
            Get
                Return rm.GetString("Libre58")
            End Get
        End Property
        Friend ReadOnly Property Libre59 As String
            Get
                Return rm.GetString("Libre59")
            End Get
        End Property
        Friend ReadOnly Property Libre60 As String
            Get
                Return rm.GetString("Libre60")
            End Get
        End Property
        Friend ReadOnly Property Libre61 As String
            Get
                Return rm.GetString("Libre61")
            End Get
        End Property
        Friend ReadOnly Property Libre62 As String
            Get
                Return rm.GetString("Libre62")
            End Get
        End Property
        Friend ReadOnly Property Libre63 As String
            Get
                Return rm.GetString("Libre63")
            End Get
        End Property
        Friend ReadOnly Property Libre64 As String
            Get
                Return rm.GetString("Libre64")
            End Get
        End Property
        Friend ReadOnly Property Libre65 As String
            Get
                Return rm.GetString("Libre65")
            End Get
        End Property
        Friend ReadOnly Property Libre66 As String
            Get
                Return rm.GetString("Libre66")
            End Get
        End Property
        Friend ReadOnly Property Libre67 As String
            Get
                Return rm.GetString("Libre67")
            End Get
        End Property
        Friend ReadOnly Property Libre68 As String
            Get
                Return rm.GetString("Libre68")
            End Get
        End Property
        Friend ReadOnly Property Libre69 As String
            Get
                Return rm.GetString("Libre69")
            End Get
        End Property
        Friend ReadOnly Property tamaño20 As String
            Get
                Return rm.GetString("tamaño20")
            End Get
        End Property
        Friend ReadOnly Property CadenaConexion As String
            Get
                Return rm.GetString("CadenaConexion")
            End Get
        End Property
    End Module
End Namespace
