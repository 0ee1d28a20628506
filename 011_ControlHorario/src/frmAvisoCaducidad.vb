' Shows the expiry date recorded for this machine and offers buttons that open a web page or close
' the form. The constructor copies the disk and processor identifiers into SessionData and creates
' the shared SessionData.BD wrapper if it is missing. It then builds, colours and resizes the
' controls, and translates them last, since translation needs the controls to exist. The Load
' handler reads the expiry date through SessionData. Both link handlers pick their address from
' SessionData.NOMBREBD, which the constructor sets.
Imports App.Resources
Imports Utilidades

Public Class frmAvisoCaducidad

    Dim cBD As OleDb.OleDbConnection
    Dim _colores As Colorear
    ''' <summary>
    ''' Translation is skipped when the language code equals REGENTRADA, so passing that value keeps
    ''' the designer texts.
    ''' </summary>
    Dim codigo_idioma As String = REGENTRADA
    Dim idioma As Idiomas
    Dim _redimensiones As Redimensionar

    Sub New(ByVal _con As OleDb.OleDbConnection, _
            ByVal disco_num As String, _
            ByVal procesador As String, _
            ByVal _idioma As String, _
            ByVal posicion As Point, _
            ByVal tamaño As Size)
        ' tamaño = pantalla de entrada
        ' posicion = pantalla de entrada
        SessionData.DISCO_NUM = disco_num
        SessionData.PROCESADOR = procesador
        cBD = _con
        ' Only the first form to run creates this wrapper, and later forms reuse it, as the Load
        ' handler does.
        If SessionData.BD Is Nothing Then
            SessionData.BD = New ConexionBD(cBD)
        End If
        codigo_idioma = _idioma
        Me._colores = New Colorear(cBD, disco_num, procesador, Reflection.Assembly.GetExecutingAssembly.GetName.Name & " - " & Me.GetType.ToString)
        Me._redimensiones = New Redimensionar(cBD, disco_num, procesador)
        lanzarPrincipal(tamaño, posicion)
        aplicarIdioma()
        ' The caption is set after translation so that it takes the translated title.
        Me.Text = lblTitulo.Text
    End Sub

    Private Sub aplicarIdioma()
        If Not codigo_idioma = REGENTRADA Then
            idioma = New Idiomas()
            idioma.TraducirFormulario(cBD, Me)
        End If
    End Sub

    Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)
        InitializeComponent()
        _colores.ColorearFormulario(Me)
        Me._redimensiones.CambiarTamaño(Me, Me.Width, Me.Height, _
                                        tamaño.Width, tamaño.Height, False)
        SessionData.NOMBREBD = obtenerNombreBD()
        SessionData.NOMBREBD = SessionData.NOMBREBD.ToLower
    End Sub

    Function obtenerNombreBD() As String
        obtenerNombreBD = ""
        ' The name is the file name before its first dot, so a DataSource of
        ' "C:\datos\Horario.mdb" gives "Horario", then "HORARIO".
        obtenerNombreBD = Split(System.IO.Path.GetFileName(cBD.DataSource), ".")(0)
        ' SQL Server providers have no file, so the catalogue name from Database is used instead.
        If LCase(cBD.ConnectionString).Contains("sqlserver") Or LCase(cBD.ConnectionString).Contains("sqloledb") Then
            obtenerNombreBD = cBD.Database
        End If
        obtenerNombreBD = UCase(obtenerNombreBD)
    End Function


    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub frmAvisoCaducidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = _colores.ObtenerColor_Barras
        Dim caducidad As Date = SessionData.getFechaCaducidad(SessionData.BD, SessionData.DISCO_NUM, SessionData.PROCESADOR)
        ' A date equal to Date's default value shows the "No establecida" text instead of a real
        ' date.
        If IsNothing(caducidad) OrElse caducidad = #12:00:00 AM# Then
            lblCaducidad.Text = "No establecida"
        Else
            lblCaducidad.Text = caducidad.ToString("dddd - dd/MMMM/yyyy")
        End If
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Dim direccion As String = "http://www.vendor.example/control_horario/ejecutables/paso4/index.php?user="
        ' The name is upper-cased here because it was lowercased when stored.
        If SessionData.NOMBREBD.ToUpper.Contains("GUADIX") Or SessionData.NOMBREBD.ToUpper.Contains("EJEMPLO") Then
            direccion = "http://demos.vendor.example/gimnasios/caducidad1.php?user="
        ElseIf SessionData.NOMBREBD.ToUpper.Contains("MELILLA") Then
            direccion = "http://client-host.example:88/control_horario/caducar.php?user="
        End If
        ' The address ends at "user=" with nothing added, and is handed to the shell to open.
        Process.Start(direccion)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim direccion As String = "http://www.vendor.example/control_horario/ejecutables/paso4/index.php?user="
        If SessionData.NOMBREBD.ToUpper.Contains("GUADIX") Or SessionData.NOMBREBD.ToUpper.Contains("EJEMPLO") Then
            direccion = "http://demos.vendor.example/gimnasios/caducidad1.php?user="
        ElseIf SessionData.NOMBREBD.ToUpper.Contains("MELILLA") Then
            direccion = "http://client-host.example:88/control_horario/caducar.php?user="
        End If
        Process.Start(direccion)
    End Sub
End Class
