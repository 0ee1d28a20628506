' The globals the gift-card window (frmSelTarjetaRegalo) shares with the rest of the till: the data connection,
' the resizer and this machine's disk and processor codes, under the names its files use. They are built with
' that window in CajaTPV.Comun (same namespace), which 006_ClientesConDeuda uses too.
Imports System.Data.OleDb

Public Module GlobalesComunes

    ' The till's data connection, as frm_Caja's constructors set it.
    Public _conexion As OleDbConnection
    Public _ConexionBD As ConexionBD
    Public _redimensionar As Utilidades.Redimensionar
    Public _discoconex As String = ""
    Public _procconex As String = ""
    Public ReadOnly Property Consultas As ConexionBD
        Get
            Return _ConexionBD
        End Get
    End Property
    Public ReadOnly Property DimensionVentana As Utilidades.Redimensionar
        Get
            Return _redimensionar
        End Get
    End Property
    Public ReadOnly Property GParam As String
        Get
            Return _procconex
        End Get
    End Property
    Public ReadOnly Property appTPV As String
        Get
            Return _discoconex
        End Get
    End Property
    Public ReadOnly Property conTPV As OleDb.OleDbConnection
        Get
            Return _conexion
        End Get
    End Property
    Public GTraducciones As Utilidades.Idiomas
    Public Idioma_App As String = ""
    Public cVersion As String = ""

End Module
