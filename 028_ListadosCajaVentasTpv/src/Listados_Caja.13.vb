Partial Public Class Listados_Caja

    ''' <summary>
    ''' For a host that shows the listing itself (010's till closing): the connections and the wait window's place,
    ''' colours and size; the rest as the full constructor leaves it for a day's listing of that shop.
    ''' </summary>
    Public Sub New(_conexion As OleDb.OleDbConnection, _conexionInformes As OleDb.OleDbConnection, _posicionEspera As Point, _tamañoEspera As Size,
                   _colorEspera As Utilidades.Colorear, _tamEspera As Utilidades.Redimensionar, _tiendaSel As String, _usuario As String, _migracion As Boolean)
        Me.New(_conexion, _conexionInformes, "", "", _migracion, Today, Today, False, _tiendaSel)
        Location = _posicionEspera
        Dimensions = _tamañoEspera
        Coloring = _colorEspera
        Resizing = _tamEspera
    End Sub

    ''' <summary>
    ''' The daily ticket listing from _desde to _hasta, run behind the wait window and shown. The user, employee,
    ''' company and container arguments of the caller have no field in this class and are not used.
    ''' </summary>
    Public Sub CrearListadoCajaDiariaGeneralFormatoTicket(_hasta As Date, _desde As Date, _List_Completo As Boolean, _usuario As String, _codEmpleado As Long,
                                                          _codEmpresa As Integer, _Resumido As Boolean, _ignorarImporteEnvases As Double, _calcImporteEnvases As Boolean)
        StartDate = _desde
        EndDate = _hasta
        FullListing = _List_Completo
        GroupTotals = _Resumido
        MostrarListado.Lanzar(AddressOf CrearListadoCajaDiariaGeneralFormatoTicket, DataConnection, ReportConnection, "informes",
                              "Listados_Caja_Ventas_Tpv.CajaDiariaFormatoTicket.rdlc", Location, Dimensions, Coloring, Resizing, Language, IsMigration)
    End Sub

End Class
