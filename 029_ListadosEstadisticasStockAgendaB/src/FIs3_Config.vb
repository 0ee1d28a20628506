''' <summary>
''' Settings frmEspera reads: the language its texts are written in, which needs no translation.
''' </summary>
Friend Module FIs3_Config
    Public Const V_IDIOMA_DEFECTO As String = "Español"
End Module
