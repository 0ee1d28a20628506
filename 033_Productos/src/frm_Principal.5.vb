' Runs a form that edits one record: cost, price and margin boxes, a picture loaded from disk, a
' barcode grid and several tax and classification fields. The form is reached through a single
' shared instance, which is cleared when the form closes or when the license check on Shown fails.
' Edit handlers call ModoCambios only while both _canModify and _cambiosPermitidos are true, so
' values set during loading or translation are not counted as user changes. Popups for barcode
' deletion, label printing and license expiry are shown modally and positioned from this form's
' coordinates.
Imports Utilidades
Imports System.Data.OleDb
Imports System.Reflection
Imports System.IO

Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

#Region "DECLARACION CLASES"
    ''' <summary>
    ''' Only the first call uses the arguments to build the form; later calls ignore them and just
    ''' bring the existing form to the front.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frm_Principal
        Get
            If _formInstance Is Nothing Then
                _formInstance = New frm_Principal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _formInstance.Activate()
            End If
            Return _formInstance
        End Get
    End Property

#End Region

    Public Sub lanzarPrincipal()
        ' The controls are already built by New (InitializeComponent); a second build would leave the
        ' first set, unwired, on top of the second.
        _cambiosPermitidos = False
        _cambiosPermitidos = True

        ' set theme colors
        _colorizer = New Colorear(_oleDbConnection, _diskPath, _editCode, Assembly.GetExecutingAssembly().GetName().Name & ".frm_Principal")
        _colorizer.ColorearFormulario(Me)

        'Tamaño
        _resizer.ObtenerDimensiones(_formWidth, _formHeight)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _formWidth, _formHeight,)
        _formWidth = Me.Width
        _formHeight = Me.Height
    End Sub

    Public Sub CargarIdiomaSeleccionado()
        ' Traducir control
        If _databaseName <> LITerror Then
            _cambiosPermitidos = False ' para que no tenga encuenta los posibles cambios que salten al cargar los combos y así mantenga el botón aceptar desactivado
            _translator = New Idiomas()
            _translator.TraducirFormulario(_oleDbConnection, Me)
            _cambiosPermitidos = True
        End If
    End Sub

    Private Sub UpdateMargin2(sender As Object, e As EventArgs) Handles txtCoste.TextChanged
        If IsNumeric(txtCoste.Text) AndAlso IsNumeric(txtPrecio.Text) Then
            ' Margin is price minus cost, and it is recalculated only when both boxes hold numbers.
            ' For example, price 12.5 and cost 10 give "2.50".
            txtmargen.Text = FormatNumber(CDbl(txtPrecio.Text) - CDbl(txtCoste.Text), 2, TriState.True, TriState.True, TriState.True)
        End If
        ' Marks the form as changed only when editing is allowed and loading is not in progress.
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub



    Private Sub SelectImage(sender As Object, e As EventArgs) Handles picImagenTPV.Click

        ' Cancelling the dialog leaves the picture and its Tag untouched.
        Dim fileDialogZ As New OpenFileDialog
        Dim fichero As String

        fileDialogZ.Title = Lit937
        fileDialogZ.InitialDirectory = Application.StartupPath
        fileDialogZ.Filter = Lit938
        fileDialogZ.FilterIndex = 1
        fileDialogZ.RestoreDirectory = True

        If fileDialogZ.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            fichero = fileDialogZ.FileName

            If fichero.Length > 0 Then
                If IsFileSizeValid(fichero) Then
                    ' The Tag keeps the chosen file path, while the Image holds a copy of the
                    ' file's contents.
                    picImagenTPV.Tag = fichero
                    picImagenTPV.Invoke(Sub()
                                            Dim anterior As Image = picImagenTPV.Image
                                            ' Copying into a new Bitmap inside Using releases the
                                            ' file once the copy exists, and the old image is
                                            ' disposed after the swap so its resources are not
                                            ' held.
                                            Using img As Image = Image.FromFile(fichero)
                                                picImagenTPV.Image = New Bitmap(img)
                                            End Using
                                            If anterior IsNot Nothing Then anterior.Dispose()
                                        End Sub)
                    If _canModify Then
                        If _cambiosPermitidos Then
                            ModoCambios()
                        End If
                    End If
                Else
                    ' Files over the size limit only produce the warning; nothing on the form
                    ' changes.
                    Dim resp = MsgBox(Lit929, MsgBoxStyle.Exclamation, Lit340)
                End If
            End If
        End If


    End Sub


    Private Function IsFileSizeValid(ByVal ficherozz As String) As Boolean

        IsFileSizeValid = False

        ' The limit is inclusive and measured in rounded kilobytes: 204800 bytes gives 200.00 and
        ' passes, 205000 bytes gives 200.20 and is rejected. A missing file reports 0 and passes.
        If getTamFile(ficherozz) <= 200 Then ' 200 KB
            IsFileSizeValid = True
        End If

    End Function

    Public Function getTamFile(ByVal path As String) As Double
        Dim info As New FileInfo(path)
        If info.Exists Then
            ' Bytes divided by 1024 and rounded to two decimals; returns 0 when the file does not
            ' exist.
            getTamFile = Math.Round(info.Length / 1024, 2)
        Else
            getTamFile = 0.0
        End If
    End Function

    Private Sub CheckLicense(sender As Object, e As EventArgs) Handles Me.Shown
        If Not IsLicenseValid() Then
            Dim Fm As New Avisos.frmModCaducado(_oleDbConnection, _diskPath, _editCode, _resizer, _databaseName)
            Fm.ShowDialog()
            ' Clearing the shared instance before closing lets a later Instance call build a fresh
            ' form.
            _formInstance = Nothing
            Me.Close()
        End If
    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim TipoLic As String = _licenseChecker.ObtenerTipoLic()
        Dim compr As Boolean = True

        ' Only license type 2 has its dates checked; every other type counts as valid.
        If TipoLic = 2 Then
            compr = _licenseChecker.ComprobarFechas(TipoLic)
        End If

        Return compr

    End Function


    Private Sub OnImageClick(sender As Object, e As EventArgs) Handles lblEjemploColor.Click
        ' Clicking the colour sample label reuses the colour picker handler, with picImagen passed
        ' as the sender.
        OnPickColorClick(picImagen, e)
    End Sub

    Private Sub OnUnitChanged(sender As Object, e As EventArgs) Handles cmbUnidad.SelectedIndexChanged

        If _canModify Then
            If _cambiosPermitidos Then
                If _isConfirmingDelete Then
                    ' Everything after the first nine characters of the unit text is appended to
                    ' Lit1631, so a unit text shorter than nine characters would make Substring
                    ' throw.
                    lblPrecioXMedida.Text = Lit1631 & " " & cmbUnidad.Text.Substring(9, cmbUnidad.Text.Length - 9)
                    ' The price-per-measure panel is shown only when the lowercased unit equals
                    ' Lit1650.
                    If Not cmbUnidad.Text.ToLower() = Lit1650 Then
                        frPrecioXMedida.Visible = False
                    Else
                        frPrecioXMedida.Visible = True
                    End If
                End If
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnBarcodeGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Codigos.CellClick
        Dim PtB As Point
        Dim acepta As Integer

        If grid_Codigos.RowCount > 0 Then
            ' PREPARAR FORMULARIO POPUP
            PtB.Y = Me.Top + fr_NuevoCodigo.Top + fr_NuevoCodigo_2.Top + 31
            PtB.X = Me.Left + fr_NuevoCodigo.Left + fr_NuevoCodigo_2.Left

            Dim tamref As Size = fr_NuevoCodigo_2.Size
            Dim fm As New frmEliminarCBarras(_oleDbConnection, PtB, tamref, _resizer, _colorizer, grid_Codigos.CurrentRow.Cells(Lit1401).Value)

            acepta = fm.ShowDialog
            ' A result of 1 (DialogResult.OK) deletes the barcode taken from the Lit1401 cell of
            ' the current row.
            If acepta = 1 Then
                _mainForm.EliminarCodigoBarras(_dbConnection, _oleDbConnection, grid_Codigos.CurrentRow.Cells(Lit1401).Value, _codeNumber, grid_Codigos, _nomTienda, _migracion)
            End If
            fm.Dispose()
        End If


    End Sub

    Private Sub OnPanelPaint(sender As Object, e As PaintEventArgs) Handles fr_NuevoCodigo_2.Paint

    End Sub

    ''' <summary>
    ''' These tax and classification fields only flag changes; they trigger no recalculation.
    ''' </summary>
    Private Sub OnFieldChanged(sender As Object, e As EventArgs) Handles cmbCodImpCR.TextChanged, cmbTipoProdCR.TextChanged, txtCodCabys.TextChanged, cmbCodTarifaImpuesto.TextChanged
        If _canModify Then
            If _cambiosPermitidos Then
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub ExecuteUpdate(sender As Object, e As EventArgs)
        Dim sql As String
        Dim filas As Integer
        Dim cadena As String = "" & Application.StartupPath & ""
        Dim cn As New OleDbConnection(cadena)
        sql = ""
        Dim cmd As New OleDbCommand

        Try
            cn.Open()
            cmd = New OleDbCommand(sql, cn)
            filas = cmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As OleDbException
        Catch ex As Exception
        End Try
    End Sub

    Private Overloads Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without this, Instance would keep returning the closed form.
        _formInstance = Nothing
    End Sub

    Private Sub ClearImage(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click

        If _canModify Then
            If _cambiosPermitidos Then
                ' The placeholder picture with an empty Tag means no file is attached.
                picImagenTPV.Image = My.Resources.noimage
                picImagenTPV.Tag = ""
                ModoCambios()
            End If
        End If
    End Sub

    Private Sub OnTitleImageClick(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        Dim NomDll As String

        NomDll = Assembly.GetExecutingAssembly().GetName().Name
        ' Shows the running assembly's name when the title image is clicked.
        lblDll.Text = NomDll
        lblDll.Visible = True
    End Sub

    Private Sub OpenBarcodePrint(sender As Object, e As EventArgs) Handles cmdImprimirEtiqueta.Click
        Dim tamCod As Utilidades.Redimensionar
        Dim frm As CodigoBarras.frmImprimirProductos
        Dim PtB As Point
        Dim tambusSel As Size

        tamCod = New Utilidades.Redimensionar(_oleDbConnection, _diskPath, _editCode)
        ' The print dialog is placed 5 pixels to the right of the print button, 30 pixels above
        ' the form's bottom edge, at a fixed 598 by 432 size, and receives the current code
        ' converted with CInt.
        PtB = New Point(cmdImprimirEtiqueta.Left + cmdImprimirEtiqueta.Width + 5, Me.Height - 20 - 10)
        tambusSel = New Size(598, 432)

        frm = New CodigoBarras.frmImprimirProductos(_oleDbConnection, _diskPath, _editCode, tamCod, _databaseName, PtB, tambusSel, CInt(_codeNumber))
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub OnPreviewClick(sender As Object, e As EventArgs) Handles Label35.Click

    End Sub
End Class
