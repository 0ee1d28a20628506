Namespace My.Resources

    ''' <summary>
    ''' The part's own resources: only the entries frm_Principal reads (its .resx is not in the
    ''' repository). Texts, table and column names, written from the code that reads them.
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
        ' Results and combos of the product-table searches (frm_Principal.8).
        Friend Const c6dc8b6a6a19262d279af33c3564acc5 As String = "producto"
        Friend Const c01639086c1596c4920598a5dd9e4ea5e As String = "SELECT * FROM impuesto"
        Friend Const f1e1f9d16834d52e2032902bf5a61a0b As String = "Valor"
        Friend Const cd2ade13472c9a4d50618c63b4cf16ad As String = "servicio"
        Friend Const ea825e8b4e23ad2bebf16957322c9903 As String = "pack"
        Friend Const f2b3f3060859042e9a88f74ad26763eb As String = "arreglo"
        Friend Const c926356b6e4eb5db29a94f82e3998321 As String = "x_txt_producto"
        Friend Const e205801fd3cf875e238bb384efec692d As String = "x_txt_pago"
    End Module

End Namespace
