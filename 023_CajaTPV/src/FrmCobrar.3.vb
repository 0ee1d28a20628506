' Gives the code that opened the payment form read-only access to its outcome, and lets the
' keyboard drive payment. The properties return private fields that the rest of the class fills
' in, such as the ticket number, the payment type code, the amount handed over, the total and the
' change. The cancel handler closes the form with a Cancel result. The key handler maps twelve
' keypad keys, in order, to the entries of wFormasPago through SeleccionFPago, and uses NumPad8 to
' finish the sale.
Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class frmCobrar
    Inherits System.Windows.Forms.Form

#Region "Propiedades"
    ''' <summary>
    ''' Each property only returns a field and does no work of its own, so a value is only as
    ''' current as the last code in the class that set its field.
    ''' </summary>
    Public ReadOnly Property NroTicketCajon() As String
        Get
            NroTicketCajon = wNroTicket
        End Get
    End Property
    Public ReadOnly Property FueAbono() As Boolean
        Get
            FueAbono = wFueAbono
        End Get
    End Property
    Public ReadOnly Property FueDeuda() As Boolean
        Get
            FueDeuda = bFueDeuda
        End Get
    End Property
    'Pagar pedidos en deuda
    Public ReadOnly Property NumFacturaReal() As Long
        Get
            NumFacturaReal = wNumeroFacturaReal
        End Get
    End Property
    Public ReadOnly Property FormaPago() As String
        Get
            FormaPago = wCodTipoPago
        End Get
    End Property
    Public ReadOnly Property Entrega() As Double
        Get
            Entrega = wEntrega
        End Get
    End Property
    Public ReadOnly Property Total() As Double
        Get
            Total = dblTotalFac
        End Get
    End Property
    Public ReadOnly Property Devolucion() As Double
        Get
            Devolucion = wDevolucion
        End Get
    End Property
    Public ReadOnly Property FueBoleta() As Boolean
        Get
            FueBoleta = Boleta
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Both the return and exit buttons share this handler, so the caller of ShowDialog sees Cancel
    ''' for either one.
    ''' </summary>
    Private Sub cmdVolverAlbaran_Click_1(sender As Object, e As EventArgs) Handles cmdVolverAlbaran.Click, cmdSalirCobrar.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub CobrarPorTeleclado(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' This sets SuppressKeyPress to True only for Multiply, so a focused text box never
        ' receives the '*' character, while the other mapped keys still pass their character
        ' through.
        e.SuppressKeyPress = e.KeyValue = Keys.Multiply
        Select Case e.KeyValue
            Case Keys.Multiply
                'tecla 1
                If wFormasPago.Count > 0 Then
                    With wFormasPago(0)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.Subtract 'tecla 2
                If wFormasPago.Count > 1 Then
                    With wFormasPago(1)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.Add 'tecla 3
                If wFormasPago.Count > 2 Then
                    With wFormasPago(2)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.Enter 'tecla 4
                If wFormasPago.Count > 3 Then
                    With wFormasPago(3)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad0 'tecla 5
                If wFormasPago.Count > 4 Then
                    With wFormasPago(4)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad1 'tecla 6
                If wFormasPago.Count > 5 Then
                    With wFormasPago(5)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad2 'tecla 7
                If wFormasPago.Count > 6 Then
                    With wFormasPago(6)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad3 'tecla 8
                If wFormasPago.Count > 7 Then
                    With wFormasPago(7)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad4 'tecla 9
                If wFormasPago.Count > 8 Then
                    With wFormasPago(8)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            ' NumPad5 to NumPad7 reach the tenth to twelfth payment methods, which is the most
            ' this handler can select.
            Case Keys.NumPad5
                If wFormasPago.Count > 9 Then
                    With wFormasPago(9)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad6
                If wFormasPago.Count > 10 Then
                    With wFormasPago(10)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad7
                If wFormasPago.Count > 11 Then
                    With wFormasPago(11)
                        SeleccionFPago(.NombreFPago, .AbrevTipoPago)
                    End With
                End If
            Case Keys.NumPad8
                ' PerformClick runs the same handler as clicking the finish button, so keyboard
                ' and mouse follow the same checkout path.
                cmdTerminarVenta.PerformClick()

            Case Else
                ' For keys with no case, only Divide is suppressed. It falls here and is swallowed
                ' without selecting anything, while all other keys reach the control unchanged.
                e.SuppressKeyPress = e.KeyValue = Keys.Divide
        End Select

    End Sub
End Class
