Imports System.Data.OleDb
Imports Utilidades
''' <summary>
''' A dialog that lists records of the kind named by queRecupera and lets the user pick one. The
''' pick is written to the local database through Update_BD_Local and exposed as "code -
''' description" through MyResultado.
''' </summary>
Public Class frm_Principal

    Private txtAuxiliar As TextBox

    ''' <summary>
    ''' Reads only the first row of _AUDITORIA_MIGRACIONES and turns its campo/valor pair into the
    ''' Nuevo flag and StrSubQuery. Nuevo is later passed to every Update_BD_Local call, so this
    ''' must run before the user can accept a row.
    ''' </summary>
    Public Sub CargarDatosMigracion()
        ' Reset first, so an empty table or an unrecognised campo value leaves Nuevo False and
        ' StrSubQuery empty rather than keeping values from an earlier call.
        StrSubQuery = ""
        Nuevo = False

        Dim NewRs As DataTableReader = _conexionBD.ConsultaBD_DataTableReader("SELECT * FROM _AUDITORIA_MIGRACIONES")

        If NewRs.Read Then
            ' The null test comes first so the string comparisons below only ever run on a
            ' non-null campo value.
            If IsDBNull(NewRs![campo]) Then
                Nuevo = True
                StrSubQuery = ""
            Else
                ' These are separate If blocks, not ElseIf. The three literals differ, so at most
                ' one matches. A campo of "NOMBRE" or "DIRECCION" copies valor; any other
                ' non-empty text keeps the defaults set above.
                If NewRs![campo] = "" Then
                    Nuevo = True
                    StrSubQuery = ""
                End If

                If NewRs![campo] = "NOMBRE" Then
                    Nuevo = False
                    StrSubQuery = NewRs!valor
                End If

                If NewRs![campo] = "DIRECCION" Then
                    Nuevo = False
                    StrSubQuery = NewRs!valor
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Either supplied by the caller or opened by abrirConexion. The same connection is shared by
    ''' the ConexionBD wrapper, Redimensionar, Colorear and the language lookup.
    ''' </summary>
    Dim _ConexionGlobal As OleDbConnection
    ''' <summary>
    ''' Selects the listing, SQL, warning field and update target. It is compared by exact text
    ''' against resource strings in every Select Case below.
    ''' </summary>
    Dim queRecupera As String

    ''' <summary>
    ''' The disk and processor values are read before InitializeComponent because redimensionaForm
    ''' passes cDisco and cProcesador to Redimensionar and Colorear. The connection is stored before
    ''' redimensionaForm for the same reason.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, queRecupera As String)
        ObtenerDisco_Procesador(cDisco, cProcesador)
        ID_PROCESADOR = cDisco & cProcesador

        _ConexionGlobal = conexion
        Me.queRecupera = queRecupera

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        redimensionaForm()
    End Sub

    ''' <summary>
    ''' Performs the same steps in the same order as the two-argument constructor. The chosen row is
    ''' read afterwards through MyResultado.
    ''' </summary>
    Public Sub New(conexion As OleDbConnection, queRecupera As String, ByRef resultado As String)
        ObtenerDisco_Procesador(cDisco, cProcesador)
        ID_PROCESADOR = cDisco & cProcesador

        _ConexionGlobal = conexion
        Me.queRecupera = queRecupera

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        redimensionaForm()
    End Sub

    ''' <summary>
    ''' Fixes the listing to form125 and asks the user for an Access file before
    ''' InitializeComponent. If the dialog is cancelled or the open fails, _ConexionGlobal stays as
    ''' it was.
    ''' </summary>
    Public Sub New()
        ObtenerDisco_Procesador(cDisco, cProcesador)
        ID_PROCESADOR = cDisco & cProcesador

        queRecupera = My.Resources.form125
        abrirConexion()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        redimensionaForm()
    End Sub

    ''' <summary>
    ''' Stays Nothing until cmdAceptar_Click accepts a row. It then holds the Codigo cell, " - " and
    ''' the Descripcion cell, for example "12 - Main store".
    ''' </summary>
    Private _resultadoSeleccion As String
    ''' <summary>
    ''' Remains 0 unless cargar_CodEmpleadoAutor finds a row for this processor ID. It is only
    ''' passed to Update_BD_Local in the non-local branches.
    ''' </summary>
    Private codEmpleadoAutor As Long = 0

    Public ReadOnly Property MyResultado() As String
        Get
            Return _resultadoSeleccion
        End Get
    End Property


    ''' <summary>
    ''' Cancelling never sets _resultadoSeleccion, so MyResultado stays Nothing.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Created in the Load handler, not in the constructors. Every method that queries through it
    ''' can only run once the form has loaded.
    ''' </summary>
    Private _conexionBD As ConexionBD

    Private StrSubQuery As String = ""
    Private Nuevo As Boolean = False
    ''' <summary>
    ''' The wrapper is built first because the three calls that follow all query through it. The
    ''' author code and migration flags are loaded before the grid is filled, so they are ready by
    ''' the time the user can press Aceptar.
    ''' </summary>
    Private Sub frm_Principal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        _conexionBD = New ConexionBD(_ConexionGlobal)

        cargar_CodEmpleadoAutor()

        CargarDatosMigracion()

        CargarListado()
    End Sub

    ''' <summary>
    ''' The title is extended with the lower-cased kind, and some cases then rewrite part of it. If
    ''' queRecupera matches no case, sql stays empty and the grid is left unbound.
    ''' </summary>
    Private Sub CargarListado()
        lblTitulo.Text &= My.Resources.form8 & LCase(queRecupera) & My.Resources.form9

        Dim sql As String = ""
        Select Case queRecupera

            Case My.Resources.form126
                sql = My.Resources.form772

            Case My.Resources.form189
                sql = My.Resources.form1066

            Case My.Resources.form545
                sql = My.Resources.form1358

            Case My.Resources.form208
                ' LCase is needed here because the kind was appended lower-cased above, so the
                ' original casing would not be found in the title.
                lblTitulo.Text = Replace(lblTitulo.Text, LCase(My.Resources.form208), My.Resources.form1602)
                sql = My.Resources.form1631

            Case My.Resources.form568
                lblTitulo.Text = Replace(lblTitulo.Text, My.Resources.form568, My.Resources.form1871)
                sql = My.Resources.form1890

            Case My.Resources.form583
                sql = My.Resources.form2126

            Case My.Resources.form602
                sql = My.Resources.form2366

            Case My.Resources.form621
                lblTitulo.Text = Replace(lblTitulo.Text, My.Resources.form2606, My.Resources.form2623)
                sql = My.Resources.form2658

            Case My.Resources.form638
                lblTitulo.Text = Replace(lblTitulo.Text, LCase(My.Resources.form638), My.Resources.form2896)
                sql = My.Resources.form2913

            Case My.Resources.form673
                sql = My.Resources.form3169

            Case My.Resources.form690
                sql = My.Resources.form3407

            Case My.Resources.form98
                sql = My.Resources.form3641

            Case My.Resources.form703
                sql = My.Resources.form3879

            Case My.Resources.form125
                lblTitulo.Text = Replace(lblTitulo.Text, My.Resources.form125, My.Resources.form4119)
                sql = My.Resources.form4134

            Case My.Resources.form716
                sql = My.Resources.form4332

            Case My.Resources.form170
                sql = My.Resources.form4572

            Case My.Resources.form735
                sql = My.Resources.form4764

            Case My.Resources.form748
                sql = My.Resources.form4950

            Case My.Resources.form115
                sql = My.Resources.form5136

            Case My.Resources.form761
                sql = My.Resources.form5376

        End Select

        ' Without this guard an unknown kind would send an empty query to ConsultaBD_DataTable.
        If sql.Length > 0 Then lanzarGrid_(sql, queRecupera)
    End Sub

    ''' <summary>
    ''' Loads the query into a DataTable named after the kind and binds it to the grid. It then
    ''' hides every column and re-shows only the wanted ones. The column name is lower-cased before
    ''' comparing, so form5580 matches only if its text is itself lower case.
    ''' </summary>
    Private Sub lanzarGrid_(sql As String, Rejila As String)
        Dim dt As DataTable

        dt = _conexionBD.ConsultaBD_DataTable(sql)
        dt.TableName = Rejila


        grid_resultado.DataSource = dt

        Dim d As Integer
        For d = 0 To grid_resultado.Columns.Count - 1
            grid_resultado.Columns(d).Visible = False

            ' This group of six kinds recurs in cmdAceptar_Click and, without form125, in
            ' Actualizar_BD_Local. Adding a kind to one list without the others changes which
            ' columns show and whether duplicates are checked.
            If queRecupera = My.Resources.form125 Or queRecupera = My.Resources.form115 Or queRecupera = My.Resources.form748 Or queRecupera = My.Resources.form170 Or queRecupera = My.Resources.form735 Or queRecupera = My.Resources.form761 Then
                If LCase(grid_resultado.Columns(d).Name) = My.Resources.form5580 Then
                    grid_resultado.Columns(d).Visible = True
                End If
            Else
                If LCase(grid_resultado.Columns(d).Name) = "codigo" _
                      Or LCase(grid_resultado.Columns(d).Name) = My.Resources.form5580 Then

                    grid_resultado.Columns(d).Visible = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Takes the selected row, or row 0 when there is no current row, and reads its code and
    ''' description. For most kinds it refuses a row that already exists locally; otherwise it saves
    ''' the row and closes with OK. An empty grid does nothing.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        Dim Rej As Integer
        Dim Codigo As String
        Dim Cod_Aux As String

        ' Defaulting to 0 means that with rows present but no current row, the first row is the
        ' one accepted.
        Rej = 0
        If grid_resultado.Rows.Count > 0 Then
            If (grid_resultado.CurrentRow Is Nothing) = False Then
                Rej = grid_resultado.CurrentRow.Index
            End If

            Codigo = grid_resultado.Rows(Rej).Cells("COdigo").Value.ToString
            Cod_Aux = ""

            Dim Descripcion As String
            Descripcion = grid_resultado.Rows(Rej).Cells("Descripcion").Value.ToString

            ' For the six local kinds Cod_Aux stays empty. That is harmless because those kinds
            ' never reach ExisteRegistro.
            If queRecupera <> My.Resources.form125 And queRecupera <> My.Resources.form115 And queRecupera <> My.Resources.form748 And queRecupera <> My.Resources.form170 And queRecupera <> My.Resources.form735 And queRecupera <> My.Resources.form761 Then
                Cod_Aux = grid_resultado.Rows(Rej).Cells("Codigo").Value.ToString
            End If

            ' Campo only supplies text for the duplicate warning. A kind with no case here shows
            ' the warning with an empty field name.
            Dim Campo As String = ""
            Select Case queRecupera

                Case My.Resources.form126
                    Campo = My.Resources.form5663

                Case My.Resources.form189
                    Campo = My.Resources.form355

                Case My.Resources.form545
                    Campo = My.Resources.form5678

                Case My.Resources.form208
                    Campo = My.Resources.form5701

                Case My.Resources.form568
                    Campo = My.Resources.form5728

                Case My.Resources.form583
                    Campo = My.Resources.form5743

                Case My.Resources.form602
                    Campo = My.Resources.form5760

                Case My.Resources.form621
                    Campo = My.Resources.form2623

                Case My.Resources.form638
                    Campo = My.Resources.form5777

                Case My.Resources.form673
                    Campo = My.Resources.form5800

                Case My.Resources.form690
                    Campo = My.Resources.form5815

                Case My.Resources.form98
                    Campo = My.Resources.form5826

                Case My.Resources.form703
                    Campo = My.Resources.form5841

                Case My.Resources.form125
                    Campo = My.Resources.form5852

                Case My.Resources.form716
                    Campo = My.Resources.form5863

                Case My.Resources.form115
                    Campo = My.Resources.form5882

                Case My.Resources.form735
                    Campo = My.Resources.form5893

                Case My.Resources.form170
                    Campo = My.Resources.form5906

                Case My.Resources.form748
                    Campo = My.Resources.form5925

                Case My.Resources.form761
                    Campo = My.Resources.form5938

            End Select

            ' The six local kinds are saved without the duplicate check. Every other kind is first
            ' checked with ExisteRegistro; a match shows the warning and keeps the dialog open so
            ' another row can be chosen.
            If queRecupera = My.Resources.form125 Or queRecupera = My.Resources.form115 Or queRecupera = My.Resources.form748 Or queRecupera = My.Resources.form170 Or queRecupera = My.Resources.form735 Or queRecupera = My.Resources.form761 Then
                Actualizar_BD_Local(Codigo, Descripcion)
                _resultadoSeleccion = grid_resultado.Rows(Rej).Cells("COdigo").Value.ToString & " - " & grid_resultado.Rows(Rej).Cells("Descripcion").Value.ToString

                DialogResult = Windows.Forms.DialogResult.OK

                Close()

            ElseIf ExisteRegistro(Cod_Aux, Descripcion) Then
                ' Cod_Aux and Campo are spliced several times between resource fragments to build
                ' a single message.
                MsgBox(My.Resources.form5952 & Cod_Aux & My.Resources.form5973 & Campo & My.Resources.form5984 & Campo & My.Resources.form6035 & Campo & My.Resources.form6106 & Campo & My.Resources.form6157 & Cod_Aux & My.Resources.form6202, MsgBoxStyle.Exclamation, My.Resources.form6205)
            Else
                Actualizar_BD_Local(Codigo, Descripcion)
                _resultadoSeleccion = grid_resultado.Rows(Rej).Cells("COdigo").Value.ToString & " - " & grid_resultado.Rows(Rej).Cells("Descripcion").Value.ToString

                DialogResult = Windows.Forms.DialogResult.OK

                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the arguments for Update_BD_Local and calls it once. The numeric 1 is concatenated as
    ''' text, so camposValores becomes the chosen resource followed by "1 - ". form189 gets a
    ''' different prefix from all other kinds.
    ''' </summary>
    Private Sub Actualizar_BD_Local(codigo As String, aux_fich As String)
        Dim camposValores As String = ""

        If queRecupera = My.Resources.form189 Then
            camposValores = My.Resources.form6252 & 1 & " - "
        Else
            camposValores = My.Resources.form6263 & 1 & " - "
        End If

        ' Only the kinds listed here get a CampoIn value. Any other kind reaching the Else branch
        ' below passes an empty CampoIn.
        Dim CampoIn As String = ""
        Select Case queRecupera

            Case My.Resources.form126
                CampoIn = My.Resources.form6278

            Case My.Resources.form189
                CampoIn = My.Resources.form6281

            Case My.Resources.form545
                CampoIn = My.Resources.form6286

            Case My.Resources.form208
                CampoIn = My.Resources.form6291

            Case My.Resources.form568
                CampoIn = My.Resources.form6296

            Case My.Resources.form583
                CampoIn = My.Resources.form6301

            Case My.Resources.form602
                CampoIn = My.Resources.form6304

            Case My.Resources.form621
                CampoIn = My.Resources.form6309

            Case My.Resources.form638
                CampoIn = My.Resources.form6314

            Case My.Resources.form673
                CampoIn = My.Resources.form6319

            Case My.Resources.form690
                CampoIn = My.Resources.form6326

            Case My.Resources.form98
                CampoIn = My.Resources.form6331

            Case My.Resources.form703
                CampoIn = My.Resources.form6336

            Case My.Resources.form125
                CampoIn = My.Resources.form6341

        End Select

        ' These five kinds pass an empty CampoIn and 0 instead of codEmpleadoAutor, and their
        ' condition uses the code alone. form125 is not in this list, so it takes the Else branch
        ' with its CampoIn.
        If queRecupera = My.Resources.form115 Or queRecupera = My.Resources.form748 Or queRecupera = My.Resources.form170 Or queRecupera = My.Resources.form735 Or queRecupera = My.Resources.form761 Then
            _conexionBD.Update_BD_Local(queRecupera, camposValores, aux_fich, Nuevo, My.Resources.form6346 & codigo, True, "", "", "", 0)
        Else
            ' When there is a description, the condition also matches on it. Single quotes are
            ' doubled so the text cannot close the SQL literal early, for example O'Neil becomes
            ' O''Neil.
            If aux_fich.Length > 0 Then
                _conexionBD.Update_BD_Local(queRecupera, camposValores, aux_fich, Nuevo, My.Resources.form6346 & codigo & My.Resources.form6365 & Replace(aux_fich, "'", "''") & My.Resources.form352, True, CampoIn, "", "", codEmpleadoAutor)
            Else
                _conexionBD.Update_BD_Local(queRecupera, camposValores, aux_fich, Nuevo, My.Resources.form6346 & codigo, True, CampoIn, "", "", codEmpleadoAutor)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes in both values and builds a lookup against the table named by
    ''' queRecupera. It returns True when at least one row comes back. form703 uses a different
    ''' middle fragment, and form189 has one fragment swapped after the query is built.
    ''' </summary>
    Private Function ExisteRegistro(codigo As String, aux_fich As String) As Boolean
        Dim Existe As Boolean = False

        codigo = Replace(codigo, "'", "''")
        aux_fich = Replace(aux_fich, "'", "''")

        Dim sql As String = My.Resources.form6396 & queRecupera & My.Resources.form6435 & codigo & My.Resources.form6484 & aux_fich & My.Resources.form352

        If queRecupera = My.Resources.form703 Then
            sql = My.Resources.form6396 & queRecupera & My.Resources.form6555 & codigo & My.Resources.form6484 & aux_fich & My.Resources.form352
        End If

        If queRecupera = My.Resources.form189 Then sql = Replace(sql, My.Resources.form6610, My.Resources.form6623)

        Dim New_RECORD_SET As DataTableReader = _conexionBD.ConsultaBD_DataTableReader(sql)

        Existe = New_RECORD_SET.Read()

        Return Existe

    End Function

    ''' <summary>
    ''' Remembers the size before the user starts dragging, so ResizeEnd can scale from it.
    ''' </summary>
    Private Sub frm_Principal_Resize_begin(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin
        frmWidth = Me.Width
        frmHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Puts the form back to its pre-drag size and lets CambiarTamaño scale it and its controls
    ''' from the old to the new dimensions. The result is then stored as the baseline for the next
    ''' resize.
    ''' </summary>
    Private Sub frm_Principal_Resize_end(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        Dim currFrmWidth As Double = Me.Width
        Dim currFrmHeight As Double = Me.Height
        Me.Width = frmWidth
        Me.Height = frmHeight
        _Redimensionar.CambiarTamaño(Me, frmWidth, frmHeight, currFrmWidth, currFrmHeight, True)

        frmWidth = Me.Width
        frmHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Resize fires on every change. Dragging is already handled by ResizeBegin and ResizeEnd, so
    ''' this reacts only to maximising or restoring from maximised. For example, going from
    ''' Maximized to Normal finds lastState Maximized, so restored is True.
    ''' </summary>
    Private Sub frm_Principal_resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' A Static local keeps its value between calls on the same form, which is what lets a
        ' restore be told apart from an ordinary resize.
        Static lastState As FormWindowState = FormWindowState.Normal
        Dim restored As Boolean = Me.WindowState = FormWindowState.Normal AndAlso lastState = FormWindowState.Maximized
        lastState = Me.WindowState
        If Me.WindowState = FormWindowState.Maximized OrElse restored Then

            Dim currFrmWidth As Double = Me.Width
            Dim currFrmHeight As Double = Me.Height
            Me.Width = frmWidth
            Me.Height = frmHeight
            _Redimensionar.CambiarTamaño(Me, frmWidth, frmHeight, currFrmWidth, currFrmHeight, True)
            frmWidth = Me.Width
            frmHeight = Me.Height
        End If
    End Sub

    Private Sub frm_principal_Shown(sender As Object, e As System.EventArgs)
        ' Disminuimos la resolución de la pantalla si es necesario
        _Redimensionar.ReducirResolucion(Me)
    End Sub

    ''' <summary>
    ''' Shows the executing assembly's name in the otherwise hidden lblDll label.
    ''' </summary>
    Private Sub ImagenTitulo_Click(sender As System.Object, e As System.EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name

        lblDll.Visible = True
    End Sub

    Private _Redimensionar As Redimensionar
    Private frmWidth As Double
    Private frmHeight As Double
    Dim _ColorearFormulario As Colorear
    Private _VariablesIniciales As New VariablesIniciales
    ''' <summary>
    ''' Called from each constructor after InitializeComponent, because it colours and resizes the
    ''' designer-created controls. The form is scaled from its designed size to the stored
    ''' dimensions, and the actual size afterwards becomes the baseline the resize handlers use.
    ''' </summary>
    Private Sub redimensionaForm()
        _Redimensionar = New Redimensionar(_ConexionGlobal, cDisco, cProcesador)

        ' The Colorear key combines the assembly name, a resource separator and the form name, so
        ' colour settings are kept per form.
        _ColorearFormulario = New Colorear(_ConexionGlobal, cDisco, cProcesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name & My.Resources.form112 & Me.Name)

        _ColorearFormulario.ColorearFormulario(Me)

        _Redimensionar.ObtenerDimensiones(frmWidth, frmHeight)

        _Redimensionar.CambiarTamaño(Me, Me.Width, Me.Height, frmWidth, frmHeight, True)

        frmWidth = Me.Width
        frmHeight = Me.Height

        ' Hemos de buscar los idiomas creados en la BD
        ConfigurarIdiomas()
    End Sub

    Private _Idioma As Idiomas
    Private _Indice As String
    ''' <summary>
    ''' _Indice starts at the form113 default and takes the first row's PE84 value when present. A
    ''' null value keeps the default, and the form is translated only when the value differs from
    ''' it.
    ''' </summary>
    Private Sub ConfigurarIdiomas()
        Dim _iniBD As New ConexionBD(_ConexionGlobal)
        _Indice = My.Resources.form113

        Dim NewRs As DataTableReader = _iniBD.ConsultaBD_DataTableReader(My.Resources.form114)
        If NewRs.Read Then _Indice = IIf(IsDBNull(NewRs.Item(My.Resources.PE84)), My.Resources.form113, NewRs.Item(My.Resources.PE84))

        If _Indice <> My.Resources.form113 Then
            _Idioma = New Idiomas
            _Idioma.TraducirFormulario(_ConexionGlobal, Me)
        End If
    End Sub

    ''' <summary>
    ''' Starts an external program from the startup folder and blocks the form until that program
    ''' exits.
    ''' </summary>
    Private Sub cmdColores_Click(sender As System.Object, e As System.EventArgs)
        Dim proceso As Process = Process.Start(Application.StartupPath & My.Resources.form308)
        proceso.WaitForExit()
        proceso.Close()
    End Sub

    ''' <summary>
    ''' Moves to the next colour index and repaints the form with it immediately.
    ''' </summary>
    Private Sub cmdAumentarColor_Click(sender As System.Object, e As System.EventArgs)
        _ColorearFormulario.AumentarIndicecol()
        _ColorearFormulario.ColorearFormulario(Me)
    End Sub

    ''' <summary>
    ''' Lets the user pick an .mdb file and opens a Jet 4.0 connection to it. The inner Try
    ''' rethrows, so any failure, including from Open, reaches the outer handler and is shown in a
    ''' message box. Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub abrirConexion()
        Dim openFile As New OpenFileDialog()
        Dim rutaAccess As String
        Dim sConnection As String

        openFile.Title = "Buscar base de datos Access"
        openFile.InitialDirectory = Application.StartupPath
        openFile.Filter = "Archivo Access (*.mdb)|*.mdb"
        openFile.FilterIndex = 1
        openFile.RestoreDirectory = True

        If openFile.ShowDialog() = DialogResult.OK Then
            Try
                rutaAccess = openFile.FileName

                If rutaAccess.Length > 0 Then
                    sConnection = "PROVIDER=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & rutaAccess

                    ' Crear nueva conexion y abrir
                    _ConexionGlobal = New OleDbConnection(sConnection)
                    Try
                        _ConexionGlobal.Open()
                    Catch ex2 As Exception
                        Throw
                    End Try
                End If
            Catch Ex As Exception
                MessageBox.Show("No se puede abrir la base de datos: " & Ex.Message)
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens its own short-lived connection to a database under the startup folder and reads
    ''' ENTORNO and PROCESADOR from the first row. Both outputs stay empty when there is no row.
    ''' Finally closes the connection even if the query throws, but the exception still reaches the
    ''' constructor.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        Dim sConnection As String
        ' This local shadows the _conexionBD field, so the form's own wrapper is neither used nor
        ' changed here.
        Dim _conexionBD As OleDbConnection

        disco = ""
        procesador = ""

        sConnection = "PROVIDER=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & Application.StartupPath & My.Resources.form118
        _conexionBD = New OleDbConnection(sConnection)
        Try
            _conexionBD.Open()

            Dim fsql_ As New ConexionBD(_conexionBD)
            Dim NewRs As DataTableReader = fsql_.ConsultaBD_DataTableReader(My.Resources.form119)

            If NewRs.Read Then
                disco = NewRs!ENTORNO
                procesador = NewRs!PROCESADOR
            End If
        Finally
            _conexionBD.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Filled by ObtenerDisco_Procesador in every constructor. ID_PROCESADOR is their plain
    ''' concatenation, so disk "A1" and processor "B2" give "A1B2".
    ''' </summary>
    Private cDisco, cProcesador As String
    Private ID_PROCESADOR As String

    ''' <summary>
    ''' Looks up the author code by ID_PROCESADOR placed between two resource fragments. Only the
    ''' first row is used, and with no row codEmpleadoAutor keeps 0.
    ''' </summary>
    Private Sub cargar_CodEmpleadoAutor()
        Dim NewRs As DataTableReader = _conexionBD.ConsultaBD_DataTableReader(My.Resources.form227 & ID_PROCESADOR & My.Resources.form352)
        If NewRs.Read Then codEmpleadoAutor = NewRs(My.Resources.form355)
    End Sub

End Class
