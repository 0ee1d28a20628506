' Nests a private holder class in the main form that takes two strings in its constructor and
' exposes them only through read-only properties, with no setters in the class.
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    Private Class FormState
        Private _first As String
        Private _second As String

        ''' <summary>
        ''' Both values are stored as given, with no check for Nothing or empty text, so First and
        ''' Second return exactly what the caller passed.
        ''' </summary>
        Public Sub New(firstValue As String, secondValue As String)
            _first = firstValue
            _second = secondValue
        End Sub

        Public ReadOnly Property First As String
            Get
                Return _first
            End Get
        End Property

        Public ReadOnly Property Second As String
            Get
                Return _second
            End Get
        End Property
    End Class
End Class
