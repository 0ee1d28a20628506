' The part's own resources: the entries its code reads (frmBonos' texts and queries, frmHistorial's two button images,
' blank placeholders). The table and column names are those of the vouchers' tables (CONSUMOSBONOS, Configuracion).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Friend Const Access2003_Descripcion As String = "provider=microsoft.jet.oledb.4.0;"
        Friend Const Access2007_Descripcion As String = "provider=microsoft.ace.oledb.12.0;"
        Friend Const proveedorOLEDB As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
        Friend Const BarraBaja As String = "."
        Friend Const FR As String = "esp"
        Friend Const consultaIdiomas As String = "SELECT idioma FROM Configuracion"
        Friend Const idioma As String = "idioma"
        Friend Const consConex As String = "SELECT * FROM Configuracion"
        Friend Const NOMDISCO As String = "NumeroDisco"
        Friend Const NOMPROC As String = "NumeroProcesador"
        Friend Const SelecConexion As String = "Seleccione la base de datos"
        Friend Const Filtro_formularioSeleccionTienda As String = "Base de datos (*.mdb;*.accdb)|*.mdb;*.accdb"
        Friend Const No_FichBD As String = "No se pudo abrir la base de datos: "
        Friend Const bono_servicios As String = "servicios"
        Friend Const consultaBonos1 As String = "SELECT * FROM CONSUMOSBONOS WHERE Caducidad>=#"
        Friend Const consultaBonos2 As String = "# AND CodCliente="
        Friend Const consultaBonos13 As String = "SELECT * FROM CONSUMOSBONOS WHERE CodCliente="
        Friend Const consultaBonos4 As String = " ORDER BY numero"
        Friend Const slqDetBonos As String = "SELECT * FROM CONSUMOSBONOS WHERE numero="
        Friend Const List As String = "List"
        Friend Const numero As String = "numero"
        Friend Const indice As String = "indice"
        Friend Const sesionesutilizadas As String = "sesionesutilizadas"
        Friend Const empleado As String = "empleado"
        Friend Const fechaconsumo As String = "fechaconsumo"
        Friend Const observaciones As String = "observaciones"
        Friend Const nombreservicio As String = "nombreservicio"
        Friend Const Eliminar As String = "Eliminar"
        Friend Const preguntaDetalleFac As String = "¿Desea eliminar este consumo?"
        Friend Const atencion As String = "Atención"
        Friend Const Advertencia As String = "Advertencia"
        Friend Const ConsumoEliminado As String = "Consumo eliminado del bono "
        Friend Const Producto As String = "Producto: "
        Friend Const UseSistema As String = " AND Sistema=True"

        Friend ReadOnly Property imprimir_ticket_24px() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(24, 24)
            End Get
        End Property

        Friend ReadOnly Property imprimir_de_ticket_24px() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(24, 24)
            End Get
        End Property
    End Module
End Namespace
