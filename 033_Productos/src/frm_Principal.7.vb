' Holds two private record-like classes nested in the form, each taking five strings in its
' constructor and handing them back through read-only properties; nothing in them validates,
' transforms or later changes the values.
Partial Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' It has the same shape as Seccion but is a separate type, so neither can be passed where
    ''' the other is expected.
    ''' </summary>
    Private Class Proveedor
        ''' <summary>
        ''' Assigned only by the constructor below, so each instance keeps the five strings it was
        ''' built with for its whole life.
        ''' </summary>
        Private _firstValue As String
        Private _secondValue As String
        Private _thirdValue As String
        Private _fourthValue As String
        Private _fifthValue As String

        ''' <summary>
        ''' Arguments are positional, unchecked and read-only afterwards, as in Seccion.
        ''' </summary>
        Public Sub New(first As String, second As String, third As String, fourth As String, fifth As String)
            _firstValue = first
            _secondValue = second
            _thirdValue = third
            _fourthValue = fourth
            _fifthValue = fifth
        End Sub

        ''' <summary>
        ''' codigo and nombre return the first and second constructor arguments and match Seccion's
        ''' property names, while the remaining three properties use names that differ from
        ''' Seccion's.
        ''' </summary>
        Public ReadOnly Property codigo As String
            Get
                Return _firstValue
            End Get
        End Property

        Public ReadOnly Property nombre As String
            Get
                Return _secondValue
            End Get
        End Property

        Public ReadOnly Property ThirdValue As String
            Get
                Return _thirdValue
            End Get
        End Property

        Public ReadOnly Property FourthValue As String
            Get
                Return _fourthValue
            End Get
        End Property

        Public ReadOnly Property FifthValue As String
            Get
                Return _fifthValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Mirrors Proveedor field for field, but its last three properties are named ThirdItem,
    ''' FourthItem and FifthItem rather than ThirdValue, FourthValue and FifthValue.
    ''' </summary>
    Private Class Seccion
        Private _firstField As String
        Private _secondField As String
        Private _thirdField As String
        Private _fourthField As String
        Private _fifthField As String

        ''' <summary>
        ''' Stores each argument as given, Nothing included, so a property returns Nothing whenever
        ''' its matching argument was Nothing.
        ''' </summary>
        Public Sub New(first As String, second As String, third As String, fourth As String, fifth As String)
            _firstField = first
            _secondField = second
            _thirdField = third
            _fourthField = fourth
            _fifthField = fifth
        End Sub

        Public ReadOnly Property codigo As String
            Get
                Return _firstField
            End Get
        End Property

        Public ReadOnly Property nombre As String
            Get
                Return _secondField
            End Get
        End Property

        Public ReadOnly Property ThirdItem As String
            Get
                Return _thirdField
            End Get
        End Property

        Public ReadOnly Property FourthItem As String
            Get
                Return _fourthField
            End Get
        End Property

        Public ReadOnly Property FifthItem As String
            Get
                Return _fifthField
            End Get
        End Property
    End Class
End Class
