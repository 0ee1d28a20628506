Imports System.Data.OleDb
Imports System.IO
Imports ConfRegional.frm_Principal
Public Class frmPrincipal

    Dim posicionGrid As Integer = 0  'esta variable se utiliza para saber en que fila del grid se ha pulsado.


    Dim conn As OleDbConnection
    ''' <summary>
    ''' This is the last size applied, used as the base for the next rescale. ResizeBegin refreshes
    ''' it before every drag.
    ''' </summary>
    Dim ultAncho As Double
    Dim ultAlto As Double
    Dim estabaMaximizado As Boolean = False


    ''' <summary>
    ''' This holds the single instance handed out by Instance.
    ''' </summary>
    Private Shared boFormInstance As frmPrincipal

    'aquí dejamos un constructor de la clase por defecto, para que la clase se pueda instanciar y poder llamar a sus métodos de la clase.
    Public Sub New()

        'obtenemos el nombre del disco duro donde está el ordenador y el nombre del procesador.
        ObtenerDisco_Procesador(gDisco_Duro, gProcesador)

        'aquí llamamos a la apertura de la conexión
        Call AbreConexion()


        'creamos una nueva conexión a partir de la apertura de conexión
        gConexionBD = New Utilidades.ConexionBD(gConexion)


        'creamos un nuevo objeto de la clase redimensionar
        g_tamañoT = New Utilidades.Redimensionar(gConexion, gDisco_Duro, gProcesador)

        Dim nombre As String
        ' The PC identifier is the disk and processor strings joined, for example "D1" and "P2"
        ' give "D1P2".
        nombre = gDisco_Duro & gProcesador
        gIdentificadorPC = nombre


        Call AbroConexionInformes()

        'obtenemos el nombre de la base de datos.

        gNomBD = obtenerNombreBD()


        'en la variable de idioma guardamos mirando la base de datos.

        '******* cargamos el idioma.
        gIdiomas = "Español"


        'creamos un objeto DataTableReader para leer lo que me devuelve la consulta.
        Dim datos As DataTableReader
        datos = gConexionBD.ConsultaBD_DataTableReader("SELECT * FROM Tbl_Personal WHERE Sesion=True")


        'leemos datos del la consulta 
        If datos.Read = True Then
            ' A null Idioma falls back to Español. With no row where Sesion=True, the Español set
            ' just above stays.
            gIdiomas = IIf(IsDBNull(datos("Idioma")), "Español", datos("Idioma"))

        End If

        'llamamos al lanzador del formulario principal.
        Me.lanzarPrincipal()


    End Sub

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String)

        gConexion = conexion
        gConexionBD = New Utilidades.ConexionBD(gConexion)
        gDisco_Duro = disco
        gProcesador = proc
        g_tamañoT = tamaño
        gIdiomas = idiomaTrad

        gIdentificadorPC = gDisco_Duro & gProcesador

        'llamamos a la conexión a la base de datos de informes.
        Call AbroConexionInformes()

        'obtenemos el nombre de la base de datos.
        gNomBD = obtenerNombreBD()


        'llamamos al lanzador del formulario principal.
        Me.lanzarPrincipal()

    End Sub


    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click

        ' The shared instance is cleared before closing so that the next call to Instance builds a
        ' new form. No other shown path clears it.
        boFormInstance = Nothing
        Me.Close()

    End Sub

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gConexionBD is rebuilt so it wraps whatever gConexion holds when the form loads.
        gConexionBD = New Utilidades.ConexionBD(gConexion)
        PantallaInicial()
    End Sub


    Public Sub PantallaInicial()

        'en el diseño ponemos el control del grid, poner la carga automatica de datos al grid.
        CargaGridDatos()

        'Frame para idiomas
        Zoom(Frame4)

    End Sub

    Private Sub AbrirAyuda(sender As Object, e As EventArgs)

        ' The file is Ayudas\ under the startup folder, named after the title in lower case
        ' without spaces. "Listas Precios" gives "listasprecios.pdf". Nothing happens if the file
        ' is absent.
        If File.Exists(Application.StartupPath & "\Ayudas\" & LCase(Replace(lblTitulo.Text, " ", "")) & ".pdf") Then
            Process.Start(Application.StartupPath & "\Ayudas\" & LCase(Replace(lblTitulo.Text, " ", "")) & ".pdf")
        End If

    End Sub

    Private Sub Bandera_Click(sender As Object, e As EventArgs) Handles Bandera.Click

        Dim frm As New ConfRegional.frm_Principal(gConexion, gDisco_Duro, gProcesador, g_tamañoT, gIdiomas)
        frm.Show()

    End Sub

    Private Sub cmdNueva_Click(sender As Object, e As EventArgs) Handles cmdNueva.Click

        ' 0 asks frmAltaTarifa for a new promotion; Modify passes the row's identificador. The
        ' grid reloads only when the dialog returns OK.
        Dim frm As New frmAltaTarifa(0)

        If frm.ShowDialog = DialogResult.OK Then
            Call CargaGridDatos()
        End If
    End Sub

    Private Sub CargaGridDatos()

        Dim sConsulta As String = ""


        ' The grid columns bind through DataPropertyName to these field names. identificador feeds
        ' Modify and Delete. Renaming a field leaves its column empty.
        sConsulta = "SELECT  NombrePromo, Desde, Hasta, nProd, identificador " &
                            " FROM  Promo " &
                            " ORDER BY nombrePromo ASC;"

        Dim da As OleDbDataAdapter
        Dim ds As DataSet = New DataSet()

        da = New OleDbDataAdapter(sConsulta, gConexion)
        ds.Reset()
        da.Fill(ds, "Tabla")

        gridPromosDescuentos.DataSource = ds.Tables("Tabla")

    End Sub


    ''' <summary>
    ''' A click on the header row (RowIndex -1) hides Modify and Delete and resets posicionGrid to
    ''' 0. Those buttons appear only after a data row is clicked, so they act on the last clicked
    ''' row.
    ''' </summary>
    Private Sub CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPromosDescuentos.CellClick

        cmdModificar.Visible = False
        cmdEliminar.Visible = False

        posicionGrid = 0

        If e.RowIndex > -1 Then

            posicionGrid = e.RowIndex
            cmdModificar.Visible = True
            cmdEliminar.Visible = True

        End If


    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        Dim result As MsgBoxResult = MsgBox("¿Seguro que quieres eliminar" & gridPromosDescuentos.Rows(posicionGrid).Cells("nombrepromo").Value & "?", MsgBoxStyle.YesNo, "Eliminar promoción")

        If result = MsgBoxResult.Yes Then

            ' Promo, DetPromo and Promo_aguja are deleted with the same id. DetPromo matches on
            ' identificador and Promo_aguja on idPromo. The id is added without quotes, so it must
            ' be numeric.
            gConexionBD.Delete_BD_Local("Promo", gCampoID, gID, "identificador=" & gridPromosDescuentos.Rows(posicionGrid).Cells("identificador").Value)

            gConexionBD.Delete_BD_Local("DetPromo", gCampoID, gID, "identificador=" & gridPromosDescuentos.Rows(posicionGrid).Cells("identificador").Value)


            gConexionBD.Delete_BD_Local("Promo_aguja", gCampoID, gID, "idPromo=" & gridPromosDescuentos.Rows(posicionGrid).Cells("identificador").Value)


            CargaGridDatos()
            cmdModificar.Visible = False
            cmdEliminar.Visible = False
            posicionGrid = 0
        End If


    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click

        ' CLng fails if the row's identificador is empty.
        Dim frm As New frmAltaTarifa(CLng(gridPromosDescuentos.Rows(posicionGrid).Cells("identificador").Value))

        If frm.ShowDialog = DialogResult.OK Then
            Call CargaGridDatos()
        End If

    End Sub


    '--------------------------------------------------------funciones aqui ------------------------------------------------------------------------


    Private Sub frHijo_Paint(sender As Object, e As PaintEventArgs) Handles frHijo.Paint

    End Sub

    Private Sub Label1_Paint(sender As Object, e As PaintEventArgs) Handles Label12.Paint, Label1.Paint

        ' Transparency is set again on every paint of these labels.
        sender.BackColor = Color.Transparent
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click

        lblDll.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = True

    End Sub

#Region "CARGAR FORMULARIO SINGLETON"
    ''' <summary>
    ''' Singleton Instance
    ''' </summary>
    ''' <param name="conexion"></param>
    ''' <param name="disco"></param>
    ''' <param name="proc"></param>
    ''' <param name="tamaño"></param>
    ''' <param name="idiomaTrad"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frmPrincipal
        Get
            ' Only the first call builds the form, with the arguments given. Later calls ignore
            ' their arguments and bring the existing instance to the front until boFormInstance is
            ' cleared or its form disposed.
            If boFormInstance Is Nothing OrElse boFormInstance.IsDisposed Then
                boFormInstance = New frmPrincipal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                boFormInstance.Activate()
            End If

            Return boFormInstance
        End Get
    End Property
#End Region

#Region "LANZAR PRINCIPAL"
    ''' <summary>
    ''' Se lanza desde el formulario principal para no crear una nueva instancia
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub lanzarPrincipal()

        ' llamada necesaria por el diseñador.
        InitializeComponent()

        'Inicializamos el objeto colorear y volcamos todos los controles a la tabla

        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim assemNom As System.Reflection.AssemblyName = assem.GetName()

        ' Colors are looked up under the assembly name plus the full type name.
        ' InitializeComponent must run first because coloring, resizing and translation walk the
        ' controls.
        Dim sNombreFormulario1 As String = assemNom.Name & "." & Me.GetType.ToString
        gControlColore = New Utilidades.Colorear(gConexion, gDisco_Duro, gProcesador, sNombreFormulario1)
        gControlColore.ColorearFormulario(Me)

        'controles de tamaño redimensionar
        g_tamañoT.ObtenerDimensiones(ultAncho, ultAlto)
        ' Scaling runs from the designer size to the stored dimensions. ultAncho and ultAlto then
        ' keep the size actually applied, and the next scaling starts from it.
        g_tamañoT.CambiarTamaño(Me, Me.Width, Me.Height, ultAncho, ultAlto, True)
        ultAncho = Me.Width
        ultAlto = Me.Height


        Call traduccionformulario()


    End Sub

    ''' <summary>
    ''' Spanish is the design language, so translation runs only for other languages.
    ''' </summary>
    Private Sub traduccionformulario()

        'controles de idioma
        If Not gIdiomas = "Español" Then

            g_traducirFormulario = New Utilidades.Idiomas
            g_traducirFormulario.TraducirFormulario(gConexion, Me)

        End If

    End Sub
#End Region

#Region "CONEXION BASE DE DATOS"
    Public Sub AbroConexionInformes()

        ' The reports connection is only built here; it is not opened.
        Dim itm As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\mdwInformes.mdb"

        conn = New OleDbConnection(itm)

    End Sub
#End Region

#Region "Abrir Conexion en Local"

    Private Sub AbreConexion()
        'guardamos la conexión en una variable de conexión y lo asignamos al código de la clase.

        gConexion = Utilidades.ConexionBD.AbrirConexion()._conexion

    End Sub
#End Region

#Region "OBTENER NOMBRE BASE DE DATOS"
    ''' <summary>
    ''' obtenemos el nombre de la base de datos que estamos utilizando
    ''' </summary>
    ''' <returns>nombre de la base de datos</returns>
    ''' <remarks></remarks>
    Public Function obtenerNombreBD() As String

        'declaramos una variable con el nombre de la base de datos.
        Dim NombreFichero As String = ""

        ' The name is the file name up to its first ".mdw". For example, "C:\datos\Tarifas.mdw"
        ' gives "Tarifas", returned as "TARIFAS". If the connection string holds either marker
        ' below, the Database property is used instead.
        NombreFichero = Split(Path.GetFileName(gConexion.DataSource), ".mdw")(0)


        If (LCase(gConexionBD._conexion.ConnectionString).Contains("lorbetec") Or LCase(gConexionBD._conexion.ConnectionString).Contains("demo")) Then
            NombreFichero = gConexion.Database
        End If


        Return UCase(NombreFichero)

    End Function
#End Region

#Region "OBTENER DISCO Y PROCESADOR"
    ''' <summary>
    ''' Only the first row of Tbl_Configuracion is read. With no rows, both values stay empty
    ''' strings.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        disco = ""
        procesador = ""

        Dim cadena As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\mdwConfig.mdb"
        Dim cn As New OleDbConnection(cadena)
        cn.Open()

        Try
            Dim conexionConfig As New Utilidades.ConexionBD(cn)
            Dim datos As DataTableReader = conexionConfig.ConsultaBD_DataTableReader("SELECT * FROM Tbl_Configuracion")

            If datos.Read() Then
                disco = datos("Disco")
                procesador = datos("Proc")
            End If
        Finally
            cn.Close()
        End Try

    End Sub
#End Region

#Region "REDIMENSIONAR"
    Private Sub frmPrincipal_ResizeBegin(sender As Object, e As EventArgs) Handles MyBase.ResizeBegin

        ultAncho = Me.Width
        ultAlto = Me.Height

    End Sub

    Private Sub frmPrincipal_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd

        Dim ancho As Double = Me.Width
        Dim alto As Double = Me.Height

        ' The form goes back to its size from before the drag. CambiarTamaño then gets the old
        ' size as the start and the dragged size as the target, the same argument order as at
        ' load.
        Me.Width = CInt(ultAncho)
        Me.Height = CInt(ultAlto)

        g_tamañoT.CambiarTamaño(Me, ultAncho, ultAlto, ancho, alto, True)

        ultAncho = Me.Width
        ultAlto = Me.Height

    End Sub

    Private Sub frmPrincipal_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Maximizing, and restoring to normal after it, are rescaled here. Each scales from the
        ' size saved by the last load, drag or state change.
        If WindowState = FormWindowState.Maximized OrElse (WindowState = FormWindowState.Normal AndAlso estabaMaximizado) Then

            estabaMaximizado = (WindowState = FormWindowState.Maximized)

            Dim ancho As Double = Me.Width
            Dim alto As Double = Me.Height

            Me.Width = CInt(ultAncho)
            Me.Height = CInt(ultAlto)

            g_tamañoT.CambiarTamaño(Me, ultAncho, ultAlto, ancho, alto, True)

            ultAncho = Me.Width
            ultAlto = Me.Height

        End If

    End Sub
#End Region

#Region "ZOOM, COLORES E IDIOMAS"
    Private Sub fr_Zoom1_Click(sender As Object, e As EventArgs) Handles fr_Zoom1.Click

        g_tamañoT.ReducirResolucion(Me)

    End Sub

    Private Sub fr_Zoom1_MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom1.MouseMove
        LblInfo_Zoom1.Visible = True
    End Sub

    Private Sub fr_Zoom1_MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom1.MouseLeave
        LblInfo_Zoom1.Visible = False
    End Sub

    Private Sub fr_Zoom2_MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom2.MouseMove
        LblInfo_Zoom2.Visible = True
    End Sub

    Private Sub fr_Zoom2_MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom2.MouseLeave
        LblInfo_Zoom2.Visible = False
    End Sub

    Private Sub fr_Zoom3_MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom3.MouseMove
        LblInfo_Zoom3.Visible = True
    End Sub

    Private Sub fr_Zoom3_MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom3.MouseLeave
        LblInfo_Zoom3.Visible = False
    End Sub

    Private Sub fr_Zoom4_MouseMove(sender As Object, e As MouseEventArgs) Handles fr_Zoom4.MouseMove
        LblInfo_Zoom4.Visible = True
    End Sub

    Private Sub fr_Zoom4_MouseLeave(sender As Object, e As EventArgs) Handles fr_Zoom4.MouseLeave
        LblInfo_Zoom4.Visible = False
    End Sub

    Private Sub Bandera_MouseMove(sender As Object, e As MouseEventArgs) Handles Bandera.MouseMove
        lblInfo_bandera.Visible = True
    End Sub

    Private Sub Bandera_MouseLeave(sender As Object, e As EventArgs) Handles Bandera.MouseLeave
        lblInfo_bandera.Visible = False
    End Sub

    Private Sub fr_Zoom2_Click(sender As Object, e As EventArgs) Handles fr_Zoom2.Click

        ' The color index moves on, and the whole form is recolored with it.
        gControlColore.AumentarIndicecol()
        gControlColore.ColorearFormulario(Me)

    End Sub

    Private Sub fr_Zoom3_Click(sender As Object, e As EventArgs) Handles fr_Zoom3.Click

    End Sub

    ''' <summary>
    ''' This is a one-shot timer: it disables itself, then shrinks Frame4 to end just above
    ''' lbIdiomas, hiding the list.
    ''' </summary>
    Private Sub tmrIdiomas_Tick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick

        tmrIdiomas.Enabled = False
        Frame4.Height = lbIdiomas.Top - 1

    End Sub
#End Region

End Class
