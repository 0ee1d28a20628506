' Reader of hidden strings that 028_ListadosCajaVentasTpv calls (CajaData.StringTable.DecodeString):
' it hands on to the existing reader, EmbeddedData.StringPool, and decodes nothing itself.
Namespace Global.CajaData
    Public Class StringTable
        Public Shared Function DecodeString(offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class
End Namespace
