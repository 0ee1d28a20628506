Namespace Utilidades
''' <summary>
''' The names 003 (CompruebaAz) uses: fCadAz is the expiry date the online check gives, which
''' RegOkWin records (AzureExpiryDate); proc is the processor code (Procedure).
''' </summary>
Partial Public Class Utilidades1
    Public Property fCadAz As DateTime
        Get
            Return AzureExpiryDate
        End Get
        Set(value As DateTime)
            AzureExpiryDate = value
        End Set
    End Property

    Public ReadOnly Property proc As String
        Get
            Return Procedure
        End Get
    End Property
End Class
End Namespace
