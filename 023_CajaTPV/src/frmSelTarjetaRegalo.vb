''' <summary>
''' Dialog that asks for a gift card voucher number, looks it up in tpv_tarjetasregalo and closes
''' with OK when the card can be redeemed. The caller reads idvale and importevale after the dialog
''' closes, and Cancel zeroes both. A spent card has its invoice looked up in tpv_facturas, and its
''' number, date, time and employee are shown in Panel2. The constructor creates the colouring
''' helper before lanzarPrincipal, which needs it.
''' </summary>
Public Class frmSelTarjetaRegalo

    Private dcolores As Utilidades.Colorear

    Friend idvale As Long = 0
    Friend importevale As Double = 0
    Public Sub New(posicion As Point, tamaño As Size)
        MyBase.New()

        dcolores = New Utilidades.Colorear(conTPV, appTPV, GParam, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & cVersion & Me.GetType.ToString)

        lanzarPrincipal(tamaño, posicion)

        Me.TraducirFormulario()

    End Sub

    Private Sub TraducirFormulario()
        ' Translation runs only when the application language is not Castellano, the language the
        ' form is built in.
        If Idioma_App <> "Castellano" Then
            GTraducciones = New Utilidades.Idiomas
            GTraducciones.TraducirFormulario(conTPV, Me)
        End If

    End Sub

    Public Sub lanzarPrincipal(ByVal tamaño As Size, ByVal posicion As Point)
        InitializeComponent()
        dcolores.ColorearFormulario(Me)
        ' The form is scaled from its designed size to the requested size before being placed at
        ' the given position.
        DimensionVentana.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, True)
        Me.Top = posicion.Y
        Me.Left = posicion.X
    End Sub

    Private Sub cmdAplicaTRegalo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAplicaTRegalo.Click
        Dim aux1 As Long
        Dim empleado As String
        Dim fecha As String
        Dim caduc As Date

        If txtnumVale.Text.Length > 0 Then
            aux1 = 0
            fecha = ""
            empleado = ""
            caduc = #1/1/2000#
            ' aux1 is changed only when LeerVale finds a card with no balance left, so aux1 > 0
            ' separates a spent card from a missing or expired one.
            If LeerVale(CLng(txtnumVale.Text), aux1, fecha, empleado, caduc) Then
                idvale = CLng(txtnumVale.Text)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                If aux1 > 0 Then
                    Panel2.Visible = True
                    lblFactura.Text = aux1
                    lblEmpleado.Text = empleado
                    lblFecha.Text = fecha
                    lblCaducidad.Text = caduc.ToShortDateString
                    ' The date 1/1/2005 is treated as no expiry, matching the check in LeerVale.
                    If caduc = #1/1/2005# Then
                        lblCaducidad.Text = "Sin Caducidad"
                    End If
                Else
                    Panel2.Visible = False
                End If
                frNoExisteVale.Visible = True
                txtnumVale.Focus()
            End If
        Else
            MsgBox("Tiene que introducir el número de vale de la Tarjeta Regalo...", MsgBoxStyle.Information, "")
            txtnumVale.Focus()
        End If
    End Sub

    Private Function LeerVale(ByVal nvale As Long, ByRef facvale As Long, ByRef descripcion As String, _
    ByRef empleado As String, ByRef caducidad As Date) As Boolean
        ' Returns True only when the row exists, importe is above zero and fcaduc is 1/1/2005 or
        ' not yet past. For example, importe 20 with a past fcaduc returns False with facvale
        ' still 0, so the caller hides Panel2.
        LeerVale = False

        Dim cadena As String
        cadena = "select * from tpv_tarjetasregalo where codigo=" & nvale
        Dim DR As DataTableReader


        DR = Consultas.ConsultaBD_DataTableReader(cadena)
        If DR.Read Then
            If Not IsDBNull(DR("importe")) Then
                If DR("importe") > 0 Then
                    'existe y no esta cobrado, se cobra
                    caducidad = DR("fcaduc")
                    If caducidad = #1/1/2005# Or caducidad >= Now Then
                        importevale = DR("importe")
                        LeerVale = True
                    End If
                Else
                    'está cobrado
                    caducidad = DR("fcaduc")
                    ' For a spent card, the invoice number is returned through facvale and then
                    ' used to fetch the invoice details.
                    facvale = DR("numfactura")
                    cadena = "select numfactura, fecha, hora, nombre from tpv_facturas where numfactura=" & facvale
                    DR = Consultas.ConsultaBD_DataTableReader(cadena)
                    If DR.Read Then
                        descripcion = DR("fecha") & "  " & DR("hora")
                        empleado = DR("nombre")
                    End If

                End If
            End If
        End If
        DR.Close()

    End Function

    Private Sub txtnumVale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnumVale.GotFocus
        txtnumVale.BackColor = Color.Yellow
        txtnumVale.SelectAll()
    End Sub

    Private Sub txtnumVale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumVale.KeyPress
        Dim com As New Utilidades.Comprobaciones
        ' Each typed character is replaced by whatever textoNumerico returns for it.
        e.KeyChar = com.textoNumerico(e.KeyChar, sender, True)

    End Sub

    Private Sub cmdCancelaTRegalo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelaTRegalo.Click
        ' Zeroed so a caller reading these fields after Cancel finds no voucher.
        idvale = 0
        importevale = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub txtnumVale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnumVale.LostFocus
        txtnumVale.BackColor = Color.White
    End Sub


End Class
