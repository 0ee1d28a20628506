''' <summary>
''' Connection pieces and the default language FrmMenu names: the local informes.mdb beside the
''' program (table paths: Disco, Procesador), and the language whose texts the designer holds.
''' </summary>
Public Module Constantes
    Public Const conexionProveedor As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source="
    Public Const conexionInformes As String = "\informes.mdb"
    Public Const constIdiomaEspanhol As String = "Castellano (Change)"
End Module
