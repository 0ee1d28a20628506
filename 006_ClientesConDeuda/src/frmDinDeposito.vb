' Shows a dialog with one customer's name and current debt, read from the clientes table by the id
' given to the constructor, and pre-fills the amount box with that debt. The constructor creates
' the colour helper before lanzarPrincipal, because lanzarPrincipal uses it right after
' InitializeComponent. Accepting parses the edited text into Amount and sets DialogResult to OK.
' Cancelling leaves Amount at 0.
Imports System.Data.OleDb
Imports Utilidades
Imports CustomerDebtSupport

Public Class frmDinDeposito
    Inherits System.Windows.Forms.Form

    Private oColores As Colorear
    Private idCliente As Long

    'Creo una conexion de BD
    Private _midb As Utilidades.ConexionBD = New Utilidades.ConexionBD(SharedState.DatabaseConnection)

    Friend Amount As Double = 0 'Cantidad Introducida a la salida
    'Identifico el cliente al que realizo la salida de efectivo
    Public Sub New(posicion As Point, tamaño As Size, cliente As Long)

        '------------Variable para los colores del formulario.
        oColores = New Utilidades.Colorear(SharedState.DatabaseConnection, SharedState.DefaultLanguageCode, SharedState.ImageFolder, Reflection.Assembly.GetExecutingAssembly().GetName().Name _
                                      & "Color" & Me.GetType.ToString)


        ' The id is stored here but only used later, when the Load event runs mostrarDatosCliente.
        idCliente = cliente
        lanzarPrincipal(tamaño, posicion)
        activarTraductor()
    End Sub


    Private Sub activarTraductor()
        ' Translation runs after lanzarPrincipal, so the controls already exist, and only when
        ' ReportPath is not "ES".
        If (SharedState.ReportPath <> "ES") Then
            'Traducimos la ventana 
            SharedState.Language = New Utilidades.Idiomas
            SharedState.Language.TraducirFormulario(SharedState.DatabaseConnection, Me)
        End If
    End Sub


    Public Sub lanzarPrincipal(ByVal tamaño As Size, posicion As Point)

        InitializeComponent()

        'Coloreo los botones del formulario
        oColores.ColorearFormulario(Me)

        'Redimensiona
        SharedState.Resizer.CambiarTamaño(Me, Width, Height, tamaño.Width, tamaño.Height, True)

        'Posiciona
        Top = posicion.Y
        Left = posicion.X


    End Sub

    Private Sub frmDinDeposito_Load(sender As Object, e As EventArgs) Handles Me.Load
        mostrarDatosCliente()
    End Sub

    Public Sub mostrarDatosCliente()

        Dim dr As DataTableReader 'Este datareader solo almacenara una fila

        'Selecciono el cliente
        dr = _midb.ConsultaBD_DataTableReader("SELECT Id, Nombrecliente, Apellidos, Suplidos, Deuda, Telefono, Movil FROM clientes where ID=" & idCliente)

        ' If no customer has this id, the label and text box keep their designer values.
        If dr.Read Then
            lblNomclienteDindep.Text = dr.Item("Nombrecliente") & " " & dr.Item("Apellidos")
            ' A null Deuda is shown as 0, with SharedState.MaxRows digits after the decimal point.
            Me.txtDinDep.Text = FormatNumber(IIf(IsDBNull(dr.Item("Deuda")) = True, 0, dr.Item("Deuda")), SharedState.MaxRows)
        End If

        dr.Close()

    End Sub


    Private Sub cmdAceptarDinDep_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptarDinDep.Click
        ' If the text is not numeric, CDbl raises an exception before DialogResult is set.
        Amount = CDbl(Me.txtDinDep.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancelarDinDep_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelarDinDep.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
