' Colors Windows Forms screens and enables or disables their controls, using settings stored in an
' OLE DB database. ColorearFormulario is the main entry point. It loads the restriction list for
' the form and one row of the color table, kept as "R,G,B" strings. It then walks every control,
' recursing through colorearcontrol with a depth counter that picks the container shade, and
' disables buttons and date pickers whose names are in the list. AplicarRestricciones runs the
' same enable pass without touching colors. The Obtener color properties parse the stored strings,
' so they return database colors only after ColorearFormulario has loaded them.
Imports System.Text.RegularExpressions
Imports AppSupport

Public Class ColorearNet

#Region "Variables formulario"
    ''' <summary>
    ''' Each color field holds "R,G,B" text from one column of the color table, set by aplicarcolor.
    ''' A null column stores "0", and every field stays Nothing until aplicarcolor runs.
    ''' </summary>
    Private _Colorpadre As String
    Private _ColorHijo As String
    Private _ColorNieto As String
    Private _ColorBisNieto As String
    Private _ColorTextBox As String
    Private _ColorFondoBoton As String
    Private _Colorletra As String
    Private _ColorZoom1 As String
    Private _ColorZoom2 As String
    Private _ColorZoom3 As String
    Private _ColorZoom4 As String
    Private __Color_Barras As String
    Private __Color_Foco As String
    Private __Color_Resalto As String
    Private __Color_MarcoBoton As String

    ''' <summary>
    ''' Control captions and grid headers that contain digits or punctuation.
    ''' CompararColumnasExistentes fills it and IntroducirColumnasBD reads it, and duplicates are
    ''' kept.
    ''' </summary>
    Private listaNombresCampos As New List(Of String)
    Private _ConnBD As OleDb.OleDbConnection

    ''' <summary>
    ''' _Usuario and _proc are always concatenated into one key, which is compared with
    ''' Disco_Ejecuta or written to color.control.
    ''' </summary>
    Private _Usuario As String
    Private _proc As String
    ''' <summary>
    ''' Caller name. If it contains "rutina" in any case, form lookups use "menu centro"; in some
    ''' cases the text before its first hyphen is used as the module name.
    ''' </summary>
    Private _llam As String
    ''' <summary>
    ''' Gates CargarColumnas during coloring. It starts True, but the constructor and
    ''' IntroducirColumnasBD set it False, and nothing in this class sets it back to True.
    ''' </summary>
    Private variablel As Boolean = True
    Private campo_Count As Long
    ''' <summary>
    ''' Control names to disable. AplicarRestricciones and ColorearFormulario reload it before each
    ''' walk, and the recursive helpers read it without receiving it as an argument.
    ''' </summary>
    Private lista_Restricciones As List(Of String)
    ''' <summary>
    ''' Stores the connection and caller data without querying; colors and restrictions load later,
    ''' on each pass. For example, disco "C" and proc "01" give the key "C01" used in Disco_Ejecuta
    ''' filters.
    ''' </summary>
    Public Sub New(ByVal Conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal llamador As String)
        _llam = llamador
        _ConnBD = Conexion
        _Usuario = disco
        _proc = proc
        variablel = False
    End Sub
#End Region
#Region "Propiedades lectura Colores"
    ''' <summary>
    ''' Split turns "R,G,B" into three strings, which late binding converts to Integer for
    ''' Color.FromArgb, so "240,240,240" gives that color. A Nothing field, the "0" stored for a
    ''' null column (one element, so nombre(1) fails), non-numeric text or a component outside 0-255
    ''' all throw, and the catch returns WhiteSmoke.
    ''' </summary>
    Public ReadOnly Property ObtenerColorPadre() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_Colorpadre, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Same parsing, with a Gray fallback. ColorearFormulario uses this shade for containers at
    ''' depth 2 and for calendar title bars.
    ''' </summary>
    Public ReadOnly Property ObtenercolorHijo() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorHijo, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Nieto shade, used for containers at depth 3 and for any container whose name contains
    ''' "nieto".
    ''' </summary>
    Public ReadOnly Property ObtenercolorNieto() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorNieto, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.DarkGray
            End Try
        End Get
    End Property

    ''' <summary>
    ''' BisNieto shade, used for containers at depth 4 or deeper and for every button border.
    ''' </summary>
    Public ReadOnly Property ObtenercolorBisNieto() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorBisNieto, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.WhiteSmoke
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background for input-style controls and calendar bodies.
    ''' </summary>
    Public ReadOnly Property ObtenercolorTextBox() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorTextBox, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Background of every button not named Button3, Button4, Button5 or Button6.
    ''' </summary>
    Public ReadOnly Property ObtenercolorFondoBoton() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorFondoBoton, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.White
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Foreground for labels, check boxes, radio buttons and track bars; also the background of
    ''' Button5.
    ''' </summary>
    Public ReadOnly Property Obtenercolorletra() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_Colorletra, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Black
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The zoom colors share the Gray fallback. ColorearFormulario applies Zoom1, Zoom3 and Zoom4
    ''' to the buttons named Button6, Button4 and Button3; Zoom2 is not applied to any control here.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom1() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorZoom1, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom2() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorZoom2, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom3() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorZoom3, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenercolorZoom4() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(_ColorZoom4, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    ''' <summary>
    ''' These four Color_ values are parsed the same way, but this class reads them only through
    ''' these properties and applies none of them to a control.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Barras() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(__Color_Barras, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Gray
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Foco() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(__Color_Foco, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_Resalto() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(__Color_Resalto, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Yellow
            End Try
        End Get
    End Property
    Public ReadOnly Property ObtenerColor_MarcoBoton() As Color
        Get
            Try
                Dim nombre As String() = New String(3) {}
                nombre = Split(__Color_MarcoBoton, ",")
                Return Color.FromArgb(nombre(0), nombre(1), nombre(2))
            Catch ex As Exception
                Return Color.Silver
            End Try
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Returns 1 without querying, so aplicarcolor reads idcolor 1 and AumentarIndicecol starts
    ''' from 1.
    ''' </summary>
    Public Function ObtenerIndicecol() As Integer
        Dim lconsulta As String
        Dim ocomando As New OleDb.OleDbCommand
        Dim drdatos As DataTableReader = Nothing
        Dim indice As Integer = 1
        Return indice
    End Function
    ''' <summary>
    ''' Loads the color row whose idcolor equals colore into the fifteen color fields. When no row
    ''' matches, or any query step throws, the fields keep their previous values. colore is an
    ''' Integer, so putting it into the SQL cannot add quotes.
    ''' </summary>
    Private Sub aplicarcolor(colore As Integer)
        Dim lconsulta As String
        Dim drdatos As DataTableReader
        drdatos = Nothing
        Try
            lconsulta = "select * from color where idcolor  = " & colore
            ' The adapter fills a disconnected DataTable, so the reader made from it does not hold
            ' the connection.
            Dim AdaptadorDatos As New OleDb.OleDbDataAdapter(lconsulta, _ConnBD)
            Dim Tbl As New DataTable
            AdaptadorDatos.Fill(Tbl)
            drdatos = Tbl.CreateDataReader
            If drdatos.Read Then
                Select Case colore
                End Select
                ' A null column stores 0, converted to the string "0". The Obtener properties
                ' cannot split that into three parts, so they return their fallback color.
                _Colorpadre = IIf(IsDBNull(drdatos("Padre")), 0, drdatos("Padre"))
                _ColorHijo = IIf(IsDBNull(drdatos("subpadre")), 0, drdatos("subpadre"))
                _ColorNieto = IIf(IsDBNull(drdatos("hijo")), 0, drdatos("hijo"))
                _ColorBisNieto = IIf(IsDBNull(drdatos("nieto")), 0, drdatos("nieto"))
                _ColorTextBox = IIf(IsDBNull(drdatos("textbox")), 0, drdatos("textbox"))
                _Colorletra = IIf(IsDBNull(drdatos("letra")), 0, drdatos("letra"))
                _ColorFondoBoton = IIf(IsDBNull(drdatos("boton")), 0, drdatos("boton"))
                _ColorZoom1 = IIf(IsDBNull(drdatos("Zoom1")), 0, drdatos("Zoom1"))
                _ColorZoom2 = IIf(IsDBNull(drdatos("Zoom2")), 0, drdatos("Zoom2"))
                _ColorZoom3 = IIf(IsDBNull(drdatos("Zoom3")), 0, drdatos("Zoom3"))
                _ColorZoom4 = IIf(IsDBNull(drdatos("Zoom4")), 0, drdatos("Zoom4"))
                __Color_Barras = IIf(IsDBNull(drdatos("Color_Barras")), 0, drdatos("Color_Barras"))
                __Color_Foco = IIf(IsDBNull(drdatos("Color_Foco")), 0, drdatos("Color_Foco"))
                __Color_Resalto = IIf(IsDBNull(drdatos("Color_Resalto")), 0, drdatos("Color_Resalto"))
                __Color_MarcoBoton = IIf(IsDBNull(drdatos("Color_MarcoBoton")), 0, drdatos("Color_MarcoBoton"))
            End If
        Catch ex As Exception
        End Try
        ' Closed after the Try, so the reader is released whether or not the fill succeeded.
        If Not drdatos Is Nothing Then drdatos.Close()

    End Sub
    ''' <summary>
    ''' Returns False when segu_prog has an opcion containing "Restricc" or "Restringido" for the
    ''' caller, form and user key, and True when no such row exists.
    ''' </summary>
    Public Function ObtenerRestriccionModificar(ByVal formulario As String) As Boolean
        Dim resulto As Boolean = True
        Dim nombre As String
        nombre = _llam
        ' LCase on both sides makes the match case-insensitive, so a caller "RutinaCierre" checks
        ' the form "menu centro".
        If LCase(_llam).Contains(LCase("rutina")) Then
            formulario = "menu centro"
        End If
        If _llam.Contains(Messages.TextLookup(2782)) Then
            ' When the caller contains the text from Messages.TextLookup(2782), only the part
            ' before the first hyphen is used, so "Compras-2" is queried as "Compras".
            nombre = _llam.Split("-"c)(0)
        End If
        ' Every text value goes through EscaparSql, so an embedded apostrophe is doubled instead
        ' of ending the literal.
        Dim consulta = "select opcion from segu_prog where (Opcion like '%Restricc%' or opcion like '%Restringido%') and Nombre_Formulario = '" & EscaparSql(nombre) & "' and nombre_formulario = '" & EscaparSql(formulario) & "' and Disco_Ejecuta= '" & EscaparSql(_Usuario & _proc) & "' "
        Dim clase As New ConexionNet(_ConnBD)
        Dim Readerdatos As DataTableReader = clase.ConsultaBD_DataTableReader(consulta)
        ' Only whether a row exists matters; the opcion value itself is never read.
        If Readerdatos.Read Then
            resulto = False
        End If
        Return resulto
    End Function
    ''' <summary>
    ''' Returns the campo values of the tipo 1 cntrlform rows for this module, form and user key.
    ''' These are the control names the enable passes disable, so an empty result leaves every
    ''' button enabled.
    ''' </summary>
    Private Function CargarRestricciones(ByVal formulario As String) As List(Of String)
        Dim resulto As New List(Of String)
        Dim nombre As String
        nombre = _llam
        If _llam.Contains(Messages.TextLookup(2782)) Then
            nombre = _llam.Split("-"c)(0)
        End If

        Dim consulta = "select campo from cntrlform where Modulo = '" & EscaparSql(nombre) & "' and nombre_formulario = '" & EscaparSql(formulario) & "' and Disco_Ejecuta='" & EscaparSql(_Usuario & _proc) & "' and (cntrlform.tipo = 1) "
        Dim clase As New ConexionNet(_ConnBD)
        Dim Readerdatos As DataTableReader = clase.ConsultaBD_DataTableReader(consulta)
        While Readerdatos.Read
            resulto.Add(Readerdatos("campo"))
        End While
        Return resulto

    End Function

    ''' <summary>
    ''' Aplicar restricciones al formulario
    ''' </summary>
    ''' <param name="form"></param>
    Public Sub AplicarRestricciones(ByRef form As Form)
        ' Enables or disables the form's controls from the cntrlform list without changing colors.
        ' The form's Name is the lookup key unless the caller is a "rutina".
        Dim formulario = form.Name
        'Si el llamador es una rutina dada de alta por el menu centro, el nombre del formulario en la tabla cntrlform sera menu centro
        If LCase(_llam).Contains(LCase("rutina")) Then
            formulario = "menu centro"
        End If
        ' Stored in the field so that AplicarRestriccionesHijos, which takes no list argument,
        ' sees the same names during recursion.
        lista_Restricciones = CargarRestricciones(formulario)
        Dim controlesForm As Control
        Dim enume As IEnumerator

        enume = form.Controls.GetEnumerator
        While enume.MoveNext
            controlesForm = CType(enume.Current, Control)
            ' An error moves execution to the next statement, so one failing control does not stop
            ' the walk. On Error GoTo 0 turns this handling off again before the loop test.
            On Error Resume Next
            ' Children are handled before this control's own check. The three names are excluded
            ' only from recursion, not from the enable checks that follow.
            If controlesForm.Name <> "Timer1" And controlesForm.Name <> "ToolTip1" And controlesForm.Name <> "ContextMenuStrip1" Then
                If controlesForm.HasChildren Then
                    AplicarRestriccionesHijos(controlesForm)
                End If
            End If
            If TypeOf controlesForm Is Button Then
                ' Buttons are re-enabled first, so a name removed from cntrlform becomes usable
                ' again on the next pass. Date pickers are only ever disabled here, never
                ' re-enabled.
                controlesForm.Enabled = True
                If lista_Restricciones.Contains(controlesForm.Name) Then
                    controlesForm.Enabled = False
                End If
            End If
            If TypeOf controlesForm Is DateTimePicker Then
                If lista_Restricciones.Contains(controlesForm.Name) Then
                    controlesForm.Enabled = False
                End If
            End If
            On Error GoTo 0
        End While
        ' GetEnumerator returns a plain IEnumerator, so it is disposed only when it also
        ' implements IDisposable.
        If TypeOf enume Is IDisposable Then
            TryCast(enume, IDisposable).Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Recursive half of AplicarRestricciones, applying the same rules to each nested control. It
    ''' reads lista_Restricciones, so that list must already have been loaded by
    ''' AplicarRestricciones or ColorearFormulario.
    ''' </summary>
    Public Sub AplicarRestriccionesHijos(ByRef form As Control)
        Dim controlesForm As Control
        Dim enume As IEnumerator
        enume = form.Controls.GetEnumerator
        While enume.MoveNext
            controlesForm = CType(enume.Current, Control)
            On Error Resume Next
            If controlesForm.Name <> "Timer1" And controlesForm.Name <> "ToolTip1" And controlesForm.Name <> "ContextMenuStrip1" Then
                If controlesForm.HasChildren Then
                    AplicarRestriccionesHijos(controlesForm)
                End If
            End If
            If TypeOf controlesForm Is Button Then
                controlesForm.Enabled = True
                If lista_Restricciones.Contains(controlesForm.Name) Then
                    controlesForm.Enabled = False
                End If
            End If
            If TypeOf controlesForm Is DateTimePicker Then
                If lista_Restricciones.Contains(controlesForm.Name) Then
                    controlesForm.Enabled = False
                End If
            End If
            On Error GoTo 0
        End While
        If TypeOf enume Is IDisposable Then
            TryCast(enume, IDisposable).Dispose()
        End If
    End Sub
    Public Sub ColorearFormulario(ByRef form As Form)
        ' Colors and restricts a whole form in one pass. Restrictions and the color row must be
        ' loaded before the walk, because every branch below reads those fields.
        Dim formulario = form.Name
        'Si el llamador es una rutina dada de alta por el menu centro, el nombre del formulario en la tabla cntrlform sera menu centro
        If LCase(_llam).Contains(LCase("rutina")) Then
            formulario = "menu centro"
        End If
        Dim controlesForm As Control
        Dim arraydato As String() = {}
        Dim enume As IEnumerator
        lista_Restricciones = CargarRestricciones(formulario)
        ' ObtenerIndicecol returns 1, so this loads the color row with idcolor 1.
        aplicarcolor(ObtenerIndicecol)

        Dim color_borde As String() = {}
        ' Button borders take the BisNieto color, parsed once here for the top level.
        color_borde = Split(_ColorBisNieto, ",")

        enume = form.Controls.GetEnumerator
        While enume.MoveNext
            controlesForm = CType(enume.Current, Control)
            On Error Resume Next
            If controlesForm.Name <> "Timer1" And controlesForm.Name <> "ToolTip1" And controlesForm.Name <> "ContextMenuStrip1" Then
                If controlesForm.HasChildren Then
                    ' Top-level containers pass depth 2, so containers directly inside them get
                    ' the Hijo shade, and deeper ones get Nieto and then BisNieto. The top-level
                    ' container itself is colored below by its own name.
                    colorearcontrol(controlesForm, 2)
                End If
            End If


            ' A control whose Tag text contains "NoColorear" keeps its colors, its Enabled state
            ' and its image. It is still scanned for children above and for captions below.
            If Not controlesForm.Tag.ToString.Contains("NoColorear") Then
                ' At the top level the shade comes from the name: containing "hijo" gives Hijo,
                ' containing "nieto" gives Nieto, and anything else gives the parent color. "hijo"
                ' is tested first, so "PanelHijoNieto" takes Hijo.
                If TypeOf controlesForm Is Panel Or TypeOf controlesForm Is GroupBox Then
                    If InStr(LCase(controlesForm.Name), "hijo") > 0 Then
                        arraydato = Split(_ColorHijo, ",")
                    Else
                        If InStr(LCase(controlesForm.Name), "nieto") > 0 Then
                            arraydato = Split(_ColorNieto, ",")
                        Else
                            arraydato = Split(_Colorpadre, ",")
                        End If
                    End If
                Else
                    If TypeOf controlesForm Is TextBox Or TypeOf controlesForm Is ListBox Or TypeOf controlesForm Is ComboBox Or TypeOf controlesForm Is ProgressBar Or TypeOf controlesForm Is MaskedTextBox Or TypeOf controlesForm Is NumericUpDown Then
                        arraydato = Split(_ColorTextBox, ",")
                    Else
                        If TypeOf controlesForm Is Label Or TypeOf controlesForm Is CheckBox Or TypeOf controlesForm Is RadioButton Or TypeOf controlesForm Is TrackBar Then
                            arraydato = Split(_Colorletra, ",")
                        Else
                            If TypeOf controlesForm Is Button Then
                                ' Four button names get fixed colors: Button6 takes Zoom1, Button5
                                ' the letter color, Button4 Zoom3 and Button3 Zoom4.
                                If controlesForm.Name = "Button6" Then
                                    arraydato = Split(_ColorZoom1, ",")
                                Else
                                    If controlesForm.Name = "Button5" Then
                                        arraydato = Split(_Colorletra, ",")
                                    Else
                                        If controlesForm.Name = "Button4" Then
                                            arraydato = Split(_ColorZoom3, ",")
                                        Else
                                            If controlesForm.Name = "Button3" Then
                                                arraydato = Split(_ColorZoom4, ",")
                                            Else
                                                arraydato = Split(_ColorFondoBoton, ",")
                                            End If
                                        End If
                                    End If
                                End If
                                ' Set True before the check, so restrictions are recomputed on
                                ' each pass instead of accumulating.
                                controlesForm.Enabled = True
                                If lista_Restricciones.Contains(controlesForm.Name) Then
                                    controlesForm.Enabled = False
                                End If
                            End If
                        End If
                    End If
                End If

                ' Date pickers are checked for restrictions separately, since none of the color
                ' branches above selects them.
                If TypeOf controlesForm Is DateTimePicker Then
                    If lista_Restricciones.Contains(controlesForm.Name) Then
                        controlesForm.Enabled = False
                    End If
                End If

                'Cambiar los colores de cada componente'
                If TypeOf controlesForm Is Label Then
                    If controlesForm.BackColor = form.BackColor Then
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    Else
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    End If
                Else
                    ' These controls draw over their container, so the background is cleared and
                    ' only the foreground takes the letter color.
                    If TypeOf controlesForm Is CheckBox Or TypeOf controlesForm Is RadioButton Or TypeOf controlesForm Is TrackBar Then
                        controlesForm.BackColor = Color.Transparent
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    Else
                        ' Grids keep their own colors except the selection, which is fixed to
                        ' black text on light gray.
                        If TypeOf controlesForm Is DataGridView Then
                            Dim dgv As DataGridView = DirectCast(controlesForm, DataGridView)
                            dgv.DefaultCellStyle.SelectionBackColor = Color.LightGray
                            dgv.DefaultCellStyle.SelectionForeColor = Color.Black
                        Else
                            ' Calendars get the textbox color for the body and the Hijo color for
                            ' the title bar, reusing arraydato for both.
                            If TypeOf controlesForm Is MonthCalendar Then
                                Dim cal As MonthCalendar = DirectCast(controlesForm, MonthCalendar)
                                arraydato = Split(_ColorTextBox, ",")
                                cal.BackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                                arraydato = Split(_ColorHijo, ",")
                                cal.TitleBackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                            Else
                                If TypeOf controlesForm Is PictureBox Then
                                    controlesForm.BackColor = Color.Transparent
                                Else
                                    ' Every other control, including buttons and input controls,
                                    ' takes the color chosen above as its background.
                                    controlesForm.BackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                                    If TypeOf controlesForm Is Button Then
                                        Dim Boton2 As Button = DirectCast(controlesForm, Button)
                                        Boton2.FlatAppearance.BorderColor = Color.FromArgb(color_borde(0), color_borde(1), color_borde(2))
                                    Else
                                        If TypeOf controlesForm Is PictureBox Then
                                            controlesForm.BackColor = Color.Transparent
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Only a picture box named PictureBox1 is filled. Its image is cleared, then the
                ' imagen_user file of the first login row with login_perfil 'S' is loaded from the
                ' imagenes folder under the startup path. If the file is missing, the box stays
                ' empty.
                If TypeOf controlesForm Is PictureBox Then
                    If controlesForm.Name = "PictureBox1" Then
                        Dim pic As PictureBox = DirectCast(controlesForm, PictureBox)
                        Dim clase As New ConexionNet(_ConnBD)
                        pic.Image = Nothing
                        Dim rdatos As DataTableReader
                        rdatos = clase.ConsultaBD_DataTableReader("select imagen_user,login from login where login_perfil= 'S'")
                        If rdatos.Read Then
                            If System.IO.File.Exists(Application.StartupPath & "\imagenes\" & rdatos("imagen_user")) Then
                                pic.Load(Application.StartupPath & "\imagenes\" & rdatos("imagen_user"))
                            End If
                        End If
                    End If
                End If
            End If
            ' Captions are collected only while variablel is True, and the constructor sets it
            ' False.
            If variablel Then
                CargarColumnas(controlesForm)
            End If

            On Error GoTo 0

        End While
        If TypeOf enume Is IDisposable Then
            TryCast(enume, IDisposable).Dispose()
        End If
        If variablel Then
        End If

    End Sub
    ''' <summary>
    ''' Recursive part of ColorearFormulario for the children of hijocolorear. contador is the depth
    ''' that picks the container shade: 1 padre, 2 Hijo, 3 Nieto, 4 and above BisNieto. For example,
    ''' with a Panel inside a GroupBox inside a top-level Panel, the GroupBox gets Hijo and the
    ''' inner Panel gets Nieto.
    ''' </summary>
    Private Sub colorearcontrol(ByRef hijocolorear As Control, contador As Integer)
        Dim controlesForm As Control
        Dim arraydato As String() = {}
        Dim arraydato1 As String() = {}
        arraydato1 = Split(_ColorBisNieto, ",")
        Dim colorNivel As String
        Select Case contador
            Case 1
                colorNivel = _Colorpadre
            Case 2
                colorNivel = _ColorHijo
            Case 3
                colorNivel = _ColorNieto
            Case 4
                colorNivel = _ColorBisNieto
            Case Else
                colorNivel = _ColorBisNieto
        End Select
        Dim enume As IEnumerator
        enume = hijocolorear.Controls.GetEnumerator
        While enume.MoveNext
            controlesForm = CType(enume.Current, Control)
            On Error Resume Next
            If controlesForm.Name <> "Timer1" And controlesForm.Name <> "ToolTip1" And controlesForm.Name <> "ContextMenuStrip1" Then
                If controlesForm.HasChildren Then
                    ' Each nested container passes contador + 1, so the shade darkens by one step
                    ' per level until BisNieto.
                    colorearcontrol(controlesForm, contador + 1)
                End If
            End If

            If Not controlesForm.Tag.ToString.Contains("NoColorear") Then
                If TypeOf controlesForm Is Panel Or TypeOf controlesForm Is GroupBox Then
                    ' A name containing "nieto", which also matches "bisnieto", forces the Nieto
                    ' shade at any depth. Unlike the top level, "hijo" in a name has no effect
                    ' here.
                    If InStr(LCase(controlesForm.Name), "nieto") > 0 Then
                        arraydato = Split(_ColorNieto, ",")
                    Else
                        arraydato = Split(colorNivel, ",")
                    End If
                Else
                    If TypeOf controlesForm Is TextBox Or TypeOf controlesForm Is ListBox Or TypeOf controlesForm Is ComboBox Or TypeOf controlesForm Is ProgressBar Or TypeOf controlesForm Is MaskedTextBox Or TypeOf controlesForm Is NumericUpDown Then
                        arraydato = Split(_ColorTextBox, ",")
                    Else
                        If TypeOf controlesForm Is Label Or TypeOf controlesForm Is CheckBox Or TypeOf controlesForm Is RadioButton Or TypeOf controlesForm Is TrackBar Then
                            arraydato = Split(_Colorletra, ",")
                        Else
                            If TypeOf controlesForm Is Button Then

                                If controlesForm.Name = "Button6" Then
                                    arraydato = Split(_ColorZoom1, ",")
                                Else
                                    If controlesForm.Name = "Button5" Then
                                        arraydato = Split(_Colorletra, ",")
                                    Else
                                        If controlesForm.Name = "Button4" Then
                                            arraydato = Split(_ColorZoom3, ",")
                                        Else
                                            If controlesForm.Name = "Button3" Then
                                                arraydato = Split(_ColorZoom4, ",")
                                            Else
                                                arraydato = Split(_ColorFondoBoton, ",")
                                            End If
                                        End If
                                    End If
                                End If
                                ' As at the top level, re-enabling first makes each pass recompute
                                ' restrictions from the current list.
                                controlesForm.Enabled = True
                                If lista_Restricciones.Contains(controlesForm.Name) Then
                                    controlesForm.Enabled = False
                                End If
                            End If
                        End If
                    End If
                End If

                If TypeOf controlesForm Is DateTimePicker Then
                    If lista_Restricciones.Contains(controlesForm.Name) Then
                        controlesForm.Enabled = False
                    End If
                End If

                'Cambiar los colores de cada componente'
                If TypeOf controlesForm Is Label Then
                    If controlesForm.BackColor = hijocolorear.BackColor Then
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    Else
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    End If
                Else
                    If TypeOf controlesForm Is CheckBox Or TypeOf controlesForm Is RadioButton Or TypeOf controlesForm Is TrackBar Then
                        controlesForm.BackColor = Color.Transparent
                        controlesForm.ForeColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                    Else
                        If TypeOf controlesForm Is DataGridView Then
                            Dim dgv As DataGridView = DirectCast(controlesForm, DataGridView)
                            dgv.DefaultCellStyle.SelectionBackColor = Color.LightGray
                            dgv.DefaultCellStyle.SelectionForeColor = Color.Black
                        Else
                            If TypeOf controlesForm Is MonthCalendar Then
                                Dim cal As MonthCalendar = DirectCast(controlesForm, MonthCalendar)
                                arraydato = Split(_ColorTextBox, ",")
                                cal.BackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                                arraydato = Split(_ColorHijo, ",")
                                cal.TitleBackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                            Else
                                If TypeOf controlesForm Is PictureBox Then
                                    controlesForm.BackColor = Color.Transparent
                                Else
                                    controlesForm.BackColor = Color.FromArgb(arraydato(0), arraydato(1), arraydato(2))
                                    If TypeOf controlesForm Is Button Then
                                        Dim Boton2 As Button = DirectCast(controlesForm, Button)
                                        ' The border color comes from BisNieto, parsed into
                                        ' arraydato1 once per call.
                                        Boton2.FlatAppearance.BorderColor = Color.FromArgb(arraydato1(0), arraydato1(1), arraydato1(2))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If TypeOf controlesForm Is PictureBox Then
                    If controlesForm.Name = "PictureBox1" Then
                        Dim pic As PictureBox = DirectCast(controlesForm, PictureBox)
                        Dim clase As New ConexionNet(_ConnBD)
                        pic.Image = Nothing
                        Dim rdatos As DataTableReader
                        rdatos = clase.ConsultaBD_DataTableReader("select imagen_user,login from login where login_perfil= 'S'")
                        If rdatos.Read Then
                            If System.IO.File.Exists(Application.StartupPath & "\imagenes\" & rdatos("imagen_user")) Then
                                pic.Load(Application.StartupPath & "\imagenes\" & rdatos("imagen_user"))
                            End If
                        End If
                    End If
                End If
            End If
            If variablel Then
                CargarColumnas(controlesForm)
            End If

            On Error GoTo 0
        End While
        If TypeOf enume Is IDisposable Then
            TryCast(enume, IDisposable).Dispose()
        End If


    End Sub
    ''' <summary>
    ''' Moves the shared color index forward by one, wrapping after the highest indice in the color
    ''' table. Starting from 1, a max(indice) of 3 writes 2, and a max of 1 wraps to 0 and writes 1.
    ''' The UPDATE has no WHERE clause, so every color row gets the new indice and the user key in
    ''' control.
    ''' </summary>
    Public Sub AumentarIndicecol()
        Dim lconsulta As String
        Dim ocomando As New OleDb.OleDbCommand
        Dim drdatossel As DataTableReader = Nothing
        Dim indice As Integer = 1
        Dim indicecol As Integer = ObtenerIndicecol()

        Try
            lconsulta = "select max(indice) from color "
            Dim AdaptadorDatos As New OleDb.OleDbDataAdapter(lconsulta, _ConnBD)
            Dim Tbl As New DataTable
            AdaptadorDatos.Fill(Tbl)
            drdatossel = Tbl.CreateDataReader
            ' An empty table gives a null max, which fails the Integer conversion; the exception
            ' is swallowed and nothing is written.
            If drdatossel.Read Then
                Select Case indice
                    Case Else
                        indice = drdatossel.GetValue(0)
                End Select
            End If
            If indicecol >= indice Then indicecol = 0
            lconsulta = "Update color set indice = " & (indicecol + 1) & " , control = '" & EscaparSql(_Usuario & _proc) & "'"
            ocomando = New OleDb.OleDbCommand(lconsulta, _ConnBD)
            ocomando.ExecuteNonQuery()

        Catch ex As Exception
        End Try
        ' Cleanup runs after the Try, so the command and reader are released even when a query
        ' failed.
        If ocomando IsNot Nothing Then ocomando.Dispose()
        If drdatossel IsNot Nothing Then drdatossel.Close()
    End Sub
    ''' <summary>
    ''' Collects text from one control into listaNombresCampos. The listed grids and the name from
    ''' Messages.TextLookup(4050) are skipped; other grids contribute each non-empty column header,
    ''' and any other control its Text.
    ''' </summary>
    Private Sub CargarColumnas(ByVal controlesForm As Control)
        If controlesForm.Name = "Dgv_JA" Or controlesForm.Name = "Dgv_JA8" Or controlesForm.Name = "Dgv_JA4" Or
            controlesForm.Name = "Dgv_JA5" Or controlesForm.Name = "Dgv_JA13" Or controlesForm.Name = "Dgv_JA12" Or
            controlesForm.Name = "Dgv_UT1" Or controlesForm.Name = "Dgv_UT2" Or controlesForm.Name = "Dgv_UT3" Or
            controlesForm.Name = "Dgv_UT4" Or controlesForm.Name = Messages.TextLookup(4050) Then
            'Saltamos estas tablas
        Else
            If TypeOf (controlesForm) Is DataGridView Then
                Dim dgv As New DataGridView
                dgv = DirectCast(controlesForm, DataGridView)
                For Each column As DataGridViewColumn In dgv.Columns
                    If column.HeaderText.Length > 0 Then
                        CompararColumnasExistentes(column.HeaderText)
                    End If
                Next
            Else
                If controlesForm.Text.Length > 0 Then
                    CompararColumnasExistentes(controlesForm.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps texts of two or more characters that contain at least one digit, underscore, slash,
    ''' colon, comma, parenthesis, period, percent, semicolon, exclamation mark, hyphen or plus. So
    ''' "Importe (EUR)" is kept and "Nombre" is not, and a caption seen twice is appended twice.
    ''' </summary>
    Private Sub CompararColumnasExistentes(texto As String)
        If texto.Length > 1 Then
            Dim expresionregular As New Regex("([][_0123456789////:,)(.%;!¡\-\+])")
            Dim matches As MatchCollection = expresionregular.Matches(LCase(texto))
            If matches.Count > 0 Then
                listaNombresCampos.Add(texto)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the collected names into campos, giving each new row the next Codigo after the
    ''' current row count, so with 40 rows the first insert gets 41. On Error Resume Next lets a
    ''' failing query be passed over without stopping the loop.
    ''' </summary>
    Private Sub IntroducirColumnasBD()
        On Error Resume Next
        Dim indicecol As Long = 1
        'Obtenernos el numero de registros 
        Dim clase As New ConexionNet(_ConnBD)
        Dim readerDatos As DataTableReader = clase.ConsultaBD_DataTableReader("select count(*) as total_ from campos")
        If readerDatos.Read Then
            ' A null count gives 0, so the first Codigo is then 1.
            indicecol = IIf(IsDBNull(readerDatos("total_")), 0, readerDatos("total_")) + 1
        End If
        readerDatos.Close()

        Dim nombre As String
        For Each nombre In listaNombresCampos
            'Eliminar los nombres excesivamente largos
            If nombre.Length > 1 Then
                If nombre.Length > 255 Then
                    nombre = nombre.Substring(0, 255)
                End If
                'Modificar las apostrofas'
                If nombre.Contains("'") Then
                    ' Apostrophes become "//" before the lookup, so the quote doubling below finds
                    ' none and "Qty's" is stored as "Qty//s".
                    nombre = nombre.Replace("'", "//")
                End If

                ' Names already in campos are skipped, which also drops later copies of a
                ' duplicated caption once the first copy is inserted.
                readerDatos = clase.ConsultaBD_DataTableReader("select Nombre_Campo from campos where Nombre_Campo ='" & Replace(nombre, "'", "''") & "'")
                If Not readerDatos.Read Then
                    readerDatos.Close()
                    clase.GrabacionBD("Insert into campos (Codigo,Nombre_Campo) values(" & indicecol & ",'" & Replace(nombre, "'", "''") & "')")
                    indicecol = indicecol + 1
                End If
            End If
        Next
        ' Clearing the flag stops later coloring passes from collecting captions again.
        variablel = False
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False when cntrlform already has a row with _llam as Nombre_Formulario. Otherwise it
    ''' inserts such a row and returns True.
    ''' </summary>
    Private Function cntrlformempty() As Boolean
        Dim resulto As Boolean = True
        Dim clase As New ConexionNet(_ConnBD)
        Dim Readerdatos As DataTableReader
        Readerdatos = clase.ConsultaBD_DataTableReader("select Nombre_Formulario from cntrlform where Nombre_Formulario= '" & EscaparSql(_llam) & "'")
        If Readerdatos.Read Then
            resulto = False
        Else
            Dim lon As Integer
            lon = clase.GrabacionBD("insert into cntrlform  (Nombre_Formulario) values('" & EscaparSql(_llam) & "')")
        End If
        Return resulto
    End Function

    ''' <summary>
    ''' Sets the foreground of Label controls directly inside frame to col. There is no recursion,
    ''' so labels in nested containers keep their color.
    ''' </summary>
    Public Sub CambiarColorLetra(ByVal frame As Panel, ByVal col As Color)
        Dim controlForm As Control
        Dim enume As IEnumerator
        Try
            enume = frame.Controls.GetEnumerator
            While enume.MoveNext
                controlForm = CType(enume.Current, Control)
                If TypeOf controlForm Is Label Then
                    Select Case controlForm.Name
                        Case Else
                            controlForm.ForeColor = col
                    End Select
                End If

            End While
        Finally
            ' Runs even if a setter throws; if GetEnumerator itself failed, enume is Nothing and
            ' the type test skips disposal.
            If TypeOf enume Is IDisposable Then
                TryCast(enume, IDisposable).Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the value can sit inside a single-quoted SQL literal, so "l'aula"
    ''' becomes "l''aula".
    ''' </summary>
    Private Shared Function EscaparSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
End Class
