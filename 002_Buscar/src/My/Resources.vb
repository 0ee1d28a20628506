Namespace My.Resources

    ''' <summary>
    ''' The part's own resources: only the entries frm_Principal reads (its .resx is not in the
    ''' repository). Texts, table and column names.
    ''' </summary>
    Friend Module Resources
        ' Name of the regional identity number, and the query / column / fallback that replace it.
        Friend Const identificacion_regional As String = "DNI"
        Friend Const identificacion_regional_ As String = "SELECT Local FROM IdentificacionRegional"
        Friend Const Local As String = "Local"
        Friend Const Nombre_Compañia_ As String = "DNI"
        Friend Const Op As String = "TPV"
        ' Joins assembly and form type names into the key Colorear keeps the colours under.
        Friend Const Arbol_Propiedades As String = "."
        ' Lower-case pieces of a Firebird connection string.
        Friend Const FirebirdProvider As String = "firebirdsql"
        Friend Const FirebirdDriver As String = "ibprovider"
        ' Results and combos of the product-table searches (frm_Principal.10).
        Friend Const producto As String = "producto"
        Friend Const consulta_impuesto As String = "SELECT * FROM impuesto"
        Friend Const Valor As String = "Valor"
        Friend Const servicio As String = "servicio"
        Friend Const pack As String = "pack"
        Friend Const arreglo As String = "arreglo"
        Friend Const x_txt_producto As String = "x_txt_producto"
        Friend Const x_txt_pago As String = "x_txt_pago"
    End Module

End Namespace
