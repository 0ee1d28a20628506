Imports Utilidades
Imports System.Data.OleDb
Imports App.Resources

Partial Public Class GraficosCaja
#Region "Atributos"

    Dim Description As String = ""
    Dim HeaderText2 As String = ""

    Dim DbConnection, RecordingDb As ConexionBD

    Dim IsCompact As Boolean

    Dim OleConnection As OleDbConnection

    Dim Location As Point
    Dim FormSize As Size

    Dim _colorizer As Colorear
    Dim _resizer As Redimensionar

    Dim Subtitle As String

    Dim Worker As GraficosCaja

    Dim WorkerThread As Threading.Thread

    Dim _fromDate, _toDate As Date

    Dim BoxNumber, _year2, _month1, _month2 As Integer

    Dim IncludeAll As Boolean

    Dim Observations As String

    Dim IsCompared As Boolean

    Dim _employee As Empleado

    Dim DateFormat As String

    Dim _usesLegacyProvider As Boolean

    Dim _parsedDate As Date
    Dim UseExternalFile As Boolean

    Dim _waitTimeout As Integer
#End Region

#Region "Constructor"
    '---  - NOMBRE: GraficosCaja()
    Public Sub New(_posicionEspera As Point, _tamañoEspera As Size, _idiomaTrad As String, _migracion As Boolean)

        ' These defaults are set before any query so they hold when a query returns no row. The
        ' constructor queries the database on every New, including each worker instance built by
        ' the methods below.
        IsCompared = False

        DateFormat = Comunes.REPORT_FACTURACION

        _usesLegacyProvider = False
        UseExternalFile = False

        _waitTimeout = 0

        ' The working database serves both queries here. RecordingDb points at the current
        ' database.
        DbConnection = New ConexionBD(AppConfig.gc_BD_Trabajo)
        RecordingDb = New ConexionBD(AppConfig.gc_BD_Actual)

        IsCompact = _migracion

        OleConnection = AppConfig.gc_BD_Trabajo
        Location = _posicionEspera
        FormSize = _tamañoEspera

        _colorizer = AppConfig.gc_Colorear
        _resizer = AppConfig.gc_Redimensionar

        Subtitle = _idiomaTrad

        'Obtener datos tienda
        Dim dr As DataTableReader = DbConnection.ConsultaBD_DataTableReader(Comunes.CONSULTA_TIENDAS_INFODB)

        ' With no store row, Description and HeaderText2 keep their empty defaults.
        If dr.Read Then
            Description = CStr(IIf(IsDBNull(dr.Item("Address")), "", dr.Item("Address")))
            HeaderText2 = CStr(IIf(IsDBNull(dr.Item("Telephone")), "", dr.Item("Telephone")))
        End If

        ' LCase makes the MySQL/MariaDB check case-insensitive. Only these providers switch to the
        ' filtered report date format.
        If LCase(DbConnection._conexion.ConnectionString).Contains(Comunes.BD_MYSQL) Or _
            LCase(DbConnection._conexion.ConnectionString).Contains(Comunes.BD_MARIADB) Then
            _usesLegacyProvider = True
            DateFormat = Comunes.REPORT_FACTURACION_FILTRADA
        End If

        dr = DbConnection.ConsultaBD_DataTableReader(Comunes.CONSULTA_HORACIERRE)

        If dr.Read Then
            ' IsDBNull returns a Boolean, and False converts to zero, so this branch runs only
            ' when column 11 holds a value.
            If IsDBNull(dr.Item(11)) = CInt(Constantes.CONSTANTE_ZERO) Then
                ' Values no longer than CONSTANTE_DOS are skipped, so _parsedDate keeps its
                ' default and UseExternalFile stays False.
                If dr.Item(11).ToString.Length > CInt(Constantes.CONSTANTE_DOS) Then
                    ' ParseExact uses the invariant culture, so the result does not depend on
                    ' regional settings. A value that does not match FORMATO_HORA_CIERRE throws
                    ' here and the constructor fails.
                    _parsedDate = Date.ParseExact(CStr(dr.Item(11)), FORMATO_HORA_CIERRE, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                    UseExternalFile = True
                End If
            End If
        End If

        dr.Close()

    End Sub


#End Region

#Region "Métodos Publicos"

#Region "Métodos GraficosCaja"
    ''' <summary>
    '''     - NOMBRE: MostrarReportXDias(_titulo, _desde, _hasta, List_Completo, tiendaSel, formato, comparado)
    '''     - DESCRIPCION: Método que carga en la aplicación el diseño de gráficos de Tarta o de Barra por días.
    '''                    El grafico mostrará los datos obtenidos por las fechas relacionadas.
    ''' </summary>
    ''' <param name="_titulo"> Título del contenedor de la gráfica  </param>
    ''' <param name="_desde">  Se introduce la fecha de inicio, por la cual se quieren ver los datos  </param>
    ''' <param name="_hasta">  Se introduce la fecha final, por la cual se quieren ver los datos     </param>
    ''' <param name="List_Completo"> Si es verdadero, se verán los datos más detallados, sino no se verán     </param>
    ''' <param name="tiendaSel"></param>
    ''' <param name="formato">Tipo de grafico: Grafico de Tarta o Barra</param>
    Public Sub MostrarReportXDias( _titulo As String, _desde As Date, _hasta As Date, List_Completo As Boolean, _
                                  tiendaSel As String, formato As String, comparado As Boolean)

        ' Each call builds a separate instance, so the worker thread writes only to its own fields
        ' and never to this form's fields. Its constructor repeats the store and closing-time
        ' queries.
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)
        Worker._fromDate = _desde
        Worker._toDate = _hasta
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo
        Worker.IsCompared = comparado

        ' The thread runs on Worker, so the range and flags must be assigned before Start.
        WorkerThread = New Threading.Thread(AddressOf Worker.FillAndSaveMonthlyReport)

        WorkerThread.Start()

        ' This first wait screen takes its arguments straight from AppConfig. The second one uses
        ' this instance's copies and Subtitle.
        Dim espera As New frmEspera(AppConfig.gc_BD_Trabajo, Location, FormSize, AppConfig.gc_Colorear, AppConfig.gc_Redimensionar, AppConfig.gc_IdiomaTrad, False)

        espera.Show()

        Dim thologin As Boolean = False

        ' IsAlive is polled while DoEvents keeps the UI thread pumping messages, so the wait
        ' screen stays responsive. Finalizar runs once, in the pass where the thread is seen
        ' finished, and then the loop exits.
        Do
            thologin = WorkerThread.IsAlive

            Application.DoEvents()

            If thologin = False Then
                espera.Cerrar()
            End If
        Loop While thologin

        ' ShowDialog blocks until the second wait screen closes, so the chart form opens only
        ' after it.
        espera = New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle)

        espera.ShowDialog

        Dim tituloGrafico As New frmGrafico

        ' If formato matches neither constant, no embedded report is assigned before the form is
        ' shown.
        If comparado Then
            Select Case formato
                Case Comunes.GRAFICO_TARTA
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARADO_DIA_TARTA
                Case Comunes.GRAFICO_BARRAS
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARADO_DIA_BARRAS
            End Select
        Else
            Select Case formato
                Case Comunes.GRAFICO_TARTA
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_DIA_TARTA
                Case Comunes.GRAFICO_BARRAS
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_DIA_BARRAS
            End Select

        End If

        tituloGrafico.Show()

    End Sub
    ''' <summary>
    '''     - NOMBRE: MostrarReportXMeses(_titulo, _desde, _hasta, List_Completo, tiendaSel, formato, comparado)
    '''     - DESCRIPCION: Método que carga en la aplicación el diseño de gráficos de Tarta o de Barra por meses.
    '''                    El grafico mostrará los datos obtenidos a partir de las fechas relacionadas.
    ''' </summary>
    ''' <param name="_titulo"> Título del contenedor de la gráfica          </param>
    ''' <param name="_desde">  Se introduce la fecha de inicio, por la cual se quieren ver los datos  </param>
    ''' <param name="_hasta">  Se introduce la fecha final, por la cual se quieren ver los datos     </param>
    ''' <param name="List_Completo"> Si es verdadero, se verán los datos más detallados, sino no se verán     </param>
    ''' <param name="tiendaSel"></param> 
    ''' <param name="formato">Tipo de grafico: Grafico de Tarta o Barra</param>
    Public Sub MostrarReportXMeses(_titulo As String, _desde As Date, _hasta As Date, List_Completo As Boolean, _
                                       tiendaSel As String, formato As String, comparado As Boolean)

        ' Same sequence as MostrarReportXDias, but RefreshCalendarData runs on the worker for
        ' month ranges.
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)
        Worker._fromDate = _desde
        Worker._toDate = _hasta
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo
        Worker.IsCompared = comparado

        WorkerThread = New Threading.Thread(AddressOf Worker.RefreshCalendarData)

        WorkerThread.Start()

        Dim espera As New frmEspera(AppConfig.gc_BD_Trabajo, Location, FormSize, AppConfig.gc_Colorear, AppConfig.gc_Redimensionar, AppConfig.gc_IdiomaTrad, False)

        espera.Show()

        Dim thologin As Boolean = False

        Do
            thologin = WorkerThread.IsAlive

            Application.DoEvents()

            If thologin = False Then
                espera.Cerrar()
            End If
        Loop While thologin

        espera = New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle)

        espera.ShowDialog

        Dim tituloGrafico As New frmGrafico

        If comparado Then
            Select Case formato
                Case Comunes.GRAFICO_TARTA
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARADO_MES_TARTA
                Case Comunes.GRAFICO_BARRAS
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARADO_MES_BARRAS
            End Select
        Else
            Select Case formato
                Case Comunes.GRAFICO_TARTA
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_MES_TARTA
                Case Comunes.GRAFICO_BARRAS
                    tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_MES_BARRAS
            End Select
        End If

        tituloGrafico.Show()

    End Sub
    ''' <summary>
    '''     - NOMBRE: MostrarComparacionAnyos(_titulo, _anyo1, _anyo2, List_Completo, tiendaSel, formato)
    '''     - DESCRIPCION: Método que carga en la aplicación el diseño de gráficos de Tarta o de Barra, mediante los años que se seleccionen.
    '''                    El grafico mostrará los datos obtenidos a partir de los años seleccionados.
    ''' </summary>
    ''' <param name="_titulo"> Título del contenedor de la gráfica          </param>
    ''' <param name="_anyo1">  Introduce el año por el cual quieres ver los datos  </param>
    ''' <param name="_anyo2">  Introduce el año por el cual quieres ver los datos   </param>
    ''' <param name="List_Completo"> Si es verdadero, se verán los datos más detallados, sino no se verán     </param>
    ''' <param name="tiendaSel"></param>
    Public Sub MostrarComparacionAnyos(_titulo As String, _anyo1 As Integer, _anyo2 As Integer, List_Completo As Boolean, _
                                      tiendaSel As String, formato As String)

        ' Year comparisons pass years instead of dates: the first year goes into BoxNumber and the
        ' second into _year2.
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)
        Worker.BoxNumber = _anyo1
        Worker._year2 = _anyo2
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo
        ' IsCompared is always True here, whatever the caller wants, and only the comparison
        ' report resources are used below.
        Worker.IsCompared = True

        ' FillReportTable must find BoxNumber and _year2 set before the thread starts.
        WorkerThread = New Threading.Thread(AddressOf Worker.FillReportTable)

        WorkerThread.Start()

        Dim espera As New frmEspera(AppConfig.gc_BD_Trabajo, Location, FormSize, AppConfig.gc_Colorear, AppConfig.gc_Redimensionar, AppConfig.gc_IdiomaTrad, False)

        espera.Show()

        Dim thologin As Boolean = False

        Do
            thologin = WorkerThread.IsAlive

            Application.DoEvents()

            If thologin = False Then
                espera.Cerrar()
            End If
        Loop While thologin

        espera = New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle)


        ' The dialog result is not kept. The chart opens however the wait screen closes.
        espera.ShowDialog()

        Dim tituloGrafico As New frmGrafico

        Select Case formato
            Case Comunes.GRAFICO_TARTA
                tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARACION_TARTA
            Case Comunes.GRAFICO_BARRAS
                tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARACION_BARRAS
        End Select

        tituloGrafico.Show()

    End Sub
    ''' <summary>
    '''     - NOMBRE: MostrarComparacionMeses(_titulo, _anyo1, _anyo2, _mes1, _mes2, List_Completo, tiendaSel, formato)
    '''     - DESCRIPCION: Método que carga en la aplicación el diseño de gráficos de Tarta o de Barra mediante los meses y años que se han seleccionado.
    '''                    El grafico mostrará los datos obtenidos a partir de los meses y años seleccionados.
    ''' </summary>
    ''' <param name="_titulo"> Título del contenedor de la gráfica  </param>
    ''' <param name="_anyo1">  Introduce el año por el cual quieres ver los datos  </param>
    ''' <param name="_anyo2">  Introduce el año por el cual quieres ver los datos   </param>
    ''' <param name="_mes1">   Introduce el mes de inicio por el cual quieres ver los datos  </param>
    ''' <param name="_mes2">   Introduce el mes final por el cual quieres ver los datos   </param>
    ''' <param name="List_Completo"> Si es verdadero, se verán los datos más detallados, sino no se verán     </param>
    ''' <param name="tiendaSel"></param> 
    ''' <param name="formato">Tipo de grafico: Grafico de Tarta o Barra</param>
    Public Sub MostrarComparacionMeses(_titulo As String, _anyo1 As Integer, _anyo2 As Integer, _mes1 As Integer, _mes2 As Integer, List_Completo As Boolean, _
                                      tiendaSel As String, formato As String)

        ' For month comparisons each month is paired with its year: BoxNumber with _month1, and
        ' _year2 with _month2.
        Worker = New GraficosCaja(Location, FormSize, Subtitle, IsCompact)
        Worker.BoxNumber = _anyo1
        Worker._month1 = _mes1
        Worker._year2 = _anyo2
        Worker._month2 = _mes2
        Worker.IncludeAll = List_Completo
        Worker.Observations = _titulo
        Worker.IsCompared = True

        WorkerThread = New Threading.Thread(AddressOf Worker.BuildMonthlyReport)

        WorkerThread.Start()

        Dim espera As New frmEspera(AppConfig.gc_BD_Trabajo, Location, FormSize, AppConfig.gc_Colorear, AppConfig.gc_Redimensionar, AppConfig.gc_IdiomaTrad, False)

        espera.Show()

        Dim thologin As Boolean = False

        Do
            thologin = WorkerThread.IsAlive

            Application.DoEvents()

            If thologin = False Then
                espera.Cerrar()
            End If
        Loop While thologin

        ' Unlike the other three methods, this wait screen receives an extra True argument.
        espera = New frmEspera(OleConnection, Location, FormSize, _colorizer, _resizer, Subtitle, True)

        espera.ShowDialog

        Dim tituloGrafico As New frmGrafico

        ' Month comparisons reuse the year comparison report resources. Pie or bar is chosen only
        ' by formato.
        Select Case formato
            Case Comunes.GRAFICO_TARTA
                tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARACION_TARTA
            Case Comunes.GRAFICO_BARRAS
                tituloGrafico.ReportViewer1.LocalReport.ReportEmbeddedResource = REPORT_GRAFICO_COMPARACION_BARRAS
        End Select

        tituloGrafico.Show()

    End Sub
#End Region

#End Region
End Class
