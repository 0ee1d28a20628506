''' <summary>
''' Shows a touch panel of employees, a note box and three copy-count buttons. The constructor
''' colours, resizes, positions and translates the form, and loading it fills the panel and reads
''' the default copy count from the Configuracion table. Clicking an employee appends it to Valor,
''' and a copy button rewrites that table. After the dialog closes with OK or Cancel, the caller
''' reads Valor, Observacion and copias.
''' </summary>
Public Class frmRepartidor
    Dim colorear As Utilidades.Colorear
    Dim empleado As MG.cEmpleado
    ''' <summary>
    ''' Runs before the constructor body. MostrarListaEmpleados casts each item to
    ''' PanelTactil.ObjetoPanel.
    ''' </summary>
    Dim listEmpleados As List(Of Object) = MG.ObtenerListaEmpleados(MG.db_local)
    Public Observacion As String = ""
    ''' <summary>
    ''' Each employee click appends here, so clicking twice adds two entries. The label shows only
    ''' the latest.
    ''' </summary>
    Public Valor As New List(Of Object)
    ''' <summary>
    ''' CargarCopias replaces this value when the table holds a non-null CopiasPorDefecto.
    ''' </summary>
    Public copias As Integer = MG.numcopias
    Sub New(posicion As System.Drawing.Point, tamaño As System.Drawing.Size, _empleado As Object)

        colorear = New Utilidades.Colorear(MG.Conexion_Db, MG.DeterminarColorFormularios, MG.SkinActiva, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ":" & Me.GetType.ToString)
        Me.empleado = _empleado
        ' colorear must exist before this call, because lanzarPrincipal colours the form right
        ' after InitializeComponent.
        lanzarPrincipal(tamaño, posicion)
        CargarIdiomas()
    End Sub

    Private Sub CargarIdiomas()
        ''Cargar idiommas
        If (MG.Idioma_BDActivo <> "ESP") Then
            MG.Idiomas = New Utilidades.Idiomas
            MG.Idiomas.TraducirFormulario(MG.Conexion_Db, Me)
        End If
    End Sub

    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point)

        InitializeComponent()
        colorear.ColorearFormulario(Me)
        MM.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height)
        Me.Top = posicion.Y
        Me.Left = posicion.X

    End Sub


    Private Sub frmRepartidor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.MostrarListaEmpleados()
        CargarCopias()

    End Sub


    ''' <summary>
    ''' Paints all three buttons white, then highlights the stored count. A value outside 1–3 still
    ''' sets copias but highlights nothing, and a null value keeps copias unchanged. With no row at
    ''' all, one is inserted and 1 is assumed.
    ''' </summary>
    Sub CargarCopias()
        btnCopia1.BackColor = Color.White
        btnCopia2.BackColor = Color.White
        btnCopia3.BackColor = Color.White

        Dim sql As String = "SELECT CopiasPorDefecto FROM Configuracion"
        Dim reader As DataTableReader
        reader = MG.db_local.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            If IsDBNull(reader("CopiasPorDefecto")) = False Then
                copias = reader("CopiasPorDefecto")

                Select Case copias
                    Case 1
                        btnCopia1.BackColor = Color.Yellow
                    Case 2
                        btnCopia2.BackColor = Color.Yellow
                    Case 3
                        btnCopia3.BackColor = Color.Yellow
                End Select
            End If
        Else
            db_local.Insert_BD_Local("Configuracion", "CopiasPorDefecto", "", True, "")
            btnCopia1.BackColor = Color.Yellow
            copias = 1
        End If
    End Sub

    Private Sub MostrarListaEmpleados()
        For Each emp As PanelTactil.ObjetoPanel In listEmpleados
            emp.MostrarImagen = MG.mostrarimagen
            AddHandler emp.ClickBoton, AddressOf ClickEmpleado
        Next
        panelEmpleados.MostrarLista(listEmpleados)

    End Sub


    Private Sub ClickEmpleado(sender As Object, obj As PanelTactil.ObjetoPanel)
        Dim empObj As New PanelTactil.ObjetoPanel ''decimos que obj es como un empleado para poder acceder a sus propiedades
        empObj = DirectCast(obj, PanelTactil.ObjetoPanel)
        Dim emp As MG.cEmpleado = empObj.Valor
        ' The label shows the name plus at most two surname letters, e.g. "Ana" "Pérez" gives "Ana
        ' Pé". Math.Min keeps a shorter surname from making Substring fail.
        Valor.Add(emp)

        ''Mostramos en el label el empleado seleccionado
        lblNomEmpledo.Text = emp.Nombre & " " & emp.Apellidos.Substring(0, Math.Min(2, emp.Apellidos.Length))

    End Sub


    Private Sub Aceptar(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Only OK stores the note. Cancel leaves Observacion as it was.
        Observacion = txtObservacionesPedido.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancelar(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtObservacionesPedido_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtObservacionesPedido.GotFocus
        txtObservacionesPedido.BackColor = colorear.ObtenerColor_Foco
    End Sub
    Private Sub txtObservacionesPedido_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtObservacionesPedido.LostFocus
        txtObservacionesPedido.BackColor = colorear.ObtenercolorTextBox
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. The digit after "btnCopia" in the sender's name
    ''' becomes the value, e.g. btnCopia3 gives 3. The table is emptied before one row is inserted,
    ''' and CargarCopias then repaints the buttons.
    ''' </summary>
    Private Sub btnCopia1_Click(sender As Object, e As EventArgs) Handles btnCopia1.Click, btnCopia2.Click, btnCopia3.Click
        db_local.Delete_BD_Local("Configuracion", "", True)
        db_local.Insert_BD_Local("Configuracion", "(CopiasPorDefecto) VALUES (" & DirectCast(sender, Control).Name.Substring("btnCopia".Length) & ")", "", True, "")
        CargarCopias()
    End Sub


End Class
