' The licence notice in the two other shapes 023_CajaTPV opens it with: from the options menu with the licence's
' figures (business lines, tills, users, operators, company), and from payment with the expired modules.
Namespace Avisos
    Partial Public Class frmModCaducado

        Public Sub New(ByVal lineasNegocio As Integer, ByVal cajas As Integer, ByVal usuarios As Integer, ByVal operarios As Integer, ByVal razonSocial As String)
            Me.New(CType(Nothing, System.Data.OleDb.OleDbConnection), "", "", CType(Nothing, Global.Utilidades.Redimensionar), "")
            lblMensaje.Text &= vbCrLf & razonSocial & ": " & lineasNegocio & " / " & cajas & " / " & usuarios & " / " & operarios
        End Sub

        Public Sub New(ByVal puerto As String, ByVal servidor As String, ByVal ruta As String, ByVal clave As String, ByVal modulos As String)
            Me.New(CType(Nothing, System.Data.OleDb.OleDbConnection), "", "", CType(Nothing, Global.Utilidades.Redimensionar), "")
            If modulos <> "" Then lblMensaje.Text &= vbCrLf & modulos
        End Sub

    End Class
End Namespace
