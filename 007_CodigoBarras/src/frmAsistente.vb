Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json

Public Class frmAsistente
    Dim cx As OleDbConnection
    Dim conexion As ConexionBD

    Dim discoSO As String
    Dim procesaSO As String
    Dim objRedimen As Redimensionar
    Dim nombreBD As String = ""
    Dim vacioDefecto As String = ""
    Dim vacioGenerico As String = ""
    Dim objColores As Colorear
    Dim CodigoCliente As Double
    Dim CodigoEmpresa As Double
    Dim clave_proc_disco As String
    Private Shared _Instance As frmAsistente
    ''' <summary>
    ''' One window per process: the arguments are used only when no window exists. Later calls just
    ''' bring the current window forward and ignore them.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frmAsistente
        Get
            If _Instance Is Nothing Then
                _Instance = New frmAsistente(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _Instance.Activate()
            End If
            Return _Instance
        End Get
    End Property


    ''' <summary>
    ''' Reuses the caller's connection, sizing and language. Unlike the parameterless constructor,
    ''' this one also translates the form.
    ''' </summary>
    Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        cx = conexion
        discoSO = disco
        procesaSO = proc
        objRedimen = tamaño
        objtradIdioma = idiomaTrad
        clave_proc_disco = discoSO + procesaSO

        'Creamos las conexiones a la BBDD.
        Me.conexion = New ConexionBD(cx)

        nombreBD = obtenerNombreBD()

        'creamos objeto colores
        objColores = New Colorear(cx, discoSO, procesaSO, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)

        'lanzamos formulario principal
        lanzarPrincipal()

        'gestion del idioma
        gestionarIdioma()
    End Sub
    ''' <summary>
    ''' Standalone start: reads disk and processor from the local Datos.mdb and opens its own
    ''' connection.
    ''' </summary>
    Sub New()
        ObtenerDisco_Procesador(discoSO, procesaSO)

        'nos conectamos a la BBDD
        conexion = ConexionBD.AbrirConexion()

        'inicializamos la conexion
        cx = conexion._conexion

        'inicializamos clase de redimensionamiento
        objRedimen = New Redimensionar(cx, discoSO, procesaSO)

        'creamos objeto colores
        objColores = New Colorear(cx, discoSO, procesaSO, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & Me.GetType.ToString)

        'obtenemos el nombre de la BBDD
        nombreBD = obtenerNombreBD()

        'lanzamos formulario principal
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because colouring and resizing walk the controls it
    ''' creates.
    ''' </summary>
    Public Sub lanzarPrincipal()

        'Creamos requerimientos.
        InitializeComponent()
        objColores.ColorearFormulario(Me)

        'Redimensionado.
        objRedimen.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
    End Sub

    ''' <summary>
    ''' Both outputs stay empty if BBDD has no row. On any failure the startup program is launched
    ''' and the empty values are returned, so construction carries on.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        Dim ruta As String
        disco = ""
        procesador = ""

        'obtenemos disco y procesador
        ruta = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Datos.mdb;"
        Try
            Using cxAux As New OleDbConnection(ruta)
            cxAux.Open()
            Dim objCon As New ConexionBD(cxAux)
            Dim dr As DataTableReader = objCon.ConsultaBD_DataTableReader("select * from BBDD")
            ' Only the first row of BBDD is used.
            If dr.Read Then
                disco = dr.Item("Disco")
                procesador = dr.Item("Procesador")
            End If
            cxAux.Close()
            End Using
        Catch err As Exception
            Process.Start(Application.StartupPath & "\arrancador.exe")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the file name up to the first backslash, for example "C:\Datos\Stock.mdb" gives
    ''' "STOCK.MDB". Access or OLEDB connection strings take cx.Database instead.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        'obtenemos el nombre de la BBDD a la que nos conectamos
        Dim nombre() As String
        Dim nombreBD As String = ""
        nombre = Split(System.IO.Path.GetFileName(cx.DataSource), "\")
        nombreBD = nombre(0)
        If (LCase(cx.ConnectionString).Contains("access") Or LCase(cx.ConnectionString).Contains("oledb")) Then
            nombreBD = cx.Database
        End If
        Return UCase(nombreBD)
    End Function
#Region "Gestion idiomas"
    Dim objIdioma As Idiomas
    Dim objtradIdioma As String
    Private Sub gestionarIdioma()
        ' The designer texts are Spanish, so translation is skipped only for "es".
        If objtradIdioma <> "es" Then
            objIdioma = New Idiomas
            objIdioma.TraducirFormulario(cx, Me)
        End If
    End Sub
#End Region

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub frmAsistente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A closed form is disposed, so the shared reference is cleared and the next Instance call
        ' builds a new window.
        _Instance = Nothing
    End Sub

    ''' <summary>
    ''' Synchronous: it blocks the caller and writes the raw response body over the whole chat log
    ''' instead of appending.
    ''' </summary>
    Public Sub enviarMensaje()
        ' Configurar la solicitud
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim apiUrl = BarcodeApp.Settings.UrlAsistenteIA ' Reemplaza con la URL de tu API de destino

        ' Crear una solicitud POST
        Dim request As Net.HttpWebRequest = Net.WebRequest.Create(apiUrl)
        request.Method = "POST"
        request.ContentType = "application/json"
        request.Headers.Add("Authorization", "क")

        ' Escribir datos en el cuerpo de la solicitud
        Using writer As New IO.StreamWriter(request.GetRequestStream())
            Dim data = "{""prompt"": """ + "Refactor and Do REST API Endpoint Generation with Swagger, Integrate Swagger with the existing REST API project and show results.dll Visual Basic with entity framework in Visual Studio" + """, ""max_tokens"": " + "20" + "}"
            writer.Write(data)
        End Using

        ' Obtener la respuesta
        Dim response As Net.HttpWebResponse = request.GetResponse()
        Using reader As New IO.StreamReader(response.GetResponseStream())
            Dim responseContent As String = reader.ReadToEnd()
            ' Hacer algo con la respuesta
            txtRespuestaTexto.Text = responseContent
        End Using
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim userInput As String = "Usuario: " & txtBuscar.Text & Environment.NewLine
        ' Mostrar mensaje generado en un cuadro de texto
        txtRespuestaTexto.AppendText(userInput)
        txtRespuestaTexto.SelectionStart = txtRespuestaTexto.TextLength

        ' Configurar el formato de letra y color para la entrada del usuario
        Dim userInputLength As Integer = userInput.Length - Environment.NewLine.Length
        txtRespuestaTexto.SelectionStart -= userInputLength + 1
        txtRespuestaTexto.SelectionLength = userInputLength
        txtRespuestaTexto.SelectionFont = New Font("Arial", 10, FontStyle.Bold)
        txtRespuestaTexto.SelectionColor = Color.Red

        ' Obtener la respuesta generada por la IA
        Dim respuestaa = GenerarRespuestaIA(txtBuscar.Text)
        ' Result blocks the UI thread until the reply arrives. This relies on the awaits in
        ' GenerarRespuestaIA using ConfigureAwait(False), so they never need the UI thread to
        ' finish.
        txtRespuestaTexto.AppendText("IA: " & respuestaa.Result & Environment.NewLine)
        txtRespuestaTexto.SelectionStart = txtRespuestaTexto.TextLength
        txtRespuestaTexto.ScrollToCaret()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Ruta de la aplicación a abrir
        Dim rutaAplicacion As String = Application.StartupPath & "\ventanaInicialChatGPT.exe"
        ' Abrir la aplicación .exe
        Process.Start(rutaAplicacion)
    End Sub

    ''' <summary>
    ''' clienteHttp exists only after Load has run. The Authorization header is reset on the shared
    ''' client on every call.
    ''' </summary>
    Private Async Function GenerarRespuestaIA(ByVal txtuser As String) As Task(Of String)
        ' Configurar la clave de API de OpenAI
        Dim apiKey As String = ""

        ' Configurar la solicitud HTTP con la clave de API
        clienteHttp.DefaultRequestHeaders.Authorization = New System.Net.Http.Headers.AuthenticationHeaderValue("Bearer", apiKey)

        Dim datosSolicitud = New With {
            .prompt = txtuser,
            .max_tokens = 100
        }

        ' Convertir los datos de la solicitud a JSON
        Dim datosSolicitudJson As String = JsonConvert.SerializeObject(datosSolicitud)

        ' Crear el contenido de la solicitud
        Dim contenidoSolicitud As New StringContent(datosSolicitudJson, Encoding.UTF8, "application/json")

        ' Realizar la solicitud POST a la API de OpenAI
        Dim respuesta As HttpResponseMessage = Await clienteHttp.PostAsync(BarcodeApp.Settings.UrlAsistenteIA, contenidoSolicitud).ConfigureAwait(False)

        ' A failed status is returned as text rather than thrown, so it shows up in the chat log.
        If respuesta.IsSuccessStatusCode Then
            Dim respuestaJson As String = Await respuesta.Content.ReadAsStringAsync().ConfigureAwait(False)

            ' Analizar la respuesta JSON
            Dim objetoRespuesta = JsonConvert.DeserializeObject(Of CompletionResponse)(respuestaJson)
            ' Only the first choice is read. An empty or missing choices list throws here.
            Dim respuestaIA As String = objetoRespuesta.choices(0).Text

            Return respuestaIA
        Else
            Return "Error al generar la respuesta: " & respuesta.ReasonPhrase
        End If
    End Function

    Private clienteHttp As HttpClient

    ' Clase para deserializar la respuesta JSON
    Private Class CompletionResponse
        Public Property choices As List(Of CompletionChoice)
    End Class

    Private Class CompletionChoice
        Public Property Text As String
    End Class

    ''' <summary>
    ''' One HttpClient per window, reused for every question.
    ''' </summary>
    Private Sub frmAsistente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clienteHttp = New HttpClient()
    End Sub
End Class
