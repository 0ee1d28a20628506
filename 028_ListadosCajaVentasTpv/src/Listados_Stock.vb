' Builds a stock movement listing by copying rows from a secondary OleDb database into a report
' table. The constructor wraps the main and report connections and loads company name, address and
' locality from the main database. It then picks the date format from the main connection string
' and opens the secondary database when its file exists beside the executable. CrearListadoStock
' uses tipoMov to pick a query fragment and two label texts, and reads the matching movements for
' the Desde–Hasta range from the secondary database. It inserts them through a data adapter on the
' report connection, then writes a header row with the company data and the date range.
Imports System.Threading
Imports System.IO
Imports System.Data.OleDb
Imports Utilidades
Imports System.Drawing.Color
Imports System.Windows.Forms

Public Class Listados_Stock
    Private NombreEmpresa As String = ""
    Private DireccionEmpresa As String = ""
    Private Localidad As String = ""
    Public espacio As String = ""
    Private miConexion As OleDbConnection
    Dim c As Utilidades.ConexionBD
    Dim ReportLogger As Utilidades.ConexionBD

    Private tipo_programa As String
    Private migracion As Boolean
    Dim conexion As OleDbConnection

    Private PosicionExportar As Point
    Private TamanioExportar As Size
    Private color As Utilidades.Colorear
    Private r As Redimensionar
    Private idiomaTrad As String
    Dim Parent As Listados_Stock
    Dim thr As Thread
    Dim impresora As String
    Private Desde As DateTime
    Private Hasta As DateTime
    Dim tipoMov As String
    ''' <summary>
    ''' Format applied to Desde and Hasta when the movement query text is built; the constructor
    ''' replaces it with another format when the main connection string matches either test.
    ''' </summary>
    Dim formatoMoneda As String = CajaData.StringTable.DecodeString(4531)
    Private numerosEntremedio As Boolean = False
    Public bd_anterior As ConexionBD
    Private conexionAnterior As OleDbConnection

    Public Sub New(ByVal _conexion As OleDbConnection, ByVal _conexionInformes As OleDbConnection, ByVal _idiomaTrad As String, ByVal _tipo_programa As String, _
                   ByVal _migracion As Boolean, ByVal _Desde As DateTime, ByVal _Hasta As DateTime, ByVal _tipoMov As String)

        ' c runs queries on the main database, while ReportLogger and miConexion both use the
        ' report connection: ReportLogger for direct statements and miConexion for the data
        ' adapter.
        c = New ConexionBD(_conexion)
        ReportLogger = New ConexionBD(_conexionInformes)
        miConexion = _conexionInformes
        tipo_programa = _tipo_programa
        migracion = _migracion
        conexion = _conexion
        idiomaTrad = _idiomaTrad
        Desde = _Desde
        Hasta = _Hasta
        tipoMov = _tipoMov

        ' Only the first row is read; if the query returns none, the three company fields stay
        ' empty strings. Null columns become empty strings so the later concatenations never meet
        ' DBNull.
        Dim dr As OleDbDataReader = c.ConsultaBD(CajaData.StringTable.DecodeString(116835))
        If dr.Read Then 'datos empresa
            NombreEmpresa = IIf(IsDBNull(dr.Item(CajaData.StringTable.DecodeString(4282))), "", dr.Item(CajaData.StringTable.DecodeString(4282)))
            DireccionEmpresa = IIf(IsDBNull(dr.Item(CajaData.StringTable.DecodeString(4671))), "", dr.Item(CajaData.StringTable.DecodeString(4671)))
            Localidad = IIf(IsDBNull(dr.Item(CajaData.StringTable.DecodeString(116954))), "", dr.Item(CajaData.StringTable.DecodeString(116954)))
        End If

        ' espacio joins locality and address around a separator and is later written into the
        ' header row.
        espacio = Localidad & CajaData.StringTable.DecodeString(4697) & DireccionEmpresa

        ' Both tests run on the lowercased connection string, so the match ignores case; either
        ' substring switches the date format.
        If LCase(c._conexion.ConnectionString).Contains(CajaData.StringTable.DecodeString(4706)) Or LCase(c._conexion.ConnectionString).Contains(CajaData.StringTable.DecodeString(4715)) Then
            Me.numerosEntremedio = True
            formatoMoneda = CajaData.StringTable.DecodeString(4730)
        End If

        ' The secondary database is opened only when this file exists under
        ' Application.StartupPath; otherwise bd_anterior stays Nothing and continuar stays False,
        ' and CrearListadoStock queries bd_anterior directly.
        If System.IO.File.Exists(Application.StartupPath & CajaData.StringTable.DecodeString(4747)) Then

            Dim conString As String = CajaData.StringTable.DecodeString(4776) & Application.StartupPath & CajaData.StringTable.DecodeString(4869)
            conexionAnterior = New OleDbConnection(conString)
            ' A freshly created connection is closed, so this branch opens it and marks the object
            ' ready through continuar.
            If conexionAnterior.State = ConnectionState.Closed Then
                conexionAnterior.Open()
                Me.continuar = True
            End If
            bd_anterior = New ConexionBD(conexionAnterior)
        End If

    End Sub

    ''' <summary>
    ''' True only after the secondary connection was opened in the constructor, so callers can check
    ''' it before calling CrearListadoStock.
    ''' </summary>
    Public Property continuar As Boolean = False

    Public Sub CrearListadoStock()


        Dim cadDiarioG As String = ""
        Dim cad_DiarioG As String = ""
        Dim masDebe As String = ""


        Dim Cadena As String
        Dim dr As OleDbDataReader
        Dim dt As DataTable
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder

        ' Each tipoMov value selects the query fragment cadDiarioG, the default label cad_DiarioG
        ' and the masDebe text; the last six cases leave cad_DiarioG empty, and an unmatched
        ' tipoMov leaves all three empty.
        Select Case tipoMov
            Case CajaData.StringTable.DecodeString(116961)
                cadDiarioG = CajaData.StringTable.DecodeString(117186)
                cad_DiarioG = CajaData.StringTable.DecodeString(117233)
                masDebe = CajaData.StringTable.DecodeString(117264)
            Case CajaData.StringTable.DecodeString(116978)
                cadDiarioG = CajaData.StringTable.DecodeString(117307)
                cad_DiarioG = CajaData.StringTable.DecodeString(117354)
                masDebe = CajaData.StringTable.DecodeString(117377)
            Case CajaData.StringTable.DecodeString(116991)
                cadDiarioG = CajaData.StringTable.DecodeString(117416)
                cad_DiarioG = CajaData.StringTable.DecodeString(117354)
                masDebe = CajaData.StringTable.DecodeString(117463)
            Case CajaData.StringTable.DecodeString(117016)
                cadDiarioG = CajaData.StringTable.DecodeString(117514)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(117561)
            Case CajaData.StringTable.DecodeString(117049)
                cadDiarioG = CajaData.StringTable.DecodeString(117616)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(117663)
            Case CajaData.StringTable.DecodeString(117072)
                cadDiarioG = CajaData.StringTable.DecodeString(117712)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(117759)
            Case CajaData.StringTable.DecodeString(117117)
                cadDiarioG = CajaData.StringTable.DecodeString(117808)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(117855)
            Case CajaData.StringTable.DecodeString(117136)
                cadDiarioG = CajaData.StringTable.DecodeString(117910)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(117957)
            Case CajaData.StringTable.DecodeString(117159)
                cadDiarioG = CajaData.StringTable.DecodeString(118040)
                cad_DiarioG = ""
                masDebe = CajaData.StringTable.DecodeString(118087)
        End Select
        ' Runs a fixed statement on the report connection before the report table is loaded.
        Dim Existe As Integer = ReportLogger.GrabacionBD(CajaData.StringTable.DecodeString(121))
        dt = New DataTable()
        ' The adapter's select defines the report table's columns; the command builder derives an
        ' INSERT from it with column-name parameters, so da.Update later inserts every row added
        ' to dt.
        da = New OleDbDataAdapter(CajaData.StringTable.DecodeString(166), miConexion)
        cb = New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        da.Fill(dt)

        ' The dates are spliced into the query as text formatted with formatoMoneda, so that
        ' format must match what the secondary database accepts for the range filter.
        Cadena = CajaData.StringTable.DecodeString(118136) & cadDiarioG & CajaData.StringTable.DecodeString(119040) & Format(Desde, formatoMoneda) & CajaData.StringTable.DecodeString(1021) & Format(Hasta, formatoMoneda) & CajaData.StringTable.DecodeString(7637)
        dr = bd_anterior.ConsultaBD(Cadena)

        ' Each movement row becomes one new report row: four columns are copied, the label and
        ' masDebe texts are set, and a fifth column is copied at the end.
        While dr.Read
            Dim drGrabacion As DataRow = dt.NewRow
            drGrabacion.Item(CajaData.StringTable.DecodeString(1944)) = dr.Item(CajaData.StringTable.DecodeString(1726))
            drGrabacion.Item(CajaData.StringTable.DecodeString(1754)) = dr.Item(CajaData.StringTable.DecodeString(4282))
            drGrabacion.Item(CajaData.StringTable.DecodeString(4360)) = dr.Item(CajaData.StringTable.DecodeString(119085))
            drGrabacion.Item(CajaData.StringTable.DecodeString(4404)) = dr.Item(CajaData.StringTable.DecodeString(98899))
            drGrabacion.Item(CajaData.StringTable.DecodeString(1884)) = cad_DiarioG
            ' For the second and third tipoMov values, a field from the movement row is appended
            ' to the default label.
            If tipoMov = CajaData.StringTable.DecodeString(116978) Or tipoMov = CajaData.StringTable.DecodeString(116991) Then drGrabacion.Item(CajaData.StringTable.DecodeString(1884)) = cad_DiarioG & dr.Item(CajaData.StringTable.DecodeString(119102))
            drGrabacion.Item(CajaData.StringTable.DecodeString(119115)) = masDebe
            If tipoMov = CajaData.StringTable.DecodeString(116961) Then
                ' For the first tipoMov, a null number counts as 0 and keeps the default label; a
                ' positive number such as 12 replaces the label with a fixed prefix followed by
                ' 12.
                Dim numero As Long = IIf(IsDBNull(dr(CajaData.StringTable.DecodeString(119130))), 0, dr(CajaData.StringTable.DecodeString(119130)))
                If numero > 0 Then
                    drGrabacion.Item(CajaData.StringTable.DecodeString(1884)) = CajaData.StringTable.DecodeString(119143) & CType(numero, String)
                End If
            End If
            ' For the last three tipoMov values, the label comes entirely from a field of the
            ' movement row, replacing the empty default.
            If tipoMov = CajaData.StringTable.DecodeString(117117) Or tipoMov = CajaData.StringTable.DecodeString(117136) Or tipoMov = CajaData.StringTable.DecodeString(117159) Then
                drGrabacion.Item(CajaData.StringTable.DecodeString(1884)) = dr.Item(CajaData.StringTable.DecodeString(119162))
            End If
            drGrabacion.Item(CajaData.StringTable.DecodeString(4456)) = dr.Item(CajaData.StringTable.DecodeString(119185))

            dt.Rows.Add(drGrabacion)
        End While

        ' Update sends one INSERT per added row, and cant receives the number of rows written.
        Dim cant As Integer = da.Update(dt)

        ' The header row uses a separate fixed date format rather than formatoMoneda, together
        ' with the company name and espacio.
        Dim Resultado As Integer = ReportLogger.GrabacionBD(CajaData.StringTable.DecodeString(1970) & NombreEmpresa & CajaData.StringTable.DecodeString(2031) & espacio & CajaData.StringTable.DecodeString(2165) & Format(Desde, CajaData.StringTable.DecodeString(2244)) & CajaData.StringTable.DecodeString(2265) & Format(Hasta, CajaData.StringTable.DecodeString(2244)) & CajaData.StringTable.DecodeString(1098))
        ' Only in migration mode is a further statement built around impresora run on the report
        ' connection.
        If migracion = True Then
            Dim Resultado3 As Integer = ReportLogger.GrabacionBD(CajaData.StringTable.DecodeString(2282) & impresora & CajaData.StringTable.DecodeString(1098))
        End If
    End Sub


End Class
