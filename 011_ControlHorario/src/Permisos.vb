''' <summary>
''' One permission of an employee: the program (dll), its window and the button it opens. Two permissions are the same
''' when the three match, as List.Contains needs to tick the tree's nodes.
''' </summary>
Public Class Permisos
    Public ReadOnly dll As String
    Public ReadOnly formulario As String
    Public ReadOnly boton As String

    Public Sub New(dll As String, formulario As String, boton As String)
        Me.dll = dll
        Me.formulario = formulario
        Me.boton = boton
    End Sub

    Public Overrides Function Equals(obj As Object) As Boolean
        Dim otro = TryCast(obj, Permisos)
        Return otro IsNot Nothing AndAlso otro.dll = dll AndAlso otro.formulario = formulario AndAlso otro.boton = boton
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return (dll & "|" & formulario & "|" & boton).GetHashCode()
    End Function
End Class
