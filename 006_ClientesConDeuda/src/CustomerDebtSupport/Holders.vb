' The empty values the forms compare with and hand on (no window open yet, no payload).
Namespace Global.CustomerDebtSupport
    Public NotInheritable Class DebtClientFormHolder
        Public Shared ReadOnly Form As ClientesConDeuda.frmClientesConDeuda = Nothing
    End Class

    Public NotInheritable Class ObjectHolder
        Public Shared ReadOnly Payload As Object = Nothing
    End Class

    Partial Module SharedState
        ''' <summary>The Access data the sales of TPVDATOS.accdb are copied into: the program's own database.</summary>
        Public ReadOnly Property DatabaseAccess As Utilidades.ConexionBD
            Get
                Return Database
            End Get
        End Property
    End Module
End Namespace

' The data file's connection prefix and its password. The password is a hidden string whose place in the program's
' resources is not in the code, so it stays empty.
Public NotInheritable Class MSAccess
    Public Const CadenaConexion_Defecto As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
    Public Shared ReadOnly PasswordBDOculto As String
End Class

' The till's point of sale, used where a copied sale names none.
Public Module Main
    Public APP_IdPuntoVenta As Integer
End Module

' Payment kinds by their key (FPago.Clave) as frmCobro compares them.
Public Enum FormasDePago
    Mixto = 6
End Enum
