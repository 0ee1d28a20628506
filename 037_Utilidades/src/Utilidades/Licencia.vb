' Licence types that part 005 compares with Utilidades1.ObtenerTipoLic (1: expired, the value its callers treat as
' such; the licence itself is read from hidden data).
Namespace Utilidades
    Public Enum enumLicencia
        Completo = 0
        Caducada = 1
        Versionado = 2
    End Enum

    Public Enum TipoLic
        Caducado = 1
    End Enum
End Namespace
