' Manages the promotion records for one disk number and process pair in the Promociones_Cab,
' Promociones_Linea and Promociones_Articulo tables, always filtering them by Disco_Num equal to
' DiscoNumero followed directly by PrcAzure. The constructor wraps the given OleDb connection in a
' ConexionNet, which every query and write below then uses. EsDiaPromocion clears the three tables
' and, on day 27 or 28, writes a fresh promotion. HayPromocionActiva reads the stored rows back to
' decide whether that promotion is still running. MostrarPromocion opens the promotion dialog.
Imports System.Data.OleDb
Imports AppSupport

Public Class ComprobarPromocion

    Dim cn As ConexionNet
    Dim DiscoNumero As String
    Dim PrcAzure As String
    ''' <summary>
    ''' Set only by HayPromocionActiva from its third query; EsDiaPromocion declares a local of the
    ''' same name, so it never changes this field.
    ''' </summary>
    Dim nDiasPromocion As Long = 0
    Dim CodigoPromo As String
    Dim cnOle As OleDbConnection

    Public Sub New(ByVal con As OleDbConnection, ByVal disco_num As String, ByVal procAzure As String, codPromo As String)
        cnOle = con
        cn = New ConexionNet(con)
        DiscoNumero = disco_num
        PrcAzure = procAzure
        CodigoPromo = codPromo
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal without ending it,
    ''' e.g. a'b becomes a''b.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Both arguments are replaced: the dialog is 502 by 212 and sits at the bottom right of the
    ''' primary working area, e.g. 1920 by 1040 gives x = 1920 - 502 - 15 = 1403 and y = 1040 - 212
    ''' - 20 = 808; ShowDialog blocks until it closes.
    ''' </summary>
    Public Sub MostrarPromocion(ByVal pos As Point, ByVal tamaño As Size)

        Dim ancho = 502
        Dim alto = 212
        tamaño = New Size(ancho, alto)
        pos = New Point(Screen.PrimaryScreen.WorkingArea.Width - ancho - 15, Screen.PrimaryScreen.WorkingArea.Height - alto - 20)

        Dim red As New RedimensionarNet(cnOle, DiscoNumero, PrcAzure)
        Dim frmProm As New frmPromocion(cnOle, DiscoNumero, PrcAzure, red, pos, tamaño, "", CodigoPromo)
        frmProm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Runs the same three deletions that EsDiaPromocion performs before it writes a new promotion.
    ''' </summary>
    Public Sub BorrarPromocion()
        Dim ncmd As Integer
        'borro las tablas de promociones
        ncmd = cn.GrabacionBD("DELETE FROM Promociones_Cab WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
        ncmd = cn.GrabacionBD("DELETE FROM Promociones_Linea WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
        ncmd = cn.GrabacionBD("DELETE FROM Promociones_Articulo WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
    End Sub
    ''' <summary>
    ''' Returns True only on day 27 or 28, and only then rewrites the rows; the start and end dates
    ''' come from Date.Now, not from Fecha, with a 20 percent discount, type 2 and 48 hours.
    ''' </summary>
    Public Function EsDiaPromocion(ByVal Fecha As DateTime) As Boolean

        EsDiaPromocion = False
        If Fecha.Day = 27 Or Fecha.Day = 28 Then EsDiaPromocion = True
        If EsDiaPromocion Then
            Dim fechaDesdePromo As String
            Dim fechaHastaPromo As String
            Dim nDiasPromocion As Long = 1
            Dim PromoPorcentajeDescuento As Double = 20
            Dim nHorasPromocion As Long = 48
            Dim codTipoPromocion As Integer = 2
            fechaDesdePromo = Date.Now.ToString("yyy-MM-dd")
            fechaHastaPromo = Date.Now.AddDays(1).ToString("yyy-MM-dd")
            Dim ncmd As Integer

            ' With vbMonday as the first day, 7 means Sunday, so the window ends the same day and
            ' lasts 24 hours.
            If Weekday(Fecha, vbMonday) = 7 Then
                fechaHastaPromo = Date.Now.ToString("yyy-MM-dd")
                nHorasPromocion = 24
            End If
            'borro las tablas de promociones
            ncmd = cn.GrabacionBD("DELETE FROM Promociones_Cab WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
            ncmd = cn.GrabacionBD("DELETE FROM Promociones_Linea WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
            ncmd = cn.GrabacionBD("DELETE FROM Promociones_Articulo WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'")
            'si es día de promoción insertamos los datos básicos de la promoción
            ncmd = cn.GrabacionBD(Messages.TextLookup(1085) & CStr(nDiasPromocion) & Messages.TextLookup(1243) & CStr(codTipoPromocion) & Messages.TextLookup(560) & fechaDesdePromo & Messages.TextLookup(1272) & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & Messages.TextLookup(1281))
            ncmd = cn.GrabacionBD(Messages.TextLookup(1286) & CStr(nDiasPromocion) & Messages.TextLookup(1430) & CStr(PromoPorcentajeDescuento) & Messages.TextLookup(1272) & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & Messages.TextLookup(1281))
            ncmd = cn.GrabacionBD(Messages.TextLookup(1449) & CStr(nDiasPromocion) & Messages.TextLookup(1607) & fechaHastaPromo & Messages.TextLookup(1272) & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & Messages.TextLookup(1634) & CStr(nHorasPromocion) & Messages.TextLookup(1641))
        End If

    End Function
    ''' <summary>
    ''' Stays False, the function's default value, unless a header row exists, the line discount is
    ''' above zero, and fewer hours than nDiasPromocion have passed since 10:00 on the header date.
    ''' </summary>
    Public Function HayPromocionActiva() As Boolean

        Dim existePretemporada As Boolean = False
        Dim CodPromocionVigente As String = ""
        Dim fPromo As Date, fTemp As Date
        Dim PromoPorcentajeDescuento As Double = 0
        Dim nDiasVigencia As Long = -1
        Dim nhoras As Long = 0
        Dim ndias As Integer
        Dim lg As DataTableReader
        Dim PeriodoActual As Date
        Dim CDim As String

        'busco en la tabla de cabecera
        CDim = "SELECT * FROM Promociones_Cab WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'"
        lg = cn.ConsultaBD_DataTableReader(CDim)
        If lg.Read Then
            existePretemporada = True
            ' se recupera el código de la promoción activa en el momento de este control
            CodPromocionVigente = CStr(lg(Messages.TextLookup(207)))
            fPromo = CDate(lg(Messages.TextLookup(218)))
            ' The duration text drops " DIAS." before " DIAS"; in the other order "3 DIAS." would
            ' leave "3." instead of "3".
            Dim s As String = CStr(lg(Messages.TextLookup(1828)))
            s = s.Replace(" DIAS.", "")
            s = s.Replace(" DIAS", "")
            ' se recupera los días de duración de la promoción vigente
            nDiasVigencia = CLng(s)

        End If
        lg.Close()

        If existePretemporada Then

            ' The promotion is taken to start at 10:00 on the stored date.
            PeriodoActual = New DateTime(fPromo.Year, fPromo.Month, fPromo.Day, 10, 0, 0)

            CDim = "SELECT * FROM Promociones_Linea WHERE Disco_Num='" & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'"
            lg = cn.ConsultaBD_DataTableReader(CDim)
            If lg.Read Then
                PromoPorcentajeDescuento = CDbl(lg(Messages.TextLookup(218)))
            End If
            lg.Close()

            CDim = Messages.TextLookup(2065) & TextoSql(DiscoNumero) & TextoSql(PrcAzure) & "'"
            lg = cn.ConsultaBD_DataTableReader(CDim)
            If lg.Read Then
                fTemp = CDate(lg(Messages.TextLookup(218)))
                nDiasPromocion = CLng(lg(Messages.TextLookup(207)))

            End If
            lg.Close()

            ' la promoción está activa
            If PromoPorcentajeDescuento > 0 And PeriodoActual <= Date.Now Then
                ' Counts hours, not days: a start at 10:00 on the 27th checked at 14:00 on the
                ' 28th gives 28, which is then compared with nDiasPromocion.
                ndias = CInt(DateDiff(DateInterval.Hour, PeriodoActual, Date.Now))
                If ndias < nDiasPromocion Then

                    'pretemporada activa
                    HayPromocionActiva = True
                End If
            End If
        End If

    End Function

End Class
