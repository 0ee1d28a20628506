Namespace My.Resources

    ''' <summary>
    ''' The part's own resources: the SQL fragments frmDiseñoFolio's designer code joins around its
    ''' values (the saved sheet-label designs in tb_etiquetas).
    ''' </summary>
    Friend Module Resources
        Friend ReadOnly Property sqlDiseñoEtiquetas_SelectTamAnchoAlto As String = "SELECT AltoEtiqueta, AnchoEtiqueta FROM tb_etiquetas WHERE DiscoProcesador = '"
        Friend ReadOnly Property sqlDiseñoEtiquetas_Where_CodigoEtiqueta As String = "' ORDER BY Codigo DESC"
        Friend ReadOnly Property sqlDiseñoEtiquetas_Select_ConfiguracionCuestionario As String = "SELECT * FROM tb_etiquetas WHERE Codigo = "
        Friend ReadOnly Property sqlDiseñoEtiquetas_CheckAcentosCodEtiq_A As String = "SELECT AltoEtiqueta FROM tb_etiquetas WHERE Codigo = "
        Friend ReadOnly Property sqlDiseñoEtiquetas_CheckAcentosCodEtiq_B As String = ""
    End Module
End Namespace
