' Presents employees as touch-panel buttons so the user can pick one and hand it back to the
' caller. Construction builds the designer controls, colors and resizes the form, then reads every
' Empleados row into panel objects held in lista_Empleados. Load later attaches a click handler to
' each object and shows them. Clicking an employee stores its DebtItem in Valor and closes with
' DialogResult.OK, so callers should read Valor only after that result. Toggling the panel's
' ColorActivado writes the setting to the database and to SharedState.AllowCredit.
Imports System.Data.OleDb
Imports PanelTactil
Imports CustomerDebtSupport

Public Class frmEmpleados
    Dim Caja As Double
    Dim tkv As Double
    Dim lista_Empleados As List(Of Object)
    ''' <summary>
    ''' Field initializers run before the constructor body, so this styling helper is ready when
    ''' lanzarPrincipal colors the form and cargarColorDefecto picks defaults; its key joins the
    ''' assembly name, "Administracion" and this type's name.
    ''' </summary>
    Dim propiedades As Utilidades.Colorear = New Utilidades.Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "Administracion" & Me.GetType.ToString)

    Public Valor As Object
    Public Sub New(posicion As Point, tamaño As Size)
        lanzarPrincipal(tamaño, posicion)
        cargarTraduccion()
    End Sub
    ''' <summary>
    ''' Works like the other constructor, then shrinks the panel grid to 5 columns by 2 rows once
    ''' the list is loaded.
    ''' </summary>
    Public Sub New(posicion As Point, tamaño As Size, reducido As Boolean)
        lanzarPrincipal(tamaño, posicion)
        cargarTraduccion()
        If reducido Then
            Me.panelEmpleados.NumColumnasPanelInterno = 5
            Me.panelEmpleados.NumFilasPanelInterno = 2
        End If
    End Sub
    ''' <summary>
    ''' Builds one panel object per row, ordered by EMPL; the list is a new local, which
    ''' lanzarPrincipal stores in the field of the same name.
    ''' </summary>
    Public Function CargarListaEmpleados(bd As Utilidades.ConexionBD) As List(Of Object)
        Dim cont As Integer = 0
        Dim lista_Empleados As List(Of Object) = New List(Of Object)
        Dim i As Integer
        Dim sql As String = "SELECT * FROM Empleados ORDER BY EMPL"
        Dim consulta As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        Dim colorEmpleado As Color
        While consulta.Read()
            ' A stored color string longer than 11 characters is read as an integer ARGB value and
            ' forced to full opacity; otherwise the row's position picks a default, e.g. the
            ' eighth row has cont 7, giving index 7 Mod 5 = 2.
            If consulta(Utilidades.Tabla_Empleados.Color).ToString.Length > 11 Then
                colorEmpleado = Color.FromArgb(255, Color.FromArgb(CInt(consulta(Utilidades.Tabla_Empleados.Color))))
            Else
                i = cont Mod 5
                colorEmpleado = cargarColorDefecto(i)
            End If
            Dim empleado As SharedState.DebtItem = New SharedState.DebtItem(consulta(Utilidades.Tabla_Empleados.CodEmpleado).ToString, consulta(Utilidades.Tabla_Empleados.Nombre).ToString, consulta(Utilidades.Tabla_Empleados.NIF).ToString, consulta(Utilidades.Tabla_Empleados.Direccion).ToString, consulta(Utilidades.Tabla_Empleados.Telefono).ToString, consulta(Utilidades.Tabla_Empleados.Observaciones).ToString, consulta(Utilidades.Tabla_Empleados.CodigoBarrasFecha).ToString, 0)
            ' The caption takes at most the first 20 characters of NIF; a shorter or empty NIF
            ' is used whole.
            Dim objpanel As PanelTactil.ObjetoPanel = SharedState.CreatePanelObject(empleado, "",
                    CStr(IIf(IsDBNull(consulta(Utilidades.Tabla_Empleados.Direccion)), "", consulta(Utilidades.Tabla_Empleados.Direccion))),
                    SharedState.PrimaryColor, SharedState.SecondaryColor, colorEmpleado, CStr(consulta(Utilidades.Tabla_Empleados.Nombre) & "     " & Strings.Left(consulta(Utilidades.Tabla_Empleados.NIF).ToString, 20) & " "), True)
            lista_Empleados.Add(objpanel)
            cont += 1
        End While
        Return lista_Empleados
    End Function
    ''' <summary>
    ''' Each index from 0 to 4 yields the same background color from propiedades; any other index
    ''' leaves the default Color value.
    ''' </summary>
    Public Function cargarColorDefecto(indice As Integer) As Color
        Dim colorBoton As Color
        Select Case indice
            Case 0
                colorBoton = propiedades.ObtenercolorFondoBoton
            Case 1
                colorBoton = propiedades.ObtenercolorFondoBoton
            Case 2
                colorBoton = propiedades.ObtenercolorFondoBoton
            Case 3
                colorBoton = propiedades.ObtenercolorFondoBoton
            Case 4
                colorBoton = propiedades.ObtenercolorFondoBoton
        End Select
        Return colorBoton
    End Function

    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        InitializeComponent()
        ' Coloring happens before resizing, and the employee list is loaded before the form is
        ' placed at the requested position.
        propiedades.ColorearFormulario(Me)
        SharedState.Resizer.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, True)
        lista_Empleados = CargarListaEmpleados(SharedState.Database)
        Me.Top = posicion.Y
        Me.Left = posicion.X

    End Sub
    Private Sub cargarTraduccion()
        ' Translation is skipped only when SharedState.ReportPath equals "espanol".
        If SharedState.ReportPath <> "espanol" Then
            SharedState.Language.TraducirFormulario(SharedState.DatabaseConnection, Me)
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As System.EventArgs) Handles cmdSalir.Click
        ' Closes without a selection, leaving Valor unchanged.
        Me.DialogResult = DialogResult.None
        Me.Close()
    End Sub
    Private Sub frmEmpleados_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Panel coloring follows AllowCredit, and each employee button shows its image only when
        ' AllowCredit is True.
        panelEmpleados.ColorActivado = SharedState.AllowCredit
        cambiarPropiedadesPanel()
    End Sub

    Private Sub cambiarPropiedadesPanel()
        For Each empl As PanelTactil.ObjetoPanel In lista_Empleados
            empl.MostrarImagen = SharedState.AllowCredit = True
            ' Every button routes its click to cmdEmpleado_Valor, which receives the clicked panel
            ' object.
            AddHandler empl.ClickBoton, AddressOf cmdEmpleado_Valor
        Next
        panelEmpleados.MostrarLista(lista_Empleados)
    End Sub

    Private Sub cmdEmpleado_Valor(sender As Object, objeto As PanelTactil.ObjetoPanel)
        Dim panel As PanelTactil.ObjetoPanel = New PanelTactil.ObjetoPanel
        panel = objeto
        ' Valor gets the DebtItem built in CargarListaEmpleados, which the caller uses as the
        ' selected employee after DialogResult.OK.
        Dim empleado As SharedState.DebtItem = CType(panel.Valor, SharedState.DebtItem)
        Valor = empleado
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub panelEmpleados_ColorActivadoChanged(sender As Object, e As EventArgs) Handles panelEmpleados.ColorActivadoChanged
        ' The Boolean is concatenated as its text form into the COLOROCULTO assignment, which
        ' Update_BD_Local applies to the Tabla_FamiliasPadre.TablaBD table; AllowCredit is then
        ' set so the shared setting matches the saved choice.
        Dim sql As String = "SET COLOROCULTO=" & panelEmpleados.ColorActivado & ""
        SharedState.Database.Update_BD_Local(Utilidades.Tabla_FamiliasPadre.TablaBD, sql, SharedState.Notes, SharedState.ShowDetails, "", False, "", "", "", 0)
        SharedState.AllowCredit = panelEmpleados.ColorActivado
    End Sub
End Class
