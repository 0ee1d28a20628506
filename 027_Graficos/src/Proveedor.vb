''' <summary>
''' Stores five strings, set once through the constructor and read back through read-only
''' properties, so an instance's values cannot change after it is built.
''' </summary>
Public Class Proveedor
    Dim _codigo As String

    Dim _nombre As String

    Dim _imagen As String

    Dim _color As String

    Dim _codigoCliente As String

    ''' <summary>
    ''' Arguments are stored positionally in field order with no checks, so Nothing or empty strings
    ''' are kept and returned unchanged by the properties.
    ''' </summary>
    Public Sub New(cod As String, nombre As String, imagen As String, color As String, codigocliente As String)
        _codigo = cod
        _nombre = nombre
        _imagen = imagen
        _color = color
        _codigoCliente = codigocliente
    End Sub

    Public ReadOnly Property codigo As String
        Get
            Return _codigo
        End Get
    End Property

    Public ReadOnly Property nombre As String
        Get
            Return _nombre
        End Get
    End Property

    Public ReadOnly Property imagen As String
        Get
            Return _imagen
        End Get
    End Property

    Public ReadOnly Property color As String
        Get
            Return _color
        End Get
    End Property
    Public ReadOnly Property codigoCliente As String
        Get
            Return _codigoCliente
        End Get
    End Property

End Class
