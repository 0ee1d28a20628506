Imports System.Data.OleDb

''' <summary>
''' The till's new-customer window (023 frmCobrar): this part's customer form opened on a new customer at the till's
''' place and size; once the customer is saved it closes with OK and Valor holds the new customer's code.
''' </summary>
Public Class frmAltaClientesCaja
    Inherits frm_Principal

    Public Valor As String = ""

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idioma As String, ByVal tamaño As Size,
                   ByVal usuario As Object, ByVal idAliquota As Object, ByVal aliquota As String, ByVal posicion As Point)
        MyBase.New(conexion, disco, proc, New Redimensionar(conexion, disco, proc), idioma)
        StartPosition = FormStartPosition.Manual
        Location = posicion
        Size = tamaño
    End Sub

    Private Sub NuevoAlMostrar(sender As Object, e As EventArgs) Handles Me.Shown
        NewClientButton.PerformClick()
    End Sub

    ''' <summary>A saved customer hides the save panel (RefrescarVista); a refused one leaves it up.</summary>
    Private Sub DevolverAlGuardar(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Not fm_boton.Visible Then
            Valor = txtcodigo.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
