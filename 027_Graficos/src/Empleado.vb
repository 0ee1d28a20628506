''' <summary>
''' Holds one employee's seven text values: the constructor stores each argument in a private field,
''' and each read-only property returns its field, so the values stay fixed after construction.
''' </summary>
Public Class Empleado
    ''' <summary>
    ''' Arguments are positional and all of type String, so swapping two of them still compiles and
    ''' is stored silently; no argument is checked, so Nothing or empty text is kept as given.
    ''' </summary>
    Public Sub New(ByVal cod As String, ByVal nombre As String, ByVal apellidos As String, ByVal imagen As String, ByVal color As String, ByVal codigocliente As String, ByVal contraseña As String)
        Me.ce_codigo = cod
        Me.ce_nombre = nombre
        Me.ce_apellidos = apellidos
        Me.ce_imagen = imagen
        Me.ce_color = color
        Me.ce_codigoCliente = codigocliente
        Me.ce_contraseña = contraseña
    End Sub
    Public ReadOnly Property codigo As String
        Get
            Return Me.ce_codigo
        End Get
    End Property
    Public ReadOnly Property nombre As String
        Get
            Return Me.ce_nombre
        End Get
    End Property
    Public ReadOnly Property apellidos As String
        Get
            Return Me.ce_apellidos
        End Get
    End Property
    Public ReadOnly Property imagen As String
        Get
            Return Me.ce_imagen
        End Get
    End Property
    Public ReadOnly Property color As String
        Get
            Return Me.ce_color
        End Get
    End Property
    Public ReadOnly Property codigoCliente As String
        Get
            Return Me.ce_codigoCliente
        End Get
    End Property
    Public ReadOnly Property contraseña As String
        Get
            Return Me.ce_contraseña
        End Get
    End Property
    ''' <summary>
    ''' These fields are written only in the constructor, since no property has a setter.
    ''' </summary>
    Private ce_codigo As String
    Private ce_nombre As String
    Private ce_apellidos As String
    Private ce_imagen As String
    Private ce_color As String
    Private ce_codigoCliente As String
    Private ce_contraseña As String
End Class
