' Builds employee sales reports. The constructor loads receipt parameters and a configured date
' from the database. Each Mostrar method creates a second instance of the class as a worker,
' copies the period, title, employee and list option into its fields, and runs one of the worker's
' loaders on a background thread. The calling thread polls that thread behind a wait form, then
' shows a modal wait form and opens a chart form whose report resource depends on the format.
Imports Utilidades
Imports PanelTactil
Imports System.Threading
Imports System.Globalization
Imports App.Resources
Partial Public Class GraficosVentasEmpleados
 
    ''' <summary>
    ''' Filled together with ReportCaption from the same PARAMETROS_RECIBO column; both stay empty
    ''' when SERIES returns no row or the value is null.
    ''' </summary>
    Private EmployeeName As String = ""
    Private ReportCaption As String = ""

    Private PrimaryConnection As Utilidades.ConexionBD
    Private SecondaryConnection As Utilidades.ConexionBD
    Private IsMigration As Boolean
    Private ReportConnection As OleDb.OleDbConnection


    Private WaitPosition As Point
    Private WaitSize As Size
    Private ColorScheme As Utilidades.Colorear
    Private ResizeSettings As Utilidades.Redimensionar
    Private TranslationLanguage As String
    ''' <summary>
    ''' A new instance is built per report call; its loader runs on LoadThread, so loaded data sits
    ''' in that instance's fields, not in this one's.
    ''' </summary>
    Private DataWorker As GraficosVentasEmpleados
    Private LoadThread As Thread

    Private StartDate As Date
    Private EndDate As Date


    Private SelectedYear As Integer
    Private ComparisonYear As Integer
    Private SelectedMonth As Integer
    Private Counter As Integer

    Private ShowFullList As Boolean

    Private Title As String
    Private EnableFlag As Boolean
    Private Employee As Empleado
    Private ParsedDate As Date
    ''' <summary>
    ''' Starts from embedded data and is replaced only after the configured date parses.
    ''' </summary>
    Private HasParsedDate As Boolean

    Public Sub New(ByVal _posicionEspera As Point, ByVal _tamañoEspera As Size, ByVal _idiomaTrad As String, _
                   ByVal _migracion As Boolean)
        ' Both flags are set before any query, so they keep these values when the queries return
        ' no rows.
        EnableFlag = EmbeddedData.ReadInt32At(1360) <> 0
        HasParsedDate = EmbeddedData.ReadInt32At(1364) <> 0
        Me.PrimaryConnection = New Utilidades.ConexionBD(AppConfig.strConexion)
        Me.SecondaryConnection = New Utilidades.ConexionBD(AppConfig.strConexionTactil)
        Me.IsMigration = _migracion
        Me.ReportConnection = AppConfig.strConexion
        Me.WaitPosition = _posicionEspera
        Me.WaitSize = _tamañoEspera
        Me.ColorScheme = AppConfig.Colorear
        Me.ResizeSettings = AppConfig.Redimensionado
        Me.TranslationLanguage = _idiomaTrad

        Dim datR As DataTableReader

        ' Only the first row returned from SERIES is read.
        datR = PrimaryConnection.ConsultaBD_DataTableReader("select PARAMETROS_RECIBO FROM SERIES")
        If datR.Read Then
            EmployeeName = IIf(IsDBNull(datR("PARAMETROS_RECIBO")), "", datR("PARAMETROS_RECIBO"))
            ReportCaption = IIf(IsDBNull(datR("PARAMETROS_RECIBO")), "", datR("PARAMETROS_RECIBO"))
        End If

        datR = PrimaryConnection.ConsultaBD_DataTableReader("SELECT CAMPOS FROM CONFIGURACION where ID='1106'")
        If datR.Read Then
            ' The value needs more than 15 characters: a 15-character value skips the parse, while
            ' a 16-character one has its first 10 characters tried.
            If (IsDBNull(datR("CAMPOS")) = 0 AndAlso datR("CAMPOS").ToString.Length > 15) Then
                ' The first 10 characters are parsed; HasParsedDate changes only when they match the pattern.
                If Date.TryParseExact(datR("CAMPOS").ToString.Substring(0, 10), "yyyy/MM/dd", CultureInfo.InvariantCulture, DateTimeStyles.None, ParsedDate) Then
                    HasParsedDate = EmbeddedData.ReadInt32At(1376) <> 0
                End If
            End If
        End If
        datR.Close()

    End Sub

   
    'FUNCIONES DEL DETALLADO
    Public Sub MostrarVentasXEmpleados(_titulo As String, _empleado As Empleado, _anyo As Integer, _mes As Integer, List_Completo As Boolean, ByVal tiendaSel As String, ByVal formato As String)
        ' Each call builds a new worker, which reruns the constructor's queries, then gets its
        ' period from AppConfig for the chosen year and month.
        DataWorker = New GraficosVentasEmpleados(WaitPosition, WaitSize, TranslationLanguage, IsMigration)
        DataWorker.SelectedYear = _anyo
        DataWorker.SelectedMonth = _mes
        DataWorker.StartDate = AppConfig.InicioPeriodo(_anyo, _mes)
        DataWorker.EndDate = AppConfig.FinPeriodo(_anyo, _mes)
        DataWorker.ShowFullList = List_Completo
        DataWorker.Title = _titulo
        DataWorker.Employee = _empleado


        ' This is a reference comparison. Only the exact object held by EmpleadoHolder goes to
        ' LoadSalesReportData, and any other employee object fills the monthly table.
        If _empleado Is EmpleadoHolder.Employee Then
            LoadThread = New Thread(AddressOf DataWorker.LoadSalesReportData)
        Else
            LoadThread = New Thread(AddressOf DataWorker.FillMonthlySalesTable)
        End If


        LoadThread.Start()
        Dim frmesperar As frmEspera
        frmesperar = New frmEspera(AppConfig.strConexion, WaitPosition, WaitSize, AppConfig.Colorear, AppConfig.Redimensionado, AppConfig.Idioma, True)
        frmesperar.Show()

        Dim alive As Boolean = True

        ' The thread is polled on the UI thread, with DoEvents keeping the window responsive. The
        ' wait form is closed on the pass that finds the thread finished, and that same pass ends
        ' the loop.
        While alive = True
            alive = LoadThread.IsAlive()
            Application.DoEvents()
            If alive = False Then
                frmesperar.Cerrar()
            End If
        End While

        ' A second wait form built from this instance's settings is shown modally, so the chart
        ' form is created only after it closes.
        frmesperar = New frmEspera(ReportConnection, WaitPosition, WaitSize, ColorScheme, ResizeSettings, TranslationLanguage, False)

        frmesperar.ShowDialog()
        Dim frmG As New frmGrafico

        ' Only "PDF" and "EXCEL" set a report resource; any other format string opens the chart
        ' form without one.
        Select Case formato
            Case "PDF"
                frmG.ReportViewer1.LocalReport.ReportEmbeddedResource = "Graficos.InformeVentasPorEmpleadoDetallado.rdlc"
            Case "EXCEL"
                frmG.ReportViewer1.LocalReport.ReportEmbeddedResource = "Graficos.InformeVentasPorEmpleadoDetallado.rdlc"
        End Select
        frmG.Show()
    End Sub

    'Ventas del empleado en la tienda, empleado seleccionado en el formulario
    Public Sub MostrarVentasXEmpleadosComparacion(_titulo As String, _emp As Empleado, _anyo1 As Integer, _anyo2 As Integer, _mes As Integer, List_Completo As Boolean, ByVal tiendaSel As String, ByVal formato As String)
        DataWorker = New GraficosVentasEmpleados(WaitPosition, WaitSize, TranslationLanguage, IsMigration)
        DataWorker.SelectedYear = _anyo1
        DataWorker.ComparisonYear = _anyo2
        DataWorker.SelectedMonth = _mes
        ' The period comes from the first year only; the second year reaches the worker only
        ' through ComparisonYear.
        DataWorker.StartDate = AppConfig.InicioPeriodo(_anyo1, _mes)
        DataWorker.EndDate = AppConfig.FinPeriodo(_anyo1, _mes)
        DataWorker.ShowFullList = List_Completo
        DataWorker.Title = _titulo
        DataWorker.Employee = _emp


        ' Here the held employee goes to RefreshEmployeeSalesTable instead of the detailed
        ' report's loader. Other employees still use FillMonthlySalesTable.
        If _emp Is EmpleadoHolder.Employee Then
            LoadThread = New Thread(AddressOf DataWorker.RefreshEmployeeSalesTable)
        Else
            LoadThread = New Thread(AddressOf DataWorker.FillMonthlySalesTable)
        End If
        

        LoadThread.Start()
        Dim frmesperar As frmEspera
        frmesperar = New frmEspera(AppConfig.strConexion, WaitPosition, WaitSize, AppConfig.Colorear, AppConfig.Redimensionado, AppConfig.Idioma, True)
        frmesperar.Show()

        Dim alive As Boolean = True

        While alive = True
            alive = LoadThread.IsAlive()
            Application.DoEvents()
            If alive = False Then
                frmesperar.Cerrar()
            End If
        End While

        frmesperar = New frmEspera(ReportConnection, WaitPosition, WaitSize, ColorScheme, ResizeSettings, TranslationLanguage, False)

        frmesperar.ShowDialog()
        Dim frmG As New frmGrafico

        Select Case formato
            Case "PDF"
                ' Both accepted formats use the comparison layout.
                frmG.ReportViewer1.LocalReport.ReportEmbeddedResource = "Graficos.InformeVentasPorEmpleadoDetallado_Comp.rdlc"
            Case "EXCEL"
                frmG.ReportViewer1.LocalReport.ReportEmbeddedResource = "Graficos.InformeVentasPorEmpleadoDetallado_Comp.rdlc"
        End Select
        

        frmG.Show()
    End Sub

End Class
