' Constants, globals and enums the product windows name, with the values their callers imply.
Public Module Globales

    ' Numbers and flags
    Public Const Num0 As Integer = 0
    Public Const Num1 As Integer = 1
    Public Const NumTrue As Integer = 1
    Public Const NumFalse As Integer = 0
    Public Const NumCuatro As Integer = 4
    Public Const NumColor255 As Integer = 255
    Public Const GrisClaro As Integer = 255
    Public Const gc_Cero As Integer = 0
    Public Const gc_Uno As Integer = 1
    Public Const gc_Falso As Boolean = False
    Public Const Const_F As Boolean = False
    Public Const Const_V As Boolean = True
    Public Const EnterKey As Integer = 13
    Public Const ActivarZoom As Boolean = True
    ' The "all" buttons of the touch panels carry no value.
    Public ReadOnly gc_DBNull_Value As Object = Nothing

    ' Touch panels
    Public Const NumInicioColores As Integer = 0
    Public Const IncrColores As Integer = 1
    Public Const NumVisibleLabel As Integer = 0
    Public Const AligTexto As ContentAlignment = ContentAlignment.MiddleCenter
    Public Const SizeMode As PictureBoxSizeMode = PictureBoxSizeMode.Zoom
    Public Const FuenteBoton As String = "Microsoft Sans Serif"
    Public Const TextoBotonTodos As String = "TODOS"
    Public Const ETIQUETA_COLOR_LIBRE As Integer = 15
    Public Const s_Filtro_Secciones As String = ""
    Public Const s_sqlColores As String = "SELECT Seccion, Seccion AS Nombre, Imagen, ID, Color FROM GSeccion ORDER BY Seccion"
    Public Const PROVEEDORES As String = "Proveedores"
    Public Const SECCION As String = "GSeccion"
    Public Const EDITORIALES As String = "GEditorial"
    Public Const COD_PROVEEDORES As Integer = 0
    Public Const NOMBRE_PROVEEDORES As Integer = 1
    Public Const TIPO_IVA_PROVEEDORES As Integer = 2
    Public Const N_FACTURA_PROVEEDORES As Integer = 3
    Public Const ORDEN_PROVEEDORES As Integer = 4
    Public Const COLOR_PROVEEDORES As Integer = 5

    ' Licence
    Public Const TipoLicenciaA As String = "Demo"
    Public Const LIC_DEMO As String = "Demo"

    ' Texts
    Public Const LITerror As String = "error"
    Public Const Lit340 As String = "Aviso"
    Public Const Lit929 As String = "La imagen no puede superar los 200 KB."
    Public Const Lit937 As String = "Seleccionar imagen"
    Public Const Lit938 As String = "Imágenes|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
    Public Const Lit1631 As String = "Precio por"
    Public Const Lit1650 As String = "precio x kilo"
    Public Const mensaje1 As String = "Código de barras"
    Public Const TextoCodigoEnOtro As String = "El código ya está asignado al producto: "
    Public Const PrimerSeparadorProductos As String = "|"
    Public Const gc_delimitador_largo As String = "|"

    ' Product grid columns (FMFamilia) and barcode grid (ArticulosPadresHijos)
    Public Const c_campcodigo_productos As String = "Codigo"
    Public Const c_campnombre_productos As String = "Familia"
    Public Const c_camp_cod_barras As String = "Codigo"
    Public Const Lit1401 As String = "Codigo"
    Public Const ID_WEB As String = "IdArticulo"
    Public Const gc_Id As String = "ID"
    Public Const c_ordenLista As String = "IdArticulo"
    Public Const c_codigo As String = "Codigo"
    Public Const c_nombre As String = "Familia"
    Public Const c_precio As String = "Precio"
    Public Const c_seccion As String = "Seccion"
    Public Const c_impuesto As String = "Impuesto"
    Public Const c_impuesto2 As String = "Impuesto2"
    Public Const c_coste As String = "Coste"
    Public Const c_margen As String = "Margen"
    Public Const c_entrada As String = "Entrada"
    Public Const c_salida As String = "Salida"
    Public Const c_stockMinimo As String = "StockMinimo"
    Public Const c_stock As String = "Stock"
    Public Const c_ci As String = "CI"
    Public Const c_comida As String = "MostrarEnCaja"
    Public Const c_tipo_iva As String = "TipoVenta"
    Public Const c_imagen As String = "Imagen"
    Public Const c_color As String = "Color"
    Public Const c_posicion As String = "Posicion"
    Public Const c_unidad As String = "Unidad"

    ' Elaborated products: ingredients
    Public Const c_ConsultarIngredientes As String = "SELECT i.CodIngrediente, f.Familia, i.Cantidad, i.Lote, i.FechaCaducidad, f.Coste FROM Ingredientes AS i INNER JOIN FMFamilia AS f ON f.IdArticulo = i.CodIngrediente WHERE i.CodProducto = "
    Public Const c_ingredientesDisponibles As String = "SELECT IdArticulo, Codigo, Familia AS Articulo, Unidad, Coste FROM FMFamilia WHERE Inhibido=0 ORDER BY Familia"
    Public Const c_cod_ingrediente As String = "CodIngrediente"
    Public Const c_lote As String = "Lote"
    Public Const c_cantidad As String = "Cantidad"
    Public Const c_ing_codigoIngrediente As String = "codigoIngrediente"
    Public Const c_ing_LOTE As String = "Lote"
    Public Const c_ing_fechaCaducidad As String = "FechaCaducidad"
    Public Const c_ing_cantidad As String = "CantidadIng"
    Public Const ColIngNombre As String = "NombreIng"
    Public Const ColIngCantidad As String = "CantidadIng"
    Public Const colIngProd_id As String = "IdArticulo"
    Public Const colIngCoste_unit As String = "Coste"
    Public Const colIngUnidades As String = "Unidad"
    Public Const ColIngProdNombre As String = "Articulo"
    Public Const c_formatoSQLFiltro As String = "{0} LIKE '%{1}%'"
    Public Const c_NO As Integer = 0
    Public Const c_todoNormal As Integer = 1

    ' Textile colours and sizes (My.Resources.Prendas)
    Public Const gc_Campo_Id As String = "@Id"
    Public Const NOM_ID_BBDD As String = "Id"
    Public Const NOM_ID_ELEMENTO As String = "IdElemento"
    Public Const NOM_NOMBRE As String = "Nombre"
    Public Const NOM_BBDD_PANTONE As String = "Pantone"
    Public Const NOM_TALLA As String = "Talla"

    Public Const Valor_Inicial As Integer = Principal.Valor_Inicial
    Public Const ExisteCodigoBarras As String = "El código de barras ya está asignado al producto: "
    Public Const Mensaje As String = "Aviso"
    Public Const NTraducc5 As String = "Antes de seguir, termine los datos del producto."
    Public Const NTraduccion33 As String = "Aviso"
    Public Const str_SinDatos As Integer = -1
    Public Const licDemo As String = "2"
    Public Const GRIDBUSQUEDAUTOCodigo As String = "Codigo"
    Public Const _NomTablaP As String = "Codigo"
    Public Const _CampoCodPto As String = "CodigoPadre"
    Public bd_decimales As Integer = 2

    Public ReadOnly Property La_Imagen_Por_Defecto As Image
        Get
            Return My.Resources.noimage
        End Get
    End Property

    ' Screen options (1 shows the part)
    Public gVerSegundoImpuesto As Integer = 0
    Public gNumeroBotonesDesplazamientos As Integer = 1
    Public gMostrarEnCaja As Integer = 1
    Public gModoVentaUnidades As Integer = 1
    Public gFrOpcPrecios As Integer = 1
    Public gFrOpcCodigos As Integer = 1
    Public gFrOpcCaracteristicas As Integer = 1
    Public vTipoLetraProductos As Integer = 0

End Module

Public Enum enumTipoVentaProductos
    UnidadesProducto = 0
    PesoProducto = 1
End Enum

Public Enum EnumTiposCaducidad
    No = 0
    Si = 1
    EsTemporal = 2
End Enum

Public Class VariablesGlobales
    ' GConfiguracion key whose Valor says whether this is the local or the server database.
    Public Const G_BaseDeDatos As String = "BASEDEDATOS"

    Public Shared Function cons_prod_papel(esLibro As Boolean) As String
        Return "SELECT * FROM FMFamilia WHERE Inhibido=0 ORDER BY Familia"
    End Function
End Class

' Texts the book window reads by key.
Public Class Idioma
    Private Shared ReadOnly Datos As New Dictionary(Of String, String) From {
        {"ExisteCodComp", "Ya existe un producto con ese código: "},
        {"CarpImgProd", "Imagen="},
        {"CarpImgProdMin", ", "},
        {"Imagen", "ID="},
        {"ID", "ID"},
        {"ImgTamGrand", "La imagen no puede superar los 200 KB."}}
    Private Shared ReadOnly Captions As New Dictionary(Of String, String) From {
        {"WarningTitle", "Aviso"},
        {"BtnCargImage", "Cargar imagen"},
        {"MsgBoxInfoTitl", "Información"}}

    Public Shared Function RetDato(clave As String) As String
        Return If(Datos.ContainsKey(clave), Datos(clave), clave)
    End Function

    Public Shared Function RetCap(clave As String) As String
        Return If(Captions.ContainsKey(clave), Captions(clave), clave)
    End Function
End Class

' Forms the windows clear their shared instance to: none.
Public Class formularios
    Public Shared ReadOnly Ventas As Form = Nothing
End Class
