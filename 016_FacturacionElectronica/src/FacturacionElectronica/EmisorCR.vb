Namespace FacturacionElectronica
''' <summary>
''' Issuer of a Costa Rica document, in the order EnviarFacturaCR reads the company row; the
''' invoice and ticket XML write these fields.
''' </summary>
Public Class EmisorCR
    Public Sub New(pNombre As String, pIdentificacion_Tipo As String, pIdentificacion_Numero As String,
                   pUbicacion_Provincia As String, pUbicacion_Canton As String, pUbicacion_Distrito As String,
                   pUbicacion_Barrio As String, pUbicacion_OtrasSenas As String, pTelefono_CodigoPais As String,
                   pTelefono_Numero As String, pCorreoElectronico As String)
        Me.Nombre = pNombre
        Me.Identificacion_Tipo = pIdentificacion_Tipo
        Me.Identificacion_Numero = pIdentificacion_Numero
        Me.Ubicacion_Provincia = pUbicacion_Provincia
        Me.Ubicacion_Canton = pUbicacion_Canton
        Me.Ubicacion_Distrito = pUbicacion_Distrito
        Me.Ubicacion_Barrio = pUbicacion_Barrio
        Me.Ubicacion_OtrasSenas = pUbicacion_OtrasSenas
        Me.Telefono_CodigoPais = pTelefono_CodigoPais
        Me.Telefono_Numero = pTelefono_Numero
        Me.CorreoElectronico = pCorreoElectronico
    End Sub
    Public Property Nombre As String
    Public Property Identificacion_Tipo As String
    Public Property Identificacion_Numero As String
    Public Property Ubicacion_Provincia As String
    Public Property Ubicacion_Canton As String
    Public Property Ubicacion_Distrito As String
    Public Property Ubicacion_Barrio As String
    Public Property Ubicacion_OtrasSenas As String
    Public Property Telefono_CodigoPais As String
    Public Property Telefono_Numero As String
    Public Property CorreoElectronico As String
End Class

''' <summary>
''' Receiver of a document, as the three senders build it from the customer row (or the
''' anonymous customer): name, identification, phone and mail.
''' </summary>
Public Class ReceptorCR
    Public Sub New(pNombre As String, pIdentificacion_Tipo As String, pIdentificacion_Numero As String,
                   pTelefono_CodigoPais As String, pTelefono_Numero As String, pCorreoElectronico As String)
        Me.Nombre = pNombre
        Me.Identificacion_Tipo = pIdentificacion_Tipo
        Me.Identificacion_Numero = pIdentificacion_Numero
        Me.Telefono_CodigoPais = pTelefono_CodigoPais
        Me.Telefono_Numero = pTelefono_Numero
        Me.CorreoElectronico = pCorreoElectronico
    End Sub
    Public Property Nombre As String
    Public Property Identificacion_Tipo As String
    Public Property Identificacion_Numero As String
    Public Property Telefono_CodigoPais As String
    Public Property Telefono_Numero As String
    Public Property CorreoElectronico As String
End Class

Public Class ReceptorCH
    Inherits ReceptorCR
    Public Sub New(nombre As String, tipo As String, numero As String, codigoPais As String, telefono As String, correo As String)
        MyBase.New(nombre, tipo, numero, codigoPais, telefono, correo)
    End Sub
End Class

Public Class ReceptorEC
    Inherits ReceptorCH
    Public Sub New(nombre As String, tipo As String, numero As String, codigoPais As String, telefono As String, correo As String)
        MyBase.New(nombre, tipo, numero, codigoPais, telefono, correo)
    End Sub
End Class
End Namespace
