' Reads a color scheme from the database and paints the controls of a Windows Forms form with it,
' disabling controls listed as read-only and loading a logo picture on the way. The constructor
' looks up the calling form in DatosMenu and adds it there when missing, which sets NuevoReg.
' ColorearFormulario then loads the read-only list from LINEA, picks a scheme code with
' ObtenerIndicecol, loads that scheme from the defecto table through ObtenerColores, and walks the
' control tree, recursing through BuscandoColor_Padres so nested containers take a color by depth.
' While NuevoReg is True, control texts holding {…} markers are collected during the walk and
' written to Comun_Art_Mod_Y_Prec by Guardar_Num_Prox_Reg at the end. AumentarIndicecol moves the
' stored scheme code forward, wrapping at an upper bound.
Imports System.Data.OleDb

''' <summary>
''' Every color field holds text of the form "R;G;B" as read from defecto; the properties and the
''' painting code split it on ';' and use the first three parts as red, green and blue. The fields
''' stay Nothing until ObtenerColores has run, and in this class only ColorearFormulario calls it,
''' so before that every property returns its fallback color.
''' </summary>
Public Class Colorear
    ' Colores
    Private colorPadre As String
    Private colorHijo As String
    Private colorNieto As String
    Private colorBisNieto As String
    Private colorTextBox As String
    Private colorFondoBoton As String
    Private ColorLetra As String
    Private Zoc1 As String
    Private Zoc2 As String
    Private Zoc3 As String
    Private Zoc4 As String
    Private color_Barras As String
    Private campoColor_Foco As String
    Private campoColor_Resalto As String
    Private Color_MarcoBoton As String
    Private Color_LetraBoton As String
    Private Color_Cabecera_Grid As String
    Private Fondo_Grid As String
    Private Fondo_Lista As String
    Private Color_Letra_Boton_Panel As String
    Private campoColor_Foco_Grid As String
    Private campoColor_Campo_3 As String
    Private campoColor_Campo_4 As String
    ' fin colores

    Private ListaAcolorear As New List(Of String) ' Formaran la lista
    ' de objetos a tratar de pintar.
    Private Conexion As OleDb.OleDbConnection
    ''' <summary>
    ''' Prefix joined with proceso to form the key, e.g. "A" and "01" give "A01", that is matched
    ''' against DatosMenu.Codigo and LINEA.CodigoGasto.
    ''' </summary>
    Private baseActual As String
    Private proceso As String
    ''' <summary>
    ''' Name of the calling form; it is matched against DatosMenu.Form, and its part before the
    ''' first '-' is the Disco value in LINEA queries. A name containing "_menu" in any case makes
    ''' the LINEA lookups use "Ficha" as the form.
    ''' </summary>
    Private llamador As String
    ''' <summary>
    ''' True when the constructor found no DatosMenu row for llamador; while True, the control walk
    ''' collects {…} texts and saves them, after which Guardar_Num_Prox_Reg sets it False, so later
    ''' calls on the same instance skip the collection.
    ''' </summary>
    Private NuevoReg As Boolean = True
    Private CodReg As Long
    ''' <summary>
    ''' Set by ColorearFormulario before the control walk; both walk routines call Contains on it
    ''' for buttons and DateTimePickers, so it has to be loaded before BuscandoColor_Padres runs.
    ''' </summary>
    Private ListadoCamposNoEditables As List(Of String) ' se creará con
    ' los campos que no se podrán modificar.
    Public Sub New(Conexion As OleDb.OleDbConnection, disco As String, proc As String, llamador As String)
        Me.llamador = llamador  ' Formulario que nos llama
        Me.Conexion = Conexion ' Conexion con la base de datos
        Me.baseActual = disco ' Tabla a tratar
        Me.proceso = proc ' Proceso a tratar
        NuevoReg = comprobarRegMenu()
    End Sub
#Region "Propiedades de colores"
    ''' <summary>
    ''' Each Obtener… property parses its field the same way: "200;150;100" becomes
    ''' Color.FromArgb(200, 150, 100) through implicit string-to-Integer conversion. A field that is
    ''' Nothing, a field stored as "0" (Split yields a single part, so colores(1) is out of range),
    ''' a non-numeric part or a value outside 0–255 raises an exception, and the Catch returns the
    ''' property's own fallback color.
    ''' </summary>
    Public ReadOnly Property ObtenerColorPadre() As System.Drawing.Color
        Get
            Try
                ' The array sized here is replaced by Split's result, which has as many parts as
                ' the text; parts after the third are ignored.
                Dim colores(3) As String
                colores = Split(colorPadre, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try
        End Get
    End Property
    ''' <summary>
    ''' colorHijo is the container color for nesting level 2 in BuscandoColor_Padres, that is,
    ''' panels and group boxes directly inside a top-level container.
    ''' </summary>
    Public ReadOnly Property ObtenercolorHijo() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(colorHijo, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    ''' <summary>
    ''' colorNieto is the container color for nesting level 3.
    ''' </summary>
    Public ReadOnly Property ObtenercolorNieto() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(colorNieto, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.DarkGray
            End Try
        End Get
    End Property
    ''' <summary>
    ''' colorBisNieto serves level 4 and every deeper level, because BuscandoColor_Padres maps any
    ''' muestra above 4 to it as well.
    ''' </summary>
    Public ReadOnly Property ObtenercolorBisNieto() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(colorBisNieto, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background of TextBox, ComboBox, ProgressBar, MaskedTextBox and NumericUpDown controls, and
    ''' of MonthCalendar bodies.
    ''' </summary>
    Public ReadOnly Property ObtenercolorTextBox() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(colorTextBox, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorFondoBoton() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(colorFondoBoton, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    ''' <summary>
    ''' ColorLetra comes from the LetraBoton column but is applied as the ForeColor of labels, check
    ''' boxes, radio buttons and track bars; button text uses Color_LetraBoton instead.
    ''' </summary>
    Public ReadOnly Property Obtenercolorletra() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(ColorLetra, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The Zoom1 to Zoom4 colors are the backgrounds of buttons named exactly Barra1 to Barra4.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom1() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Zoc1, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom2() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Zoc2, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom3() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Zoc3, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom4() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Zoc4, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    ''' <summary>
    ''' color_Barras paints panels and group boxes whose name contains "pdiseno_" in any case, and
    ''' MonthCalendar title bars.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Barras() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(color_Barras, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Foco() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(campoColor_Foco, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Resalto() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(campoColor_Resalto, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Button border color; the two walk routines split this field into rgb once per call, before
    ''' their loops.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_MarcoBoton() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Color_MarcoBoton, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Silver
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Text color of buttons, set after their background.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Letra_Boton() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Color_LetraBoton, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background of grid column headers.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Cabecera_Grid() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Color_Cabecera_Grid, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background area of grids behind their cells.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo_Grid() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Fondo_Grid, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Fondo_Lista() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Fondo_Lista, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Color_Letra_Boton_Panel() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(Color_Letra_Boton_Panel, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background of selected grid cells; the selected text itself is fixed to black by the
    ''' painting code.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Color_Foco_Grid() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(campoColor_Foco_Grid, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Campo3() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(campoColor_Campo_3, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Campo4() As System.Drawing.Color
        Get
            Try
                Dim colores(3) As String
                colores = Split(campoColor_Campo_4, ";")
                Return Color.FromArgb(colores(0), colores(1), colores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Picks the scheme code used to select a defecto row. A default comes from the connection's
    ''' DataSource: the Ifs are tested in order and the last matching substring wins, with 1 when
    ''' none matches. The ZoomCol of the DatosMenu row whose Codigo equals baseActual &amp; proceso
    ''' then replaces it if such a row exists. Any exception, including a DBNull ZoomCol that cannot
    ''' convert to Integer, is swallowed and the DataSource-based default is returned.
    ''' </summary>
    Public Function ObtenerIndicecol() As Integer
        ' desarrollamos y obtenemos la ZOOMCol. del proceso a tratar.
        Dim Consulta As String
        Dim DataReader As DataTableReader = Nothing
        Dim resultado As Integer = 1
        If Conexion.DataSource.Contains("BASE_01") Then resultado = 3
        If Conexion.DataSource.Contains("BASE_02") Then resultado = 1
        If Conexion.DataSource.Contains("BASE_03") Then resultado = 2
        If Conexion.DataSource.Contains("BASE_04") Then resultado = 4
        If Conexion.DataSource.Contains("BASE_05") Then resultado = 4
        If Conexion.DataSource.Contains("BASE_06") Then resultado = 3
        If Conexion.DataSource.Contains("BASE_07") Then resultado = 5
        If Conexion.DataSource.Contains("BASE_08") Then resultado = 3
        If Conexion.DataSource.Contains("BASE_09") Then resultado = 2
        If Conexion.DataSource.Contains("BASE_10") Then resultado = 1
        If Conexion.DataSource.Contains("BASE_11") Then resultado = 2
        If Conexion.DataSource.Contains("BASE_12") Then resultado = 4
        Try
            Consulta = "SELECT ZoomCol FROM DatosMenu WHERE Codigo='" & baseActual & proceso & "'"
            Dim SqlDataAdapter As New OleDbDataAdapter(Consulta, Conexion)
            Dim DT As New DataTable
            Dim i As Integer = SqlDataAdapter.Fill(DT)
            DataReader = DT.CreateDataReader
            ' Only the first returned row is read.
            If DataReader.Read Then
                resultado = DataReader.GetValue(0)
            End If
        Catch ex As Exception
        End Try
        ' The reader exists only when Fill succeeded, so it is closed outside the Try whether or
        ' not the read ran.
        If DataReader IsNot Nothing Then
            DataReader.Close()
        End If

        Return resultado
    End Function
#Region "Funciones"
    ''' <summary>
    ''' Loads the defecto row whose codigo equals indice and copies each column into its field. A
    ''' DBNull column stores "0", which makes the matching property return its fallback and makes
    ''' the painting code's color assignment fail and be skipped. When no row matches or the query
    ''' fails, the fields keep what they held before, which on a first call is Nothing.
    ''' </summary>
    Private Sub ObtenerColores(indice As Integer)
        ' hay que obtenerlos desde la base de datos y procesarlos
        Dim Consulta As String
        Dim DataReader As DataTableReader = Nothing

        Try

            'Llenamos el data adapter 
            Consulta = "select *  from defecto where codigo = " & indice
            ' indice is joined into the text unquoted, so codigo is compared as a number.
            Dim sqlDataAdapter As New OleDbDataAdapter(Consulta, Conexion)
            ' Llenamos el DT 
            Dim dt As New DataTable
            ' Pasamos a la metodo
            Dim i As Integer = sqlDataAdapter.Fill(dt)
            DataReader = dt.CreateDataReader()

            ' recuperamos los colores
            If DataReader.Read Then

                ' IIf evaluates both branches, so each column is read even when it is DBNull; only
                ' the chosen value is kept and converted to String.
                colorPadre = IIf(IsDBNull(DataReader("Padre")), 0, DataReader("Padre"))
                colorHijo = IIf(IsDBNull(DataReader("Hijo")), 0, DataReader("Hijo"))
                colorNieto = IIf(IsDBNull(DataReader("Nieto")), 0, DataReader("Nieto"))
                colorBisNieto = IIf(IsDBNull(DataReader("BisNieto")), 0, DataReader("BisNieto"))
                colorTextBox = IIf(IsDBNull(DataReader("TextBox")), 0, DataReader("TextBox"))
                ' LetraBoton feeds ColorLetra here, while the Color_LetraBoton column below feeds
                ' the button text color.
                ColorLetra = IIf(IsDBNull(DataReader("LetraBoton")), 0, DataReader("LetraBoton"))
                colorFondoBoton = IIf(IsDBNull(DataReader("FondoBoton")), 0, DataReader("FondoBoton"))
                Zoc1 = IIf(IsDBNull(DataReader("Zoom1")), 0, DataReader("Zoom1"))
                Zoc2 = IIf(IsDBNull(DataReader("Zoom2")), 0, DataReader("Zoom2"))
                Zoc3 = IIf(IsDBNull(DataReader("Zoom3")), 0, DataReader("Zoom3"))
                Zoc4 = IIf(IsDBNull(DataReader("Zoom4")), 0, DataReader("Zoom4"))
                color_Barras = IIf(IsDBNull(DataReader("Color_Barras")), 0, DataReader("Color_Barras"))
                campoColor_Foco = IIf(IsDBNull(DataReader("ColorFoco_Campo")), 0, DataReader("ColorFoco_Campo"))
                campoColor_Resalto = IIf(IsDBNull(DataReader("ColorResalto")), 0, DataReader("ColorResalto"))
                Color_MarcoBoton = IIf(IsDBNull(DataReader("Color_MarcoBoton")), 0, DataReader("Color_MarcoBoton"))
                Color_LetraBoton = IIf(IsDBNull(DataReader("Color_LetraBoton")), 0, DataReader("Color_LetraBoton"))
                Fondo_Grid = IIf(IsDBNull(DataReader("Fondo_Grid")), 0, DataReader("Fondo_Grid"))
                Color_Cabecera_Grid = IIf(IsDBNull(DataReader("Cabecera_Grid")), 0, DataReader("Cabecera_Grid"))
                Color_Letra_Boton_Panel = IIf(IsDBNull(DataReader("Color_Letra_Boton_Panel")), 0, DataReader("Color_Letra_Boton_Panel"))
                campoColor_Foco_Grid = IIf(IsDBNull(DataReader("Color_Foco_Grid")), 0, DataReader("Color_Foco_Grid"))
                campoColor_Campo_3 = IIf(IsDBNull(DataReader("Campo3")), 0, DataReader("Campo3"))
                campoColor_Campo_4 = IIf(IsDBNull(DataReader("Campo4")), 0, DataReader("Campo4"))
            End If
            DataReader.Close()
        Catch ex As Exception

        End Try

        If DataReader IsNot Nothing Then
            DataReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when at least one read-only LINEA row exists for this caller, form and key,
    ''' and True otherwise. A caller whose name contains "_menu" is always checked against the form
    ''' "Ficha", overriding the argument. Only the existence of a row matters; no columns are read.
    ''' </summary>
    Public Function ObtenerRestriccionModificar(formulario As String) As Boolean
        Dim resultado As Boolean = True
        Dim base As String = llamador
        If LCase(llamador).Contains(LCase("_menu")) Then
            formulario = "Ficha"
        End If
        ' Only the text before the first '-' is the Disco key: a llamador of "ABC-2" gives "ABC";
        ' without a '-' the whole name is used.
        If llamador.Contains("-") Then
            base = llamador.Split("-"c)(0)
        End If
        ' The IN list holds one value, so it acts as an equality test on baseActual & proceso.
        Dim Consulta As String = "SELECT * FROM LINEA WHERE SOLOLECTURA" + _
            " =true AND Disco='" & base & _
            "' AND Proceso='" & formulario & _
            "' AND CodigoGasto IN ('" & baseActual & _
            proceso & "')"
        Dim cb As ConexionBD = New ConexionBD(Conexion)
        Dim cl As DataTableReader = cb.ConsultaBD_DataTableReader(Consulta) ' mandamos la consulta y nos devulve un datareader

        ' repasamos el resultado obtenido de la llamada
        If cl.Read Then ' si obtiene lectura es por quw ha encontrado ' una restriccion
            resultado = False

        End If
        ' una vez usado el reader es necesario cerrarlo
        cl.Close()
        Return resultado
    End Function
    ''' <summary>
    ''' Runs the same LINEA query as ObtenerRestriccionModificar but returns the control column of
    ''' every matching row, one entry per row, repeats included. It does not swap in "Ficha" for
    ''' "_menu" callers itself; ColorearFormulario does that before calling. An empty result means
    ''' no control gets disabled.
    ''' </summary>
    Private Function ObtenerCamposNoEditables(formulario As String) As List(Of String)
        '' hay que obtenerlos desde la base de datos y procesarlos.
        '' obtendríamos un datareader con la información de los campos
        Dim resultado As New List(Of String)
        Dim base As String = llamador
        If llamador.Contains("-") Then
            base = llamador.Split("-"c)(0)
        End If
        Dim Consulta As String = "SELECT * FROM LINEA WHERE SOLOLECTURA=true AND Disco='" & base & _
            "' AND Proceso='" & formulario & _
            "' AND CodigoGasto IN ('" & baseActual & _
            proceso & "')"
        Dim cb As ConexionBD = New ConexionBD(Conexion)
        Dim cl As DataTableReader = cb.ConsultaBD_DataTableReader(Consulta) ' obtenemos el datareader
        While cl.Read
            ' Entries are later compared with control Name values through List.Contains, so the
            ' match is exact and case-sensitive.
            resultado.Add(cl("control"))
        End While
        cl.Close()
        Return resultado
    End Function
    ''' <summary>
    ''' Entry point for painting a form. The order matters: the read-only list and the colors are
    ''' loaded before the walk, and the border color is split into rgb once. Each top-level control
    ''' is first recursed into if it has children, then gets its own color by type; a control whose
    ''' Tag contains "Script" (case-sensitive) is left uncolored, not disabled and without logo, yet
    ''' is still scanned for {…} texts. BuscandoColor_Padres repeats these rules with a level color
    ''' in place of colorPadre.
    ''' </summary>
    Public Sub ColorearFormulario(ByRef form As Form)
        Dim aCambiar As Control
        Dim formulario_base As String = form.Name
        Dim colores(3) As String, rgb(3) As String

        ' For menu callers every form is treated as "Ficha" for the read-only lookup.
        If LCase(llamador).Contains(LCase("_menu")) Then
            formulario_base = "Ficha"
        End If
        ListadoCamposNoEditables = ObtenerCamposNoEditables(formulario_base)

        ' The scheme code is read fresh on every call, so a preceding AumentarIndicecol changes
        ' which defecto row is used.
        ObtenerColores(ObtenerIndicecol()) ' obtenemos de la base de datos una lista de los colores a 
        ' empelar en los distintos componentes.

        ' ya tenemos los colores.
        rgb = Split(Color_MarcoBoton, ";")
        For Each aCambiar In form.Controls
            ' Reset for each control so a type with no rule keeps colores as Nothing; the later
            ' color assignment then raises an error that On Error Resume Next skips, leaving that
            ' control's colors as they were.
            colores = Nothing
            'Aplicar al BackColor hijo del formulario el color que se haya 
            'elegido. 

            On Error Resume Next
            ' Containers with these three names are colored themselves, but their children are
            ' never visited, so nothing inside them is painted, disabled or scanned for {…} texts.
            ' Children of other containers start at level 2, which is colorHijo.
            If aCambiar.Name <> "Contenedor" And aCambiar.Name <> "Cuerpo" _
                And aCambiar.Name <> "CabecePagina" Then
                If aCambiar.HasChildren Then
                    BuscandoColor_Padres(aCambiar, 2)
                End If
            End If
            ' comprobar si la propiedad TAG es para saltar la operación
            ' las etiquetadas con el script SCRIPT son para que no entren en acciones.
            If Not aCambiar.Tag.ToString.Contains("Script") Then
                ' --------------------------------------
                If TypeOf aCambiar Is Panel Or TypeOf aCambiar Is GroupBox Then
                    ' InStr on the lowercased name means "PDiseno_Top" matches as well as
                    ' "pdiseno_top".
                    If InStr(LCase(aCambiar.Name), "pdiseno_") > 0 Then
                        colores = Split(color_Barras, ";")
                    Else
                        colores = Split(colorPadre, ";")
                    End If
                Else
                    If TypeOf aCambiar Is TextBox Or _
                            TypeOf aCambiar Is ComboBox Or _
                        TypeOf aCambiar Is ProgressBar Or _
                        TypeOf aCambiar Is MaskedTextBox Or _
                        TypeOf aCambiar Is NumericUpDown Then
                        colores = Split(colorTextBox, ";")
                    Else
                        If TypeOf aCambiar Is ListBox Then
                            colores = Split(Fondo_Lista, ";")
                        Else
                            If TypeOf aCambiar Is Label Or _
                            TypeOf aCambiar Is CheckBox Or _
                            TypeOf aCambiar Is RadioButton Or _
                            TypeOf aCambiar Is TrackBar Then
                                ' Labels and the three toggle-like types take ColorLetra; it
                                ' becomes their ForeColor below, not a background.
                                colores = Split(ColorLetra, ";")
                            Else

                                If TypeOf aCambiar Is Button Then
                                    If aCambiar.Name = "Barra1" Then
                                        colores = Split(Zoc1, ";")
                                    Else
                                        If aCambiar.Name = "Barra2" Then
                                            colores = Split(Zoc2, ";")
                                        Else
                                            If aCambiar.Name = "Barra3" Then
                                                colores = Split(Zoc3, ";")
                                            Else
                                                If aCambiar.Name = "Barra4" Then
                                                    colores = Split(Zoc4, ";")
                                                Else
                                                    colores = Split(colorFondoBoton, ";")
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Every visited button is enabled first, so a button disabled
                                    ' elsewhere is enabled again unless its Name is in
                                    ' ListadoCamposNoEditables.
                                    aCambiar.Enabled = True
                                    If ListadoCamposNoEditables.Contains(aCambiar.Name) Then
                                        aCambiar.Enabled = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If ' fin apartado panel
                ' DateTimePickers are only ever disabled here, never enabled, and they match no
                ' color rule above, so their later color assignment fails and is skipped.
                If TypeOf aCambiar Is DateTimePicker Then
                    If ListadoCamposNoEditables.Contains(aCambiar.Name) Then
                        aCambiar.Enabled = False
                    End If
                End If
                If TypeOf aCambiar Is Label Then
                    ' Ponemos las etiquetas... 
                    aCambiar.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                Else
                    ' If instr (la etiqueta pdiseno..a poner el color detrwas. NBo hay que ponerlo por
                    ' que ya se asumió anteriormente.
                    If TypeOf aCambiar Is CheckBox Or _
                        TypeOf aCambiar Is RadioButton Or _
                        TypeOf aCambiar Is TrackBar Then
                        aCambiar.BackColor = Color.Transparent
                        aCambiar.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                    Else
                        ' para el caso de los GRID
                        If TypeOf aCambiar Is DataGridView Then
                            Dim Grid As DataGridView
                            Grid = aCambiar
                            ' Grids do not use colores from the type chain; they take three
                            ' separate scheme colors in turn.
                            colores = Split(Fondo_Grid, ";")
                            Grid.BackgroundColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            colores = Split(Color_Cabecera_Grid, ";")
                            Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            colores = Split(campoColor_Foco_Grid, ";")
                            Grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            Grid.DefaultCellStyle.SelectionForeColor = Color.Black
                            ' fin grid
                        Else
                            If TypeOf aCambiar Is MonthCalendar Then
                                Dim Calendario As MonthCalendar
                                Calendario = aCambiar
                                colores = Split(colorTextBox, ";")
                                Calendario.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                colores = Split(color_Barras, ";")
                                Calendario.TitleBackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            Else
                                If TypeOf aCambiar Is PictureBox Then
                                    aCambiar.BackColor = Color.Transparent
                                Else
                                    ' Reached with a chosen color by panels, group boxes, input
                                    ' controls, list boxes and buttons; any other type arrives
                                    ' with colores as Nothing, so this assignment fails and is
                                    ' skipped.
                                    aCambiar.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                    If TypeOf aCambiar Is Button Then
                                        Dim boton As Button
                                        boton = aCambiar
                                        ' rgb was split from Color_MarcoBoton before the loop; a
                                        ' FlatAppearance border color only shows on buttons with a
                                        ' flat style.
                                        boton.FlatAppearance.BorderColor = Color.FromArgb(rgb(0), rgb(1), rgb(2))
                                        colores = Split(Color_LetraBoton, ";")
                                        boton.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                    Else
                                        If TypeOf aCambiar Is PictureBox Then
                                            aCambiar.BackColor = Color.Transparent
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' --------------------------------------
                If TypeOf aCambiar Is PictureBox Then
                    ' The image is cleared first and then loaded from the Resources folder under
                    ' the application's startup path, using the logoEmpresa column of the first
                    ' empresa row as the file name; when that file is not there, the box stays
                    ' empty.
                    If aCambiar.Name = "logoEmpresa" Then
                        ' añadir logo empresa
                        Dim Picture As PictureBox = aCambiar
                        Dim cb As ConexionBD = New ConexionBD(Conexion)
                        Picture.Image = Nothing
                        Dim cl As DataTableReader = cb.ConsultaBD_DataTableReader("select * from empresa")
                        ' si tiene logo se lo cargará.
                        If cl.Read Then
                            If System.IO.File.Exists(Application.StartupPath & "\Resources\" & cl("logoEmpresa")) Then
                                Picture.Load(Application.StartupPath & "\Resources\" & cl("logoEmpresa"))
                            End If
                        End If
                    End If
                End If
                ' fin script
            End If
            ' Runs for every visited control, those with a "Script" Tag included, as long as
            ' NuevoReg is True.
            If NuevoReg Then
                AdjudicarNum_Prox_Reg(aCambiar)
            End If
            On Error GoTo 0
        Next
        ' Si el registro es nuevo llamaremos a la función de codificación..
        If NuevoReg Then
            ' The collected texts are saved once, after the whole tree has been walked; this also
            ' sets NuevoReg to False.
            Guardar_Num_Prox_Reg()
        End If
    End Sub
    ''' <summary>
    ''' Applies the same per-control rules as ColorearFormulario to the children of aBuscar, with
    ''' muestra choosing the container color by depth: 1 colorPadre, 2 colorHijo, 3 colorNieto, 4
    ''' and above colorBisNieto. For example, a group box inside a panel that sits inside a
    ''' top-level panel is visited with muestra 3 and gets colorNieto. It relies on
    ''' ColorearFormulario having loaded ListadoCamposNoEditables and the color fields.
    ''' </summary>
    Private Sub BuscandoColor_Padres(ByRef aBuscar As Control, muestra As Integer)
        Dim aCambiar As Control
        Dim rgb(3) As String

        Dim colores(3) As String, ColoPadre As String
        rgb = Split(Color_MarcoBoton, ";")
        ' Si el formulario base dispone de controles hijos...
        ' esto generaria una cadena.. y llamaría al método punto
        ' cuya función es repasar ese formulario buscando los controles
        ' que deben de llevar color de fondo en función de lo definido en la
        ' tabla DEFECTO.

        Select Case muestra
            Case 1
                ColoPadre = colorPadre
            Case 2
                ColoPadre = colorHijo
            Case 3
                ColoPadre = colorNieto
            Case 4
                ColoPadre = colorBisNieto
            Case Else
                ColoPadre = colorBisNieto
        End Select

        For Each aCambiar In aBuscar.Controls
            colores = Nothing

            'Aplicar al BackColor hijo del formulario el color que se haya 
            'elegido. 

            On Error Resume Next
            If aCambiar.Name <> "Contenedor" And aCambiar.Name <> "Cuerpo" _
                And aCambiar.Name <> "CabecePagina" Then
                If aCambiar.HasChildren Then
                    ' Children of a nested container are one level deeper; containers named
                    ' Contenedor, Cuerpo or CabecePagina are not descended into.
                    BuscandoColor_Padres(aCambiar, muestra + 1)
                End If
            End If
            ' comprobar si la propiedad TAG es para saltar la operación
            ' las etiquetadas con el script SCRIPT son para que no entren en acciones.
            If Not aCambiar.Tag.ToString.Contains("Script") Then
                ' --------------------------------------
                If TypeOf aCambiar Is Panel Or TypeOf aCambiar Is GroupBox Then
                    If InStr(LCase(aCambiar.Name), "pdiseno_") > 0 Then
                        colores = Split(color_Barras, ";")
                    Else
                        ' Ordinary containers at this depth take the level color chosen above
                        ' instead of colorPadre.
                        colores = Split(ColoPadre, ";")
                    End If
                Else
                    If TypeOf aCambiar Is TextBox Or _
                            TypeOf aCambiar Is ComboBox Or _
                        TypeOf aCambiar Is ProgressBar Or _
                        TypeOf aCambiar Is MaskedTextBox Or _
                        TypeOf aCambiar Is NumericUpDown Then
                        colores = Split(colorTextBox, ";")
                    Else
                        If TypeOf aCambiar Is ListBox Then
                            colores = Split(Fondo_Lista, ";")
                        Else
                            If TypeOf aCambiar Is Label Or _
                            TypeOf aCambiar Is CheckBox Or _
                            TypeOf aCambiar Is RadioButton Or _
                            TypeOf aCambiar Is TrackBar Then
                                colores = Split(ColorLetra, ";")
                            Else

                                If TypeOf aCambiar Is Button Then
                                    If aCambiar.Name = "Barra1" Then
                                        colores = Split(Zoc1, ";")
                                    Else
                                        If aCambiar.Name = "Barra2" Then
                                            colores = Split(Zoc2, ";")
                                        Else
                                            If aCambiar.Name = "Barra3" Then
                                                colores = Split(Zoc3, ";")
                                            Else
                                                If aCambiar.Name = "Barra4" Then
                                                    colores = Split(Zoc4, ";")
                                                Else
                                                    colores = Split(colorFondoBoton, ";")
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Same enable-then-disable rule as at the top level.
                                    aCambiar.Enabled = True
                                    If ListadoCamposNoEditables.Contains(aCambiar.Name) Then
                                        aCambiar.Enabled = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If ' fin apartado panel
                If TypeOf aCambiar Is DateTimePicker Then
                    If ListadoCamposNoEditables.Contains(aCambiar.Name) Then
                        aCambiar.Enabled = False
                    End If
                End If
                If TypeOf aCambiar Is Label Then
                    ' Ponemos las etiquetas... 
                    aCambiar.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                Else
                    ' If instr (la etiqueta pdiseno..a poner el color detrwas. NBo hay que ponerlo por
                    ' que ya se asumió anteriormente.
                    If TypeOf aCambiar Is CheckBox Or _
                        TypeOf aCambiar Is RadioButton Or _
                        TypeOf aCambiar Is TrackBar Then
                        aCambiar.BackColor = Color.Transparent
                        aCambiar.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                    Else
                        ' para el caso de los GRID
                        If TypeOf aCambiar Is DataGridView Then
                            Dim Grid As DataGridView
                            Grid = aCambiar
                            colores = Split(Fondo_Grid, ";")
                            Grid.BackgroundColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            colores = Split(Color_Cabecera_Grid, ";")
                            Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            colores = Split(campoColor_Foco_Grid, ";")
                            Grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            Grid.DefaultCellStyle.SelectionForeColor = Color.Black
                            ' fin grid
                        Else
                            If TypeOf aCambiar Is MonthCalendar Then
                                Dim Calendario As MonthCalendar
                                Calendario = aCambiar
                                colores = Split(colorTextBox, ";")
                                Calendario.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                colores = Split(color_Barras, ";")
                                Calendario.TitleBackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                            Else
                                If TypeOf aCambiar Is PictureBox Then
                                    aCambiar.BackColor = Color.Transparent
                                Else
                                    aCambiar.BackColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                    If TypeOf aCambiar Is Button Then
                                        Dim boton As Button
                                        boton = aCambiar
                                        boton.FlatAppearance.BorderColor = Color.FromArgb(rgb(0), rgb(1), rgb(2))
                                        colores = Split(Color_LetraBoton, ";")
                                        boton.ForeColor = Color.FromArgb(colores(0), colores(1), colores(2))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' --------------------------------------
                If TypeOf aCambiar Is PictureBox Then
                    If aCambiar.Name = "logoEmpresa" Then
                        ' añadir logo empresa
                        Dim Picture As PictureBox = aCambiar
                        Dim cb As ConexionBD = New ConexionBD(Conexion)
                        Picture.Image = Nothing
                        Dim cl As DataTableReader = cb.ConsultaBD_DataTableReader("select * from empresa")
                        ' si tiene logo se lo cargará.
                        If cl.Read Then
                            If System.IO.File.Exists(Application.StartupPath & "\Resources\" & cl("logoEmpresa")) Then
                                Picture.Load(Application.StartupPath & "\Resources\" & cl("logoEmpresa"))
                            End If
                        End If
                    End If
                End If
                ' fin script
            End If
            ' Nested controls are scanned for {…} texts too, but only ColorearFormulario saves
            ' them, after the full walk.
            If NuevoReg Then
                AdjudicarNum_Prox_Reg(aCambiar)
            End If
            On Error GoTo 0
        Next
    End Sub
    ''' <summary>
    ''' Moves this caller's stored ZoomCol to the next scheme code, wrapping around. The upper bound
    ''' is the ZoomCol of the first DatosMenu row from an unfiltered query, or 1 when none is read.
    ''' If the current code from ObtenerIndicecol is at or above that bound, it restarts at 0 before
    ''' 1 is added: with a bound of 4, a current 2 becomes 3 and a current 4 becomes 1.
    ''' </summary>
    Public Sub AumentarIndicecol()
        Dim Consulta As String
        Dim i As Integer
        Dim DataReader As DataTableReader = Nothing
        Dim NuevoIndice As Integer = 1
        Dim cod_base = ObtenerIndicecol()
        Dim Cmd As New OleDb.OleDbCommand
        Try

            Consulta = "SELECT ZoomCol FROM DatosMenu"
            Dim sqlDataAdapter As New OleDbDataAdapter(Consulta, Conexion)
            Dim dt As New DataTable
            i = sqlDataAdapter.Fill(dt)
            '
            DataReader = dt.CreateDataReader
            If DataReader.Read Then
                NuevoIndice = DataReader.GetValue(0)
            End If

            If cod_base >= NuevoIndice Then
                cod_base = 0
            End If
            ' & binds more loosely than +, so cod_base + 1 is added as a number before being
            ' joined into the text. Only the row whose Codigo matches this caller's key is
            ' updated; if there is none, nothing changes.
            Consulta = "UPDATE DatosMenu SET ZoomCol=" & cod_base + 1 & _
                " WHERE Codigo='" & baseActual & _
                proceso & "'"

            ' ExecuteNonQuery needs Conexion to be open, unlike the adapter Fill above, which
            ' opens a closed connection itself; any failure is swallowed and the stored code stays
            ' as it was.
            Cmd = New OleDb.OleDbCommand(Consulta, Conexion)
            ' ejecutamos la actualización.
            i = Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        If Cmd IsNot Nothing Then
            Cmd.Dispose()
        End If
        If DataReader IsNot Nothing Then
            DataReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Controls with the names listed below are never scanned. For a grid each non-empty column
    ''' header is checked, for any other control its Text, and BuscarControlyrescatarlongitud
    ''' decides whether to keep it.
    ''' </summary>
    Private Sub AdjudicarNum_Prox_Reg(c As Control)
        ' Habra que discriminar los campos que no se van a incluir en este proceso.

        Select Case c.Name
            Case "Nuevo_Reg", "Codigo_Relacion", "Accion", "Diario", _
                "Parametros", "Archivos", "Documento", "Titulo", _
                "Abreviado", "posicion", "Activo"
                ' en este caso no hay que hacer nada

        Case Else
            If TypeOf c Is DataGridView Then

                Dim Grid As New DataGridView
                Grid = c
                ' al abrir Grid debemso de buscar
                ' el encabezado de columna.
                Dim mcol As DataGridViewColumn ' la columna
                For Each mcol In Grid.Columns
                    If Not mcol.HeaderText.Length = 0 Then
                        ' llamada a búsqueda
                        BuscarControlyrescatarlongitud(mcol.HeaderText)
                    End If
                Next
            Else
                If Not c.Text.Length = 0 Then
                    BuscarControlyrescatarlongitud(c.Text)
                End If
            End If
        End Select
    End Sub
    ''' <summary>
    ''' Keeps text of two or more characters that has an opening brace followed later by a closing
    ''' brace: "Total {importe}", "{a} y {b}" and "{}" are added, while "sin llaves" and "}{" are
    ''' not. The original text is stored, not the lowercased copy, and a text seen again is added
    ''' again.
    ''' </summary>
    Private Sub BuscarControlyrescatarlongitud(textocontrol As String)
        If textocontrol.Length > 1 Then
            Dim vaciado As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[{].*[}]")
            Dim rela As Text.RegularExpressions.MatchCollection = vaciado.Matches(LCase(textocontrol))
            If rela.Count > 0 Then
                ' si tiene codigo relacion...buscaremos cual es el campo y su contenido...
                ListaAcolorear.Add(textocontrol)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each collected text not already present into Comun_Art_Mod_Y_Prec with consecutive
    ''' codes, then stores the last code used in DatosMenu.Nuevo_reg. With Nuevo_reg 10 and two new
    ''' texts, they get codes 11 and 12 and Nuevo_reg becomes 12; if none is new, 10 is written
    ''' back. On Error Resume Next makes a failing statement be skipped instead of stopping the
    ''' save.
    ''' </summary>
    Private Sub Guardar_Num_Prox_Reg()
        Dim NuevoCodigo As Long
        On Error Resume Next
        NuevoCodigo = 1
        ' Necesitamos identificarel formulario a tratar
        '  una vez que lo tengo comprobar que en la base de datos
        ' existe un valor del nuevo reg..
        Dim Cb As ConexionBD = New ConexionBD(Conexion)
        Dim da As DataTableReader
        ' The counter comes from the first returned row, and the UPDATE at the end has no filter,
        ' so it sets Nuevo_reg on every DatosMenu row; a DBNull counter starts the codes at 1.
        da = Cb.ConsultaBD_DataTableReader("select Nuevo_reg from DatosMenu ")
        If da.Read Then
            NuevoCodigo = IIf(IsDBNull(da("Nuevo_reg")), 0, da("Nuevo_reg")) + 1
        End If
        da.Close()
        For Each elemento In ListaAcolorear
            If elemento.Length > 1 Then
                ' Truncating first keeps the stored text within 255 characters, because each
                ' apostrophe is later represented by a single '%'.
                If elemento.Length > 255 Then
                    elemento = elemento.Substring(0, 255)
                End If
                ' Inside the queries each doubled apostrophe is turned into '%', so "it's" is
                ' looked up and inserted as "it%s"; the WHERE uses '=', so the '%' is compared
                ' literally.
                If elemento.Contains("'") Then elemento = elemento.Replace("'", "''")

                da = Cb.ConsultaBD_DataTableReader("SELECT * FROM Comun_Art_Mod_Y_Prec" & _
                    " WHERE Articulo ='" & Replace(elemento, "''", "%") & "'")
                ' Only a text with no existing Articulo row is inserted, and only then does the
                ' code advance.
                If Not da.Read Then ' No existe...
                    da.Close()
                    Cb.GrabacionBD("INSERT INTO Comun_Art_Mod_Y_Prec (Codigo,Articulo) VALUES (" & NuevoCodigo & ",'" & Replace(elemento, "''", "%") & "')")
                    NuevoCodigo += 1
                End If
            End If
        Next
        ' Subtracting 1 stores the last code actually given out, since NuevoCodigo holds the next
        ' free one.
        Cb.GrabacionBD("UPDATE DatosMenu SET Nuevo_reg=" & (NuevoCodigo - 1))
        NuevoReg = False
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False when DatosMenu already has a row whose Form equals llamador. Otherwise it
    ''' passes an INSERT of that Form value to GrabacionBD and returns True, so a caller without a
    ''' row has its texts collected and saved on the next coloring.
    ''' </summary>
    Private Function comprobarRegMenu() As Boolean
        Dim resultado As Boolean = True
        Dim cb As ConexionBD = New ConexionBD(Conexion)
        Dim dr As DataTableReader
        dr = cb.ConsultaBD_DataTableReader("select Nuevo_reg from DatosMenu where Form='" & llamador & "'")
        If dr.Read Then
            resultado = False
        Else
            ' si no existe..la creamos en numerador
            Dim cr As Integer = cb.GrabacionBD("insert into DatosMenu (Form) VALUES ('" & llamador & "')")
        End If
        dr.Close()
        Return resultado
    End Function
#End Region

End Class
