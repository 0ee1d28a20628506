' Prints price and barcode labels for one product, reading its name, barcode and price from
' whichever table the database name points to. A caller obtains the form through Instance, which
' keeps a single shared form in _miObjeto_; the constructors store the connection and paths, size
' and place the form, build its controls and translate it. On Load the form collapses to zero
' height, fills the size and colour combos in size-and-colour mode, and pantallainicial loads the
' currency, the label templates and the product fields into form fields. Choosing a template fills
' etiquetaSeleccionada, and Button1_Click checks the input, sets cantidad_etiquetas and hands the
' page to one of three PrintPage handlers, which draw every label from those fields. After
' printing it clears the shared instance and starts tmrCerrar, which shrinks the form and closes
' it.
Imports System.Data.OleDb

Public Class frmImprimirProductos
    ''' <summary>
    ''' The caller's business connection: the product, currency and template queries and the combo
    ''' adapters all run on it, and it is handed to the colouring and translation helpers.
    ''' </summary>
    Private conexion As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Built by AbroConexionInformes from a fixed database path under the startup folder; this form
    ''' creates it but never opens it.
    ''' </summary>
    Private conexion2 As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Upper-case base name from obtenerNombreBD; CargarDatosProducto and ObtenerMoneda test it for
    ''' fixed substrings to decide which table to query.
    ''' </summary>
    Private nombreBD As String
    Private idioma As Idiomas

    Private tema As Redimensionar
    Private coloreado As Colorear
    Private disco As String
    Private proceso As String
    Public anchoNormal As Double 'Este campo guardará el ancho original del formulario
    Public altoNormal As Double 'Este campo guardará el alto original del formulario
    Private ProyectoActual As String
    Private idioma_trad As String
    Private idProducto As Long
    Public codigolista As Integer
    Public codigolista1 As Integer
    ''' <summary>
    ''' Caption for every MsgBox on this form; each constructor replaces it with a string built from
    ''' character codes when esDemo is set.
    ''' </summary>
    Private titulo_app As String = "EvviFen"
    ''' <summary>
    ''' Set by each constructor when the lower-cased connection string contains either of two
    ''' characters given by code.
    ''' </summary>
    Private esDemo As Boolean = False

    ''' <summary>
    ''' Instance builds a form only while this is Nothing; Button1_Click and tmrCerrar_Tick set it
    ''' back to Nothing, so the next request builds a fresh form with the new arguments.
    ''' </summary>
    Private Shared _miObjeto_ As frmImprimirProductos 'Aquí guardo una referencia al objeto
    ''' <summary>
    ''' Key of the product whose labels are printed; in size-and-colour mode it is also the parent
    ''' article that the size and colour combos and CargarDatosProductosTextil filter on.
    ''' </summary>
    Private codigoProducto As Integer

    ''' <summary>
    ''' When True, templates come from EtiquetaTallaColor, the size and colour frame is filled and
    ''' shown on Load, and Button1_Click reloads the barcode and price for the chosen size and
    ''' colour. Load reads it, so it has to be set in the constructor.
    ''' </summary>
    Private esTallaColor As Boolean = False

    ''' <summary>
    ''' Builds the form for a product in plain mode. The connection and nombreBD are set before
    ''' lanzarPrincipal because Colorear and TraducirFormulario are given the connection, and
    ''' TraducirFormulario runs after lanzarPrincipal so the controls already exist when the form is
    ''' handed to Idiomas.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar,
              ByVal idiomaTrad As String, ByVal posicion As System.Drawing.Point,
              ByVal dimensiones As System.Drawing.Size, _codProducto As Integer)
        Me.conexion = conexion
        ' ConexionBD wraps this same connection object, so queries through accesoBD and the
        ' adapters on conexion share it.
        Me.accesoBD = New ConexionBD(Me.conexion)
        Me.disco = disco
        proceso = proc
        tema = tamaño
        idioma_trad = idiomaTrad
        ProyectoActual = Me.disco + proceso
        codigoProducto = _codProducto

        AbroConexionInformes()
        ' obtenerNombreBD reads Me.conexion, so it must come after the assignment above.
        Me.nombreBD = obtenerNombreBD()

        ' CambiarTamaño receives the form, its current size and the caller's target size; Top and
        ' Left then put the form at the caller's point.
        tema.CambiarTamaño(Me, Me.Width, Me.Height, dimensiones.Width, dimensiones.Height, False)
        Me.Top = posicion.Y
        Me.Left = posicion.X

        lanzarPrincipal()
        TraducirFormulario()

        idProducto = -1

        ' The lower-cased connection string is searched for either of two characters given by
        ' code; a match sets esDemo and replaces titulo_app. The same test appears in every
        ' constructor and in obtenerNombreBD.
        If LCase(accesoBD._conexion.ConnectionString).Contains(Chr(100)) Or LCase(accesoBD._conexion.ConnectionString).Contains(Chr(116)) Then
            esDemo = True
            titulo_app = ChrW(999) + Chr(104) + Chr(117) + Chr(110) + Chr(103) + Chr(65) + Chr(103) + Chr(64) + Chr(102) + Chr(111) + Chr(102) + Chr(90) + Chr(85) + Chr(33)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the constructor above plus the size-and-colour flag. The two constructors
    ''' share no code, so a change to the order of steps in one has to be repeated in the other.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar,
             ByVal idiomaTrad As String, ByVal posicion As System.Drawing.Point,
             ByVal dimensiones As System.Drawing.Size, _codProducto As Integer, _esTallaColor As Boolean)
        Me.conexion = conexion
        Me.accesoBD = New ConexionBD(Me.conexion)
        Me.disco = disco
        proceso = proc
        tema = tamaño
        idioma_trad = idiomaTrad
        ProyectoActual = Me.disco + proceso
        codigoProducto = _codProducto
        ' Must be set here because Load, CargarEtiquetas and CargarEtiqueta read it, and all of
        ' them run after construction.
        esTallaColor = _esTallaColor

        AbroConexionInformes()
        Me.nombreBD = obtenerNombreBD()


        tema.CambiarTamaño(Me, Me.Width, Me.Height, dimensiones.Width, dimensiones.Height, False)
        Me.Top = posicion.Y
        Me.Left = posicion.X

        lanzarPrincipal()
        TraducirFormulario()


        idProducto = -1

        If LCase(accesoBD._conexion.ConnectionString).Contains(Chr(100)) Or LCase(accesoBD._conexion.ConnectionString).Contains(Chr(116)) Then
            esDemo = True
            titulo_app = ChrW(999) + Chr(104) + Chr(117) + Chr(110) + Chr(103) + Chr(65) + Chr(103) + Chr(64) + Chr(102) + Chr(111) + Chr(102) + Chr(90) + Chr(85) + Chr(33)
        End If
    End Sub

    ''' <summary>
    ''' Builds the form without a caller: disco and proceso come from the local DiscoDuro table and
    ''' the connection from ConexionBD.AbrirConexion. No position, size or translation is applied,
    ''' and codigoProducto keeps its default 0, so CargarDatosProducto looks up key 0.
    ''' </summary>
    Public Sub New()
        ' Must run first, because ProyectoActual, Redimensionar and the Colorear object in
        ' lanzarPrincipal are all given disco and proceso.
        ObtenerDisco_Procesador(disco, proceso)
        ProyectoActual = disco + proceso

        AbroConexionInformes()
        ' conexion is taken from accesoBD here so that obtenerNombreBD and lanzarPrincipal have a
        ' connection to read.
        accesoBD = ConexionBD.AbrirConexion()
        conexion = accesoBD._conexion
        Me.nombreBD = obtenerNombreBD()

        ' In this path tema is created here instead of being passed in, and CambiarTamaño is not
        ' called.
        tema = New Redimensionar(conexion, disco, proceso)

        lanzarPrincipal()

        If LCase(accesoBD._conexion.ConnectionString).Contains(Chr(100)) Or LCase(accesoBD._conexion.ConnectionString).Contains(Chr(116)) Then
            esDemo = True
            titulo_app = ChrW(999) + Chr(104) + Chr(117) + Chr(110) + Chr(103) + Chr(65) + Chr(103) + Chr(64) + Chr(102) + Chr(111) + Chr(102) + Chr(90) + Chr(85) + Chr(33)
        End If
    End Sub

    ''' <summary>
    ''' Returns the shared form and creates it only if none exists. When one exists it is activated
    ''' and returned as it is, and all arguments are ignored: asking for product 12 while the form
    ''' for product 7 is open gives back the product 7 form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String,
                                             ByVal proc As String, ByVal tamaño As Redimensionar,
                                             ByVal idiomaTrad As String, ByVal posicion As System.Drawing.Point,
                                             ByVal dimensiones As System.Drawing.Size, _codProducto As Integer) As frmImprimirProductos
        Get
            If _miObjeto_ Is Nothing Then
                _miObjeto_ = New frmImprimirProductos(conexion, disco, proc, tamaño,
                                        idiomaTrad, posicion, dimensiones, _codProducto)
            Else
                _miObjeto_.Activate()
            End If
            Return _miObjeto_
        End Get
    End Property

    ''' <summary>
    ''' Same as above for size-and-colour mode; an existing form keeps the mode and product it was
    ''' built with, even if _esTallaColor differs.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String,
                                        ByVal proc As String, ByVal tamaño As Redimensionar,
                                        ByVal idiomaTrad As String, ByVal posicion As System.Drawing.Point,
                                        ByVal dimensiones As System.Drawing.Size, _codProducto As Integer, _esTallaColor As Boolean) As frmImprimirProductos
        Get
            If _miObjeto_ Is Nothing Then
                _miObjeto_ = New frmImprimirProductos(conexion, disco, proc, tamaño,
                                        idiomaTrad, posicion, dimensiones, _codProducto, _esTallaColor)
            Else
                _miObjeto_.Activate()
            End If
            Return _miObjeto_
        End Get
    End Property

    ''' <summary>
    ''' Reads the first row of DiscoDuro from the local database under the startup folder: column 1
    ''' goes to disco and column 0 to procesador. Both are cleared first, so with no row they come
    ''' back empty. The connection is closed in Finally even when the query throws; if Open itself
    ''' fails, the exception leaves before the Try.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim connectionString As String =
            "Provider=Microsoft.ACE.OLEDB.12.0;" &
            "Data Source=" + Application.StartupPath + "\Datos\EvviFen.mdb"
        Dim conn As OleDbConnection = New OleDbConnection(connectionString)
        conn.Open()
        Try

        Dim m_dbConn As New ConexionBD(conn)
        Dim reader As DataTableReader = m_dbConn.ConsultaBD_DataTableReader("select * from DiscoDuro")
        If reader.Read Then
            disco = reader(1)
            procesador = reader(0)
        End If

        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the controls, colours them, and only then records the width and height in
    ''' anchoNormal and altoNormal, so those hold the designed size after colouring and before Load
    ''' collapses the form.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()

        ' The colouring key is the assembly name, a dot and the form's full type name from
        ' GetType.ToString, so renaming the form or its namespace changes the key passed to
        ' Colorear.
        coloreado = New Colorear(conexion, disco, proceso, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name + "." + Me.GetType.ToString)
        coloreado.ColorearFormulario(Me)
        anchoNormal = Me.Width
        altoNormal = Me.Height
    End Sub

    ''' <summary>
    ''' Any value other than "0" creates an Idiomas object and passes it the connection and the
    ''' whole form; "0" keeps the designer texts. The parameterless constructor does not call this
    ''' method.
    ''' </summary>
    Private Sub TraducirFormulario()
        If idioma_trad <> "0" Then 'Si se ha seleccionado un idioma diferente del castellano
            idioma = New Idiomas
            idioma.TraducirFormulario(conexion, Me)
        End If
    End Sub

    ''' <summary>
    ''' Only builds the connection object from the startup folder plus a fixed relative file;
    ''' nothing here opens it.
    ''' </summary>
    Public Sub AbroConexionInformes()

        Dim connectionString As String =
           "Provider=Microsoft.ACE.OLEDB.12.0;" &
           "Data Source=" + Application.StartupPath + "\Datos\EvviFen.mdb"
        conexion2 = New OleDbConnection(connectionString)
    End Sub

    ''' <summary>
    ''' Takes the file name of the connection's data source and keeps the text before its first dot,
    ''' so a data source of C:\datos\mi.base.mdb gives "mi". If the connection string contains
    ''' either of the two characters tested in the constructors, the connection's Database property
    ''' is used instead. The result is upper-cased, so "mi" becomes "MI", which is the form the
    ''' loaders' substring tests match against.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombreBaseDatos As String = ""
        nombreBaseDatos = Split(System.IO.Path.GetFileName(Me.conexion.DataSource), ".")(0)

        If LCase(Me.conexion.ConnectionString).Contains(Chr(100)) Or LCase(Me.conexion.ConnectionString).Contains(Chr(116)) Then
            nombreBaseDatos = Me.conexion.Database
        End If
        Return UCase(nombreBaseDatos)
    End Function

    Dim accesoBD As ConexionBD
    Dim dsResultado As DataSet = New DataSet
    Dim btGuardar As Boolean = False
    Dim RegistroEstado As String = "" 'Las tres opciones, afegir, editar i buscar
    Dim cliente_Actual As Long = -1

    Dim simbolo_idiomas As String
    Dim ud_sel As Long = 0
    Dim defecto_impresora As String
    Dim columnasContadas As Integer
    Dim sinImpresora As String
    Dim codigo_barras As String
    Dim texto_talla As String
    Dim texto_color As String

    ''' <summary>
    ''' Nothing until the user picks a template; Button1_Click refuses to print while it is Nothing
    ''' or its Impresora is empty. Picking another template replaces it.
    ''' </summary>
    Dim etiquetaSeleccionada As Etiqueta

    Dim num_etiquetas As Integer = 1
    Dim num_filas As Integer = 0
    Dim num_fila As Integer = 1
    Dim posicion_x_producto As Integer = 0
    ''' <summary>
    ''' Number of labels each PrintPage handler draws. Button1_Click sets it from the quantity box
    ''' before calling Print, and all the labels go on one page.
    ''' </summary>
    Dim cantidad_etiquetas As Integer = 0
    Dim filasContadas As Integer = 0

    ''' <summary>
    ''' "True" or "0", depending on the template's Marquesina column; a null column leaves the
    ''' previous value.
    ''' </summary>
    Dim marquesina As String
    Dim txt_unidades As String

    Friend _anchorPoint As System.Drawing.Point
    Friend _anchorSize As System.Drawing.Size

    ''' <summary>
    ''' Holds the Ubicacion column of the chosen template, or "" when it is null; Button1_Click
    ''' compares it with two single-character codes and with "N" to pick the print path.
    ''' </summary>
    Dim cod_etiqueta_defecto As String = ""
    ''' <summary>
    ''' Every print handler adds one per label drawn and nothing resets it, so it counts labels
    ''' across all prints made by this form.
    ''' </summary>
    Dim num_etiq_col1 As Integer = 0
    Dim num_etiq_col2 As Integer = 0

    ''' <summary>
    ''' Appended after the price on every label; it stays empty when the company table has no row or
    ''' a null Divisa.
    ''' </summary>
    Dim divisa As String = ""

    Friend WithEvents objpanel_Imp As ObjetoPanel

    Dim panelActual As Integer = 0
    Dim altoActual As Integer = 0

    ''' <summary>
    ''' Its length decides whether CortarTicket runs after printing; Button1_Click sets it to "" on
    ''' the single-column path and when Ubicacion is "N".
    ''' </summary>
    Dim impresoraSeleccionada As String

    ''' <summary>
    ''' Barcode text of the product, "" when the column is null; CargarDatosProductosTextil
    ''' overwrites it for the chosen size and colour when that row has a barcode.
    ''' </summary>
    Dim P1 As String = ""
    ''' <summary>
    ''' Product name. ImprimirPage and ImprimirPageDos_Columnas shorten this field itself to 35 and
    ''' 17 characters, so the cut carries over to later prints.
    ''' </summary>
    Dim nombre_pdoc As String = ""
    ''' <summary>
    ''' Text of the selected colour and size, kept in step by the combo change handlers and empty
    ''' when nothing is selected.
    ''' </summary>
    Dim colorNombre As String = ""
    Dim tallaNombre As String = ""
    ''' <summary>
    ''' Price as read from the database; ImprimirPage_Simple formats it to two decimals, while the
    ''' other two handlers print it as stored.
    ''' </summary>
    Dim P3 As String = ""

    ''' <summary>
    ''' Full height and top saved on Load before the form is collapsed; tmrAbrir grows the form back
    ''' to them.
    ''' </summary>
    Dim altoPanel As Integer
    Dim posicionArribaPanel As Integer

#Region "CARGA DEL FORMULARIO"
    ''' <summary>
    ''' Stores the designed height and top, sets the height to 0 and moves the top down by that
    ''' height, so the collapsed form sits at the bottom edge of its designed place. With top 100
    ''' and height 300 the form starts at top 400 with height 0, and tmrAbrir adds 5 to the height
    ''' and takes 5 from the top on each tick until it is back at 300 and 100.
    ''' </summary>
    Private Sub Load_frmImprimirProductos(sender As Object, e As EventArgs) Handles MyBase.Load

        posicionArribaPanel = Me.Top
        altoPanel = Me.Height
        Me.Height = 0

        Me.Top = Me.Top + altoPanel

        ' The background colour comes from the Colorear object built in lanzarPrincipal, so this
        ' needs the constructor to have run it.
        BackColor = coloreado.ObtenerColor_Barras

        ' Only size-and-colour mode fills the two combos for this product and makes their frame
        ' visible.
        If esTallaColor Then
            CargarComboTallasTextil(cbTallas, codigoProducto)
            CargarComboColoresTextil(cbColores, codigoProducto)
            frTallaColor.Visible = True
        End If

        ' The loaders in pantallainicial do not depend on the combos filled above.
        pantallainicial()
    End Sub

#End Region


    ''' <summary>
    ''' Lists the size lines of the parent article: LineaComercial rows with that codArticulo and
    ''' TipoLinea 2, sorted by Nombre, shown by Nombre with Codigo as the value. SelectedIndex -1
    ''' leaves nothing selected, so the user must pick a size before Button1_Click will print.
    ''' </summary>
    Public Sub CargarComboTallasTextil(combo As ComboBox, codigoPadre As Long)
        Dim ds As DataSet = New DataSet
        Dim sentencia As String = "SELECT LineaComercial.Codigo, LineaComercial.Nombre FROM LineaComercial where codArticulo = " & codigoPadre & " AND TipoLinea = 2 Order by LineaComercial.Nombre"
        Dim adp As New System.Data.OleDb.OleDbDataAdapter(sentencia, conexion)
        ds.Reset()
        adp.Fill(ds, "LineaComercial")
        combo.DataSource = ds.Tables("LineaComercial")
        combo.DisplayMember = "Nombre"
        combo.ValueMember = "Codigo"
        ' Setting -1 after binding clears any row the binding selected, and the change handler
        ' then empties tallaNombre.
        combo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Lists the colours linked to the parent article through ArticuloColor, sorted by Descripcion,
    ''' with CodColor as the value; like the size combo, it starts with no selection.
    ''' </summary>
    Public Sub CargarComboColoresTextil(combo As ComboBox, codigoPadre As Long)
        Dim ds As DataSet = New DataSet
        Dim sentencia As String = "SELECT Color.CodColor, Color.Descripcion FROM Color INNER JOIN ArticuloColor ON Color.CodColor = ArticuloColor.CodColor where ArticuloColor.CodArticulo = " & codigoPadre & " Order by Descripcion"
        Dim adp As New System.Data.OleDb.OleDbDataAdapter(sentencia, conexion)
        ds.Reset()
        adp.Fill(ds, "Color")
        combo.DataSource = ds.Tables("Color")
        combo.DisplayMember = "Descripcion"
        combo.ValueMember = "CodColor"
        combo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Loads the currency, the template list and the product fields that the print handlers read;
    ''' none of the three uses the results of the others.
    ''' </summary>
    Public Sub pantallainicial()

        ObtenerMoneda()
        CargarEtiquetas()
        CargarDatosProducto()

    End Sub

    ''' <summary>
    ''' Chooses the product table from nombreBD. By default it reads CProductos keyed on IdProducto;
    ''' a name containing "100011", "100031" or "ARTICULOS" reads Articulos keyed on CodArticulo;
    ''' otherwise a name containing "100019", "100029" or "COMERCIAL" reads LineaComercial keyed on
    ''' Codigo. The first test wins, so a name holding both "ARTICULOS" and "COMERCIAL" reads
    ''' Articulos. With no matching row, nombre_pdoc, P1 and P3 keep their previous values.
    ''' </summary>
    Public Sub CargarDatosProducto()

        ud_sel = 0

        Dim sentencia As String
        sentencia = "Select * from CProductos where IdProducto = " & codigoProducto
        If nombreBD.Contains("100011") Or nombreBD.Contains("100031") Or nombreBD.Contains("ARTICULOS") Then
            sentencia = "Select * from Articulos where CodArticulo = " & codigoProducto
        ElseIf nombreBD.Contains("100019") Or nombreBD.Contains("100029") Or nombreBD.Contains("COMERCIAL") Then
            sentencia = "Select * from LineaComercial where Codigo = " & codigoProducto
        End If

        Dim reader As DataTableReader = accesoBD.ConsultaBD_DataTableReader(sentencia)
        If reader.Read Then
            nombre_pdoc = reader.Item("Nombre")
            ' A null barcode becomes "", which LeftRellenando later pads to seven zeros.
            P1 = IIf(IsDBNull(reader.Item("Codigo barras")), "", reader.Item("Codigo barras"))
            P3 = reader.Item("PVP conIva")
        End If
    End Sub

    ''' <summary>
    ''' Reads the currency from Empresa, or from DatosEmpresa for the same three name tests that
    ''' send CargarDatosProducto to Articulos. Only the first row counts, and a null value leaves
    ''' divisa as it was.
    ''' </summary>
    Public Sub ObtenerMoneda()
        Dim sentencia = "SELECT Empresa.Divisa from Empresa"
        If nombreBD.Contains("100011") Or nombreBD.Contains("100031") Or nombreBD.Contains("ARTICULOS") Then
            sentencia = "SELECT Divisa from DatosEmpresa"
        End If
        Dim reader As DataTableReader = accesoBD.ConsultaBD_DataTableReader(sentencia)
        If reader.Read Then
            If Not IsDBNull(reader.Item("Divisa")) Then
                divisa = reader.Item("Divisa")
            End If
        End If

        reader.Close()
    End Sub

    ''' <summary>
    ''' Fills cmbEtiquetas from Etiqueta, or from EtiquetaTallaColor in size-and-colour mode, with
    ''' one ComboBoxItem per row: Nombre is the text and Codigo the key. DISTINCT over all columns
    ''' removes only rows that match in every column, and a null Codigo makes Convert.ToInt32 throw.
    ''' </summary>
    Private Sub CargarEtiquetas()

        ' Clearing first keeps a repeated call from duplicating entries; it also drops the
        ' selection, which the change handler then skips.
        cmbEtiquetas.Items.Clear()

        Dim sentencia = "Select distinct * from Etiqueta"
        If esTallaColor Then
            sentencia = "Select distinct * from EtiquetaTallaColor"
        End If
        Dim dt As DataTable = accesoBD.ConsultaBD_DataTable(sentencia)
        For Each row As DataRow In dt.Rows
            Dim texto As String = row("Nombre").ToString()
            Dim valor As Integer = Convert.ToInt32(row("Codigo"))

            cmbEtiquetas.Items.Add(New ComboBoxItem(texto, valor))

        Next

    End Sub

    ''' <summary>
    ''' Loads the template row with the given code from the table that matches the mode and builds
    ''' etiquetaSeleccionada from it. A flag column counts as true only when it is not null and
    ''' equals True. If no row matches, etiquetaSeleccionada and cod_etiqueta_defecto keep what the
    ''' previous selection set.
    ''' </summary>
    Private Sub CargarEtiqueta(_codEtiqueta As Integer)

        Dim resultado = accesoBD.ConsultaBD_DataTableReader("SELECT * from " & IIf(esTallaColor, "EtiquetaTallaColor", "Etiqueta") & " where Codigo = " & _codEtiqueta)

        If resultado.Read Then

            ' This Ubicacion value is what Button1_Click branches on to choose the print path.
            cod_etiqueta_defecto = IIf(IsDBNull(resultado.Item("Ubicacion")), "", resultado.Item("Ubicacion"))
            Dim codigoEtiqueta As Integer = IIf(IsDBNull(resultado.Item("Codigo")), 0, resultado.Item("Codigo"))
            Dim nombreEtiqueta As String = IIf(IsDBNull(resultado.Item("Nombre")), "", resultado.Item("Nombre"))

            Dim nombreBoolean As Boolean = False
            If Not IsDBNull(resultado.Item("Nombre")) Then
                If resultado.Item("Nombre") = True Then nombreBoolean = True
            End If

            Dim nombreNegrita As Boolean = False
            If Not IsDBNull(resultado.Item("Nombre negrita")) Then
                If resultado.Item("Nombre negrita") = True Then nombreNegrita = True
            End If

            Dim nombreBoolean_centrado As Boolean = False
            If Not IsDBNull(resultado.Item("Nombre")) Then
                If resultado.Item("Nombre") = True Then nombreBoolean_centrado = True
            End If

            Dim tallaBoolean As Boolean = False
            If Not IsDBNull(resultado.Item("Talla")) Then
                If resultado.Item("Talla") = True Then tallaBoolean = True
            End If

            Dim tallaNegrita As Boolean = False
            If Not IsDBNull(resultado.Item("Talla negrita")) Then
                If resultado.Item("Talla negrita") = True Then tallaNegrita = True
            End If

            Dim tallaBoolean_centrado As Boolean = False
            If Not IsDBNull(resultado.Item("Talla")) Then
                If resultado.Item("Talla") = True Then tallaBoolean_centrado = True
            End If

            Dim colorBoolean As Boolean = False
            If Not IsDBNull(resultado.Item("Color")) Then
                If resultado.Item("Color") = True Then colorBoolean = True
            End If

            Dim colorNegrita As Boolean = False
            If Not IsDBNull(resultado.Item("Color negrita")) Then
                If resultado.Item("Color negrita") = True Then colorNegrita = True
            End If

            Dim colorBoolean_centrado As Boolean = False
            If Not IsDBNull(resultado.Item("Color")) Then
                If resultado.Item("Color") = True Then colorBoolean_centrado = True
            End If

            Dim pvpBoolean As Boolean = False
            If Not IsDBNull(resultado.Item("Pvp conIva")) Then
                If resultado.Item("Pvp conIva") = True Then pvpBoolean = True
            End If

            Dim pvpNegrita As Boolean = False
            If Not IsDBNull(resultado.Item("Pvp negrita")) Then
                If resultado.Item("Pvp negrita") = True Then pvpNegrita = True
            End If

            Dim pvpBoolean_centrado As Boolean = False
            If Not IsDBNull(resultado.Item("Pvp conIva")) Then
                If resultado.Item("Pvp conIva") = True Then pvpBoolean_centrado = True
            End If

            Dim codigoBarras As Boolean = False
            If Not IsDBNull(resultado.Item("Codigo barras")) Then
                If resultado.Item("Codigo barras") = True Then codigoBarras = True
            End If

            ' A null Marquesina leaves marquesina as an earlier template set it.
            If Not IsDBNull(resultado.Item("Marquesina")) Then
                If resultado.Item("Marquesina") = True Then
                    marquesina = "True"
                Else
                    marquesina = "0"
                End If
            End If

            Dim codigoBarrasNegrita As Boolean = False
            If Not IsDBNull(resultado.Item("Codigo barras negrita")) Then
                If resultado.Item("Codigo barras negrita") = True Then codigoBarrasNegrita = True
            End If

            Dim codigoBarras_centrado As Boolean = False
            If Not IsDBNull(resultado.Item("Codigo barras")) Then
                If resultado.Item("Codigo barras") = True Then codigoBarras_centrado = True
            End If

            ' The six lettered columns default to 0 when null and go, in this order, into the six
            ' integer parameters that follow the flags in the Etiqueta constructor.
            Dim Etiqueta_A As Integer = IIf(IsDBNull(resultado.Item("A")), 0, resultado.Item("A"))
            Dim Etiqueta_B As Integer = IIf(IsDBNull(resultado.Item("B")), 0, resultado.Item("B"))
            Dim Etiqueta_C As Integer = IIf(IsDBNull(resultado.Item("C")), 0, resultado.Item("C"))
            Dim Etiqueta_D As Integer = IIf(IsDBNull(resultado.Item("D")), 0, resultado.Item("D"))
            Dim Etiqueta_E As Integer = IIf(IsDBNull(resultado.Item("E")), 0, resultado.Item("E"))

            Dim Etiqueta_F As Integer = IIf(IsDBNull(resultado.Item("F")), 0, resultado.Item("F"))
            Dim Etiqueta_Filas As Integer = IIf(IsDBNull(resultado.Item("Filas")), 0, resultado.Item("Filas"))
            ' Columnas defaults to 1, so a template with no column count prints through the
            ' single-column ImprimirPage, as does any value other than 2.
            Dim Etiqueta_Columnas As Integer = IIf(IsDBNull(resultado.Item("Columnas")), 1, resultado.Item("Columnas"))
            Dim Etiqueta_AltoEtiqueta As Integer = IIf(IsDBNull(resultado.Item("AltoEtiqueta")), 0, resultado.Item("AltoEtiqueta"))
            Dim Etiqueta_AnchoEtiqueta As Integer = IIf(IsDBNull(resultado.Item("AnchoEtiqueta")), 0, resultado.Item("AnchoEtiqueta"))
            Dim Etiqueta_AltoPapel As Integer = IIf(IsDBNull(resultado.Item("AltoPapel")), 0, resultado.Item("AltoPapel"))
            Dim Etiqueta_AnchoPapel As Integer = IIf(IsDBNull(resultado.Item("AnchoPapel")), 0, resultado.Item("AnchoPapel"))

            ' An empty printer name makes Button1_Click stop with a message instead of printing.
            Dim Etiqueta_Impresora As String = IIf(IsDBNull(resultado.Item("impresora")), "", resultado.Item("impresora"))
            ' A null date becomes the current date and time.
            Dim Fecha As Date = IIf(IsDBNull(resultado.Item("fecha")), Date.Now, resultado.Item("fecha"))

            etiquetaSeleccionada = New Etiqueta(CStr(codigoEtiqueta), nombreEtiqueta, nombreBoolean, nombreNegrita, nombreBoolean_centrado, tallaBoolean, tallaNegrita,
                                  tallaBoolean_centrado, colorBoolean, colorNegrita, colorBoolean_centrado, pvpBoolean, pvpNegrita, pvpBoolean_centrado, codigoBarras, codigoBarrasNegrita,
                                  codigoBarras_centrado, Etiqueta_A, Etiqueta_B, Etiqueta_C, Etiqueta_D, Etiqueta_E, Etiqueta_F, Etiqueta_Filas, Etiqueta_Columnas, Etiqueta_AltoEtiqueta,
                                  Etiqueta_AnchoEtiqueta,
                                  Etiqueta_AltoPapel, Etiqueta_AnchoPapel, Etiqueta_Impresora, Fecha)
        End If

        resultado.Close()
    End Sub

    ''' <summary>
    ''' Reads the barcode and price from Articulos for the parent article, with the chosen size as
    ''' codLineaComercial and the chosen colour as codLineaComercial2. Button1_Click calls it only
    ''' after both combos have a selection, because the SelectedValue of each goes into the query.
    ''' With no matching row, P1 and P3 keep the parent's values; a null barcode also keeps P1, and
    ''' a null price becomes 0.
    ''' </summary>
    Public Sub CargarDatosProductosTextil()

        ud_sel = 0

        Dim sentencia As String
        sentencia = "SELECT Articulos.Nombre, Articulos.[Codigo barras], Articulos.[PVP conIva] FROM Articulos where codArticulo = " & codigoProducto & "  AND codLineaComercial = " & cbTallas.SelectedValue & " AND codLineaComercial2 = " & cbColores.SelectedValue
        Dim reader As DataTableReader = accesoBD.ConsultaBD_DataTableReader(sentencia)
        If reader.Read Then
            If Not IsDBNull(reader.Item("Codigo barras")) Then
                P1 = reader.Item("Codigo barras")
            End If
            P3 = IIf(IsDBNull(reader.Item("PVP conIva")), 0, reader.Item("PVP conIva"))
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Checks run in this order, and each failure shows a message and returns: a quantity must be
    ''' typed, a template chosen, and that template must name a printer. In size-and-colour mode a
    ''' size and a colour must also be chosen, and the barcode and price are then reloaded for that
    ''' pair. The print path then follows cod_etiqueta_defecto.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only emptiness is checked, so "0" passes and prints a page with no labels, because each
        ' handler's loop starts at 1.
        If txt_cantidadetiquetas.Text.Length > 0 Then
            If Not IsNothing(etiquetaSeleccionada) Then
                If etiquetaSeleccionada.Impresora.Length > 0 Then
                Else
                    MsgBox("Debe seleccionar una impresora para las etiquetas", MsgBoxStyle.Information, titulo_app)
                    Exit Sub
                End If
            Else
                MsgBox("Debe seleccionar una etiqueta a imprimir.", MsgBoxStyle.Information, titulo_app)
                Exit Sub
            End If
        Else
            MsgBox("Debes indicar el número de etiquetas a imprimir.", MsgBoxStyle.Information, titulo_app)
            txt_cantidadetiquetas.Focus()
            Exit Sub
        End If

        If esTallaColor Then

            If cbTallas.SelectedIndex < 0 Then
                MsgBox("Debes seleccionar una talla.", MsgBoxStyle.Information, titulo_app)
                Exit Sub
            End If
            If cbColores.SelectedIndex < 0 Then
                MsgBox("Debes seleccionar un color.", MsgBoxStyle.Information, titulo_app)
                Exit Sub
            End If
            CargarDatosProductosTextil()
        End If

        ' One single-character code in Ubicacion returns here with nothing printed and the form
        ' still open.
        If cod_etiqueta_defecto = Chr(42) Then
            Exit Sub
        ElseIf cod_etiqueta_defecto = Chr(43) Then

            ' Val reads the leading digits, so "12" gives 12; the KeyPress handler passes each
            ' typed key to a digits-only check.
            cantidad_etiquetas = Val(txt_cantidadetiquetas.Text)

            ' CORTO EL TICKET 
            impresoraSeleccionada = ""

            Dim pd23 As New System.Drawing.Printing.PrintDocument()
            pd23.PrinterSettings.PrinterName = etiquetaSeleccionada.Impresora 'Esta es la impresora 
            AddHandler pd23.PrintPage, AddressOf ImprimirPage_Simple 'Se añade la impresión a la pila 
            pd23.Print() 'Aquí realiza la impresión 

            If impresoraSeleccionada.Length > 0 Then
                CortarTicket(etiquetaSeleccionada.Impresora, impresoraSeleccionada, "")
            End If

            ' Clearing the shared reference lets Instance build a new form right away, while
            ' tmrCerrar closes this one.
            _miObjeto_ = Nothing
            codigolista1 = 0
            tmrCerrar.Enabled = True

        Else
            ' Every other Ubicacion value, including "" and "N", prints through a handler chosen
            ' by the template's column count.
            Dim pdoc As New System.Drawing.Printing.PrintDocument()
            cantidad_etiquetas = Val(txt_cantidadetiquetas.Text)

            ' When half the quantity is not a whole number, num_filas becomes CInt of the half
            ' plus one; otherwise it is the half. For 5, CInt(2.5) rounds to 2, so the result is
            ' 3; for 4 it is 2.
            num_filas = cantidad_etiquetas
            Dim mitad As Double = num_filas / 2
            If Not mitad - CInt(mitad) = 0 Then
                num_filas = CInt(cantidad_etiquetas / 2)
                num_filas += 1
            Else
                num_filas = CInt(cantidad_etiquetas / 2)
            End If

            If cod_etiqueta_defecto.Length > 0 Then
                If cod_etiqueta_defecto = "N" Then
                    impresoraSeleccionada = ""
                End If
            End If

            pdoc.PrinterSettings.PrinterName = etiquetaSeleccionada.Impresora
            ' Only a count of exactly 2 selects the two-column layout; 1, 0 or 3 all use
            ' ImprimirPage.
            If etiquetaSeleccionada.Columnas = 2 Then
                AddHandler pdoc.PrintPage, AddressOf ImprimirPageDos_Columnas
            Else
                AddHandler pdoc.PrintPage, AddressOf ImprimirPage
            End If

            ' No handler sets HasMorePages, so the document is a single page that carries all the
            ' labels.
            pdoc.Print()

            If cod_etiqueta_defecto.Length > 0 Then
                If cod_etiqueta_defecto = "N" Then
                    If impresoraSeleccionada.Length > 0 Then
                        CortarTicket(etiquetaSeleccionada.Impresora, impresoraSeleccionada, "")
                    End If
                End If
            End If

            _miObjeto_ = Nothing
            codigolista1 = 0
            tmrCerrar.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Draws cantidad_etiquetas labels one under another, starting at 5 and using anchoNombre as
    ''' the running vertical position. Each label has the wrapped name at the left edge, the price
    ''' and the asterisk-wrapped barcode 70 units in, and a blank line. The template flags decide
    ''' which of the three fields appear; size and colour are never drawn here. The fonts are
    ''' created for each call and disposed at the end.
    ''' </summary>
    Private Sub ImprimirPage_Simple(ByVal sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)


        Dim nombreFuente_Normal As Font = New Font("Courier New", 10, FontStyle.Regular)
        Dim nombreFuente_Negrita As Font = New Font("Courier New", 20, FontStyle.Regular)
        Dim tallaFuente_Normal As Font = New Font("Courier New", 20, FontStyle.Bold)
        Dim pvpFuente_Normal As Font = New Font("Courier New", 30, FontStyle.Bold)
        Dim colorFuente_Normal As Font = New Font("Courier New", 10, FontStyle.Regular)
        Dim colorFuente_Negrita As Font = New Font("Courier New", 10, FontStyle.Bold)

        Dim codigoBarras_Normal As Font = New Font("Courier New", 20, FontStyle.Regular)
        Dim codigoBarras_Negrita As Font = New Font("Courier New", 20, FontStyle.Bold)

        Dim anchoNombre As Single
        Dim anchoTalla As Single
        Dim anchoColor As Single
        Dim anchoCodigoBarras As Single

        anchoNombre = 5
        anchoTalla = 0
        anchoColor = 5
        anchoCodigoBarras = 5

        Dim contador As Integer = 1

        While contador <= cantidad_etiquetas

            Dim texto_codigo As String = P1
            Dim texto_pvp As String
            texto_pvp = P3

            ' An empty price prints as zero.
            If texto_pvp.Length = 0 Then
                texto_pvp = "0.00"
            End If

            ' FormatNumber gives two decimals with the current culture's separators, so a stored 3
            ' prints as 3.00 or 3,00, followed by a space and divisa.
            texto_pvp = FormatNumber(texto_pvp, 2) + " " + divisa

            If etiquetaSeleccionada.Nombre Then
                ' The name wraps at 35 characters per line; the returned value is the y just below
                ' its last line, where the next field starts.
                anchoNombre = DrawStringMultiline(e.Graphics, nombre_pdoc, nombreFuente_Negrita, anchoTalla, anchoNombre, 35)
            End If

            If etiquetaSeleccionada.Pvp Then
                e.Graphics.DrawString(texto_pvp, pvpFuente_Normal, Brushes.Black, anchoTalla + 70, anchoNombre)
                anchoNombre += e.Graphics.MeasureString(texto_pvp, pvpFuente_Normal).Height
            End If

            If etiquetaSeleccionada.Codigobarras Then
                ' The barcode is padded to at least seven characters and wrapped in asterisks
                ' before it is drawn.
                texto_codigo = LeftRellenando(texto_codigo)
                texto_codigo = "*" + texto_codigo + "*"
                e.Graphics.DrawString(texto_codigo, codigoBarras_Normal, Brushes.Black, anchoTalla + 70, anchoNombre)
                anchoNombre += e.Graphics.MeasureString(texto_codigo, codigoBarras_Normal).Height
            End If

            ' The blank separator is added only when at least one field was drawn, so a template
            ' with all three flags off stacks nothing.
            If (etiquetaSeleccionada.Nombre OrElse etiquetaSeleccionada.Pvp OrElse etiquetaSeleccionada.Codigobarras) Then
                Dim texto_marquesina As String = "  "
                e.Graphics.DrawString(texto_marquesina, nombreFuente_Normal, Brushes.Black, 0, anchoNombre)
                anchoNombre += e.Graphics.MeasureString(texto_marquesina, nombreFuente_Normal).Height
            End If

            anchoTalla = 0

            contador = contador + 1

            num_etiq_col1 += 1

        End While


        ' After the loop, a blank string is drawn 60 units below the last label.
        e.Graphics.DrawString("  ", nombreFuente_Negrita, Brushes.Black, 0, anchoNombre + 60)
        nombreFuente_Normal.Dispose() : nombreFuente_Negrita.Dispose() : tallaFuente_Normal.Dispose() : pvpFuente_Normal.Dispose() : colorFuente_Normal.Dispose() : colorFuente_Negrita.Dispose() : codigoBarras_Normal.Dispose() : codigoBarras_Negrita.Dispose()
    End Sub

    ''' <summary>
    ''' Wraps text by character count, not by measured width: a word joins the line while the
    ''' trimmed line stays within anchoMaximo characters, and each line is drawn at x and then moved
    ''' down by its measured height. For "ABC DEF GHI" with a limit of 7, "ABC DEF" fits exactly and
    ''' "GHI" starts a second line. Returns the y below the last line, or y unchanged for empty
    ''' text.
    ''' </summary>
    Private Function DrawStringMultiline(grafico As Graphics, text As String, fuente As Font, x As Single, y As Single, anchoMaximo As Integer) As Single
        Dim palabras As String() = text.Split(" "c)
        Dim linea As String = ""
        Dim lineas As New List(Of String)()

        ' Construir líneas respetando el ancho máximo
        For Each palabra As String In palabras
            ' A word longer than the limit is never split; it ends up alone on its own line.
            If (linea & " " & palabra).Trim().Length <= anchoMaximo Then
                linea &= " " & palabra
            Else
                lineas.Add(linea.Trim())
                linea = palabra
            End If
        Next

        ' Agregar la última línea si no está vacía
        If linea.Trim().Length > 0 Then
            lineas.Add(linea.Trim())
        End If

        ' Dibujar cada línea
        For Each l As String In lineas
            grafico.DrawString(l, fuente, Brushes.Black, x, y)
            y += grafico.MeasureString(l, fuente).Height
        Next

        Return y
    End Function


    ''' <summary>
    ''' Sends a short control string directly to the named printer through RawPrinterHelper, built
    ''' from up to five numeric codes in secuencia.
    ''' </summary>
    Public Sub CortarTicket(impresora As String, secuencia As String, puerto As String)

        Dim CODEX As String = ""
        Dim cod1 As String = ""
        Dim cod2 As String = ""
        Dim cod3 As String = ""
        Dim cod4 As String = ""

        ' The sequence is split on "-" and each part is read with Val as a character code. A
        ' missing part stays empty and sends nothing.
        If UBound(Split(secuencia, "-")) >= 0 Then
            CODEX = Split(secuencia, "-")(0)
        End If
        If UBound(Split(secuencia, "-")) >= 1 Then
            cod1 = Split(secuencia, "-")(1)
        End If
        If UBound(Split(secuencia, "-")) >= 2 Then
            cod2 = Split(secuencia, "-")(2)
        End If
        If UBound(Split(secuencia, "-")) >= 3 Then
            cod3 = Split(secuencia, "-")(3)
        End If
        If UBound(Split(secuencia, "-")) >= 4 Then
            cod4 = Split(secuencia, "-")(4)
        End If

        ' "1-2-3" sends codes 1, 2 and 3, and any part after the fifth is ignored.
        Dim cadenaCorte As String = ""
        For Each parte As String In New String() {CODEX, cod1, cod2, cod3, cod4}
            ' A part that is not a number reads as 0 through Val.
            If parte <> "" Then cadenaCorte &= Chr(Val(parte))
        Next
        RawPrinterHelper.SendStringToPrinter(impresora, cadenaCorte) 'Corta el ticket

    End Sub

    ''' <summary>
    ''' Opens a report window without waiting: frmGrafico receives the data list and the name of the
    ''' embedded report and is shown non-modally.
    ''' </summary>
    Private Sub LanzarReportes(informe As String, tabla As List(Of DatosListados))

        Dim grafico As frmGrafico = New frmGrafico

        grafico.tabla = tabla

        grafico.ReportViewer1.LocalReport.ReportEmbeddedResource = informe

        grafico.Show()

    End Sub

    ''' <summary>
    ''' Adds one leading zero for each value from the code's length up to 6, so codes shorter than
    ''' seven characters come out at seven: "123" gets four zeros and becomes "0000123", "" becomes
    ''' "0000000", and codes of seven or more characters come back unchanged.
    ''' </summary>
    Private Function LeftRellenando(codigo As String) As String

        Dim auxiliar As String = codigo

        For index = Len(codigo) To 6
            auxiliar = "0" + auxiliar
        Next

        Return auxiliar
    End Function

    ''' <summary>
    ''' Lays the labels out in two columns on one page: odd-numbered labels go at the left edge and
    ''' even-numbered ones at half the paper width, and each column keeps its own running height in
    ''' new_y_col1 and new_y_col2. Labels 1, 3 and 5 therefore stack on the left and 2 and 4 on the
    ''' right, both columns starting at 5. The price is printed as stored after "PVP: ".
    ''' </summary>
    Private Sub ImprimirPageDos_Columnas(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)


        Dim nombreFuente_Normal As Font = New Font("Courier New", 9, FontStyle.Regular)
        Dim nombreFuente_Negrita As Font = New Font("Courier New", 9, FontStyle.Bold)

        Dim codigoBarras_Normal As Font = New Font("Courier New", 20, FontStyle.Regular)
        Dim codigoBarras_Negrita As Font = New Font("Courier New", 20, FontStyle.Bold)

        Dim new_y As Single = 5
        Dim new_x As Single = 0

        Dim contador As Integer = 1

        Dim new_y_col2 As Single = 5
        Dim new_y_col1 As Single = 5

        'AQUI EMPIEZA LA FUNCION CON LAS ETIQUETAS DOBLES

        While contador <= cantidad_etiquetas

            Dim texto_codigoBarras As String = P1

            ' Cuts the field itself, so nombre_pdoc stays shortened for later prints from this
            ' form.
            If nombre_pdoc.Length > 17 Then
                nombre_pdoc = nombre_pdoc.Substring(0, 17)
            End If

            Dim texto_pvp As String
            texto_pvp = P3

            texto_pvp = "PVP: " + texto_pvp + " " + divisa

            ' new_y starts from the column's own height, and every advance below is added both to
            ' new_y and to that column's total.
            If contador Mod 2 = 0 Then
                new_x = e.PageSettings.PaperSize.Width / 2
                new_y = new_y_col2
            Else
                new_x = 0
                new_y = new_y_col1
            End If

            If etiquetaSeleccionada.Nombre Then
                e.Graphics.DrawString(nombre_pdoc, nombreFuente_Normal, Brushes.Black, new_x, new_y)
                new_y += e.Graphics.MeasureString(nombre_pdoc, nombreFuente_Normal).Height
                If contador Mod 2 = 0 Then
                    new_y_col2 += e.Graphics.MeasureString(nombre_pdoc, nombreFuente_Normal).Height
                Else
                    new_y_col1 += e.Graphics.MeasureString(nombre_pdoc, nombreFuente_Normal).Height
                End If
            End If

            If etiquetaSeleccionada.Pvp Then
                e.Graphics.DrawString(texto_pvp, nombreFuente_Normal, Brushes.Black, new_x, new_y)
                new_y += e.Graphics.MeasureString(texto_pvp, nombreFuente_Normal).Height
                If contador Mod 2 = 0 Then
                    new_y_col2 += e.Graphics.MeasureString(texto_pvp, nombreFuente_Normal).Height
                Else
                    new_y_col1 += e.Graphics.MeasureString(texto_pvp, nombreFuente_Normal).Height
                End If
            End If

            If etiquetaSeleccionada.Codigobarras Then
                texto_codigoBarras = LeftRellenando(texto_codigoBarras)
                texto_codigoBarras = "*" + texto_codigoBarras + "*"
                e.Graphics.DrawString(texto_codigoBarras, codigoBarras_Normal, Brushes.Black, new_x, new_y)
                new_y += e.Graphics.MeasureString(texto_codigoBarras, codigoBarras_Normal).Height
                If contador Mod 2 = 0 Then
                    new_y_col2 += e.Graphics.MeasureString(texto_codigoBarras, codigoBarras_Normal).Height
                Else
                    new_y_col1 += e.Graphics.MeasureString(texto_codigoBarras, codigoBarras_Normal).Height
                End If
            End If

            ' When Color is also on, the size line does not advance, so the colour is drawn on the
            ' same line.
            If etiquetaSeleccionada.Talla Then
                e.Graphics.DrawString(tallaNombre, nombreFuente_Normal, Brushes.Black, new_x, new_y)
                If Not etiquetaSeleccionada.Color Then
                    new_y += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                    If contador Mod 2 = 0 Then
                        new_y_col2 += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                    Else
                        new_y_col1 += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                    End If
                End If
            End If

            If etiquetaSeleccionada.Color Then
                ' The colour is shifted right by the measured width of the size text, whether or
                ' not the size was drawn, and then by 5 more; its line advance uses the size
                ' text's height.
                new_x += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Width
                e.Graphics.DrawString(colorNombre, nombreFuente_Normal, Brushes.Black, new_x + 5, new_y)
                new_y += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                If contador Mod 2 = 0 Then
                    new_y_col2 += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                Else
                    new_y_col1 += e.Graphics.MeasureString(tallaNombre, nombreFuente_Normal).Height
                End If
            End If

            e.Graphics.DrawString("  ", nombreFuente_Normal, Brushes.Black, new_x, new_y)
            new_y += e.Graphics.MeasureString("  ", nombreFuente_Normal).Height
            If contador Mod 2 = 0 Then
                new_y_col2 += e.Graphics.MeasureString("  ", nombreFuente_Normal).Height
            Else
                new_y_col1 += e.Graphics.MeasureString("  ", nombreFuente_Normal).Height
            End If

            new_x = 0

            contador = contador + 1

            num_etiq_col1 += 1

        End While

        ' The closing blank string uses only the left column's height and sits 50 below it.
        e.Graphics.DrawString("  ", nombreFuente_Normal, Brushes.Black, 0, new_y_col1 + 50)
        nombreFuente_Normal.Dispose() : nombreFuente_Negrita.Dispose() : codigoBarras_Normal.Dispose() : codigoBarras_Negrita.Dispose()
    End Sub

    ''' <summary>
    ''' Prints labels one under another with name, price and barcode centred: x is half the
    ''' printable width, and the centre alignment in sf makes that point the middle of the text. The
    ''' name is cut to 35 characters, the price follows "PVP: " as stored and is bold, and size and
    ''' colour share one line to the right of centre.
    ''' </summary>
    Private Sub ImprimirPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center


        Dim nombreFuente_Normal As Font = New Font("Courier New", 10, FontStyle.Regular)
        Dim nombreFuente_Negrita As Font = New Font("Courier New", 10, FontStyle.Bold)

        Dim tallaFuente_Normal As Font = New Font("Courier New", 10, FontStyle.Regular)
        Dim tallaFuente_Negrita As Font = New Font("Courier New", 10, FontStyle.Bold)

        Dim codigoBarras_Normal As Font = New Font("Courier New", 24, FontStyle.Regular)
        Dim codigoBarras_Negrita As Font = New Font("Courier New", 24, FontStyle.Bold)

        Dim new_x As Single 'Variable axiliar para controlar la posición de impresion en X
        Dim new_y As Single 'Variable axiliar para controlar la posición de impresión en Y

        new_y = 5
        new_x = 0


        Dim contador As Integer = 1
        While contador <= cantidad_etiquetas

            Dim texto_codigoBarras As String = P1

            If nombre_pdoc.Length > 35 Then
                nombre_pdoc = nombre_pdoc.Substring(0, 35)
            End If

            Dim texto_pvp As String
            texto_pvp = P3

            texto_pvp = "PVP: " + texto_pvp + " " + divisa

            If etiquetaSeleccionada.Nombre Then
                ' The centring works only because sf is passed; the size and colour draws below
                ' use no format and start at their x.
                new_x = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(nombre_pdoc, nombreFuente_Normal, Brushes.Black, new_x, new_y, sf)
                new_x = 0
                new_y += e.Graphics.MeasureString(nombre_pdoc, nombreFuente_Normal).Height
            End If

            If etiquetaSeleccionada.Pvp Then
                new_x = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(texto_pvp, nombreFuente_Negrita, Brushes.Black, new_x, new_y, sf)
                new_x = 0
                new_y += e.Graphics.MeasureString(texto_pvp, nombreFuente_Negrita).Height
            End If

            If etiquetaSeleccionada.Codigobarras Then
                texto_codigoBarras = LeftRellenando(texto_codigoBarras)
                texto_codigoBarras = "*" + texto_codigoBarras + "*" 'Simulando el código en fuente Fre3of9
                new_x = e.PageSettings.PrintableArea.Width / 2
                e.Graphics.DrawString(texto_codigoBarras, codigoBarras_Normal, Brushes.Black, new_x, new_y, sf)
                new_x = 0
                new_y += e.Graphics.MeasureString(texto_codigoBarras, codigoBarras_Normal).Height
            End If

            If etiquetaSeleccionada.Talla Then
                new_x = e.PageSettings.PrintableArea.Width / 2
                ' The size starts 30 units to the right of centre and is left-aligned.
                e.Graphics.DrawString(tallaNombre, tallaFuente_Normal, Brushes.Black, new_x + 30, new_y)
                If Not etiquetaSeleccionada.Color Then
                    ' The line advances only when the size or colour text is non-empty, so a label
                    ' without them gets no empty row.
                    If tallaNombre.Length > 0 Or colorNombre.Length > 0 Then new_y += e.Graphics.MeasureString(tallaNombre, tallaFuente_Normal).Height
                End If
            End If

            If etiquetaSeleccionada.Color Then
                ' With Talla on, the colour starts at half the width plus the size text's width
                ' plus 35; with Talla off, new_x is still 0, so the colour starts near the left
                ' edge instead.
                new_x += e.Graphics.MeasureString(tallaNombre, tallaFuente_Normal).Width
                e.Graphics.DrawString(colorNombre, nombreFuente_Normal, Brushes.Black, new_x + 35, new_y)

                If tallaNombre.Length > 0 Or colorNombre.Length > 0 Then new_y += e.Graphics.MeasureString(tallaNombre, tallaFuente_Normal).Height
            End If

            e.Graphics.DrawString(" ", nombreFuente_Normal, Brushes.Black, 0, new_y)
            new_y += e.Graphics.MeasureString(" ", nombreFuente_Normal).Height

            new_x = 0

            contador = contador + 1

            num_etiq_col1 += 1

        End While


        ' After the loop, a blank string is drawn 60 units below the last label.
        e.Graphics.DrawString(" ", nombreFuente_Normal, Brushes.Black, 0, new_y + 60)
        nombreFuente_Normal.Dispose() : nombreFuente_Negrita.Dispose() : tallaFuente_Normal.Dispose() : tallaFuente_Negrita.Dispose() : codigoBarras_Normal.Dispose() : codigoBarras_Negrita.Dispose() : sf.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the chosen template each time the selection changes; the Nothing check skips changes
    ''' that leave no item selected, such as after the list is cleared.
    ''' </summary>
    Private Sub cmbEtiquetas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEtiquetas.SelectedIndexChanged
        If cmbEtiquetas.SelectedItem IsNot Nothing Then
            Dim selectedItem As ComboBoxItem = DirectCast(cmbEtiquetas.SelectedItem, ComboBoxItem)
            Dim valor As Integer = selectedItem.Valor
            CargarEtiqueta(valor)
        End If
    End Sub

    ''' <summary>
    ''' Each key is handed to Comprobaciones.textoSoloNumeros, which decides what gets through.
    ''' </summary>
    Private Sub txt_cantidadetiquetas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_cantidadetiquetas.KeyPress
        Dim comprobar As New Comprobaciones
        comprobar.textoSoloNumeros(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Closing goes through the tmrCerrar animation instead of calling Close directly.
    ''' </summary>
    Private Sub bt_salir_imprimir_Click(sender As Object, e As EventArgs) Handles bt_salir_imprimir.Click

        tmrCerrar.Enabled = True

    End Sub

    ''' <summary>
    ''' Each tick grows the form by 5 and raises its top by 5, so the bottom edge stays in place.
    ''' Once the height reaches altoPanel, the form snaps to the saved height and top and the timer
    ''' stops; from 0 to 300 this takes 60 ticks.
    ''' </summary>
    Private Sub tmrAbrir_Tick(sender As Object, e As EventArgs) Handles tmrAbrir.Tick
        Me.Height = Me.Height + 5
        Me.Top = Me.Top - 5

        If Me.Height >= altoPanel Then
            tmrAbrir.Enabled = False
            Me.Height = altoPanel
            Me.Top = posicionArribaPanel
        End If
    End Sub

    ''' <summary>
    ''' Each tick shrinks the form by 5 and lowers its top by 5, keeping the bottom edge in place;
    ''' at 5 or less the timer stops and the form closes, which from 300 takes 59 ticks. The shared
    ''' reference is cleared only if it still points to this form, so a newer form created after
    ''' Button1_Click cleared it stays registered.
    ''' </summary>
    Private Sub tmrCerrar_Tick(sender As Object, e As EventArgs) Handles tmrCerrar.Tick
        Me.Height = Me.Height - 5
        Me.Top = Me.Top + 5

        If Me.Height <= 5 Then
            tmrCerrar.Enabled = False
            If _miObjeto_ Is Me Then _miObjeto_ = Nothing
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Each tick acts like the exit button and starts the closing animation.
    ''' </summary>
    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick
        bt_salir_imprimir_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Keeps tallaNombre equal to the shown size text, or "" with no selection; the print handlers
    ''' draw this value.
    ''' </summary>
    Private Sub cbTallas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTallas.SelectedIndexChanged
        tallaNombre = ""
        If cbTallas.SelectedIndex > -1 Then
            tallaNombre = cbTallas.Text
        End If
    End Sub

    ''' <summary>
    ''' Keeps colorNombre equal to the shown colour text, or "" with no selection.
    ''' </summary>
    Private Sub cbColores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbColores.SelectedIndexChanged
        colorNombre = ""
        If cbColores.SelectedIndex > -1 Then
            colorNombre = cbColores.Text
        End If
    End Sub

    ''' <summary>
    ''' Pairs a template's Nombre with its Codigo, so cmbEtiquetas shows the name and
    ''' cmbEtiquetas_SelectedIndexChanged reads Valor as the key for CargarEtiqueta.
    ''' </summary>
    Public Class ComboBoxItem
        Sub New(ByVal texto As String, ByVal valor As Integer)
            Me.Texto = texto
            Me.Valor = valor
        End Sub

        Public Property Texto() As String
            Get
                Return _texto
            End Get
            Set(value As String)
                _texto = value
            End Set
        End Property

        Public Property Valor() As Integer
            Get
                Return _valor
            End Get
            Set(value As Integer)
                _valor = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Texto 'Establece el texto visible en el ComboBox
        End Function

        Private _texto As String
        Private _valor As Integer

    End Class

    ''' <summary>
    ''' Holds one row of the Etiqueta or EtiquetaTallaColor table as loaded by CargarEtiqueta. This form reads only
    ''' Impresora, Columnas and the show flags from it.
    ''' </summary>
    Public Class Etiqueta
        ''' <summary>
        ''' Stores every argument in its field unchanged. The arguments are positional, so
        ''' CargarEtiqueta's call must keep exactly this order.
        ''' </summary>
        Sub New(ByVal codigo As String, ByVal nombreetiqueta As String, ByVal nombre As Boolean,
                ByVal nombre_negrita As Boolean, ByVal nombre_centrado As Boolean, ByVal talla As Boolean, ByVal talla_negrita As Boolean,
                ByVal talla_centrado As Boolean, ByVal color As Boolean, ByVal color_negrita As Boolean,
                ByVal color_centrado As Boolean, ByVal pvp As Boolean, ByVal pvp_negrita As Boolean, ByVal pvp_centrado As Boolean,
                ByVal codigobarras As Boolean, ByVal codigobarras_negrita As Boolean, ByVal codigobarras_centrado As Boolean,
                ByVal marginLeft As Integer, ByVal marginTop As Integer, ByVal horizontalGap As Integer, ByVal verticalGap As Integer,
                ByVal innerLeft As Integer, ByVal innerTop As Integer,
                ByVal filas As Integer, ByVal columnas As Integer, ByVal altoetiqueta As Integer, ByVal anchoetiqueta As Integer,
                ByVal altopapel As Integer, ByVal anchopapel As Integer, ByVal impresora As String, ByVal fecha As Date)
            _codigo = codigo
            _nombreetiqueta = nombreetiqueta
            _nombre = nombre
            _nombre_negrita = nombre_negrita
            _nombre_centrado = nombre_centrado
            _talla = talla
            _talla_negrita = talla_negrita
            _talla_centrado = talla_centrado
            _color = color
            _color_negrita = color_negrita
            _color_centrado = color_centrado
            _pvp = pvp
            _pvp_negrita = pvp_negrita
            _pvp_centrado = pvp_centrado
            _codigobarras = codigobarras
            _codigobarras_negrita = codigobarras_negrita
            _codigobarras_centrado = codigobarras_centrado
            _marginLeft = marginLeft
            _marginTop = marginTop
            _horizontalGap = horizontalGap
            _verticalGap = verticalGap
            _innerLeft = innerLeft
            _innerTop = innerTop
            _filas = filas
            _columnas = columnas
            _altoetiqueta = altoetiqueta
            _anchoetiqueta = anchoetiqueta
            _altopapel = altopapel
            _anchopapel = anchopapel
            _impresora = impresora
            _fecha = fecha
        End Sub

        Public Property Codigo As String
            Get
                Return _codigo
            End Get
            Set(value As String)
                _codigo = value
            End Set
        End Property

        Public Property Nombreetiqueta As String
            Get
                Return _nombreetiqueta
            End Get
            Set(value As String)
                _nombreetiqueta = value
            End Set
        End Property

        ''' <summary>
        ''' When True, every print handler draws the product name on each label.
        ''' </summary>
        Public Property Nombre As Boolean
            Get
                Return _nombre
            End Get
            Set(value As Boolean)
                _nombre = value
            End Set
        End Property

        Public Property Nombre_negrita As Boolean
            Get
                Return _nombre_negrita
            End Get
            Set(value As Boolean)
                _nombre_negrita = value
            End Set
        End Property

        Public Property Nombre_centrado As Boolean
            Get
                Return _nombre_centrado
            End Get
            Set(value As Boolean)
                _nombre_centrado = value
            End Set
        End Property

        ''' <summary>
        ''' Only ImprimirPage and ImprimirPageDos_Columnas draw the size; ImprimirPage_Simple
        ''' ignores this flag.
        ''' </summary>
        Public Property Talla As Boolean
            Get
                Return _talla
            End Get
            Set(value As Boolean)
                _talla = value
            End Set
        End Property

        Public Property Talla_negrita As Boolean
            Get
                Return _talla_negrita
            End Get
            Set(value As Boolean)
                _talla_negrita = value
            End Set
        End Property

        Public Property Talla_centrado As Boolean
            Get
                Return _talla_centrado
            End Get
            Set(value As Boolean)
                _talla_centrado = value
            End Set
        End Property

        ''' <summary>
        ''' Drawn only by the same two handlers as Talla; with both flags on, size and colour share
        ''' one line.
        ''' </summary>
        Public Property Color As Boolean
            Get
                Return _color
            End Get
            Set(value As Boolean)
                _color = value
            End Set
        End Property

        Public Property Color_negrita As Boolean
            Get
                Return _color_negrita
            End Get
            Set(value As Boolean)
                _color_negrita = value
            End Set
        End Property

        Public Property Color_centrado As Boolean
            Get
                Return _color_centrado
            End Get
            Set(value As Boolean)
                _color_centrado = value
            End Set
        End Property

        ''' <summary>
        ''' When True, the price line with divisa is drawn on each label.
        ''' </summary>
        Public Property Pvp As Boolean
            Get
                Return _pvp
            End Get
            Set(value As Boolean)
                _pvp = value
            End Set
        End Property

        Public Property Pvp_negrita As Boolean
            Get
                Return _pvp_negrita
            End Get
            Set(value As Boolean)
                _pvp_negrita = value
            End Set
        End Property

        Public Property Pvp_centrado As Boolean
            Get
                Return _pvp_centrado
            End Get
            Set(value As Boolean)
                _pvp_centrado = value
            End Set
        End Property

        ''' <summary>
        ''' When True, the zero-padded code wrapped in asterisks is drawn on each label.
        ''' </summary>
        Public Property Codigobarras As Boolean
            Get
                Return _codigobarras
            End Get
            Set(value As Boolean)
                _codigobarras = value
            End Set
        End Property

        Public Property Codigobarras_negrita As Boolean
            Get
                Return _codigobarras_negrita
            End Get
            Set(value As Boolean)
                _codigobarras_negrita = value
            End Set
        End Property

        Public Property Codigobarras_centrado As Boolean
            Get
                Return _codigobarras_centrado
            End Get
            Set(value As Boolean)
                _codigobarras_centrado = value
            End Set
        End Property

        Public Property MarginLeft As Integer
            Get
                Return _marginLeft
            End Get
            Set(value As Integer)
                _marginLeft = value
            End Set
        End Property

        Public Property MarginTop As Integer
            Get
                Return _marginTop
            End Get
            Set(value As Integer)
                _marginTop = value
            End Set
        End Property

        Public Property HorizontalGap As Integer
            Get
                Return _horizontalGap
            End Get
            Set(value As Integer)
                _horizontalGap = value
            End Set
        End Property

        Public Property VerticalGap As Integer
            Get
                Return _verticalGap
            End Get
            Set(value As Integer)
                _verticalGap = value
            End Set
        End Property

        Public Property InnerLeft As Integer
            Get
                Return _innerLeft
            End Get
            Set(value As Integer)
                _innerLeft = value
            End Set
        End Property

        Public Property InnerTop As Integer
            Get
                Return _innerTop
            End Get
            Set(value As Integer)
                _innerTop = value
            End Set
        End Property

        Public Property Filas As Integer
            Get
                Return _filas
            End Get
            Set(value As Integer)
                _filas = value
            End Set
        End Property

        ''' <summary>
        ''' Exactly 2 sends printing to the two-column handler; any other value uses ImprimirPage.
        ''' </summary>
        Public Property Columnas As Integer
            Get
                Return _columnas
            End Get
            Set(value As Integer)
                _columnas = value
            End Set
        End Property

        Public Property Altoetiqueta As Integer
            Get
                Return _altoetiqueta
            End Get
            Set(value As Integer)
                _altoetiqueta = value
            End Set
        End Property

        Public Property Anchoetiqueta As Integer
            Get
                Return _anchoetiqueta
            End Get
            Set(value As Integer)
                _anchoetiqueta = value
            End Set
        End Property

        Public Property Altopapel As Integer
            Get
                Return _altopapel
            End Get
            Set(value As Integer)
                _altopapel = value
            End Set
        End Property

        Public Property Anchopapel As Integer
            Get
                Return _anchopapel
            End Get
            Set(value As Integer)
                _anchopapel = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes the PrinterName of the print document; an empty value stops Button1_Click before
        ''' anything prints.
        ''' </summary>
        Public Property Impresora As String
            Get
                Return _impresora
            End Get
            Set(value As String)
                _impresora = value
            End Set
        End Property

        Public Property Fecha As Date
            Get
                Return _fecha
            End Get
            Set(value As Date)
                _fecha = value
            End Set
        End Property

        Dim _codigo As String
        Dim _nombreetiqueta As String
        Dim _nombre As Boolean
        Dim _nombre_negrita As Boolean
        Dim _nombre_centrado As Boolean
        Dim _talla As Boolean
        Dim _talla_negrita As Boolean
        Dim _talla_centrado As Boolean
        Dim _color As Boolean
        Dim _color_negrita As Boolean
        Dim _color_centrado As Boolean
        Dim _pvp As Boolean
        Dim _pvp_negrita As Boolean
        Dim _pvp_centrado As Boolean
        Dim _codigobarras As Boolean
        Dim _codigobarras_negrita As Boolean
        Dim _codigobarras_centrado As Boolean
        Dim _marginLeft As Integer
        Dim _marginTop As Integer
        Dim _horizontalGap As Integer
        Dim _verticalGap As Integer
        Dim _innerLeft As Integer
        Dim _innerTop As Integer
        Dim _filas As Integer
        Dim _columnas As Integer
        Dim _altoetiqueta As Integer
        Dim _anchoetiqueta As Integer
        Dim _altopapel As Integer
        Dim _anchopapel As Integer
        Dim _impresora As String
        Dim _fecha As Date
    End Class
End Class
