Imports Utilidades

Namespace FacturacionElectronica
''' <summary>
''' Holds issuer data as plain settable properties, with no validation of any value.
''' </summary>
Public Class EmisorCH
    ''' <summary>
    ''' Every property except Ubicacion_Barrio is set here. Ubicacion_Barrio stays Nothing until it
    ''' is assigned directly.
    ''' </summary>
    Public Sub New(pNombre As String,
                   pIdentificacion_Tipo As String,
                   pIdentificacion_Numero As String,
                   pUbicacion_Direccion As String,
                   pUbicacion_Ciudad As String,
                   pUbicacion_Comuna As String,
                   _giro As String,
                   pTelefono_CodigoPais As String,
                   pTelefono_Numero As Integer,
                   pCorreoElectronico As String)
        Me.Nombre = pNombre
        Me.Identificacion_Tipo = pIdentificacion_Tipo
        Me.Identificacion_Numero = pIdentificacion_Numero
        Me.Ubicacion_Direccion = pUbicacion_Direccion
        Me.Ubicacion_Ciudad = pUbicacion_Ciudad
        Me.Ubicacion_Comuna = pUbicacion_Comuna
        Me.Giro = _giro
        Me.Telefono_CodigoPais = pTelefono_CodigoPais
        Me.Telefono_Numero = pTelefono_Numero
        Me.CorreoElectronico = pCorreoElectronico
    End Sub
    Public Property Nombre As String
    Public Property Identificacion_Tipo As String
    Public Property Identificacion_Numero As String
    Public Property Ubicacion_Direccion As String
    Public Property Ubicacion_Ciudad As String
    Public Property Ubicacion_Comuna As String
    Public Property Ubicacion_Barrio As String
    Public Property Giro As String
    Public Property Telefono_CodigoPais As String
    ''' <summary>
    ''' Stored as an Integer, so any leading zeros in the phone number are lost and the number
    ''' cannot exceed Integer.MaxValue.
    ''' </summary>
    Public Property Telefono_Numero As Integer
    Public Property CorreoElectronico As String
End Class
End Namespace
