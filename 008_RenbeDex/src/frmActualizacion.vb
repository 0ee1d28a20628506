' A pop-up form that slides up into place, shows a web address and opens a page in the browser.
' The constructor takes the caller's connection, size and position, and then works out an
' uppercase database name. Load saves the form's top and height, then collapses it to zero height
' with the top moved down by the same amount. While running, tmrAbrir grows the form 5 pixels per
' tick and tmrCerrar shrinks it, with the bottom edge held fixed. The exit button and tmrEspera
' both start the closing slide.
Imports CodigoComun
Public Class frmActualizacion
    Private Coneccion As OleDb.OleDbConnection
    Private tam As RedimensionarNet
    Private cc As ColorearNet
    Private StrConn As String
    Private Idioma As IdiomasNet
    Private nombreBD As String
    Private proveedor As String

    Private cn As ConexionNet
    Private miDatosEmpresa As String
    Private miNombreEmpresa As String
    Private miCantidadEmpresas As Long = 0
    Private hoy As Date
    Private miAlturaOriginal As Integer
    Private miTopOriginal As Integer

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Coneccion must be assigned before obtenerNombreBD runs, because it reads DataSource and
    ''' ConnectionString from it. The form is resized before Top and Left are set.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, disco As String, proc As String, _tam As RedimensionarNet, posicion As Point, tamaño As Size, _idioma As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Coneccion = conexion
        cn = New ConexionNet(Coneccion)
        tam = _tam
        miDatosEmpresa = disco
        miNombreEmpresa = proc
        cc = New ColorearNet(Coneccion, disco, proc, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)
        cc.ColorearFormulario(Me)
        tam.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, False)
        Me.Top = posicion.Y
        Me.Left = posicion.X

        nombreBD = obtenerNombreBD()

    End Sub

    ''' <summary>
    ''' The name comes from the file part of DataSource and is uppercased: "C:\datos\empresa.mdb"
    ''' gives "EMPRESA.MDB".
    ''' </summary>
    Public Function obtenerNombreBD() As String
        'buscamos quien es el proveedor de conexion
        Dim res As String = ""
        Dim nombreFichero As String() = Split(System.IO.Path.GetFileName(Coneccion.DataSource), "\")
        res = nombreFichero(0) 'seleccionamos el primero de los resultados
        ' When the connection string names a server or data source and the connection reports a
        ' database name, that name replaces the file name taken from DataSource.
        If (LCase(Coneccion.ConnectionString).Contains("server=") Or LCase(Coneccion.ConnectionString).Contains("data source=")) AndAlso Coneccion.Database <> "" Then
            'Es una conexion MySql
            res = Coneccion.Database
        End If

        Return UCase(res)
    End Function

    ''' <summary>
    ''' Example: Top 300 and Height 200 become Height 0 and Top 500. After 40 tmrAbrir ticks the
    ''' form is back at Top 300 and Height 200.
    ''' </summary>
    Private Sub frmActualizacion_Load(sender As Object, e As EventArgs) Handles Me.Load
        miTopOriginal = Me.Top
        miAlturaOriginal = Me.Height
        Me.Height = 0
        Me.Top = Me.Top + miAlturaOriginal
        Dim posicionTexto As String
        posicionTexto = "www.gestion-comercial.example/"

        If UCase(nombreBD).Contains("CODPROMO") Then
            posicionTexto = "www.gestion-comercial.example/"
        End If

        ' The checks run in order, so if both names match, this later one wins. lblWeb_Click uses
        ' the same tests.
        If UCase(nombreBD).Contains("ELECTRODOM") Then
            posicionTexto = "www.gestion-comercial.example/"
        End If

        lblWeb.Text = posicionTexto
        ' Label1's design text may hold a {WWW} placeholder that is filled with the chosen
        ' address.
        Label1.Text = Label1.Text.Replace("{WWW}", posicionTexto)
    End Sub

    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick
        ' Nothing is passed as the EventArgs; cmdSalir_Click never reads it.
        cmdSalir_Click(sender, Nothing)
    End Sub

    Private Sub tmrAbrir_Tick(sender As Object, e As EventArgs) Handles tmrAbrir.Tick
        Me.Height += 5
        Me.Top -= 5
        If Me.Height >= miAlturaOriginal Then
            tmrAbrir.Enabled = False
            ' Setting the saved values exactly corrects the overshoot when the height is not a
            ' multiple of 5.
            Me.Height = miAlturaOriginal
            Me.Top = miTopOriginal
        End If
    End Sub

    Private Sub tmrCerrar_Tick(sender As Object, e As EventArgs) Handles tmrCerrar.Tick
        Me.Height -= 5
        Me.Top += 5
        If Me.Height <= 5 Then
            tmrCerrar.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Stopping tmrAbrir first keeps the two slide timers from working against each other.
        tmrAbrir.Enabled = False
        tmrCerrar.Enabled = True
    End Sub

    Private Sub cmdComprarPromo_Click(sender As Object, e As EventArgs) Handles cmdComprarPromo.Click
        ' Panel1 takes frPromocion_1's position so it appears on top of it.
        Panel1.Location = frPromocion_1.Location
        Panel1.Visible = True
    End Sub

    Private Sub lblWeb_Click(sender As Object, e As EventArgs) Handles lblWeb.Click
        Dim url As String = "www.soporte-empresa.example/portal"
        If UCase(nombreBD).Contains("CODPROMO") Then
            url = "http://www.gestion-comercial.example/actualizacion/createmu.php?empresa=CLIENTE1&servidor=SERVIDOR1&AÑO=2018"
        End If

        If UCase(nombreBD).Contains("ELECTRODOM") Then
            url = "http://www.gestion-comercial.example/actualizacion/createmu.php?empresa=CLIENTE2&servidor=SERVIDOR1&AÑO=2018"
        End If

        ' Process.Start hands the address to the system's default handler.
        Process.Start(url)

    End Sub

End Class
