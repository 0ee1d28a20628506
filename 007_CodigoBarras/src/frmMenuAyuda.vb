' Implements a help menu form that opens a local manual viewer, an online manual page, a support
' mail message or a chat link, choosing addresses and suffixes from the upper-cased database name.
' Callers normally get the form through the shared Instance property, which keeps one open window
' and clears it on FormClosing. Both constructors must set the connection before obtenerNombreBD
' runs, and must build the Colorear and Redimensionar helpers before lanzarPrincipal uses them.
' The parameterless constructor finds its disk and processor values from the startup-folder
' database and opens its own connection.
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Public Class frmMenuAyuda

    Private conn As OleDb.OleDbConnection
    ''' <summary>
    ''' Wraps conn; in the parameterless constructor it is created first and conn is taken from it.
    ''' </summary>
    Private DatabaseAccess As ConexionBD
    Private discoGlobal As String
    Private procGlobal As String
    Private tamaño As Redimensionar
    ''' <summary>
    ''' Upper-cased database name; every button branch below keys on it.
    ''' </summary>
    Private NombreBD As String = ""
    Private frmAnterior As String = ""
    Private Version As String = ""
    Private ColorPalette As Colorear
    Private resolucionH As Double
    Private resolucionV As Double
    Private IdiomaTraducir As String
    Private objIdiomas As Idiomas
    Private FicheroINI As String
    ''' <summary>
    ''' Shared single instance handed out by Instance and reset to Nothing when the form closes.
    ''' </summary>
    Private Shared instancia As frmMenuAyuda


    ''' <summary>
    ''' Takes the caller's connection and resizer, so this form shares them. FicheroINI is the plain
    ''' concatenation of disk and processor. Idioma runs last because translation needs the controls
    ''' that lanzarPrincipal creates.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)
        Me.conn = conexion
        Me.discoGlobal = disco
        Me.procGlobal = proc
        Me.tamaño = tamaño
        Me.IdiomaTraducir = idiomaTrad
        Me.FicheroINI = Me.discoGlobal & Me.procGlobal
        'añadimos un ConexionBD
        Me.DatabaseAccess = New ConexionBD(Me.conn)
        Me.NombreBD = obtenerNombreBD()
        ColorPalette = New Colorear(conn, discoGlobal, procGlobal, Assembly.GetExecutingAssembly().GetName().Name & "-" & Me.GetType.ToString)
        lanzarPrincipal()
        Idioma()
    End Sub


    ''' <summary>
    ''' Unlike the other constructor, this path never calls Idioma, so the form keeps its designer
    ''' texts.
    ''' </summary>
    Public Sub New()
        'obtenemos el disco y el procesadro de la aplicacion
        ObtenerDisco_Procesador(Me.discoGlobal, Me.procGlobal)
        Me.DatabaseAccess = ConexionBD.AbrirConexion()
        Me.conn = DatabaseAccess._conexion
        'Añadimos el redimensionado
        Me.tamaño = New Redimensionar(conn, discoGlobal, procGlobal)
        'añadimos el colorear
        ColorPalette = New Colorear(conn, discoGlobal, procGlobal, Assembly.GetExecutingAssembly().GetName().Name & "-" & Me.GetType.ToString)
        Me.NombreBD = obtenerNombreBD()
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' The first call builds the form from the arguments. Later calls, until the form closes,
    ''' ignore every argument and just bring the existing window to the front.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frmMenuAyuda
        Get
            If instancia Is Nothing Then
                instancia = New frmMenuAyuda(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must come first, because coloring and resizing walk the controls it
    ''' creates. Resizing is based on the primary screen's working area, not on the monitor that
    ''' holds the form.
    ''' </summary>
    Sub lanzarPrincipal()
        Me.InitializeComponent()
        ColorPalette.ColorearFormulario(Me)
        tamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)

    End Sub
    ''' <summary>
    ''' Both ByRef outputs are cleared first, so a failed lookup leaves them empty.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""

        Dim CadenaAccess As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\DrasaRia.mdb"
        Dim cadenaSQL As String

        Try
            Using miConexionAcceso As OleDbConnection = New OleDbConnection(CadenaAccess)
            miConexionAcceso.Open()

            Dim conBD As New ConexionBD(miConexionAcceso)

            ' Only the first row of the table is read, taking its DISCO and PROCESADOR columns.
            cadenaSQL = "select * from DalteLio"
            Dim dt As DataTableReader = conBD.ConsultaBD_DataTableReader(cadenaSQL)

            If dt.Read Then
                Select Case 1
                    Case 1
                        disco = dt("DISCO")
                        procesador = dt("PROCESADOR")
                End Select

            End If
            miConexionAcceso.Close()
            End Using
        Catch ex As Exception
            Dim parent = Process.Start(Application.StartupPath & "\DrasaRia.exe")
        End Try

    End Sub

    ''' <summary>
    ''' Takes the data source's file name up to its first dot and upper-cases it, so a data source
    ''' ending in Cliente01.mdb gives CLIENTE01. If the connection string contains "sql" or "azure"
    ''' in any case, conn.Database is used instead, because a server source has no file name to
    ''' parse.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""
        nombreBD = Split(System.IO.Path.GetFileName(Me.conn.DataSource), ".")(0)
        If LCase(Me.conn.ConnectionString).Contains("sql") Or LCase(Me.conn.ConnectionString).Contains("azure") Then
            nombreBD = conn.Database
        End If
        Return UCase(nombreBD)
    End Function
    ''' <summary>
    ''' The comparison is case-sensitive, so only the exact text CASTELLANO skips translation.
    ''' </summary>
    Private Sub Idioma()
        If IdiomaTraducir <> "CASTELLANO" Then
            objIdiomas = New Idiomas()
            objIdiomas.TraducirFormulario(conn, Me)
        End If
    End Sub

    Private Sub frmMenuAyuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Maps a known database name to a manual file name, for example HOLOGRAFIA to MANUAL02. Any
    ''' other name is returned unchanged in upper case.
    ''' </summary>
    Friend Function GetManualFileName() As String
        Dim resultado As String = UCase(Me.NombreBD)
        Select Case resultado
            Case "CLIENTE01" : resultado = "MANUAL01"
            Case "HOLOGRAFIA" : resultado = "MANUAL02"
            Case "CLIENTE02" : resultado = "MANUAL03"
            Case "CLIENTE03" : resultado = "MANUAL04"
            Case "CLIENTE04" : resultado = "MANUAL05"
            Case "CLIENTE05" : resultado = "MANUAL06"
            Case "CLIENTE06" : resultado = "MANUAL07"
            Case "CLIENTE07" : resultado = "MANUAL08"
            Case "CLIENTE08" : resultado = "MANUAL09"
            Case "CLIENTE09" : resultado = "MANUAL10"
            Case "CLIENTE10" : resultado = "MANUAL11"
            Case "CLIENTE11" : resultado = "MANUAL12"
            Case "CLIENTE12" : resultado = "MANUAL13"
            Case "CLIENTE13" : resultado = "MANUAL14"
            Case "CLIENTE14" : resultado = "MANUAL15"
            Case "CLIENTE15" : resultado = "MANUAL16"
            Case "CLIENTE16" : resultado = "MANUAL17"
            Case "CLIENTE17" : resultado = "MANUAL18"
            Case "CLIENTE18" : resultado = "MANUAL19"
            Case "CLIENTE19" : resultado = "MANUAL20"
            Case "CLIENTE20" : resultado = "MANUAL21"
            Case "CLIENTE21" : resultado = "MANUAL22"
            Case "CLIENTE22" : resultado = "MANUAL23"
            Case "CLIENTE23" : resultado = "MANUAL24"
            Case "CLIENTE24" : resultado = "MANUAL25"
            Case "CLIENTE25" : resultado = "MANUAL26"
            Case "CLIENTE26" : resultado = "MANUAL27"
        End Select
        Return resultado
    End Function

    ''' <summary>
    ''' Maps the database name to a query string for the online manual. Several names share a
    ''' suffix. An unmapped name comes back unchanged and is appended to the address as it stands.
    ''' </summary>
    Friend Function GetOnlineUrlSuffix() As String
        Dim resultado As String = UCase(Me.NombreBD)
        Select Case resultado
            Case "CLIENTE01" : resultado = "?ref=01"
            Case "HOLOGRAFIA" : resultado = "?ref=02"
            Case "CLIENTE02" : resultado = "?ref=03"
            Case "CLIENTE03" : resultado = "?ref=03"
            Case "CLIENTE04" : resultado = "?ref=02"
            Case "CLIENTE05" : resultado = "?ref=01"
            Case "CLIENTE06" : resultado = "?ref=02"
            Case "CLIENTE07" : resultado = "?ref=03"
            Case "CLIENTE08" : resultado = "?ref=01"
            Case "CLIENTE09" : resultado = "?ref=03"
            Case "CLIENTE10" : resultado = "?ref=02"
            Case "CLIENTE11" : resultado = "?ref=02"
            Case "CLIENTE12" : resultado = "?ref=01"
            Case "CLIENTE13" : resultado = "?ref=04"
            Case "CLIENTE14" : resultado = "?ref=05"
            Case "CLIENTE15" : resultado = "?ref=05"
            Case "CLIENTE16" : resultado = "?ref=06"
            Case "CLIENTE17" : resultado = "?ref=04"
            Case "CLIENTE18" : resultado = "?ref=06"
            Case "CLIENTE19" : resultado = "?ref=05"
            Case "CLIENTE20" : resultado = "?ref=04"
            Case "CLIENTE21" : resultado = "?ref=05"
            Case "CLIENTE22" : resultado = "?ref=06"
            Case "CLIENTE23" : resultado = "?ref=06"
            Case "CLIENTE24" : resultado = "?ref=04"
            Case "CLIENTE25" : resultado = "?ref=05"
            Case "CLIENTE26" : resultado = "?ref=06"
            Case "CLIENTE27" : resultado = "?ref=07"
            Case "CLIENTE28" : resultado = "?ref=07"
            Case "CLIENTE29" : resultado = "?ref=07"
            Case "CLIENTE30" : resultado = "?ref=07"
            Case "CLIENTE31" : resultado = "?ref=08"
            Case "CLIENTE32" : resultado = "?ref=08"
            Case "CLIENTE33" : resultado = "?ref=09"
            Case "CLIENTE34" : resultado = "?ref=09"
            Case "CLIENTE35" : resultado = "?ref=08"
            Case "CLIENTE36" : resultado = "?ref=09"
            Case "CLIENTE37" : resultado = "?ref=07"
            Case "CLIENTE38" : resultado = "?ref=09"
            Case "CLIENTE39" : resultado = "?ref=08"
        End Select
        Return resultado
    End Function

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing the shared field lets the next Instance call build a new form, instead of
    ''' activating one that has been disposed.
    ''' </summary>
    Private Sub frmMenuAyuda_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        instancia = Nothing
    End Sub

    Private Sub cmdManual_Click(sender As Object, e As EventArgs) Handles cmdManual.Click
        ' A fresh resizer is built on each click, and it shares this form's connection, disk and
        ' processor values.
        Dim tamaño As Redimensionar = New Redimensionar(conn, discoGlobal, procGlobal)
        Dim frm As frmArbol = frmArbol.Instance(conn, discoGlobal, procGlobal, tamaño, IdiomaTraducir)
        frm.Show()
    End Sub

    Private Sub cmdOnline_Click(sender As Object, e As EventArgs) Handles cmdOnline.Click
        Dim remote As String = "http://www.soporte-pedidos.example/extranet/ManualOnline.asp"
        ' The result is the fixed page address with the suffix from GetOnlineUrlSuffix.
        remote = remote & GetOnlineUrlSuffix()
        Process.Start(remote)

    End Sub

    Private Sub cmdFormulario_Click(sender As Object, e As EventArgs) Handles cmdFormulario.Click
        Dim remote As String = "mailto:soporte@soporte-pedidos.example"
        ' Contains checks for a substring, and HOLOGRAFIA is tested first, so a name holding both
        ' words takes the first address.
        If Me.NombreBD.Contains("HOLOGRAFIA") Then
            remote = "mailto:contacto@cliente-uno.example"
        ElseIf Me.NombreBD.Contains("ARBOL") Then
            remote = "mailto:soporte@cliente-dos.example"
        End If
        Process.Start(remote)
    End Sub

    Private Sub cmdWhatsapp_Click(sender As Object, e As EventArgs) Handles cmdWhatsapp.Click
        Dim telefono As String = "600000001"
        Dim prefijo As String = "+34"
        Dim mensaje As String = "Consulta-Ayuda MeldaNix"

        ' ARBOL is tested before HOLOGRAFIA here, the reverse of the mail button's order.
        If Me.NombreBD.Contains("ARBOL") Then
            telefono = "600000002"
        ElseIf Me.NombreBD.Contains("HOLOGRAFIA") Then
            telefono = "600000003"
        End If
        EnvioMensaje(prefijo, telefono, mensaje)
    End Sub
    ''' <summary>
    ''' Joins prefix and number and removes all whitespace. For example, "+34" and "600 1" become
    ''' "+346001". Only carriage returns in the message are turned into %0A, and no other characters
    ''' are URL-encoded. The form closes after the link is launched.
    ''' </summary>
    Public Sub EnvioMensaje(ByVal prefijo As String, ByVal telefono As String, ByVal mensaje As String)
        Dim numeroTelefono As String = prefijo & telefono

        'quitamos los espacios en blanco
        numeroTelefono = System.Text.RegularExpressions.Regex.Replace(numeroTelefono, "\s+", String.Empty)

        mensaje = mensaje.Replace(vbCr, "%0A")

        Process.Start("https://wa.me/" & numeroTelefono & "?text=" & mensaje)

        Me.Close()
    End Sub

End Class
