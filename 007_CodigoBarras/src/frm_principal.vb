' Main window of a barcode label program: it lists the stored labels in a grid and opens the
' design and print windows for them. Construction gets the disk and processor identifiers,
' receives or opens the main database connection, builds the controls, then colours, scales and,
' for a non-default language, translates the form. Instance hands out one shared form, and Button3
' clears it before closing so the next request builds a new one. Side buttons slide on a timer to
' reveal an options panel. Each child window opens modally, and the grid reloads when it returns
' OK; codigolista and codigolista1 carry the chosen label id into those windows and are then reset
' to zero.
Imports System.Data.OleDb
Imports System.IO
Imports BarcodeApp

Public Class frm_principal
    Dim conexion As OleDbConnection
    ''' <summary>
    ''' Second connection, built in AbroConexionInformes from a string that includes the
    ''' application's startup folder.
    ''' </summary>
    Dim conexion2 As OleDbConnection
    Private NombreBD As String
    Private Idioma As Idiomas
    Private Redimension As Redimensionar
    Private ColorPalette As Colorear
    ''' <summary>
    ''' Either passed in or read from the local table by ObtenerDisco_Procesador, then forwarded to
    ''' Colorear, Redimensionar and every child window.
    ''' </summary>
    Private NumDisco As String
    Private NumProcesador As String
    ''' <summary>
    ''' Recorded in lanzarPrincipal after scaling, so these hold the scaled size rather than the
    ''' designer size.
    ''' </summary>
    Private AnchoInicial As Double
    Private AltoInicial As Double
    Private DiscoProcesador As String
    Private IdiomaTraduccion As String
    Private CodRef1 As Long
    Public codigolista As Integer
    Public codigolista1 As Integer


    ''' <summary>
    ''' Replaced, with chechfuente set to True, when the connection string contains either of two
    ''' marker strings.
    ''' </summary>
    Private localfuente As String = StringTable.ReadString(23475)
    Private chechfuente As Boolean = False
    ''' <summary>
    ''' Shared single instance returned by Instance; set back to Nothing by Button3 so a later call
    ''' creates a new form.
    ''' </summary>
    Private Shared m_Instance As frm_principal
    ''' <summary>
    ''' False while InitializeComponent and translation run, True otherwise.
    ''' </summary>
    Private EventosActivos As Boolean = True
    Private DatabaseAccess As ConexionBD
    Private RestriccionModificar As Boolean = True
    Private fila As Integer
    ''' <summary>
    ''' The timer shrinks btn_seleccionado and grows btn_deseleccionado back toward ancho_menu.
    ''' </summary>
    Private btn_seleccionado As Button = Nothing
    Private btn_deseleccionado As Button = Nothing
    ''' <summary>
    ''' Full width of bt_diseno captured at Load; half of it is the collapsed width of a selected
    ''' button.
    ''' </summary>
    Private ancho_menu As Integer
    ''' <summary>
    ''' Set only when a grid row's design is opened; the button handlers clear it.
    ''' </summary>
    Private EditandoEtiqueta As Boolean = False

    ''' <summary>
    ''' The order matters: conexion must be stored before ConexionBD and obtenerNombreBD use it,
    ''' Redimension must be set before lanzarPrincipal scales the form, and TraducirIdioma needs the
    ''' controls that InitializeComponent creates.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String)
        Me.conexion = conexion
        DatabaseAccess = New ConexionBD(Me.conexion)
        NumDisco = disco
        NumProcesador = proc
        Redimension = tamaño
        IdiomaTraduccion = idiomaTrad
        DiscoProcesador = NumDisco & NumProcesador
        AbroConexionInformes()
        NombreBD = obtenerNombreBD()
        lanzarPrincipal()
        TraducirIdioma()
        CodRef1 = -1
        ' Connection strings are lower-cased before the test, so the markers are found in any
        ' letter case.
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then
            chechfuente = True
            localfuente = StringTable.ReadString(23496)
        End If
    End Sub

    ''' <summary>
    ''' Reads disk and processor from the local database first, because Redimensionar and Colorear
    ''' need them; this path opens its own connection and never calls TraducirIdioma.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(NumDisco, NumProcesador)
        DiscoProcesador = NumDisco & NumProcesador
        AbroConexionInformes()
        DatabaseAccess = ConexionBD.AbrirConexion()
        conexion = DatabaseAccess._conexion
        NombreBD = obtenerNombreBD()
        Redimension = New Redimensionar(conexion, NumDisco, NumProcesador)
        lanzarPrincipal()
        If LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(DatabaseAccess._conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then
            chechfuente = True
            localfuente = StringTable.ReadString(23496)
        End If
    End Sub

    ''' <summary>
    ''' Arguments are used only when no instance exists; later calls ignore them and just activate
    ''' the existing form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Redimensionar, idiomaTrad As String) As frm_principal
        Get
            If m_Instance Is Nothing Then
                m_Instance = New frm_principal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                m_Instance.Activate()
            End If
            Return m_Instance
        End Get
    End Property

    Public Sub lanzarPrincipal()
        EventosActivos = False
        InitializeComponent()
        ' The palette is keyed by the assembly name, a fixed separator string and the form's full
        ' type name, so each form class gets its own settings.
        ColorPalette = New Colorear(conexion, NumDisco, NumProcesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & StringTable.ReadString(1402) & Me.GetType().ToString())
        EventosActivos = True
        ColorPalette.ColorearFormulario(Me)
        ' Scales from the current size to the primary screen's working area; the size is read back
        ' afterwards into AnchoInicial and AltoInicial.
        Redimension.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
        AnchoInicial = Me.Width
        AltoInicial = Me.Height
        RestriccionModificar = ColorPalette.ObtenerRestriccionModificar(Me.Name)
    End Sub

    Private Sub TraducirIdioma()
        ' Translation is skipped when IdiomaTraduccion equals the fixed default string.
        If IdiomaTraduccion <> StringTable.ReadString(7654) Then
            EventosActivos = False
            Idioma = New Idiomas()
            Idioma.TraducirFormulario(conexion, Me)
            EventosActivos = True
        End If
    End Sub

    Public Sub AbroConexionInformes()
        Dim cadena As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)
        ' The connection object is only created here, not opened.
        conexion2 = New OleDbConnection(cadena)
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String = ""
        ' Keeps the database file name up to the first separator string; for connection strings
        ' with either marker, the next line replaces it with the Database property, and the result
        ' is upper-cased either way.
        nombre = Split(Path.GetFileName(conexion.DataSource), StringTable.ReadString(6152))(0)
        If LCase(conexion.ConnectionString).Contains(StringTable.ReadString(7465)) Or LCase(conexion.ConnectionString).Contains(StringTable.ReadString(7474)) Then nombre = conexion.Database
        Return UCase(nombre)
    End Function

    ''' <summary>
    ''' Both outputs start empty and stay empty when the query returns no row; only the first row is
    ''' read.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim cadena As String = StringTable.ReadString(5247) & Application.StartupPath & StringTable.ReadString(7489)
        Dim conexionLocal As OleDbConnection = New OleDbConnection(cadena)
        ' Open sits outside the Try, so a failed open propagates, while any failure after it still
        ' reaches Close in the Finally block.
        conexionLocal.Open()
        Try
        Dim consultaLocal As ConexionBD = New ConexionBD(conexionLocal)
        Dim lector As DataTableReader = consultaLocal.ConsultaBD_DataTableReader(StringTable.ReadString(7520))
        If lector.Read() Then
            disco = CStr(lector.Item(StringTable.ReadString(7581)))
            procesador = CStr(lector.Item(StringTable.ReadString(7592)))
        End If
        Finally
            conexionLocal.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        EditandoEtiqueta = False
        ' Clearing the shared instance before Close means Instance will build a new form next time
        ' instead of activating a closed one.
        m_Instance = Nothing
        Close()
    End Sub

    Private Sub bt_diseno_Click(sender As Object, e As EventArgs) Handles bt_diseno.Click
        EditandoEtiqueta = False
        ' On the first click the sender starts collapsing. On a click on a different button, the
        ' old one expands while the new one collapses. A click on the already selected button does
        ' nothing.
        If btn_seleccionado Is Nothing Then
            frOpcion.Visible = False
            btn_seleccionado = CType(sender, Button)
            tmrMovBoton.Enabled = True
        ElseIf CallByName(sender, StringTable.ReadString(49967), CallType.Get) <> btn_seleccionado.Name Then
            frOpcion.Visible = False
            btn_deseleccionado = btn_seleccionado
            btn_seleccionado = CType(sender, Button)
            tmrMovBoton.Enabled = True
        End If
    End Sub

    Private Sub frm_principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Captured before any sliding, so it is the full expanded width.
        ancho_menu = bt_diseno.Width
        frOpcion.Top = bt_diseno.Top
        pantallainicial()
        cargargridetiquetas()
        fr_horizontal.BackColor = ColorPalette.ObtenerColor_Barras
    End Sub
    Private Function ObtenerColorTipo(tipo As Object) As Color
        Select Case tipo
            ' Types 0 through 3 all return the same child colour.
            Case 0
                Return ColorPalette.ObtenercolorHijo
            Case 1
                Return ColorPalette.ObtenercolorHijo
            Case 2
                Return ColorPalette.ObtenercolorHijo
            Case 3
                Return ColorPalette.ObtenercolorHijo
        End Select
    End Function
    ''' <summary>
    ''' Each voice control sits 3 px right of its button, with its top at the button's vertical
    ''' middle; for a button at Left 20, Width 150, Top 100, Height 40, the control lands at Left
    ''' 173, Top 120.
    ''' </summary>
    Public Sub pantallainicial()
        frOpcion.Top = bt_diseno.Top

        LocucionVozMini1.ColorFondoBoton = ColorPalette.ObtenerColor_MarcoBoton
        LocucionVozMini2.ColorFondoBoton = ColorPalette.ObtenerColor_MarcoBoton
        LocucionVozMini3.ColorFondoBoton = ColorPalette.ObtenerColor_MarcoBoton
        LocucionVozMini4.ColorFondoBoton = ColorPalette.ObtenerColor_MarcoBoton

        LocucionVozMini1.Top = cmdVer.Top + (cmdVer.Height / 2)
        LocucionVozMini1.Left = (cmdVer.Left + cmdVer.Width) + 3

        LocucionVozMini2.Top = cmdNuevo.Top + (cmdNuevo.Height / 2)
        LocucionVozMini2.Left = (cmdNuevo.Left + cmdNuevo.Width) + 3

        LocucionVozMini3.Top = cmdGondola.Top + (cmdGondola.Height / 2)
        LocucionVozMini3.Left = (cmdGondola.Left + cmdGondola.Width) + 3

        LocucionVozMini4.Top = bt_generar.Top + (bt_generar.Height / 2)
        LocucionVozMini4.Left = (bt_generar.Left + bt_generar.Width) + 3

    End Sub
    Public Sub cargargridetiquetas()

        ' Rows are removed one at a time from the front until the grid is empty, then every
        ' tb_etiquetas row is added again.
        While grid_etiquetas.Rows.Count > 0
            grid_etiquetas.Rows.RemoveAt(0)
        End While

        Dim codetiqueta As String
        Dim id As Integer
        Dim nombre As String
        Dim fecha As Date
        Dim NumFila As Integer
        Dim TipoEti As String
        Dim TipoFoli As String

        Dim Consulta As String = "SELECT * FROM tb_etiquetas"
        Dim lector As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(Consulta)

        While lector.Read()
            id = lector.Item(StringTable.ReadString(27771))
            ' Null names become empty strings, and the same applies to the code and folio columns
            ' below.
            nombre = IIf(IsDBNull(lector.Item(StringTable.ReadString(19474))), "", lector.Item(StringTable.ReadString(19474)))
            fecha = lector.Item(StringTable.ReadString(20355))

            ' The time part is dropped; the date is shown as dd/MM/yyyy in the fourth column.
            fecha = fecha.Date

            ' Taken before Rows.Add, so it is the index of the row about to be added.
            NumFila = grid_etiquetas.RowCount

            codetiqueta = IIf(IsDBNull(lector.Item(StringTable.ReadString(30391))), "", lector.Item(StringTable.ReadString(30391)))
            TipoFoli = IIf(IsDBNull(lector.Item(StringTable.ReadString(19793))), "", lector.Item(StringTable.ReadString(19793)))
            TipoEti = ""

            ' The label code picks the type text; only one code appends a suffix chosen by
            ' TipoFoli, and unmatched or empty codes leave the type blank.
            If codetiqueta.Length > 0 Then

                If codetiqueta = StringTable.ReadString(4383) Then
                    TipoEti = StringTable.ReadString(34413)
                ElseIf codetiqueta = StringTable.ReadString(9031) Then
                    TipoEti = StringTable.ReadString(34430)
                ElseIf codetiqueta = StringTable.ReadString(26525) Then
                    TipoEti = StringTable.ReadString(34445)
                ElseIf codetiqueta = StringTable.ReadString(9011) Then
                    TipoEti = StringTable.ReadString(34476)
                    If TipoFoli = StringTable.ReadString(4398) Then
                        TipoEti = TipoEti & StringTable.ReadString(34487)
                    ElseIf TipoFoli = StringTable.ReadString(4401) Then
                        TipoEti = TipoEti & StringTable.ReadString(34494)
                    ElseIf TipoFoli = StringTable.ReadString(4404) Then
                        TipoEti = TipoEti & StringTable.ReadString(34501)
                    End If
                End If
            End If

            grid_etiquetas.Rows.Add()
            grid_etiquetas.Rows.Item(NumFila).Cells.Item(0).Value = id
            grid_etiquetas.Rows.Item(NumFila).Cells.Item(1).Value = nombre
            grid_etiquetas.Rows.Item(NumFila).Cells.Item(2).Value = TipoEti
            grid_etiquetas.Rows.Item(NumFila).Cells.Item(3).Value = fecha.ToString("dd/MM/yyyy")
        End While
        lector.Close()

    End Sub
    Private Sub bt_generar_Click(sender As Object, e As EventArgs) Handles bt_generar.Click
        ' The print window is shown modally. Afterwards the panel is hidden, bt_diseno gets
        ' bt_generar's width, and the selection is cleared so the next menu click starts a fresh
        ' slide.
        Dim nueva As frm_imprimiretiquetas = frm_imprimiretiquetas.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion)

        If nueva.ShowDialog() = DialogResult.OK Then
            cargargridetiquetas()
        End If
        frOpcion.Visible = False
        bt_diseno.Width = bt_generar.Width
        btn_seleccionado = Nothing
    End Sub
    ''' <summary>
    ''' Each tick shrinks the selected button by 10 px. With a previous button, that one grows by 10
    ''' px and the slide ends once it reaches ancho_menu; otherwise the slide ends when the selected
    ''' button reaches half width, e.g. ancho_menu 200 stops after 10 ticks at 100.
    ''' </summary>
    Private Sub tmrMovBoton_Tick(sender As Object, e As EventArgs) Handles tmrMovBoton.Tick
        btn_seleccionado.Width = btn_seleccionado.Width - 10

        If btn_deseleccionado IsNot Nothing Then
            btn_deseleccionado.Width = btn_deseleccionado.Width + 10

            If btn_deseleccionado.Width >= ancho_menu Then
                btn_deseleccionado.Width = ancho_menu
                Me.tmrMovBoton.Enabled = False
                mostrar_menu()
            End If

        Else
            If btn_seleccionado.Width <= ancho_menu / 2 Then
                ' ancho_menu / 2 is a Double, so an odd width is rounded on assignment to the
                ' Integer Width.
                btn_seleccionado.Width = ancho_menu / 2
                Me.tmrMovBoton.Enabled = False
                mostrar_menu()
            End If
        End If
    End Sub
    Private Sub mostrar_menu()
        frOpcion.Top = bt_diseno.Top
        ' The options panel opens 10 px to the right of the collapsed button, aligned with
        ' bt_diseno's top.
        frOpcion.Left = btn_seleccionado.Left + btn_seleccionado.Width + 10
        frOpcion.Visible = True
    End Sub
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Passes codigolista, while the label and gondola buttons pass codigolista1.
        Dim nuevo As frmDiseñoFolio = frmDiseñoFolio.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista)
        If nuevo.ShowDialog() = DialogResult.OK Then
            cargargridetiquetas()
        End If
        frOpcion.Visible = False
        bt_diseno.Width = bt_generar.Width
        btn_seleccionado = Nothing
    End Sub

    Private Sub cmdVer_Click(sender As Object, e As EventArgs) Handles cmdVer.Click

        Dim nuevo As frmDiseñoEtiqueta = frmDiseñoEtiqueta.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista1)
        If nuevo.ShowDialog() = DialogResult.OK Then
            cargargridetiquetas()
        End If
        ' Both ids are reset so the next window from the menu opens with zero instead of a
        ' previously chosen label.
        codigolista = 0
        codigolista1 = 0
        frOpcion.Visible = False
        bt_diseno.Width = bt_generar.Width
        btn_seleccionado = Nothing
    End Sub
    Private Sub cmdGondola_Click(sender As Object, e As EventArgs) Handles cmdGondola.Click
        ' Opens the gondola designer with its Boolean argument False; cmdGondola40 opens the same
        ' window with True.
        Dim nueva As frmDiseñoGondola = frmDiseñoGondola.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista1, False)
        If nueva.ShowDialog() = DialogResult.OK Then
            cargargridetiquetas()
        End If
        codigolista = 0
        codigolista1 = 0
        frOpcion.Visible = False
        bt_diseno.Width = bt_generar.Width
        btn_seleccionado = Nothing
    End Sub

    Private Sub grid_etiquetas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_etiquetas.CellClick
        ' This default equals the code tested in the label branch, so if the lookup returns no
        ' row, frmDiseñoEtiqueta opens.
        Dim nameCodigolistaUsuario As String = StringTable.ReadString(4383)

        ' Header clicks give RowIndex -1 and skip both actions, though the grid still reloads at
        ' the end.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = grid_etiquetas.Columns.Item("Eliminar").Index Then
                fila = grid_etiquetas.CurrentRow.Index
                ' The id cell's text is converted implicitly to the Integer field.
                codigolista = grid_etiquetas.Rows.Item(fila).Cells.Item(0).Value.ToString
                If MsgBox("¿ Desea borrar la etiqueta " & grid_etiquetas.Rows.Item(fila).Cells.Item(1).Value.ToString & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ' The delete filter is built by appending the id to a fixed string.
                    DatabaseAccess.Delete_BD_Local(StringTable.ReadString(20903), "", False, StringTable.ReadString(20922) & codigolista & "")
                    pantallainicial()
                End If
            ElseIf e.ColumnIndex = grid_etiquetas.Columns.Item("VerDiseno").Index Then
                EditandoEtiqueta = True
                fila = grid_etiquetas.CurrentRow.Index
                codigolista = grid_etiquetas.Rows.Item(fila).Cells.Item(0).Value.ToString
                codigolista1 = grid_etiquetas.Rows.Item(fila).Cells.Item(0).Value.ToString


                Dim lector As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader(StringTable.ReadString(19397) & codigolista & "")

                If lector.Read Then
                    nameCodigolistaUsuario = lector.Item(StringTable.ReadString(50174))
                End If

                ' The stored code picks the designer; the two gondola branches differ only in
                ' their Boolean argument.
                If nameCodigolistaUsuario = StringTable.ReadString(9011) Then

                    Dim nuevoFolio As frmDiseñoFolio = frmDiseñoFolio.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista1)
                    If nuevoFolio.ShowDialog() = DialogResult.OK Then
                        pantallainicial()
                    End If
                ElseIf nameCodigolistaUsuario = StringTable.ReadString(4383) Then
                    Dim nuevo As frmDiseñoEtiqueta = frmDiseñoEtiqueta.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista)
                    If nuevo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        pantallainicial()
                    End If
                ElseIf nameCodigolistaUsuario = StringTable.ReadString(9031) Then
                    Dim nueva As frmDiseñoGondola = frmDiseñoGondola.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista, False)
                    If nueva.ShowDialog() = DialogResult.OK Then
                        pantallainicial()
                    End If
                ElseIf nameCodigolistaUsuario = StringTable.ReadString(26525) Then
                    Dim nueva As frmDiseñoGondola = frmDiseñoGondola.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista, True)
                    If nueva.ShowDialog() = DialogResult.OK Then
                        pantallainicial()
                    End If
                End If

            End If
        End If
        ' Runs after every cell click, so a deletion or edit shows at once and both ids return to
        ' zero.
        cargargridetiquetas()
        codigolista = 0
        codigolista1 = 0
    End Sub

    Private Sub cmdGondola40_Click(sender As Object, e As EventArgs) Handles cmdGondola40.Click
        Dim nueva As frmDiseñoGondola = frmDiseñoGondola.Instance(Me.conexion, NumDisco, NumProcesador, Redimension, IdiomaTraduccion, codigolista1, True)
        If nueva.ShowDialog() = DialogResult.OK Then
            cargargridetiquetas()
        End If
        codigolista = 0
        codigolista1 = 0
        frOpcion.Visible = False
        bt_diseno.Width = bt_generar.Width
        btn_seleccionado = Nothing
    End Sub

End Class
