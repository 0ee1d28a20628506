' Runs the main form's event handling, creates the form as a single shared instance, and opens its
' database connections from a resource connection string. The Shown event checks the license and,
' if the check fails, closes the form before it can be used. lanzarPrincipal builds the controls,
' then colours and resizes the form. The shared _instance field is set by Instance and cleared on
' expiry or closing, so the next call to Instance builds a new form.
Imports Utilidades
Imports System.Data.OleDb
Imports System.IO
Imports ConfRegional
Imports System.Reflection
Imports Helpers


Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Sub OnPreviousClick(ByVal sender As Object, ByVal e As EventArgs) Handles bt_botonAnt.Click
        ' Val reads the leading number in the label, so label text that isn't a number counts as
        ' 0. The step read from BlobReader is then subtracted, and the result is written back as
        ' text.
        lblPos.Text = CStr(Val(lblPos.Text) - BlobReader.ReadDouble(1264))
        ' Visibility changes only when the position drops below the bound read from BlobReader.
        ' Otherwise the button keeps its current state.
        If Val(lblPos.Text) < BlobReader.ReadDouble(1272) Then bt_botonAnt.Visible = BlobReader.ReadInt32(1280) <> 0
    End Sub

    Private Sub OnNumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRecEquiv.KeyPress
        Dim comprobar As New Comprobaciones
        ' A new Comprobaciones is built on each keystroke. The character it returns replaces the
        ' typed one, so the filter can change the key or suppress it. The extra argument comes
        ' from a different BlobReader offset than the one used for txtImpuesto.
        e.KeyChar = comprobar.textoNumerico(e.KeyChar, sender, BlobReader.ReadInt32(1284))
    End Sub

    Private Sub OnSecondNumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtImpuesto.KeyPress
        Dim comprobar As New Comprobaciones
        e.KeyChar = comprobar.textoNumerico(e.KeyChar, sender, BlobReader.ReadInt32(1288))
    End Sub

    Private Sub OnDigitsOnlyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cbDescuento.KeyPress
        Dim comprobar As New Comprobaciones
        ' The digits-only filter takes no extra argument, unlike the two numeric filters above.
        e.KeyChar = comprobar.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub OnLicenseCheck(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The validity result becomes 1 or 0 and is compared with a value from BlobReader. On a
        ' match the expiry dialog opens modally, then the singleton is cleared and the form
        ' closes.
        If If(IsLicenseValid(), 1, 0) = BlobReader.ReadInt32(1292) Then
            Dim caducado As New Avisos.frmModCaducado(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage)
            caducado.ShowDialog()
            _instance = Nothing
            Close()
        End If
    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim tipo As String = CStr(_licencia.ObtenerTipoLic())
        ' The default result comes from BlobReader. Dates are checked only when the license type
        ' matches the comparison value; otherwise this default is returned unchanged.
        Dim valida As Boolean = BlobReader.ReadInt32(1296) <> 0
        ' CDbl throws if the license type text isn't numeric.
        If If(CDbl(tipo) = BlobReader.ReadDouble(1300), 1, 0) = BlobReader.ReadInt32(1308) Then valida = _licencia.ComprobarFechas(CInt(tipo))
        Return valida
    End Function

    Private Sub OnPaintForm(ByVal sender As Object, ByVal e As PaintEventArgs) Handles fr_cabecera.Paint
    End Sub

    Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the field lets Instance build a fresh form instead of returning this closing
        ' one.
        _instance = Nothing
    End Sub

    Private Sub OnTitleImageClick(ByVal sender As Object, ByVal e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Assembly.GetExecutingAssembly().GetName().Name
        lblDll.Visible = BlobReader.ReadInt32(1312) <> 0
    End Sub

    Private Sub OnWhatsAppClick(ByVal sender As Object, ByVal e As EventArgs) Handles imgWA.Click
        ' Name is checked first, then phone. The first field that fails gets focus, and the
        ' message dialog opens only when both pass.
        If txtnombre.Text.Length = BlobReader.ReadInt32(1316) Then
            MsgBox(StringResources.ReadString(3969), CType(BlobReader.ReadInt32(1320), MsgBoxStyle), StringResources.ReadString(3769))
            txtnombre.Focus()
        ElseIf txtTelefono2.Text.Length = BlobReader.ReadInt32(1324) Then
            MsgBox(StringResources.ReadString(4076), CType(BlobReader.ReadInt32(1328), MsgBoxStyle), StringResources.ReadString(3769))
            txtTelefono2.Focus()
        Else
            Dim mensaje As New EnvioMensajes.frmMensaje(_accessConnection, _claveLicencia, _licenseCode, _resizer, _translationLanguage, txtnombre.Text, txtTelefono2.Text, "")
            mensaje.ShowDialog()
        End If
    End Sub

    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As EventArgs) Handles Label19.Click
    End Sub

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frm_Principal
        Get
            ' Only the first call uses the arguments. Later calls bring the existing form to the
            ' front and ignore them.
            If _instance Is Nothing Then
                _instance = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Sub AbroConexionInformes()
        Dim dat1 As String = My.Resources.BD1.ToString
        ' Uses the same resource string as the main connection but leaves this connection closed.
        _reportConnection = New OleDbConnection(dat1)

    End Sub
    Private Sub OpenMainConnection()
        Dim dat As String
        dat = My.Resources.BD1.ToString
        _accessConnection = New OleDbConnection(dat)
        ' A failed Open is passed on to the caller.
        Try
            _accessConnection.Open()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub lanzarPrincipal()
        ' The flag stays False while the designer builds the controls and becomes True afterwards.
        _cambiosPermitidos = False
        InitializeComponent()
        _cambiosPermitidos = True
        _colorizer = New Colorear(_accessConnection, _claveLicencia, _licenseCode, Assembly.GetExecutingAssembly().GetName().Name + My.Resources.ColoresColumnas + Me.GetType.ToString)
        _colorizer.ColorearFormulario(CType(Me, System.Windows.Forms.Form))
        _resizer.ObtenerDimensiones(_formWidth, _formHeight)
        _resizer.CambiarTamaño(CType(Me, System.Windows.Forms.Form), Me.Width, Me.Height, _formWidth, _formHeight, True)

        ' After resizing, the stored dimensions are replaced by the form's actual size.
        _formWidth = Me.Width
        _formHeight = Me.Height
        _canModify = _colorizer.ObtenerRestriccionModificar(Me.Name)
    End Sub


    Function obtenerNombreBD() As String

        Dim db As String = ""
        ' Takes the second piece of the data-source file name, split on the resource separator. If
        ' the separator is absent this index throws.
        db = Split(Path.GetFileName(_accessConnection.DataSource), My.Resources.nulo)(1)
        ' When the connection string contains either resource marker, the connection's Database
        ' name is used instead.
        If LCase(_accessConnection.ConnectionString).Contains(My.Resources.ConMC) Or LCase(_accessConnection.ConnectionString).Contains(My.Resources.ConSV) Then
            db = _accessConnection.Database
        End If
        Return UCase(db)
    End Function
End Class
