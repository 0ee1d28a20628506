Namespace Buscar_Actualizaciones
Partial Public Class CompruebaAz
    ''' <summary>
    ''' The internet check of the shared library (Redimensionar.ExisteConexionInternet).
    ''' </summary>
    Private Function TieneConexionAInternet() As Boolean
        Return New Utilidades.Redimensionar(bd._conexion, disco_num, proc).ExisteConexionInternet()
    End Function
End Class
End Namespace
