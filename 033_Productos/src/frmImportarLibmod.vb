' Lets the user pick a LibMod .mod file and read it, and builds a lookup of articles keyed by
' normalized ISBN. The constructor stores the shared connection, database, sizing and colouring
' helpers, then colours and resizes the form and aligns the path label. ObtenerCatalogoPorIsbn
' reads every row of articulos and passes the isbn, StkWeb and autor columns through
' AddIsbnCatalogo. AddIsbnCatalogo normalizes each value with NormalizarIsbnBD and files the
' article under the resulting key.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Globalization
Imports Utilidades
Imports Productos.Sinli

Public Class frmImportarLibmod
    Private ReadOnly conexion As OleDbConnection
    Private ReadOnly db As ConexionBD
    Private ReadOnly dimensiones As Redimensionar
    Private ReadOnly colores As Colorear
    Private listaAvisos As List(Of AvisoCambioLibro)

    Public Sub New(conexionActual As OleDbConnection, baseDatosActual As ConexionBD, redimensionarActual As Redimensionar, colorearActual As Colorear, imagenTituloActual As Image)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        conexion = conexionActual
        db = baseDatosActual
        dimensiones = redimensionarActual
        colores = colorearActual

        btnMarca.Image = imagenTituloActual

        'Colorear el formulario
        With colores
            .ColorearFormulario(Me)
        End With

        'Redimensionalo todo
        Dim ancho As Double = 985
        Dim largo As Double = 540
        With dimensiones
            ' ancho and largo start at the form's design size of 985 by 540 and are handed to
            ' ObtenerDimensiones before CambiarTamaño uses them.
            .ObtenerDimensiones(ancho, largo)
        End With
        dimensiones.CambiarTamaño(Me, Me.Width, Me.Height, ancho, largo, True)

        'Ajustar controles: lblRuta y txtRuta
        lblRuta.Left = txtRuta.Left - lblRuta.Width - 10
        ' Places the label 10 pixels left of the text box and centres it vertically against it;
        ' this runs after resizing, so it uses the final sizes.
        lblRuta.Top = txtRuta.Top + (txtRuta.Height - lblRuta.Height) \ 2
    End Sub

#Region "Controles"
    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        Using dlg As New OpenFileDialog()
            dlg.Title = "Seleccionar fichero de LibMod"
            dlg.Filter = "Ficheros de LibMod (*.mod)|*.mod|Todos los ficheros (*.*)|*.*"

            ' The file is only read when the dialog is accepted, so cancelling keeps the previous
            ' path.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtRuta.Text = dlg.FileName
                LeerFichero()
            End If
        End Using
    End Sub

    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click
        LeerFichero()
    End Sub

    ''' <summary>
    ''' One article can be reached through up to three keys (isbn, StkWeb, autor), and one key can
    ''' map to several articles.
    ''' </summary>
    Private Function ObtenerCatalogoPorIsbn() As Dictionary(Of String, List(Of RegistroTemp))
        Dim catalogo As New Dictionary(Of String, List(Of RegistroTemp))(StringComparer.OrdinalIgnoreCase)
        Dim dr As DataTableReader = db.ConsultaBD_DataTableReader("SELECT codigo, StkWeb, autor, titulo, isbn FROM articulos")

        While dr.Read()
            Dim registro As New RegistroTemp With {
                .Codigo = If(Not IsDBNull(dr("codigo")), dr("codigo").ToString(), ""),
                .Titulo = If(IsDBNull(dr("titulo")), "", dr("titulo").ToString())
            }

            Dim registrosTemp As RegistroTemp = registro

            AddIsbnCatalogo(catalogo, If(IsDBNull(dr("isbn")), "", dr("isbn").ToString()), registrosTemp)
            ' StkWeb and autor are also tried as ISBN sources. Values that don't normalize to an
            ' ISBN give an empty key and are skipped.
            AddIsbnCatalogo(catalogo, If(IsDBNull(dr("StkWeb")), "", dr("StkWeb").ToString()), registrosTemp)
            AddIsbnCatalogo(catalogo, If(IsDBNull(dr("autor")), "", dr("autor").ToString()), registrosTemp)
        End While

        dr.Close()
        Return catalogo
    End Function

    Private Sub AddIsbnCatalogo(catalogo As Dictionary(Of String, List(Of RegistroTemp)), isbn As String, registro As RegistroTemp)
        Dim isbnNormalizado As String = NormalizarIsbnBD(isbn)

        If isbnNormalizado.Length = 0 Then Return

        If Not catalogo.ContainsKey(isbnNormalizado) Then catalogo.Add(isbnNormalizado, New List(Of RegistroTemp))

        For Each existente As RegistroTemp In catalogo(isbnNormalizado)
            ' Skips an article already listed under this key, so a row that repeats the same ISBN
            ' in several columns is stored once.
            If existente.Codigo = registro.Codigo Then Return
        Next

        catalogo(isbnNormalizado).Add(registro)
    End Sub

    Private Function NormalizarIsbnBD(ByVal Texto As String) As String
        Dim normalizado As New System.Text.StringBuilder

        Texto = If(Texto Is Nothing, "", Texto)

        For Each caracter As Char In Texto
            If Char.IsDigit(caracter) Then
                normalizado.Append(caracter)
            ElseIf Char.ToUpperInvariant(caracter) = "X"c Then
                normalizado.Append("X")
            End If
        Next

        NormalizarIsbnBD = normalizado.ToString()

        ' An 18-character value is cut to its first 13 characters.
        If NormalizarIsbnBD.Length = 18 Then NormalizarIsbnBD = NormalizarIsbnBD.Substring(0, 13)

        ' Results are a 13-character string or "". A 13-character value is returned whether or not
        ' it starts with 978, and any other length gives "".
        If NormalizarIsbnBD.Length = 13 AndAlso NormalizarIsbnBD.Substring(0, 3) = "978" Then
            Return NormalizarIsbnBD
        ElseIf NormalizarIsbnBD.Length = 10 Then
            Dim sinDigitoControl As String = "978" & NormalizarIsbnBD.Substring(0, 9)
            Dim suma As Integer = 0

            For indice As Integer = 0 To 11
                suma += Integer.Parse(sinDigitoControl.Substring(indice, 1), CultureInfo.InvariantCulture) * If(indice Mod 2 = 0, 1, 3)
            Next

            ' EAN-13 check digit, with weights alternating 1 and 3. Example: ISBN-10 0306406152
            ' gives 978030640615, whose weighted sum is 93, so the digit is (10-3) mod 10 = 7,
            ' giving 9780306406157.
            Dim digitoControl As Integer = (10 - suma Mod 10) Mod 10

            ' The original ISBN-10 check character, including X, is discarded and recomputed for
            ' the 978 form.
            Return sinDigitoControl & digitoControl.ToString(CultureInfo.InvariantCulture)
        Else
            If NormalizarIsbnBD.Length = 13 Then Return NormalizarIsbnBD Else Return ""
        End If

    End Function

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
    End Sub
#End Region 'Controles

    Private Class RegistroTemp
        Public Codigo As String
        Public Titulo As String
    End Class
End Class
