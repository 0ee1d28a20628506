' Values the product windows read from Principal.
Partial Public Class Principal
    Public Const ARGB_VALOR_ON_COD_COLOR_ETIQUETAS As Integer = 255
    Public Const LONGITUD_COD_COLOR_ETIQUETAS As Integer = 0
    Public Const RANGO_COLORES_ETIQUETAS As Integer = 19
    Public Const OPERANDO_COLORES As Integer = 1
    Public Const ValorFilaMinimoProductos As Integer = 0
    Public Const Valor_minimo_Control As Integer = 0
    Public Const Valor_Inicial As Integer = 0
End Class
