' Utilidades.Constantes: values 033_Productos reads.
Namespace Global.Utilidades
    Public Class Constantes
        Public Const bytes2KB As Integer = 1024
        Public Const tamMaxImagenKB As Integer = 200
        Public Const terminoNO As String = "NO"
    End Class
End Namespace
