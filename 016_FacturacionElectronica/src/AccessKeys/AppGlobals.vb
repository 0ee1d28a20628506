' Shared application state held in one module: a key read from string resources, the OLE DB
' connection with its database and image helpers, and folder paths.
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.OleDb
Imports Utilidades

Namespace AccessKeys
Module AppGlobals
    Public ConfigKey As String = StringResources.ReadString(28587)
    Public Connection As OleDbConnection
    Public Database As ConexionBD
    Public DataFolder As String
    Public BackupFolder As String
    Public ImageResizer As Redimensionar
End Module
End Namespace
