''' <summary>
''' Table and columns of the update reminder (ComprobarActualizacion), and the text format of its date.
''' </summary>
Module Constantes
    Public Const cs_Comprobar_Actualizacion As String = "Comprobar_Actualizacion"
    Public Const cs_VersionActual As String = "version_actual"
    Public Const cs_FechaSigActualiacion As String = "fecha_sig_actualiacion"
    Public Const cs_ReintentosAct As String = "reintentos_act"
    Public Const cs_FormatoFecha As String = "dd/MM/yyyy"
End Module
