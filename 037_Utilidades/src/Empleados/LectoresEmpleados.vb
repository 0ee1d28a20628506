' Readers of hidden numbers and texts that 014_Empleados names (cF, cW, Textos.Obtener, Valores.Obtener).
' They decode nothing: they hand on to the library's existing readers (EmbeddedData). Their resources are not
' in the repository, so at run time they throw, as the code does without them.
Namespace Empleados

    Public Module LectoresEmpleados
        Public Function cF(offset As Integer) As Integer
            Return EmbeddedData.EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Function cW(offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function

        ' Hidden literals of the workstation query (connection prefix, file, SQL, two columns): their places in the
        ' pool are not in the code, so they stay empty.
        Public ReadOnly sLit1, sLit11, sLit23, sLit92, sLit93 As String
    End Module

    Public Class Textos
        Public Shared Function Obtener(offset As Integer) As String
            Return EmbeddedData.StringPool.ReadString(offset)
        End Function
    End Class

    Public Class Valores
        Public Shared Function Obtener(offset As Integer) As Integer
            Return EmbeddedData.EmbeddedIntReader.ReadInt32(offset)
        End Function
    End Class

End Namespace
