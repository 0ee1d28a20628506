' The licence types 023_CajaTPV compares ObtenerTipoLic with (Utilidades.Monedero.TipoLic), named by its callers.
Namespace Utilidades
    Public NotInheritable Class Monedero
        Public Enum TipoLic
            Demo = 0
            Cache = 1
            Completa = 2
        End Enum
    End Class
End Namespace
