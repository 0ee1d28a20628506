' Names frm_Precios uses: its constants, SQL texts and small holders.

Friend Module Constantes
    Public Const SEPARADOR As String = "\"
    Public Const CARPETA_AYUDA As String = "Ayuda"

    ' IdAudio of the speech hint for each mode.
    Public Const VOZ_PRECIOS_PRODUCTOS As String = "PreciosProductos"
    Public Const VOZ_PRECIOS_SERVICIOS As String = "PreciosServicios"
    Public Const VOZ_PRECIOS_IMPUESTOS As String = "PreciosImpuestos"

    ' Licence type of an expired module, as Button3 compares ObtenerTipoLic with 0.
    Public Const lic_cad As Integer = 0

    ' The system whose PRODUCTOS table is changed: its cost column is COSTE or COMPRA.
    Public Enum sistemas
        life10
        life11
        winewin
    End Enum
    Public Sistema As sistemas = sistemas.life10

    ' The language of the screens (column frasesidioma).
    Public Const sqlBytesIdioma As String = "SELECT frasesidioma FROM mt_Empresa"
End Module

Friend Class constantesSql
    Public Const RUTA_BASEDATOS As String = "\RedDOTNET.mdb"
    Public Const SQL_OBTENER_DISCO_Y_PRO As String = "SELECT DiscoDuro AS Disco_duro, Procesador FROM UsuarioInstalador"
    Public Const RUTA_SQLPRECIOS As String = "datos\Precios.mdb"
    Public Const SPANISH As String = "spanish"
    Public Const ACTUALIZAR_APLICACION_PUNTO As String = "."
    Public Const ACCESSCONF As String = "data source="
    Public Const ACCESSDATA As String = "server="
End Class

Friend Class SQLPrestashop
    ' The settings (codigo, valor) of an online-shop connection.
    Public Shared Function SQL_Cargar_Conexion(idConexion As Integer) As String
        Return "SELECT codigo, valor FROM Conexiones_Prestashop WHERE IdConexion = " & idConexion
    End Function
End Class

' The empty slot the form's instance is set to when it closes.
Friend Class FormHolder
    Public Shared ReadOnly Value As frm_Precios = Nothing
End Class

' What a supplier's button holds: its values in the order they are given (First, Second, ...).
Friend Class DatosProveedor
    Public ReadOnly First As String, Second As String, Third As String, Fourth As String, Fifth As String
    Public Sub New(first As String, second As String, third As String, fourth As String, fifth As String)
        Me.First = first : Me.Second = second : Me.Third = third : Me.Fourth = fourth : Me.Fifth = fifth
    End Sub
End Class
