Namespace FuncionesPrograma
    ''' <summary>
    ''' Whether the data-migration module is installed; while it is, ConexionBD adapts the queries and
    ''' queues the writes for migration (see ConexionBD.New and GrabacionPendiente).
    ''' </summary>
    Public NotInheritable Class ImportacionesDatos
        Public Shared Modulo_Migraciones_Instalada As Boolean = False
    End Class
End Namespace
