Imports Utilidades

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmOpcionesCaja
    Inherits System.Windows.Forms.Form

    Dim g_conn As Empresa
    Dim cCrearColor As Colorear
    Dim codCliente As String = "" 'Codigo del cliente con el que estamos trabajando
    ''' <summary>
    ''' These initialisers copy the global employee codes once, when the form is built; later
    ''' changes to the globals do not reach this form.
    ''' </summary>
    Dim xCodTrabajador As Long = CodEmpleadoLogado 'Codigo del Trabajador Logado
    Dim xCodTrabajadorCambio As Long = CodEmpleadoCambio 'Codigo del Trabajador Cambio de Turno
    Dim xCodTrabajadorNuevo As Long = CodTrabajadorNuevo
    Dim queOpcion As Integer 'Con esta variable sabemos que opcion del menu de la caja ha utilizado el material
    Dim nValor1 As Integer
    Dim nValor2 As Integer

    Private principal1 As Utilidades.Utilidades1

    Private components As System.ComponentModel.IContainer

#Region "Declaraciones"
    ''' <summary>
    ''' Order matters: controls exist only after InitializeComponent, and colouring, resizing and
    ''' translation all act on them. The emp argument is stored last, so none of those steps can use
    ''' g_conn.
    ''' </summary>
    Sub New(posicion As Point, tamaño As Size, emp As Object)

        esBoleta = (ModuloCajaRapida <> 0)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cCrearColor = New Colorear(g_conn6, g_conn4, g_conn5, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & Me.GetType.ToString)
        lanzarPrincipal(tamaño, posicion)
        Traduccion()

        ' emp is declared as Object; an argument that cannot be converted to Empresa fails here at
        ' run time.
        g_conn = emp

        ' The caption is copied after Traduccion, so the window shows the translated title.
        Me.Text = lblTitulo.Text


    End Sub

    Private Sub Traduccion()

#Region "Traducción"
        ' The c_idEmp_Lansatix company never gets a translation pass.
        If g_Empresa <> c_idEmp_Lansatix Then
            ' This is a bit test on g_Idioma, not an equality check. Any value with bit 4 set
            ' leaves the form untranslated.
            If g_Idioma And 4 Then  'El 4 es que el idioma es Castellano
            Else
                gi_Idioma = New Utilidades.Idiomas

                gi_Idioma.TraducirFormulario(g_conn6, Me)

            End If
        End If
#End Region
    End Sub
    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point)
        DimensionarBotones()

        cCrearColor.ColorearFormulario((Me))
        ' Scaling starts from the current Width and Height, so it runs after the buttons are
        ' sized. The position is set afterwards.
        g_AdminInternas.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, g_EstableceTamaño)

        Me.Top = posicion.Y
        Me.Left = posicion.X


    End Sub
#End Region

End Class
