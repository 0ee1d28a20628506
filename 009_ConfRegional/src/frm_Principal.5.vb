' Loads the country rows from the Access connection into a touch panel of flag buttons. It records
' the flag the user picks and puts the form into change mode when settings controls are edited. It
' also filters keystrokes in numeric boxes and keeps one shared instance of the form.
' lanzarPrincipal drives start-up: it calls LoadFlags, which fills _dataSet and builds one
' FormState per row. CrearObjetoPanel turns each FormState into a button, and each button's
' ClickBoton is wired to BotonSeleccionado. LoadFlags and obtenerNombreBD read _accessConnection,
' so it must be set first, for example by OpenDatabaseConnection.
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carga los valores de la base de datos en los correspondientes controles de la ventana
    ''' </summary>
    Private Sub LoadFlags()
        ' Holds one panel per data row. It is handed to panelBanderas in a single call after the
        ' loop.
        Dim ListaPanelesBanderas As New System.Collections.Generic.List(Of Object)
        Dim instruccion As String
        instruccion = App.EmbeddedStringReader.ReadString(7734)

        Dim adapter As New System.Data.OleDb.OleDbDataAdapter(instruccion, Me._accessConnection)
        ' Reset drops the tables left by any earlier fill. The table filled next then holds only
        ' this query's rows when it is looked up by name below.
        Me._dataSet.Reset()
        adapter.Fill(Me._dataSet, App.EmbeddedStringReader.ReadString(7779))
        For Each tabla As DataRow In Me._dataSet.Tables(App.EmbeddedStringReader.ReadString(7779)).Rows
            ' The table name is also used as a column name. First takes one column's text and
            ' becomes the language code and label. Second takes that second column's text and
            ' becomes the image file name.
            Dim unaBandera As New FormState(tabla.Item(App.EmbeddedStringReader.ReadString(3074)).ToString, tabla.Item(App.EmbeddedStringReader.ReadString(7779)).ToString)
            Me.objpanel_Bandera = New PanelTactil.ObjetoPanel
            Me.objpanel_Bandera = Me.CrearObjetoPanel(unaBandera, App.EmbeddedResourceReader.ReadInt32(2236))
            ' Every flag panel reports its clicks to the same handler, which gets the clicked
            ' panel as its argument.
            AddHandler objpanel_Bandera.ClickBoton, AddressOf BotonSeleccionado
            ListaPanelesBanderas.Add(Me.objpanel_Bandera)
        Next
        Me.panelBanderas.MostrarLista(ListaPanelesBanderas)
    End Sub

    ''' <summary>
    ''' A flag chosen on the panel: its country is taken and its picture shown as the selected one.
    ''' </summary>
    Private Sub BotonSeleccionado(ByVal sender As Object, ByVal contenedor As PanelTactil.ObjetoPanel)
        ' Valor holds the FormState that CrearObjetoPanel stored, so the country comes back from
        ' the clicked panel itself.
        Dim pais As FormState = contenedor.Valor
        _currentLanguage = pais.First
        picBanderaSel.Image = contenedor.ImagenPictureBox
        ' Marks the settings as changed.
        _isDirty = True
    End Sub

    ''' <summary>
    ''' Builds one flag button from a FormState. An image is loaded only when Second is not DBNull,
    ''' is strictly longer than tam_minCO_Pais and names an existing file. A name exactly
    ''' tam_minCO_Pais characters long is skipped, and so is a missing file. In both cases the
    ''' button has no image.
    ''' </summary>
    Public Function CrearObjetoPanel(ByVal valor As Object, ByVal tamLetra As Integer) As PanelTactil.ObjetoPanel
        Dim result As New PanelTactil.ObjetoPanel
        Dim pais As FormState = valor
        result = New PanelTactil.ObjetoPanel()
        If Not IsDBNull(pais.Second) Then
            If pais.Second.Length > tam_minCO_Pais Then
                ' The path is joined by plain string concatenation, so path_Banderas has to carry
                ' its own separators.
                If IO.File.Exists(Application.StartupPath + path_Banderas + pais.Second) Then
                    result.ImagenPictureBox() = Image.FromFile(Application.StartupPath + path_Banderas + pais.Second)
                End If
            End If
        End If
        result.MostrarImagen() = mostrarFoto_Objeto_Pais
        result.VisibleLabel = mostrarLabel_Pais
        result.AlineacionTextoLabel = alineamientoTXTLabel_Pais
        result.ColorLetraLabel() = Me.lblTitulo.ForeColor
        result.ModoTamañoImagenPictureBox() = modoSizeModeImagenObjeto_Pais
        ' The size is in points, taken from the tamLetra argument.
        result.FuenteTextoBoton = New System.Drawing.Font(letraPredeterminada, tamLetra, fontStyleObjeto_Pais)
        result.TextoLabel = pais.First
        result.Anchor() = AnchorStyles_objetoPais
        ' Stores the FormState so the click handler can read it back.
        result.Valor() = pais
        Return result
    End Function

#Region "CONTROLES"


    ''' <summary>
    ''' ModoCambios runs only when UseAltLayout and AutoStart are both True. lanzarPrincipal sets
    ''' AutoStart to True only while LoadFlags runs and to False right after it.
    ''' </summary>
    Private Sub OnFlagsPanelChanged(sender As Object, e As EventArgs) Handles txtNomMoneda.TextChanged,
            txtSimbolo.TextChanged, txtSimboloOtro.TextChanged,
            txtNumDecimales.TextChanged, txtCotEuro.TextChanged,
            txtCotOtro.TextChanged, txtAlbInicial.TextChanged, txtidFiscal.TextChanged,
            txtNomImpuesto.TextChanged, txtCotDolar.TextChanged, txtBoletaInicial.TextChanged,
            txtFactInicial.TextChanged, txtFormatoNumFactura.TextChanged
        If Me.UseAltLayout Then
            If Me.AutoStart Then
                Me.ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard as the text handlers, for a change in the currency list.
    ''' </summary>
    Private Sub OnLayoutChanged(sender As Object, e As EventArgs) Handles divisa.SelectedIndexChanged
        If Me.UseAltLayout Then
            If Me.AutoStart Then
                Me.ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnSelectionChanged(sender As Object, e As EventArgs) Handles optSi_SegundoImp.CheckedChanged
        If Me.UseAltLayout Then
            If Me.AutoStart Then
                Me.ModoCambios()
            End If
        End If
    End Sub


    Private Sub OnValueChanged(sender As Object, e As EventArgs) Handles optQuitar_Punit.CheckedChanged
        If Me.UseAltLayout Then
            If Me.AutoStart Then
                Me.ModoCambios()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same guard, for the 12-hour option.
    ''' </summary>
    Private Sub OnStateChanged(sender As Object, e As EventArgs) Handles opt12h.CheckedChanged
        If Me.UseAltLayout Then
            If Me.AutoStart Then
                Me.ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The returned character replaces the typed one, so textoNumerico decides what reaches the
    ''' box. The third argument is a fixed integer read from resources.
    ''' </summary>
    Private Sub FilterNumericInput(sender As Object, e As KeyPressEventArgs)
        Dim miComprobacion As New Utilidades.Comprobaciones
        e.KeyChar = miComprobacion.textoNumerico(e.KeyChar, sender, App.EmbeddedResourceReader.ReadInt32(2412))
    End Sub


    ''' <summary>
    ''' Clearing the text when the format is turned off also raises TextChanged on
    ''' txtFormatoNumFactura if it held text. That change then goes through OnFlagsPanelChanged.
    ''' </summary>
    Private Sub OnInvoiceFormatToggled(sender As Object, e As EventArgs) Handles chkActivarFormatFactura.CheckedChanged
        If Me.chkActivarFormatFactura.Checked Then
            Me.Panel23.Visible = True
        Else
            Me.Panel23.Visible = False
            Me.txtFormatoNumFactura.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Works like FilterNumericInput for the three exchange-rate boxes, but passes SpeechRate as
    ''' the third argument.
    ''' </summary>
    Private Sub FilterNumericInputWithFormat(sender As Object, e As KeyPressEventArgs) Handles txtCotDolar.KeyPress,
            txtCotEuro.KeyPress, txtCotOtro.KeyPress
        Dim miComprobacion As New Utilidades.Comprobaciones
        e.KeyChar = miComprobacion.textoNumerico(e.KeyChar, sender, Me.SpeechRate)
    End Sub


    ''' <summary>
    ''' Setting _instance back to MainForm makes the Instance property build a fresh form on its
    ''' next call.
    ''' </summary>
    Private Sub ReleaseInstance(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _instance = App.MainWindowHolder.MainForm
    End Sub

    Private Sub OpenReportParameters(sender As Object, e As EventArgs) Handles cmdParametrosRepDom.Click
        ' Using disposes the dialog once ShowDialog returns. The dialog is given this form's
        ' connection, disk name and flag path.
        Using form As New frmParametrosRepDom(Me._accessConnection, Me._diskName, Me._currentFlagPath)
            form.ShowDialog()
        End Using
    End Sub
#End Region

    Private Sub FilterDigitsOnlyKeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumDecimales.KeyPress
        Dim miComprobacion As New Utilidades.Comprobaciones
        ' textoSoloNumeros receives only the character, not the text box.
        e.KeyChar = miComprobacion.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub ShowAssemblyName(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        Me.AssemblyNameLabel.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Me.AssemblyNameLabel.Visible = True
    End Sub

    ''' <summary>
    ''' When _instance equals the MainForm holder value, a new form is built from the arguments.
    ''' Otherwise the open form is activated and the arguments are ignored.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Utilidades.Redimensionar, ByVal idiomaTrad As String) As frm_Principal
        Get
            If _instance Is App.MainWindowHolder.MainForm Then
                _instance = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad)

            Else
                _instance.Activate()
            End If

            Return _instance
        End Get
    End Property

    Public Sub AbroConexionInformes()
        ' The connection string is a resource prefix, the startup path and a resource suffix
        ' joined together. The connection is created here but not opened.
        Dim stringconexionDOM As String = App.EmbeddedStringReader.ReadString(7903) + Application.StartupPath + App.EmbeddedStringReader.ReadString(7996)
        Me._reportsConnection = New OleDb.OleDbConnection(stringconexionDOM)
    End Sub

    Private Sub OpenDatabaseConnection()

        _connection = Utilidades.ConexionBD.AbrirConexion
        ' Both fields then refer to the same connection object.
        Me._accessConnection = Me._connection._conexion

    End Sub

    Public Sub lanzarPrincipal()
        ' AutoStart stays True only while the flags load.
        Me.AutoStart = True
        LoadFlags()
        Me.AutoStart = False
        Me._resizer = New Utilidades.Redimensionar(Me._accessConnection, Me._diskName, Me._currentFlagPath)
        ' The colorizer key is the assembly name, a dot and this form's Name.
        Me._colorizer = New Utilidades.Colorear(Me._accessConnection, Me._diskName, Me._currentFlagPath, My.Application.Info.AssemblyName + "." + Me.Name())
        Me._colorizer.ColorearFormulario(Me)
        ' The two fields go to ObtenerDimensiones and then to CambiarTamaño along with the current
        ' size. Afterwards they are overwritten with the form's new Width and Height.
        Me._resizer.ObtenerDimensiones(Me._exchangeRateDollar, Me._exchangeRateEuro)
        Me._resizer.CambiarTamaño(Me, Me.Width, Me.Height, Me._exchangeRateDollar, Me._exchangeRateEuro)
        Me._exchangeRateDollar = Me.Width
        Me._exchangeRateEuro = Me.Height
    End Sub

    Public Function obtenerNombreBD() As String
        Dim result As String = ""
        Dim aux As String = System.IO.Path.GetFileName(Me._accessConnection.DataSource)
        ' Splits the file name of DataSource on a resource separator. The limit and compare mode
        ' come from resources, and the part at a resource index is kept.
        result = Split(aux, App.EmbeddedStringReader.ReadString(8027), App.EmbeddedResourceReader.ReadInt32(2440), CType(App.EmbeddedResourceReader.ReadInt32(2444), CompareMethod))(App.EmbeddedResourceReader.ReadInt32(2448))
        ' The connection string is lowercased before the search, so matching ignores case only for
        ' lowercase search strings. If either string is found, the Database name replaces the
        ' file-name part.
        If LCase(Me._connection._conexion.ConnectionString).Contains(App.EmbeddedStringReader.ReadString(8030)) Or LCase(Me._connection._conexion.ConnectionString).Contains(App.EmbeddedStringReader.ReadString(8039)) Then
            result = Me._accessConnection.Database
        End If
        ' The name is always returned in upper case.
        Return UCase(result)
    End Function

End Class
