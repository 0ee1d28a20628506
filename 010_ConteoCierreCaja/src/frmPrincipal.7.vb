' Code for a cash-closing form that keeps the database connection, user, language, sizing and
' color state shared by its methods. lanzarPrincipal prepares the form in a fixed order: it loads
' data, applies colors, resizes, stores the resulting size and translates the controls.
' InsertarCierreCajas works out the next closing number, inserts the closing record and then
' stamps that number on six related tables. CargarDatosMigracion sets migrado and sCajeroFactura
' from the first row of a query. Instance keeps a single shared form.
Imports Utilidades.Colorear
Imports Utilidades.Redimensionar
Imports Utilidades
Imports System.Data.OleDb
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query and write in these methods goes through this connection wrapper.
    ''' </summary>
    Private bd As ConexionBD
    Private sUsuario As String
    ''' <summary>
    ''' Set by CargarDatosMigracion, together with sCajeroFactura.
    ''' </summary>
    Private migrado As Boolean
    Private sCajeroFactura As String
    Private conexionBDAccess As OleDbConnection
    Private constantesRedimen As Redimensionar
    Private constantesColore As Colorear
    ''' <summary>
    ''' Both sizes are first filled through ObtenerDimensiones in lanzarPrincipal, then replaced by
    ''' the form's size after resizing.
    ''' </summary>
    Private ancho_orig As Double
    Private alto_orig As Double
    Private sIdioma As String
    Private traductorIdiomas As Idiomas
    'COLORES DEL DISEÑO
    Private colores_DISEÑO_FOCO_Panel As System.Drawing.Color
    Private colores_DISEÑO_FOCO_boton As System.Drawing.Color
    Private sFormato As String
    ''' <summary>
    ''' Holds the form that Instance creates and then hands back on later calls.
    ''' </summary>
    Private Shared _selectedInstance As frmPrincipal

    ''' <summary>
    ''' migrado starts True, so a query with no row leaves it True with an empty cashier. A null or
    ''' empty id gives False. The Char_mas or Char_menos value gives True and takes the cashier from
    ''' the user column. Any other non-empty id leaves True with an empty cashier.
    ''' </summary>
    Public Sub CargarDatosMigracion()
        sCajeroFactura = ""
        migrado = True
        Dim rTablaFondo As DataTableReader
        rTablaFondo = bd.ConsultaBD_DataTableReader(My.Resources.selec_fond)
        If rTablaFondo.Read Then
            If IsDBNull(rTablaFondo.Item(My.Resources.Col_Id_fondo)) Then
                migrado = False
                sCajeroFactura = ""
            Else
                If rTablaFondo.Item(My.Resources.Col_Id_fondo) = "" Then
                    migrado = False
                    sCajeroFactura = ""
                End If
                If rTablaFondo.Item(My.Resources.Col_Id_fondo) = My.Resources.Char_mas Then
                    migrado = True
                    sCajeroFactura = rTablaFondo.Item(My.Resources.Col_usu_fondo)
                End If
                If rTablaFondo.Item(My.Resources.Col_Id_fondo) = My.Resources.Char_menos Then
                    migrado = True
                    sCajeroFactura = rTablaFondo.Item(My.Resources.Col_usu_fondo)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new number is the stored count plus one, or 1 when that count is null, so a stored 41
    ''' gives 42. If the query returns no row, the number stays 0.
    ''' </summary>
    Private Function InsertarCierreCajas(ByVal total_tarjetas As Long, ByVal suma_canon As Double) As Long
        Dim lCierreCaja As Long = 0
        Dim rDatReader As DataTableReader
        rDatReader = bd.ConsultaBD_DataTableReader(My.Resources.select_cierre_caja)
        If rDatReader.Read Then
            If IsDBNull(rDatReader.Item(My.Resources.Col_recuento)) Then
                lCierreCaja = 1
            Else
                lCierreCaja = rDatReader.Item(My.Resources.Col_recuento) + 1
            End If
        End If
        Dim sInsertCC As String = ""
        ' The statement is built from resource fragments, and each value is followed by a single
        ' quote.
        sInsertCC &= My.Resources.insert_cierre_caja & lCierreCaja & My.Resources.char_comilla_simple
        sInsertCC &= My.Resources.hoy & Date.Now.ToShortDateString & My.Resources.char_comilla_simple
        sInsertCC &= My.Resources.ahora & Date.Now.ToShortTimeString & My.Resources.char_comilla_simple
        Dim dTotal As Decimal = 0
        ' If the total box holds text that is not a number, such as "abc", 0 is stored instead.
        If Not Decimal.TryParse(txt_total.Text, dTotal) Then
            dTotal = 0
        End If
        sInsertCC &= My.Resources.cierre_caja_values3 & dTotal.ToString() & My.Resources.char_comilla_simple
        sInsertCC &= My.Resources.cierre_caja_values5 & total_tarjetas & My.Resources.char_comilla_simple
        sInsertCC &= My.Resources.cierre_caja_values4 & sUsuario & My.Resources.char_comilla_simple
        sInsertCC &= My.Resources.cierre_caja_valuesNull & suma_canon & My.Resources.char_comilla_simple
        bd.GrabacionBD("INSERT INTO " & My.Resources.cierre_caja & sInsertCC & ")")
        'MODIFICAMOS SALDO2000
        Dim campos As String = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        ' Each update is limited to this user's rows dated the day before, formatted with
        ' sFormato. The condition is rebuilt the same way for every table.
        Dim condicion As String = My.Resources.igual_space & sUsuario & My.Resources.igual_grado & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo2000 & " SET " & campos & " WHERE " & condicion)
        campos = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        condicion = My.Resources.igual_space & sUsuario & My.Resources.igual_grado & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo1000 & " SET " & campos & " WHERE " & condicion)
        campos = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        condicion = My.Resources.igual_space & sUsuario & My.Resources.igual_grado & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo0500 & " SET " & campos & " WHERE " & condicion)
        campos = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        condicion = My.Resources.igual_space & sUsuario & My.Resources.igual_grado & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo0200 & " SET " & campos & " WHERE " & condicion)
        campos = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        ' The last two tables use igual_grado2, while the first four use igual_grado.
        condicion = My.Resources.igual_space & sUsuario & My.Resources.igual_grado2 & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo0100 & " SET " & campos & " WHERE " & condicion)
        campos = My.Resources.set_recuento & lCierreCaja & My.Resources.char_comilla_simple
        condicion = My.Resources.igual_space & sUsuario & My.Resources.igual_grado2 & Format(Date.Now.AddDays(-1), sFormato) & My.Resources.coma
        bd.GrabacionBD("UPDATE " & My.Resources.saldo0050 & " SET " & campos & " WHERE " & condicion)
        ' The caller receives the same number that was written to the closing record and to the
        ' six tables.
        Return lCierreCaja
    End Function

    Private Sub Shown_1(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Controls.Find searches nested containers. Taking element 0 throws if no control has that
        ' name.
        Dim txt As TextBox = Controls.Find(My.Resources.Name_txtNumMonedas, True)(0)
        txt.Focus()
    End Sub

    Private Sub pulsaNumeros_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumMonedas.KeyPress
        ' A new Comprobaciones object handles each keystroke, and its result replaces the typed
        ' character.
        Dim comprobaciones As New Comprobaciones()
        e.KeyChar = comprobaciones.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub ImagenTitulo_Click(sender As Object, e As EventArgs) Handles ImagenTitulo.Click
        lblDll.Text = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        ' The value 1 converts to True.
        lblDll.Visible = 1
    End Sub

    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String) As frmPrincipal
        Get
            ' Only the first call uses the arguments. Later calls ignore them and bring the
            ' existing form to the front.
            If _selectedInstance Is Nothing Then
                _selectedInstance = New frmPrincipal(conexion, disco, proc, tamaño, idiomaTrad)
            Else
                _selectedInstance.Activate()
            End If
            Return _selectedInstance
        End Get
    End Property

    Public Sub lanzarPrincipal()
        ' Data is loaded before coloring. Reading the button color afterwards captures the colors
        ' that were just applied.
        CargarDatosIniciales()
        constantesColore.ColorearFormulario(Me)
        constantesRedimen.ObtenerDimensiones(ancho_orig, alto_orig)
        constantesRedimen.CambiarTamaño(Me, Me.Width, Me.Height, ancho_orig, alto_orig, 1)
        ' After CambiarTamaño, the current size becomes the base for any later resizing.
        ancho_orig = Me.Width
        alto_orig = Me.Height
        TraducirControlesDLL()
        colores_DISEÑO_FOCO_boton = constantesColore.Obtenercolorletra
        colores_DISEÑO_FOCO_Panel = cmd_Salir.FlatAppearance.BorderColor
    End Sub

    Private Sub TraducirControlesDLL()
        ' Translation runs only when the language differs from the Char_Espanol resource, and it
        ' uses the Access connection.
        If sIdioma <> My.Resources.Char_Espanol Then
            traductorIdiomas = New Idiomas()
            traductorIdiomas.TraducirFormulario(conexionBDAccess, Me)
        End If
    End Sub

End Class
