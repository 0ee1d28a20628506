' The image fields LoadProductRows fills in ProductItem.
Partial Public Class frm_ProductoTexGenerico
    Partial Private Class ProductItem
        Public Url As String
        Public ThumbnailUrl As String
        Public ProductId As Long
        Public ItemId As Long
        Public Amount1 As Double
        Public Amount2 As Double
        Public Amount3 As Double
        Public Amount4 As Double
        Public BrandId As Object
        Public Quantity As Double
        Public Code As String
    End Class
End Class
