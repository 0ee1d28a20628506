Imports System.Data.OleDb
Imports Utilidades

Namespace Avisos
    ''' <summary>
    ''' The notice shown when the licence of the program, or of one of its modules, has expired.
    ''' </summary>
    Public Class frmModCaducado
        Inherits Form

        Protected ReadOnly lblMensaje As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Name = "lblMensaje"}
        Protected ReadOnly cmdAceptar As New Button With {.Dock = DockStyle.Bottom, .Height = 40, .Text = "Aceptar", .Name = "cmdAceptar", .DialogResult = DialogResult.OK}

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal redimensionar As Redimensionar, ByVal idioma As String)
            Text = "Licencia"
            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            Size = New Size(420, 200)
            lblMensaje.Text = "La licencia de este programa ha caducado." & vbCrLf & "Póngase en contacto con su distribuidor para renovarla."
            Controls.Add(lblMensaje)
            Controls.Add(cmdAceptar)
            AcceptButton = cmdAceptar
            If conexion IsNot Nothing Then
                Try
                    Dim oColorear As New Colorear(conexion, disco, proc, Name)
                    oColorear.ColorearFormulario(Me)
                    If idioma <> "" Then Call New Idiomas().TraducirFormulario(conexion, Me)
                Catch ex As Exception
                End Try
            End If
        End Sub
    End Class

    ''' <summary>
    ''' The notice shown when the edition's limit of records (customers, products ...) is reached.
    ''' </summary>
    Public Class frmAvisoLimite
        Inherits frmModCaducado

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal redimensionar As Redimensionar, ByVal idioma As String, ByVal limite As String)
            MyBase.New(conexion, disco, proc, redimensionar, idioma)
            Text = "Límite"
            lblMensaje.Text = "Se ha alcanzado el número máximo de registros de esta versión (" & limite & ")." & vbCrLf & "Para añadir más, amplíe su licencia."
        End Sub
    End Class
End Namespace
