Namespace BotonAyuda
    ''' <summary>
    ''' The help button dropped on the forms: opens the help page that WebAyuda names.
    ''' </summary>
    Public Class BotonAyuda
        Inherits Button

        Public Property WebAyuda As String

        Public Sub New()
            Text = "?"
            Size = New Size(40, 40)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If String.IsNullOrEmpty(WebAyuda) Then
                MsgBox("No existe ayuda para este proceso.", MsgBoxStyle.Information, "Ayuda")
            Else
                Try
                    Process.Start(WebAyuda)
                Catch ex As Exception
                    MsgBox("No se ha podido abrir la ayuda: " & WebAyuda, MsgBoxStyle.Information, "Ayuda")
                End Try
            End If
        End Sub
    End Class
End Namespace
