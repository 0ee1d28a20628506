' Applies a per-user color scheme from the BAR_COLORES table to a Windows Forms form and all its
' nested controls, and reads per-user form restrictions from bloqueos_formularios. The scheme
' index comes from bar_cp, keyed by DiscoActual+Usuario, with a default guessed from the
' connection's DataSource. ObtenerColorFormulario loads that scheme's row into "R|G|B" strings,
' and the public color properties parse those strings, each with a fixed fallback.
' ColorearFormulario colors the top-level controls and hands containers to CambiarfondoControles,
' which recurses with a depth index that picks the Padre, Hijo, Nieto or BisNieto string. Colors
' are loaded only inside ColorearFormulario, so the properties return their fallbacks until it has
' run.
Imports System.Data.OleDb

Public Class Colorear
    ''' <summary>
    ''' Each Cadena_ field holds one scheme color as text "R|G|B", filled from one BAR_COLORES
    ''' column by ObtenerColorFormulario. Until that runs they are Nothing, and every color property
    ''' returns its fallback.
    ''' </summary>
    Private Cadena_Padre As String
    Private Cadena_Hijo As String
    Private Cadena_Nieto As String
    Private Cadena_BisNieto As String
    Private Cadena_TextBox As String
    Private Cadena_FondoBoton As String
    Private Cadena_Letra As String
    Private Cadena_Zoom1 As String
    Private Cadena_Zoom2 As String
    Private Cadena_Zoom3 As String
    Private Cadena_Zoom4 As String
    Private Cadena_Color_Barras As String
    Private Cadena_Color_Foco_DatagridView As String
    Private Cadena_Color_Resalto_DatagridView As String
    Private Cadena_Color_MarcoBoton As String
    Private Cadena_Color_Letra_Boton_Formulario As String
    Private Cadena_Color_Letra_Cabecera_DataGridView As String
    Private Cadena_Color_Fondo_Cabecera_GridView As String
    Private Cadena_Color_Fondo_Lista As String
    Private Cadena_Color_Letra_Boton_Panel As String
    Private Cadena_Color_Foco_Grid As String
    Private Cadena_Color_Campo3 As String
    Private Cadena_Color_Campo4 As String

    ''' <summary>
    ''' Control texts and grid header texts collected during coloring while flag_inicio is True.
    ''' AñadirColoresbd inserts the ones not yet in bloqueos_formularios. The same text can be added
    ''' more than once, since nothing checks for it when adding.
    ''' </summary>
    Private ListaBloqueados As List(Of String) = New List(Of String)
    Private Conexion As OleDbConnection
    Private DiscoActual As String
    Private Usuario As String
    Private FormLlamador As String
    ''' <summary>
    ''' Gates the text collection in both coloring methods and the write in AñadirColoresbd. The
    ''' constructor sets it to False, and AñadirColoresbd sets it to False after one pass.
    ''' </summary>
    Private flag_inicio As Boolean = True
    Private CualquierFormState As Long
    ''' <summary>
    ''' Tag values returned by ObtenerControlesBloqueados for the current form. A Button or
    ''' DateTimePicker whose Name is in this list is disabled while coloring.
    ''' </summary>
    Private ListaColoresBloqueados As List(Of String)

    ''' <summary>
    ''' Only stores its arguments; no query runs here. DiscoActual concatenated with Usuario (proc)
    ''' is the key for bar_cp and bloqueos_formularios rows, and llamador is cut at its first "-" to
    ''' get the form name used in the database.
    ''' </summary>
    Public Sub New(Conexion As OleDbConnection, disco As String, proc As String, llamador As String)
        Me.FormLlamador = llamador
        Me.Conexion = Conexion
        Me.DiscoActual = disco
        Me.Usuario = proc
        flag_inicio = False

    End Sub

    ''' <summary>
    ''' All color properties parse their string the same way: Split on "|" and pass the first three
    ''' parts to Color.FromArgb, which converts them to integers. Any failure (Nothing, fewer than
    ''' three parts, non-numeric text, a value above 255) is caught, and the fixed fallback color is
    ''' returned instead.
    ''' </summary>
    Public ReadOnly Property ObtenerColorPadre As Color
        Get
            Try
                Dim ArrayColores(3) As String
                ' The four-slot array declared above is replaced by Split's result, so its length
                ' is the number of parts in the string, not four.
                ArrayColores = Split(Cadena_Padre, "|")
                ' "200|150|100" gives RGB 200,150,100. A column that was null is stored as "0",
                ' which splits into one part, so index 1 throws and WhiteSmoke is returned.
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try

        End Get
    End Property

    Public ReadOnly Property ObtenercolorHijo() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Hijo, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorNieto() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Nieto, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.DarkGray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorBisNieto() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_BisNieto, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorTextBox() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_TextBox, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorFondoBoton() As Color


        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_FondoBoton, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property

    Public ReadOnly Property Obtenercolorletra() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Letra, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorZoom1() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Zoom1, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorZoom2() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Zoom2, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorZoom3() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Zoom3, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenercolorZoom4() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Zoom4, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Barras() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Barras, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Foco() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Foco_DatagridView, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Resalto() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Resalto_DatagridView, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_MarcoBoton() As Color
        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_MarcoBoton, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Silver
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Letra_Boton() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Letra_Boton_Formulario, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Parses the string loaded from color_fondo_lista, the same string ColorearFormulario uses for
    ''' DataGridView column header backgrounds.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Cabecera_Grid() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Fondo_Lista, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Parses the string loaded from color_cabecera_grid, which ColorearFormulario applies to each
    ''' DataGridView's BackgroundColor.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo_Grid() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Letra_Cabecera_DataGridView, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Parses Cadena_Color_Fondo_Cabecera_GridView, which ObtenerColorFormulario copies from
    ''' color_fondo_lista. It therefore yields the same color as ObtenerColor_Cabecera_Grid, except
    ''' when parsing fails, where the fallbacks differ (White here, Black there).
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo_Lista() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Fondo_Cabecera_GridView, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Color_Letra_Boton_Panel() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Letra_Boton_Panel, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Parses the string loaded from color_fondo_grid, which the coloring methods use as the
    ''' DataGridView selection background.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Color_Foco_Grid() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Foco_Grid, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Campo3() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Campo3, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property

    Public ReadOnly Property ObtenerColor_Campo4() As Color

        Get
            Try
                Dim ArrayColores(3) As String
                ArrayColores = Split(Cadena_Color_Campo4, "|")
                Return Color.FromArgb(ArrayColores(0), ArrayColores(1), ArrayColores(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Returns the scheme index for this user: a default derived from the connection's DataSource,
    ''' replaced by bar_cp.indiceColor when a row for DiscoActual+Usuario exists.
    ''' </summary>
    Public Function ObtenerIndicecol() As Integer
        Dim Select_formColores As String
        Dim RsFormColores As DataTableReader = Nothing
        Dim indice As Integer = 1

        ' The checks run in order and each match overwrites the previous one, so the last matching
        ' substring wins. A DataSource containing "clientes" but not "form" gives 5. Any
        ' DataSource containing "form", including "formpaises", ends at 4. One containing
        ' "proveedores" without "form" ends at 1 because of the second check. No match gives 1.
        If Conexion.DataSource.Contains("cp") Then indice = 3
        If Conexion.DataSource.Contains("formpaises") Then indice = 1
        If Conexion.DataSource.Contains("formmunicipios") Then indice = 2
        If Conexion.DataSource.Contains("parcelas") Then indice = 4
        If Conexion.DataSource.Contains("proveedores") Then indice = 4
        If Conexion.DataSource.Contains("productos") Then indice = 3
        If Conexion.DataSource.Contains("clientes") Then indice = 5
        If Conexion.DataSource.Contains("servicios") Then indice = 3
        If Conexion.DataSource.Contains("formdevoficina") Then indice = 2
        If Conexion.DataSource.Contains("proveedores") Then indice = 1
        If Conexion.DataSource.Contains("formcola") Then indice = 2
        If Conexion.DataSource.Contains("form") Then indice = 4
        ' Any query failure is swallowed and the DataSource-derived default is returned. If
        ' several bar_cp rows exist for the key, only the first one read is used.
        Try
            Select_formColores = "select indiceColor from bar_cp where formColores = ?"
            Dim sqlDa As New OleDbDataAdapter(Select_formColores, Conexion)
            ' The key is DiscoActual and Usuario joined with no separator, so "A" and "B" give
            ' "AB"; the same key is used by AumentarIndicecol and the restriction queries.
            sqlDa.SelectCommand.Parameters.AddWithValue("?", DiscoActual + Usuario)
            Dim dt As New DataTable
            Dim rows = sqlDa.Fill(dt)
            RsFormColores = dt.CreateDataReader
            ' GetValue returns an Object that is converted to Integer on assignment. A null
            ' indiceColor makes that conversion throw, which leaves the default in place.
            If RsFormColores.Read Then indice = RsFormColores.GetValue(0)
        Catch ex As Exception

        End Try

        If Not RsFormColores Is Nothing Then RsFormColores.Close()
        Return indice

    End Function

    ''' <summary>
    ''' Loads the BAR_COLORES row whose indice equals the given value into the Cadena_ fields. When
    ''' no row matches or the query fails, the fields keep their previous values, so a scheme loaded
    ''' earlier stays in effect.
    ''' </summary>
    Private Sub ObtenerColorFormulario(indice As Integer)
        Dim Cadena As String
        Dim rs As DataTableReader = Nothing

        Try
            ' The index is an Integer, so concatenating it into the SQL text yields a plain number
            ' such as "indice = 3".
            Cadena = "select * from BAR_COLORES where indice = " & indice

            Dim sqlDa As New OleDbDataAdapter(Cadena, Conexion)
            Dim dt As New DataTable
            Dim rows = sqlDa.Fill(dt)
            rs = dt.CreateDataReader

            If rs.Read() Then
                ' A null column is stored as the text "0". That has only one "|"-separated part,
                ' so the properties fall back to their defaults, and each coloring step that
                ' splits it fails and is skipped for that control.
                Cadena_Padre = IIf(IsDBNull(rs("color_padre")), 0, rs("color_padre"))
                Cadena_Hijo = IIf(IsDBNull(rs("color_hijo")), 0, rs("color_hijo"))
                Cadena_Nieto = IIf(IsDBNull(rs("color_nieto")), 0, rs("color_nieto"))
                Cadena_BisNieto = IIf(IsDBNull(rs("color_bisnieto")), 0, rs("color_bisnieto"))
                Cadena_TextBox = IIf(IsDBNull(rs("color_textbox")), 0, rs("color_textbox"))
                Cadena_Letra = IIf(IsDBNull(rs("color_letra")), 0, rs("color_letra"))
                Cadena_FondoBoton = IIf(IsDBNull(rs("color_fondoboton")), 0, rs("color_fondoboton"))
                Cadena_Zoom1 = IIf(IsDBNull(rs("color_zoom1")), 0, rs("color_zoom1"))
                Cadena_Zoom2 = IIf(IsDBNull(rs("color_zoom2")), 0, rs("color_zoom2"))
                Cadena_Zoom3 = IIf(IsDBNull(rs("color_zoom3")), 0, rs("color_zoom3"))
                Cadena_Zoom4 = IIf(IsDBNull(rs("color_zoom4")), 0, rs("color_zoom4"))
                Cadena_Color_Barras = IIf(IsDBNull(rs("color_barras")), 0, rs("color_barras"))
                Cadena_Color_Foco_DatagridView = IIf(IsDBNull(rs("color_foco")), 0, rs("color_foco"))
                Cadena_Color_Resalto_DatagridView = IIf(IsDBNull(rs("color_resalto")), 0, rs("color_resalto"))
                Cadena_Color_MarcoBoton = IIf(IsDBNull(rs("color_marcoboton")), 0, rs("color_marcoboton"))
                Cadena_Color_Letra_Boton_Formulario = IIf(IsDBNull(rs("color_letra_boton_formulario")), 0, rs("color_letra_boton_formulario"))
                ' Columns do not map to fields one-to-one by name: color_cabecera_grid feeds the
                ' grid BackgroundColor, color_fondo_lista feeds both header-background fields, and
                ' color_fondo_grid feeds the grid selection color.
                Cadena_Color_Letra_Cabecera_DataGridView = IIf(IsDBNull(rs("color_cabecera_grid")), 0, rs("color_cabecera_grid"))
                Cadena_Color_Fondo_Lista = IIf(IsDBNull(rs("color_fondo_lista")), 0, rs("color_fondo_lista"))
                ' Copied, not read from a column of its own. ListBox backgrounds, which use this
                ' field, therefore always match the grid column headers.
                Cadena_Color_Fondo_Cabecera_GridView = Cadena_Color_Fondo_Lista
                Cadena_Color_Letra_Boton_Panel = IIf(IsDBNull(rs("color_letra_boton_panel")), 0, rs("color_letra_boton_panel"))
                Cadena_Color_Foco_Grid = IIf(IsDBNull(rs("color_fondo_grid")), 0, rs("color_fondo_grid"))
                Cadena_Color_Campo3 = IIf(IsDBNull(rs("color_campo3")), 0, rs("color_campo3"))
                Cadena_Color_Campo4 = IIf(IsDBNull(rs("color_campo4")), 0, rs("color_campo4"))
            End If
            rs.Close()
        Catch ex As Exception
        End Try
        If Not rs Is Nothing Then rs.Close()
    End Sub

    ''' <summary>
    ''' Returns False when bloqueos_formularios has a row for this form, the given tag and this
    ''' user's key, and True otherwise. The form name is the caller name up to its first "-", so
    ''' "form_Clientes-2" is looked up as "form_Clientes".
    ''' </summary>
    Public Function ObtenerRestriccionModificar(formulario As String) As Boolean
        Dim ok As Boolean = True
        Dim formBBDD As String = Me.FormLlamador
        ' Any caller whose name contains "form_Clientes", in any letter case, forces the tag to
        ' "form_Clientes" whatever was passed in.
        If LCase(Me.FormLlamador).Contains(LCase("form_Clientes")) Then formulario = "form_Clientes"
        If Me.FormLlamador.Contains("-") Then formBBDD = Me.FormLlamador.Split("-"c)(0)
        ' Single quotes are doubled in each value, so a text such as "a'b" stays inside its SQL
        ' string literal.
        Dim select_restriccion As String = "select idmodificar from bloqueos_formularios where (formulario='" + Replace(formBBDD, "'", "''") + "' and tag = '" + Replace(formulario, "'", "''") + "' and usuario ='" + Replace(DiscoActual + Usuario, "'", "''") + "')"
        Dim controlbd As New ConexionBD(Conexion)
        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader(select_restriccion)
        If rs.Read Then
            ok = False
        End If
        rs.Close()
        Return ok
    End Function

    ''' <summary>
    ''' Returns one entry per bloqueos_formularios row that matches this form, this user key and a
    ''' tag equal to Campo. Every entry therefore equals Campo, and the list is empty when no row
    ''' matches.
    ''' </summary>
    Private Function ObtenerControlesBloqueados(Campo As String) As List(Of String)
        Dim BloqueadosLista_Campo As New List(Of String)
        Dim formBBDD As String = Me.FormLlamador
        If Me.FormLlamador.Contains("-") Then formBBDD = Me.FormLlamador.Split("-"c)(0)

        Dim select_restriccion As String = "select tag from bloqueos_formularios where (formulario='" + Replace(formBBDD, "'", "''") + "' and tag = '" + Replace(Campo, "'", "''") + "' and usuario ='" + Replace(DiscoActual + Usuario, "'", "''") + "')"
        Dim controlbd As New ConexionBD(Conexion)
        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader(select_restriccion)
        While rs.Read
            BloqueadosLista_Campo.Add(rs("tag"))
        End While

        rs.Close()

        Return BloqueadosLista_Campo
    End Function

    ''' <summary>
    ''' Loads the blocked list and the color row first, because every step below reads
    ''' ListaColoresBloqueados and the Cadena_ fields. It then colors each top-level control, hands
    ''' containers to CambiarfondoControles at depth 2, and finally, while flag_inicio is True,
    ''' records control texts in bloqueos_formularios.
    ''' </summary>
    Public Sub ColorearFormulario(ByRef form As Form)
        Dim formulario As String = form.Name
        If LCase(Me.FormLlamador).Contains(LCase("form_Clientes")) Then
            formulario = "form_Clientes"
        End If

        ' formulario is the form's Name unless the caller name contains "form_Clientes", in which
        ' case the same override as in ObtenerRestriccionModificar applies.
        ListaColoresBloqueados = ObtenerControlesBloqueados(formulario)

        ' ObtenerIndicecol runs first, and its result picks the BAR_COLORES row to load.
        ObtenerColorFormulario(ObtenerIndicecol)


        Dim arrBar(3) As String
        Dim arrColorBlanco(3) As String
        ' Button borders use the color_marcoboton color. If that string is malformed, every border
        ' assignment fails and is skipped.
        arrColorBlanco = Split(Cadena_Color_MarcoBoton, "|")

        For Each ctrl As Control In form.Controls

            'En este primer bloque colorearemos controles genéricos

            On Error Resume Next

            ' Children of these three named controls are not recursed into, but the controls
            ' themselves are still colored below.
            If ctrl.Name <> "lblcuenta" And ctrl.Name <> "lblusuariosdb" And ctrl.Name <> "lbllogo" Then
                ' para evitar que si el control contiene más controles, se cole en algún campo para colorearlos
                If ctrl.HasChildren Then
                    ' Depth 2 makes panels and group boxes directly inside a top-level container
                    ' take the Hijo color. The recursion runs before the "No color" tag check, so
                    ' the children of a tagged container are still processed.
                    CambiarfondoControles(ctrl, 2)
                End If
            End If

            ' En este segundo bloque recorreremos todos los controles y buscaremos marca para sus excepciones

            If Not ctrl.Tag.ToString.Contains("No color") Then

                ' Controls whose Tag text contains "No color" skip everything from here through
                ' the logo loading. This first chain only chooses arrBar; the color assignments
                ' happen further down.
                If TypeOf ctrl Is Panel Or TypeOf ctrl Is GroupBox Then

                    ' A panel or group box whose name contains "canal", in any case, takes the
                    ' color_barras color instead of the depth color; at top level the depth color
                    ' is Padre.
                    If InStr(LCase(ctrl.Name), "canal") > 0 Then
                        arrBar = Split(Cadena_Color_Barras, "|")
                    Else
                        arrBar = Split(Cadena_Padre, "|")
                    End If
                ElseIf TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is ProgressBar Or TypeOf ctrl Is MaskedTextBox Or TypeOf ctrl Is NumericUpDown Then
                    arrBar = Split(Cadena_TextBox, "|")
                ElseIf TypeOf ctrl Is ListBox Then
                    arrBar = Split(Cadena_Color_Fondo_Cabecera_GridView, "|")
                ElseIf TypeOf ctrl Is Label Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Or TypeOf ctrl Is TrackBar Then
                    arrBar = Split(Cadena_Letra, "|")
                ElseIf TypeOf ctrl Is Button Then
                    ' Buttons named exactly Button1 to Button4 take the four zoom colors; all
                    ' other buttons take color_fondoboton.
                    If ctrl.Name = "Button1" Then
                        arrBar = Split(Cadena_Zoom1, "|")
                    ElseIf ctrl.Name = "Button2" Then
                        arrBar = Split(Cadena_Zoom2, "|")
                    ElseIf ctrl.Name = "Button3" Then
                        arrBar = Split(Cadena_Zoom3, "|")
                    ElseIf ctrl.Name = "Button4" Then
                        arrBar = Split(Cadena_Zoom4, "|")
                    Else
                        arrBar = Split(Cadena_FondoBoton, "|")
                    End If
                    ' Each button is re-enabled first, so a button disabled earlier is enabled
                    ' again unless its Name is in ListaColoresBloqueados.
                    ctrl.Enabled = True
                    If ListaColoresBloqueados.Contains(ctrl.Name) Then ctrl.Enabled = False

                End If

                ' A DateTimePicker is only ever disabled here, never re-enabled, and it matches no
                ' branch of the chain above.
                If TypeOf ctrl Is DateTimePicker Then
                    If ListaColoresBloqueados.Contains(ctrl.Name) Then ctrl.Enabled = False
                End If

                ' Labels only get their ForeColor changed; their background is left as it is.
                If TypeOf ctrl Is Label Then
                    ctrl.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                ElseIf TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Or TypeOf ctrl Is TrackBar Then
                    ctrl.BackColor = Color.Transparent
                    ctrl.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                ElseIf TypeOf ctrl Is DataGridView Then
                    ' The grid takes three scheme colors regardless of arrBar, and the text of
                    ' selected cells is always black.
                    Dim Grid As DataGridView = ctrl
                    arrBar = Split(Cadena_Color_Letra_Cabecera_DataGridView, "|")
                    Grid.BackgroundColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    arrBar = Split(Cadena_Color_Fondo_Lista, "|")
                    Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    arrBar = Split(Cadena_Color_Foco_Grid, "|")
                    Grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    Grid.DefaultCellStyle.SelectionForeColor = Color.Black

                ElseIf TypeOf ctrl Is MonthCalendar Then
                    ' The calendar body uses the textbox color, and its title bar uses the
                    ' color_barras color.
                    Dim ctrlt As MonthCalendar = ctrl

                    arrBar = Split(Cadena_TextBox, "|")
                    ctrlt.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                    arrBar = Split(Cadena_Color_Barras, "|")
                    ctrlt.TitleBackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                Else
                    ' PictureBoxes are made transparent so that the container's color shows around
                    ' the image.
                    If TypeOf ctrl Is PictureBox Then
                        ctrl.BackColor = Color.Transparent
                    Else
                        ' A control that matched no branch of the first chain, such as a
                        ' DateTimePicker, reaches this line with arrBar still holding whatever the
                        ' previous control in the loop left there. After a button, for example,
                        ' that is the button text color set below.
                        ctrl.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                        If TypeOf ctrl Is Button Then
                            Dim ctrlt As Button = ctrl
                            ' The border color is set on FlatAppearance, so it only shows when the
                            ' button's FlatStyle is Flat.
                            ctrlt.FlatAppearance.BorderColor = Color.FromArgb(arrColorBlanco(0), arrColorBlanco(1), arrColorBlanco(2))
                            arrBar = Split(Cadena_Color_Letra_Boton_Formulario, "|")
                            ctrlt.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                        ElseIf TypeOf ctrl Is PictureBox Then
                            ctrl.BackColor = Color.Transparent
                        End If
                    End If
                End If

                If TypeOf ctrl Is PictureBox Then
                    ' si en el Form se necesita una imagen dinámica va aquí..
                    If ctrl.Name = "logotipo" Then
                        Dim imagen As PictureBox = ctrl
                        Dim controlbd As New ConexionBD(Conexion)
                        imagen.Image = Nothing
                        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader("select valor as logotipo from configuraciones where variable ='Logotipo'")
                        If rs.Read Then
                            If System.IO.File.Exists(Application.StartupPath + "/Archivos/Imagenes/" & rs("logotipo")) Then imagen.Load(Application.StartupPath + "/Archivos/Imagenes/" & rs("logotipo"))
                        End If
                    End If

                End If

            End If

            ' While flag_inicio is True, the control's text or grid headers are collected for
            ' AñadirColoresbd, whether or not the control was colored.
            If Me.flag_inicio Then
                Me.AñadirColoresCtrl(ctrl)
            End If

            On Error GoTo 0
        Next

        ' The collected texts are written once, after every control has been visited, including
        ' the nested ones handled by CambiarfondoControles.
        If Me.flag_inicio Then
            Me.AñadirColoresbd()
        End If


    End Sub

    ''' <summary>
    ''' Colors every control inside ctrlcont the same way ColorearFormulario colors the top-level
    ''' ones, except that panels and group boxes take a background chosen by indice.
    ''' ColorearFormulario calls it with 2, and each deeper level is called with indice plus one.
    ''' </summary>
    Private Sub CambiarfondoControles(ByRef ctrlcont As Control, indice As Integer)

        Dim ctrl As Control
        Dim arrBar(3) As String
        Dim arrColorBlanco(3) As String
        arrColorBlanco = Split(Cadena_Color_MarcoBoton, "|")
        Dim colorFondo As String
        ' 1 gives Padre, 2 Hijo, 3 Nieto, and 4 or more BisNieto. Panels nested three deep on a
        ' form get Padre, Hijo and Nieto from the outside in; a fourth level and every deeper one
        ' get BisNieto.
        Select Case indice
            Case 1
                colorFondo = Cadena_Padre
            Case 2
                colorFondo = Cadena_Hijo
            Case 3
                colorFondo = Cadena_Nieto
            Case 4
                colorFondo = Cadena_BisNieto
            Case Else
                colorFondo = Cadena_BisNieto
        End Select

        For Each ctrl In ctrlcont.Controls
            On Error Resume Next
            If ctrl.Name <> "lblcuenta" And ctrl.Name <> "lblusuariosdb" And ctrl.Name <> "lbllogo" Then
                If ctrl.HasChildren Then
                    ' Each level of containment adds one to indice; the recursion stops only where
                    ' the control tree ends.
                    CambiarfondoControles(ctrl, indice + 1)
                End If
            End If
            If Not ctrl.Tag.ToString.Contains("No color") Then

                If TypeOf ctrl Is Panel Or TypeOf ctrl Is GroupBox Then

                    If InStr(LCase(ctrl.Name), "canal") > 0 Then
                        arrBar = Split(Cadena_Color_Barras, "|")
                    Else
                        arrBar = Split(colorFondo, "|")
                    End If
                ElseIf TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is ProgressBar Or TypeOf ctrl Is MaskedTextBox Or TypeOf ctrl Is NumericUpDown Then
                    arrBar = Split(Cadena_TextBox, "|")
                ElseIf TypeOf ctrl Is ListBox Then
                    arrBar = Split(Cadena_Color_Fondo_Cabecera_GridView, "|")
                ElseIf TypeOf ctrl Is Label Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Or TypeOf ctrl Is TrackBar Then
                    arrBar = Split(Cadena_Letra, "|")
                ElseIf TypeOf ctrl Is Button Then
                    If ctrl.Name = "Button1" Then
                        arrBar = Split(Cadena_Zoom1, "|")
                    ElseIf ctrl.Name = "Button2" Then
                        arrBar = Split(Cadena_Zoom2, "|")
                    ElseIf ctrl.Name = "Button3" Then
                        arrBar = Split(Cadena_Zoom3, "|")
                    ElseIf ctrl.Name = "Button4" Then
                        arrBar = Split(Cadena_Zoom4, "|")
                    Else
                        arrBar = Split(Cadena_FondoBoton, "|")
                    End If
                    ctrl.Enabled = True
                    ' Same rule as in ColorearFormulario. It relies on ListaColoresBloqueados
                    ' already being loaded, which ColorearFormulario does before calling here.
                    If ListaColoresBloqueados.Contains(ctrl.Name) Then ctrl.Enabled = False

                End If

                If TypeOf ctrl Is DateTimePicker Then
                    If ListaColoresBloqueados.Contains(ctrl.Name) Then ctrl.Enabled = False
                End If

                If TypeOf ctrl Is Label Then
                    ctrl.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                ElseIf TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Or TypeOf ctrl Is TrackBar Then
                    ctrl.BackColor = Color.Transparent
                    ctrl.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                ElseIf TypeOf ctrl Is DataGridView Then
                    Dim Grid As DataGridView = ctrl
                    arrBar = Split(Cadena_Color_Letra_Cabecera_DataGridView, "|")
                    Grid.BackgroundColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    arrBar = Split(Cadena_Color_Fondo_Lista, "|")
                    Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    arrBar = Split(Cadena_Color_Foco_Grid, "|")
                    Grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))
                    Grid.DefaultCellStyle.SelectionForeColor = Color.Black

                ElseIf TypeOf ctrl Is MonthCalendar Then
                    Dim ctrlt As MonthCalendar = ctrl

                    arrBar = Split(Cadena_TextBox, "|")
                    ctrlt.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                    arrBar = Split(Cadena_Color_Barras, "|")
                    ctrlt.TitleBackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                Else
                    If TypeOf ctrl Is PictureBox Then
                        ctrl.BackColor = Color.Transparent
                    Else
                        ctrl.BackColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                        If TypeOf ctrl Is Button Then
                            Dim ctrlt As Button = ctrl
                            ctrlt.FlatAppearance.BorderColor = Color.FromArgb(arrColorBlanco(0), arrColorBlanco(1), arrColorBlanco(2))
                            arrBar = Split(Cadena_Color_Letra_Boton_Formulario, "|")
                            ctrlt.ForeColor = Color.FromArgb(arrBar(0), arrBar(1), arrBar(2))

                        End If
                    End If
                End If

                ' The logo lookup runs for a "logotipo" PictureBox at any nesting depth, with one
                ' query per such control.
                If TypeOf ctrl Is PictureBox Then
                    ' si en el Form se necesita una imagen dinámica va aquí..
                    If ctrl.Name = "logotipo" Then
                        Dim imagen As PictureBox = ctrl
                        Dim controlbd As New ConexionBD(Conexion)
                        imagen.Image = Nothing
                        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader("select valor as logotipo from configuraciones where variable ='Logotipo'")
                        If rs.Read Then
                            If System.IO.File.Exists(Application.StartupPath + "/Archivos/Imagenes/" & rs("logotipo")) Then imagen.Load(Application.StartupPath + "/Archivos/Imagenes/" & rs("logotipo"))
                        End If
                    End If

                End If

            End If

            ' Nested controls' texts are collected here too, so AñadirColoresbd sees the whole
            ' control tree.
            If Me.flag_inicio Then
                Me.AñadirColoresCtrl(ctrl)
            End If



            On Error GoTo 0
        Next

    End Sub

    ''' <summary>
    ''' Moves this user to the next scheme by inserting a bar_cp row holding the current index plus
    ''' one, then removing the user's rows with any other index. When the current index is not below
    ''' the highest idColor in BAR_Colores, it wraps to 1.
    ''' With highest idColor 5, a current index of 3 inserts 4, and a current index of 5 or more
    ''' inserts 1. An empty BAR_Colores counts as a highest of 1.
    ''' </summary>
    Public Sub AumentarIndicecol()
        Dim cadena As String
        ' The initial command object is there so that the Dispose call after the Try always has an
        ' object to dispose.
        Dim dbCommand As New OleDbCommand
        Dim rs As DataTableReader = Nothing
        Dim indice As Integer = 1
        Dim indiceactual As Integer
        ' Read before the Try, using the same lookup as coloring. A user with no bar_cp row
        ' therefore advances from the DataSource-derived default.
        indiceactual = ObtenerIndicecol()
        ' Any failure is swallowed. If the insert fails, the delete does not run and the stored
        ' index is unchanged.
        Try
            ' Descending order puts the highest idColor in the first row, which is the only row
            ' read.
            cadena = "select idColor from BAR_Colores order by idColor desc"

            Dim sqlDa As New OleDbDataAdapter(cadena, Conexion)
            Dim dt As New DataTable
            Dim rows = sqlDa.Fill(dt)
            rs = dt.CreateDataReader
            If rs.Read Then
                indice = rs.GetValue(0)
            End If
            If Not indiceactual < indice Then
                indiceactual = 0
            End If
            ' The new index is written into the SQL text as a number; only the user key goes
            ' through a parameter.
            cadena = "Insert into BAR_cp (indiceColor, formColores) values ( " + CStr(indiceactual + 1) + ", ?)"

            dbCommand = New OleDbCommand(cadena, Conexion)
            dbCommand.Parameters.AddWithValue("?", DiscoActual + Usuario)
            Dim rowsAffectedRsNotas As Integer = dbCommand.ExecuteNonQuery()
            dbCommand.Dispose()
            ' Inserting before deleting means the user has at least one row at every point. The
            ' delete removes rows with any other index and keeps all rows with the new one,
            ' including earlier duplicates of it.
            dbCommand = New OleDbCommand("delete from BAR_cp where formColores = ? and indiceColor <> " + CStr(indiceactual + 1), Conexion)
            dbCommand.Parameters.AddWithValue("?", DiscoActual + Usuario)
            dbCommand.ExecuteNonQuery()

        Catch ex As Exception
        End Try
        If Not dbCommand Is Nothing Then dbCommand.Dispose()
        If Not rs Is Nothing Then rs.Close()
    End Sub

    ''' <summary>
    ''' Skips the listed status and toolbar names. For a DataGridView each non-empty column header
    ''' is collected, and for any other control its non-empty Text; AñadirTextoLista applies further
    ''' filters.
    ''' </summary>
    Private Sub AñadirColoresCtrl(ctrl As Control)
        ' Usammos este procedimiento para añadir colores a una lista para que pueda ser grabada su existencia en
        ' la tabla de colores. Así el administrador podra acceder para gestionar los colores en el Form.
        If ctrl.Name = "lblcuenta" Or ctrl.Name = "lblusuariosdb" Or ctrl.Name = "lbllogo" Or ctrl.Name = "TSBAmpliar" Or ctrl.Name = "barra" Or ctrl.Name = "operaciones" Then

        ElseIf TypeOf ctrl Is DataGridView Then
            Dim objetoGrid As New DataGridView
            objetoGrid = ctrl
            Dim col As DataGridViewColumn
            For Each col In objetoGrid.Columns
                If col.HeaderText.Length > 0 Then
                    AñadirTextoLista(col.HeaderText)
                End If
            Next
        Else
            If ctrl.Text.Length > 0 Then AñadirTextoLista(ctrl.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keeps only texts of at least two characters that contain a letter a–z after lowercasing.
    ''' "Nombre" and "Año" are kept; "12" and "1.5" are not.
    ''' </summary>
    Private Sub AñadirTextoLista(texto As String)
        If texto.Length > 1 Then
            Dim comprobacion As New System.Text.RegularExpressions.Regex("[a-z]")
            Dim misma As System.Text.RegularExpressions.MatchCollection = comprobacion.Matches(LCase(texto))
            If misma.Count > 0 Then ListaBloqueados.Add(texto)
        End If
    End Sub


    ''' <summary>
    ''' Writes each collected text as a new bloqueos_formularios row with formulario 'colores' and
    ''' idusuario 0, unless a row with that tag already exists.
    ''' </summary>
    Private Sub AñadirColoresbd()
        ' Resume Next means a failing query or insert skips that step and the loop goes on;
        ' flag_inicio is still cleared at the end.
        On Error Resume Next
        Dim id As Long = 1

        Dim controlbd As New ConexionBD(Conexion)
        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader("select max(id) as maximo from bloqueos_formularios where formulario ='colores'")
        If rs.Read Then
            ' With existing 'colores' ids up to 41, the first new row gets 42. With none, the
            ' maximum is null and numbering starts at 1. The id grows only for rows actually
            ' inserted.
            id = IIf(IsDBNull(rs("maximo")), 0, rs("maximo")) + 1
        End If
        rs.Close()

        For Each cadena As String In ListaBloqueados

            If cadena.Length > 1 Then

                ' Texts longer than 255 characters are cut to 255 before line breaks are replaced,
                ' so each stored tag is at most 255 characters.
                If cadena.Length > 255 Then cadena = cadena.Substring(0, 255)
                If cadena.Contains(vbCrLf) Then cadena = cadena.Replace(vbCrLf, " ")
                ' The existence check is by tag alone, across all formulario values, not only
                ' 'colores'.
                rs = controlbd.ConsultaBD_DataTableReader("select * from bloqueos_formularios where tag = '" + Replace(cadena, "'", "''", 1) + "'")
                If Not rs.Read Then
                    rs.Close()
                    controlbd.GrabacionBD("INSERT INTO bloqueos_formularios (id, idusuario, formulario, tag) VALUES (" + CStr(id) + ",0,'colores', '" + Replace(cadena, "'", "''", 1) + "')")
                    id = id + 1
                End If
            End If
        Next

        flag_inicio = False
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True and records FormLlamador in the broadcast table when no row with that text
    ''' exists yet. Returns False, writing nothing, when one does. The check and the insert are
    ''' separate statements.
    ''' </summary>
    Private Function BroadcastEstado() As Boolean

        Dim Estado As Boolean = True
        Dim controlbd As New ConexionBD(Conexion)
        Dim rs As DataTableReader = controlbd.ConsultaBD_DataTableReader("select * from broadcast where textolibre='" + Replace(FormLlamador, "'", "''") + "'")
        If rs.Read Then
            Estado = False
        Else
            controlbd.GrabacionBD("INSERT INTO Broadcast (textolibre) VALUES ('" + Replace(FormLlamador, "'", "''") + "')")
        End If
        rs.Close()
        Return Estado
    End Function
End Class
