' Builds a chart of sales by payment method for one year, or for one year compared with a second,
' optionally limited to one month. The caller's instance acts only as a launcher. It builds a
' separate worker instance, copies the period parameters into it and runs the worker's
' ProcesarDatos on a new thread. While that runs, a wait form is shown, and afterwards frmGrafico
' is opened with one of two embedded reports. The worker empties TEMPORAL and reads each sales
' source for every requested period. It reads a cloud database file first when its constructor
' found a valid update date, and then always reads the local database. Each source row becomes one
' or two rows keyed by payment name and period label, and these are inserted into TEMPORAL in one
' Update before two listing records are written.
Option Explicit On

Imports Utilidades
Imports System.Threading
Imports System.Data.OleDb
Imports App.Resources

''' <summary>
''' Every report uses two instances of this class. The one the caller creates only launches the work
''' and shows the forms. The one built inside MostrarReportXFormasDePago holds the period fields and
''' does the data work on its own thread, with the connections its own constructor created.
''' </summary>
Public Class GraficosVentasXFormaPago
#Region "Atributos"
    ''' <summary>
    ''' Filled by the constructor from the first EMPRESA row and left as an empty string when that
    ''' table has no rows. ProcesarDatos writes it into the listing record with its single quotes
    ''' doubled.
    ''' </summary>
    Private _RazonSocialEmpresa$ = ""
    ''' <summary>
    ''' Read from the same EMPRESA row as the legal name, with the same empty-string default.
    ''' </summary>
    Private _NombreEmpresa$ = ""
#End Region
#Region "Definición Objetos"
    ''' <summary>
    ''' Built from AppConfig.SQLCONEXION. The constructor reads EMPRESA and UA through it, and the
    ''' local-mode queries run on it. Every AppConfig.NombreFormaPago lookup also receives it,
    ''' including the lookups made inside the cloud block.
    ''' </summary>
    Private cn As ConexionBD
    ''' <summary>
    ''' Built from AppConfig.OLECONEXION2, the same string the data adapter in ProcesarDatos uses.
    ''' TEMPORAL is emptied through it and both listing records are written through it.
    ''' </summary>
    Private cnE As ConexionBD
    ''' <summary>
    ''' Only passed on to the worker instance so that it is constructed with the same flag.
    ''' </summary>
    Private _esMigracion As Boolean
    Private _conexionOle As OleDbConnection
    ''' <summary>
    ''' Position and size of the wait forms. They are also handed to the worker's constructor, which
    ''' expects them.
    ''' </summary>
    Private _posEspera As Point
    Private _tamEspera As Size
    Private _colorear As Colorear
    Private _redimensionar As Redimensionar
    Private _idioma As String

    'Creación del hilo del componente.
    Private _informe As GraficosVentasXFormaPago
    ''' <summary>
    ''' Thread that runs the worker's ProcesarDatos. The launcher polls its IsAlive property to know
    ''' when TEMPORAL has been filled.
    ''' </summary>
    Dim _hilo As Thread
#End Region
#Region "Atributos"
    ''' <summary>
    ''' Start and end of the period, taken from AppConfig.InicioPeriodo and FinPeriodo for the first
    ''' year and month only. They are written into the listing record as short date text, so that
    ''' text follows the current culture.
    ''' </summary>
    Private _fechaIni As Date
    Private _fechaFin As Date

    ''' <summary>
    ''' First year. Every query is built with it, and its rows carry it in their period label.
    ''' </summary>
    Private _anyoInf As Integer
    ''' <summary>
    ''' Comparison year. When it is above zero, each query is run a second time with the first
    ''' year's text replaced by this one, and those rows are labelled with it. Zero skips every
    ''' second run.
    ''' </summary>
    Private _anyo2Inf As Integer
    ''' <summary>
    ''' Month filter. Above zero, it adds a month condition to each query and turns each period
    ''' label into month name plus year. At zero, queries cover the whole year and labels hold just
    ''' the year.
    ''' </summary>
    Private _mesInf As Integer
    Private _tipoGrafico As Integer

    ''' <summary>
    ''' When True, the IDENTIFICADOR_ALBARAN query is added in both cloud and local modes.
    ''' </summary>
    Private _listCompleto As Boolean
    ''' <summary>
    ''' Report title stored in the second record written after the rows are saved.
    ''' </summary>
    Private _tituloInf As String
    Private _cargado As Boolean = False

    Private _empleado As Empleado
    ''' <summary>
    ''' Parsed from UA.FECHULACT by the constructor. It is set only when the stored text is longer
    ''' than eight characters.
    ''' </summary>
    Private _fechaUltAct As DateTime
    ''' <summary>
    ''' Set together with _fechaUltAct. When True, ProcesarDatos reads the cloud database file
    ''' before the local data, provided that file exists in the startup folder.
    ''' </summary>
    Private _nube As Boolean = False
#End Region

#Region "Métodos del Componente"

    ''' <summary>
    ''' Método constructor del componente para inicializar los objetos necesarios para el funcionamiento del gráfico de ventas por forma de pago.
    ''' </summary>
    ''' <param name="_posicionEspera">Punto donde se situa la espera de carga de la interface del componente</param>
    ''' <param name="_tamañoEspera">Tamaño de la espera de carga de la interface del componente</param>
    ''' <param name="_idiomaTrad">Idioma en el que se va a traducir</param>
    ''' <param name="_migracion">Si es migración o no</param>
    Public Sub New(ByVal _posicionEspera As Point, ByVal _tamañoEspera As Size, ByVal _idiomaTrad As String, ByVal _migracion As Boolean)

        'Se inicializan la conexiones de Ventas y Central
        Me.cn = New ConexionBD(AppConfig.SQLCONEXION)
        ' Each instance creates its own pair of connections. The worker built for each report
        ' therefore uses its own cn and cnE rather than the launcher's.
        Me.cnE = New ConexionBD(AppConfig.OLECONEXION2)
        Me._esMigracion = _migracion

        Me._conexionOle = AppConfig.SQLCONEXION
        Me._posEspera = _posicionEspera
        Me._tamEspera = _tamañoEspera
        Me._colorear = AppConfig.Colorear
        Me._redimensionar = AppConfig.Redimensionar
        Me._idioma = _idiomaTrad

        ' Only the first EMPRESA row is read. ISNULL already maps NULL columns to empty strings,
        ' so the IsDBNull checks below act only as a second guard. An empty table leaves both
        ' names as empty strings.
        Dim idEmpresaAct As DataTableReader = cn.ConsultaBD_DataTableReader("SELECT isnull(RazonSocialEmpre,'') as RazonSocialEmpre, isnull(NombreEmpre,'') as NombreEmpre, isnull(TradImagenEmpresa,'') as TradImagenEmpresa FROM EMPRESA")
        If idEmpresaAct.Read Then
            _RazonSocialEmpresa = IIf(IsDBNull(idEmpresaAct.Item("RazonSocialEmpre")), "", idEmpresaAct.Item("RazonSocialEmpre"))
            _NombreEmpresa = IIf(IsDBNull(idEmpresaAct.Item("NombreEmpre")), "", idEmpresaAct.Item("NombreEmpre"))
        End If

        ' Reads the last-update value stored for the table named by UA_VENCIM_TAB. This value
        ' alone decides whether this instance also reads the cloud data.
        idEmpresaAct = cn.ConsultaBD_DataTableReader("select FECHULACT FROM UA where NOMBRETABLA='" & UA_VENCIM_TAB & "'")
        If idEmpresaAct.Read Then
            If Not IsDBNull(idEmpresaAct("FECHULACT")) Then
                ' A NULL value or text of eight characters or fewer leaves _nube False, so the
                ' report then runs in local mode only.
                If idEmpresaAct("FECHULACT").ToString.Length > 8 Then
                    ' ParseExact demands the full pattern, including exactly two fractional-second
                    ' digits, under invariant rules. Any text longer than eight characters that
                    ' does not match throws here, and the constructor fails before _nube is set.
                    _fechaUltAct = DateTime.ParseExact(idEmpresaAct("FECHULACT"), "yyyy-MM-dd HH:mm:ss.ff", System.Globalization.DateTimeFormatInfo.InvariantInfo)

                    Me._nube = True

                End If
            End If
        End If
        idEmpresaAct.Close()
    End Sub


    ''' <summary>
    ''' Runs one report from start to finish. The chart form opens only after the worker thread has
    ''' ended and the second wait form has closed. A _mes of zero means the whole year, and an
    ''' _anyo2 of zero means a single period with no comparison.
    ''' </summary>
    Public Sub MostrarReportXFormasDePago(ByVal _titulo As String, ByVal _anyo As Integer, ByVal _anyo2 As Integer, ByVal _mes As Integer, ByVal List_Completo As Boolean, ByVal tiendaSel As String)

        ' The worker goes through the constructor again. It repeats the EMPRESA and UA reads, so
        ' its own company name and _nube flag are set before its thread starts.
        _informe = New GraficosVentasXFormaPago(_posEspera, _tamEspera, _idioma, _esMigracion)

        'Parámetros visibles
        _informe._anyoInf = _anyo
        ' All worker fields are assigned before Start, so the thread reads these values instead of
        ' the defaults.
        _informe._anyo2Inf = _anyo2
        _informe._mesInf = _mes
        'Parámetros ocultos
        _informe._listCompleto = List_Completo
        ' The period bounds depend only on the first year and the month. The comparison year is
        ' never turned into dates here.
        _informe._fechaIni = AppConfig.InicioPeriodo(_anyo, _mes)
        _informe._fechaFin = AppConfig.FinPeriodo(_anyo, _mes)
        _informe._tituloInf = _titulo

        'Inicializa el Hilo para procesar el informe en paralelo.
        _hilo = New Thread(AddressOf _informe.ProcesarDatos)    'Hilo
        ' A new Thread is a foreground thread by default, so the process stays alive until
        ' ProcesarDatos returns.
        _hilo.Start()       'Iniciar el hilo

        'Muestra la pantalla de espera
        Dim Espera As New frmEspera(AppConfig.SQLCONEXION, _posEspera, _tamEspera, Me._colorear, Me._redimensionar, _idioma, True)
        ' Show is modeless, so control returns at once to the polling loop below.
        Espera.Show()

        'Mientras el hilo no haya acabado...
        Dim _cargando As Boolean = False
        Do
            ' IsAlive is sampled once per pass. On the pass where it turns False, the wait form is
            ' closed, and the loop condition then ends the loop.
            _cargando = _hilo.IsAlive
            ' DoEvents lets the wait form and the rest of the UI handle their messages while this
            ' thread spins. Without it, the form would not repaint until the worker finished.
            Application.DoEvents()

            'Si el Hilo ha terminado se cierra la espera.
            If Not _cargando Then
                Espera.Cerrar()
            End If
        Loop While _cargando

        ' A second wait form is built with the last argument False and shown with ShowDialog. It
        ' blocks here until it is closed, so the chart form is only created afterwards.
        Espera = New frmEspera(_conexionOle, _posEspera, _tamEspera, Me._colorear, Me._redimensionar, _idioma, False)
        Espera.ShowDialog

        Dim temp As New frmGrafico
        ' A comparison year above zero selects the first resource and zero selects the second.
        ' This matches whether ProcesarDatos wrote second-period rows into TEMPORAL.
        If _anyo2 > 0 Then
            temp.ReportViewer1.LocalReport.ReportEmbeddedResource = My.Resources.InfVentasXClientesAComparacionDosAños_v1
        Else
            temp.ReportViewer1.LocalReport.ReportEmbeddedResource = My.Resources.InfVentasXClientesComparacionDosAños_v1
        End If
        ' Show is modeless, so this method returns while the chart is still open.
        temp.Show()

    End Sub

#End Region
    ''' <summary>
    ''' Carga en la tabla temporal los importes por forma de pago de los periodos elegidos y registra el listado.
    ''' </summary>
    Private Sub ProcesarDatos()
        ' Each query below is built from a header constant, the year, an optional month condition
        ' and a closing constant, and is then read row by row. _sentencia keeps the first-year
        ' statement of the current source, so the second-year run can be derived from it by text
        ' replacement.
        Dim _sentencia As String = ""
        ' TEMPORAL is emptied first so the inserts at the end hold only this run's rows. Rows left
        ' from an earlier report would otherwise stay in the table next to the new ones.
        cnE.GrabacionBD("DELETE FROM " & TEMPORAL)
        Dim _iDRow As DataTableReader
        Dim _dt As New DataTable
        ' The adapter covers the whole TEMPORAL table. Only its InsertCommand is set, which is
        ' enough because every row in _dt is added new, so Update issues only inserts.
        Dim _dataSetCom As New OleDbDataAdapter(SELECT___FROM & TEMPORAL, AppConfig.OLECONEXION2)
        Dim _commandBuText As New OleDbCommandBuilder(_dataSetCom)
        ' GetInsertCommand(True) names the parameters after the columns. The builder takes the
        ' table and column list from the adapter's SELECT.
        _dataSetCom.InsertCommand = _commandBuText.GetInsertCommand(True)

        ' Filled right after the DELETE, so _dt takes TEMPORAL's columns, against which every Item
        ' assignment below is checked. An unknown column name throws.
        _dataSetCom.Fill(_dt)

        'Si se permite pasar los datos a la nube en el caso de haber optado por ello
        If Me._nube Then

            ' The cloud data is a file named by NUBE in the application's startup folder. If the
            ' file is missing, the whole cloud block is skipped and only local data is collected,
            ' even with _nube True.
            Dim _cadenaNube As String = NUBE
            If System.IO.File.Exists(Application.StartupPath & BACKSLASH & _cadenaNube) Then

                Dim _db_Nube As ConexionBD
                Dim _conexion_Nube As OleDbConnection
                ' The connection string is the FICHERO prefix, the full file path and the
                ' SEGURIDAD_INFO suffix, joined in that order.
                Dim _OLECONEXION As String = FICHERO & Application.StartupPath & BACKSLASH & _cadenaNube & SEGURIDAD_INFO
                _conexion_Nube = New OleDbConnection(_OLECONEXION)
                ' A newly created OleDbConnection starts Closed, so this check always opens it.
                If _conexion_Nube.State = ConnectionState.Closed Then
                    _conexion_Nube.Open()
                End If
                ' The source queries below go through this wrapper on the file. Payment names are
                ' still looked up through cn in the local database.
                _db_Nube = New ConexionBD(_conexion_Nube)

                ' First cloud source: the CABECERA_TABLA_VENTAS statement for the first year, with
                ' CONDICION_MES_TICKET added when a month is set and CONDICION_NO_ELIMINADO
                ' appended last.
                _sentencia = CABECERA_TABLA_VENTAS & Me._anyoInf
                If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_TICKET & Me._mesInf
                _sentencia = _sentencia & CONDICION_NO_ELIMINADO
                _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                ' Each source row is classified by COL_VISA. A row equal to TIPO_PAGO_TARJETA
                ' yields two rows. Any other row yields one row with its IMPOTOTAL amount, named
                ' after the query's RazonSocialEmpre column.
                Do While _iDRow.Read
                    Dim _temp As DataRow = _dt.NewRow
                    ' A card row produces two chart rows. The first holds the card amount
                    ' (IMPOTAR) under the VISA payment name. The second holds IMPORECIB under the
                    ' name for NOMBRE_FORMA_PAGO_51, and only that second row gets the period
                    ' label here. The first row copies it just before the update.
                    If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                        ' FormatNumber rounds the amount to AppConfig.VALOR_TOTAL_LINEA_VENTA
                        ' decimal places and returns it as text, which is what the column
                        ' receives.
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                        ' The card row is added before its partner is even created. The label copy
                        ' at the end relies on the partner being the very next row in _dt.
                        _dt.Rows.Add(_temp)

                        _temp = _dt.NewRow
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        ' With month 3 and year 2014, the label is the name CambiarNombreMes
                        ' returns for 3, then SEPARADOR_METADATA, then 2014. With month 0, the
                        ' label stays 2014.
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    Else
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        ' Non-card rows take their payment name straight from the RazonSocialEmpre
                        ' column of the query result, not from AppConfig.NombreFormaPago.
                        _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    End If
                    ' Adds either the single non-card row or the second, labelled row of a card
                    ' pair.
                    _dt.Rows.Add(_temp)
                Loop

                'Si hubiera dos periodos
                If Me._anyo2Inf > 0 Then
                    ' String.Replace changes every occurrence of the first year's digits, for
                    ' example 2014 to 2013. The month condition stays, so the second run covers
                    ' the same month of the other year. The statement must therefore contain those
                    ' digits only where the year goes.
                    _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                    _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                    Do While _iDRow.Read
                        Dim _temp As DataRow = _dt.NewRow
                        ' Same mapping as the first-year run. Only the period label uses _anyo2Inf
                        ' instead of _anyoInf.
                        If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                            _dt.Rows.Add(_temp)

                            _temp = _dt.NewRow
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        Else
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        End If
                        _dt.Rows.Add(_temp)
                    Loop
                End If

                ' Extra cloud source used only for a full listing: the CABECERA_SELECT___FROM
                ' statement, CONDICION_MES_FACTURA when a month is set, and IDENTIFICADOR_ALBARAN
                ' last.
                If Me._listCompleto Then

                    _sentencia = CABECERA_SELECT___FROM & Me._anyoInf
                    If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_FACTURA & Me._mesInf
                    _sentencia = _sentencia & IDENTIFICADOR_ALBARAN
                    _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)

                    Do While _iDRow.Read
                        Dim _temp As DataRow = _dt.NewRow
                        If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                            _dt.Rows.Add(_temp)

                            _temp = _dt.NewRow
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                            _temp.Item(AÑO_PAR) = Me._anyoInf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                        Else
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                            _temp.Item(AÑO_PAR) = Me._anyoInf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                        End If
                        _dt.Rows.Add(_temp)
                    Loop

                    If Me._anyo2Inf > 0 Then
                        ' At this point _sentencia holds the first-year statement just built for
                        ' this source, so the replacement yields its second-year form.
                        _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                        _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)

                        Do While _iDRow.Read
                            Dim _temp As DataRow = _dt.NewRow
                            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                                _dt.Rows.Add(_temp)

                                _temp = _dt.NewRow
                                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                                _temp.Item(AÑO_PAR) = Me._anyo2Inf
                                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                            Else
                                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                                _temp.Item(AÑO_PAR) = Me._anyo2Inf
                                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                            End If
                            _dt.Rows.Add(_temp)
                        Loop
                    End If

                End If

                ' Cloud counter query for FILTRO_MOSTRADOR_ABONO. The year comes before the
                ' filter, and every amount read is negated, so these rows lower the totals of
                ' their payment name.
                _sentencia = CABECERA_VENTAS_MOSTRADOR & Me._anyoInf & FILTRO_MOSTRADOR_ABONO
                If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_MOSTRADOR & Me._mesInf
                _sentencia = _sentencia & CONDICION_MOSTRADOR
                _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                Do While _iDRow.Read
                    Dim _temp As DataRow = _dt.NewRow
                    If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                        ' The unary minus is applied to the text FormatNumber returns, which late
                        ' binding converts to a number first. An amount of 12.5 is stored as
                        ' -12.5, and in a card pair both rows are negated.
                        _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                        _dt.Rows.Add(_temp)

                        _temp = _dt.NewRow
                        _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    Else
                        _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    End If
                    _dt.Rows.Add(_temp)
                Loop

                If Me._anyo2Inf > 0 Then
                    ' Second-year counter run with the same negation. Replace finds the first year
                    ' inside the statement built with FILTRO_MOSTRADOR_ABONO.
                    _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                    _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                    Do While _iDRow.Read
                        Dim _temp As DataRow = _dt.NewRow
                        If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                            _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                            _dt.Rows.Add(_temp)

                            _temp = _dt.NewRow
                            _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        Else
                            _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        End If
                        _dt.Rows.Add(_temp)
                    Loop
                End If

                ' The same counter statement with FILTRO_MOSTRADOR_VENTA. These amounts keep their
                ' sign, so a payment name's counter total is sales minus the rows above.
                _sentencia = CABECERA_VENTAS_MOSTRADOR & Me._anyoInf & FILTRO_MOSTRADOR_VENTA
                If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_MOSTRADOR & Me._mesInf
                _sentencia = _sentencia & CONDICION_MOSTRADOR
                _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                Do While _iDRow.Read
                    Dim _temp As DataRow = _dt.NewRow
                    If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                        _dt.Rows.Add(_temp)

                        _temp = _dt.NewRow
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    Else
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    End If
                    _dt.Rows.Add(_temp)
                Loop

                If Me._anyo2Inf > 0 Then
                    _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                    _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                    Do While _iDRow.Read
                        Dim _temp As DataRow = _dt.NewRow
                        If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                            _dt.Rows.Add(_temp)

                            _temp = _dt.NewRow
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        Else
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        End If
                        _dt.Rows.Add(_temp)
                    Loop
                End If

                'FACTURAS DE CLIENTES
                '***************************
                _sentencia = CABECERA_FACTURA_DE_CLIENTE & Me._anyoInf
                ' Customer invoice source, using CONDICION_MES_GENERAL as month filter and
                ' IDENTIFICADOR_FCLIE last. Unlike every other source, its non-card rows take the
                ' IMPOFACTURA amount instead of IMPOTOTAL.
                If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_GENERAL & Me._mesInf
                _sentencia = _sentencia & IDENTIFICADOR_FCLIE
                _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)
                Do While _iDRow.Read
                    Dim _temp As DataRow = _dt.NewRow
                    If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                        _dt.Rows.Add(_temp)

                        _temp = _dt.NewRow
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    Else
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOFACTURA), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                        _temp.Item(AÑO_PAR) = Me._anyoInf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                    End If
                    _dt.Rows.Add(_temp)
                Loop

                If Me._anyo2Inf > 0 Then
                    ' Second-year invoices, built by the same year replacement on the invoice
                    ' statement.
                    _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                    _iDRow = _db_Nube.ConsultaBD_DataTableReader(_sentencia)

                    Do While _iDRow.Read
                        Dim _temp As DataRow = _dt.NewRow
                        If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                            _dt.Rows.Add(_temp)

                            _temp = _dt.NewRow
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        Else
                            _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOFACTURA), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                            _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                            _temp.Item(AÑO_PAR) = Me._anyo2Inf
                            If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                        End If
                        _dt.Rows.Add(_temp)
                    Loop
                End If

                ' Releases the cloud file connection once every cloud query has run. Nothing after
                ' this point reads through _db_Nube.
                _conexion_Nube.Dispose()

            End If

        End If

        'MODO LOCAL

        _sentencia = CABECERA_TABLA_VENTAS & Me._anyoInf
        ' Local mode runs whether or not the cloud block ran, and it appends to the same _dt. With
        ' cloud data present, a payment name can therefore appear in rows from both databases.
        If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_TICKET & Me._mesInf
        _sentencia = _sentencia & CONDICION_NO_ELIMINADO
        _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
        Do While _iDRow.Read
            Dim _temp As DataRow = _dt.NewRow
            ' Same card split as in the cloud block: the IMPOTAR row without a label, then the
            ' IMPORECIB row with one.
            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                _dt.Rows.Add(_temp)

                _temp = _dt.NewRow
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            Else
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            End If
            _dt.Rows.Add(_temp)
        Loop

        'Si hubiera dos periodos
        If Me._anyo2Inf > 0 Then
            ' Second local ticket run for the comparison year, derived by replacing the year text
            ' in the statement just used.
            _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                Else
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                End If
                _dt.Rows.Add(_temp)
            Loop
        End If

        ' Store sales are read only in local mode, with CONDICION_MES_TIENDA as month filter and
        ' CONDICION_TIENDA appended last. Rows map the same way as the ticket source.
        _sentencia = CABECERA_VENTAS_TIENDA & Me._anyoInf
        If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_TIENDA & Me._mesInf
        _sentencia = _sentencia & CONDICION_TIENDA
        _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
        Do While _iDRow.Read
            Dim _temp As DataRow = _dt.NewRow
            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                _dt.Rows.Add(_temp)

                _temp = _dt.NewRow
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            Else
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            End If
            _dt.Rows.Add(_temp)
        Loop

        If Me._anyo2Inf > 0 Then
            ' Comparison-year run of the store statement, by the same replacement.
            _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                Else
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                End If
                _dt.Rows.Add(_temp)
            Loop
        End If

        ' The IDENTIFICADOR_ALBARAN source runs locally under the same _listCompleto condition as
        ' in the cloud block.
        If Me._listCompleto Then

            _sentencia = CABECERA_SELECT___FROM & Me._anyoInf
            If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_FACTURA & Me._mesInf
            _sentencia = _sentencia & IDENTIFICADOR_ALBARAN
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)

            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyoInf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                Else
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyoInf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
                End If
                _dt.Rows.Add(_temp)
            Loop

            If Me._anyo2Inf > 0 Then
                ' Replace works on the statement just built for this source, so the month
                ' condition and IDENTIFICADOR_ALBARAN stay as they are.
                _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
                _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)

                Do While _iDRow.Read
                    Dim _temp As DataRow = _dt.NewRow
                    If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                        _dt.Rows.Add(_temp)

                        _temp = _dt.NewRow
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                        _temp.Item(AÑO_PAR) = Me._anyo2Inf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                    Else
                        _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                        _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                        _temp.Item(AÑO_PAR) = Me._anyo2Inf
                        If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                    End If
                    _dt.Rows.Add(_temp)
                Loop
            End If

        End If

        ' Local counter sales are read in two passes. Rows matched by FILTRO_MOSTRADOR_ABONO are
        ' stored negative here, and rows matched by FILTRO_MOSTRADOR_VENTA are stored positive
        ' further down. The cloud block splits its counter queries in the same way.
        _sentencia = CABECERA_VENTAS_MOSTRADOR & Me._anyoInf & FILTRO_MOSTRADOR_ABONO
        ' The month condition goes between the filter and CONDICION_MOSTRADOR, and is left out
        ' when the month is zero.
        If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_MOSTRADOR & Me._mesInf
        _sentencia = _sentencia & CONDICION_MOSTRADOR
        _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
        Do While _iDRow.Read
            Dim _temp As DataRow = _dt.NewRow
            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                ' Both rows of a card pair from this pass are negated, the card amount and the
                ' received amount alike.
                _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                _dt.Rows.Add(_temp)

                _temp = _dt.NewRow
                _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            Else
                _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            End If
            _dt.Rows.Add(_temp)
        Loop

        If Me._anyo2Inf > 0 Then
            ' Comparison-year counter run, negated in the same way.
            _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                Else
                    _temp.Item(TIPO__PRECIO) = -FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                End If
                _dt.Rows.Add(_temp)
            Loop
        End If

        ' Counter rows matched by FILTRO_MOSTRADOR_VENTA, stored with their own sign.
        _sentencia = CABECERA_VENTAS_MOSTRADOR & Me._anyoInf & FILTRO_MOSTRADOR_VENTA
        If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_MOSTRADOR & Me._mesInf
        _sentencia = _sentencia & CONDICION_MOSTRADOR
        _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
        Do While _iDRow.Read
            Dim _temp As DataRow = _dt.NewRow
            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                _dt.Rows.Add(_temp)

                _temp = _dt.NewRow
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            Else
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            End If
            _dt.Rows.Add(_temp)
        Loop

        If Me._anyo2Inf > 0 Then
            _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                Else
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTOTAL), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                End If
                _dt.Rows.Add(_temp)
            Loop
        End If

        'FACTURAS DE CLIENTES
        '***************************
        _sentencia = CABECERA_FACTURA_DE_CLIENTE & Me._anyoInf
        ' Local customer invoices. Non-card rows again use IMPOFACTURA, and the month filter is
        ' CONDICION_MES_GENERAL.
        If Me._mesInf > 0 Then _sentencia = _sentencia & CONDICION_MES_GENERAL & Me._mesInf
        _sentencia = _sentencia & IDENTIFICADOR_FCLIE
        _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)
        Do While _iDRow.Read
            Dim _temp As DataRow = _dt.NewRow
            If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                _dt.Rows.Add(_temp)

                _temp = _dt.NewRow
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            Else
                _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOFACTURA), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                _temp.Item(AÑO_PAR) = Me._anyoInf
                If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyoInf
            End If
            _dt.Rows.Add(_temp)
        Loop

        If Me._anyo2Inf > 0 Then
            ' Second-year invoices from the local database, via the same year replacement.
            _sentencia = _sentencia.Replace(Me._anyoInf, Me._anyo2Inf)
            _iDRow = cn.ConsultaBD_DataTableReader(_sentencia)

            Do While _iDRow.Read
                Dim _temp As DataRow = _dt.NewRow
                If _iDRow.Item(COL_VISA) = TIPO_PAGO_TARJETA Then
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOTAR), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, MONEY_TYPE_VISA)
                    _dt.Rows.Add(_temp)

                    _temp = _dt.NewRow
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPORECIB), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = AppConfig.NombreFormaPago(cn, NOMBRE_FORMA_PAGO_51)
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                Else
                    _temp.Item(TIPO__PRECIO) = FormatNumber(_iDRow.Item(IMPOFACTURA), AppConfig.VALOR_TOTAL_LINEA_VENTA)
                    _temp.Item(NOMBRE_TIPO_PAGO) = _iDRow.Item("RazonSocialEmpre")
                    _temp.Item(AÑO_PAR) = Me._anyo2Inf
                    If Me._mesInf > 0 Then _temp.Item(AÑO_PAR) = AppConfig.CambiarNombreMes(Me._mesInf) & SEPARADOR_METADATA & Me._anyo2Inf
                End If
                _dt.Rows.Add(_temp)
            Loop
        End If


        ' Each card row takes the period label of the cash row added right after it.
        For _i As Integer = 0 To _dt.Rows.Count - 2
            ' Only rows 0 to Count-2 are checked, because the last row is never the first half of
            ' a card pair: each pair is added together with its labelled row last. For rows [card
            ' with no label, received 2014, other 2014], only the first row changes, taking 2014.
            ' With zero or one row the loop does not run.
            If IsDBNull(_dt.Rows(_i).Item(AÑO_PAR)) Then _dt.Rows(_i).Item(AÑO_PAR) = _dt.Rows(_i + 1).Item(AÑO_PAR)
        Next

        ' Update sends every row still in the Added state through the InsertCommand. Nothing
        ' reaches TEMPORAL before this single call, so an error in any query above leaves the
        ' table empty.
        _dataSetCom.Update(_dt)
        Dim _insertado As Integer
        ' Records the listing. The company name has each single quote doubled so it stays inside
        ' its SQL literal, turning A'B into A''B. The period bounds are written as short date text
        ' in the current culture.
        _insertado = cnE.GrabacionBD(INSERTAR_NUEVO_LISTADO & Replace(_RazonSocialEmpresa, "'", "''") & WHERE_FECHA & Me._fechaIni.ToShortDateString & SINTAXIS_IGUAL___CONSTANTE3 & Me._fechaFin.ToShortDateString & CIERRE_LISTADO)

        Dim id As Integer
        ' Second record carrying the report title, also with single quotes doubled. It is written
        ' only after the rows and the first record.
        id = cnE.GrabacionBD(FIN_COMANDO & Replace(Me._tituloInf, "'", "''") & PRIMERA_CONSULTA3)

    End Sub

End Class
