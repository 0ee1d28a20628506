' Holds the issuer's name, identification, location, series, phone and email as plain properties
' filled by a single constructor.
Imports System
Imports System.Xml.Serialization

Namespace FacturacionElectronica
Public Class EmisorEC

    ''' <summary>
    ''' Copies each argument into its property. Ubicacion_Barrio has no parameter and stays Nothing
    ''' until it is set. Telefono_Numero is an Integer, so leading zeros in the phone number are not
    ''' kept.
    ''' </summary>
    Sub New(pNombre As String, pIdentificacion_Tipo As String, pIdentificacion_Numero As String, pUbicacion_Direccion As String,
            pUbicacion_Ciudad As String, pUbicacion_Provincia As String, _serie As String, pTelefono_CodigoPais As String, pTelefono_Numero As Integer, pCorreoElectronico As String)
        Me.Nombre = pNombre
        Me.Identificacion_Tipo = pIdentificacion_Tipo
        Me.Identificacion_Numero = pIdentificacion_Numero
        Me.Ubicacion_Direccion = pUbicacion_Direccion
        Me.Ubicacion_Ciudad = pUbicacion_Ciudad
        Me.Ubicacion_Provincia = pUbicacion_Provincia
        Me.serie = _serie
        Me.Telefono_CodigoPais = pTelefono_CodigoPais
        Me.Telefono_Numero = pTelefono_Numero
        Me.CorreoElectronico = pCorreoElectronico
    End Sub

    Property Nombre As String
    Property Identificacion_Tipo As String
    Property Identificacion_Numero As String
    Property Ubicacion_Direccion As String
    Property Ubicacion_Ciudad As String
    Property Ubicacion_Provincia As String
    Property Ubicacion_Barrio As String
    Property serie As String
    Property Telefono_CodigoPais As String
    Property Telefono_Numero As Integer
    Property CorreoElectronico As String

End Class
End Namespace
