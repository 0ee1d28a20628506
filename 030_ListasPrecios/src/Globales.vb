Imports System.Data.OleDb
Imports Utilidades

''' <summary>
''' The program's shared state, set by frmPrincipal's constructors and read by both windows.
''' </summary>
Friend Module Globales
    Public gConexion As OleDbConnection
    Public gConexionBD As ConexionBD
    Public gDisco_Duro As String
    Public gProcesador As String
    Public g_tamañoT As Redimensionar
    Public gIdiomas As String
    Public gIdentificadorPC As String
    Public gNomBD As String
    Public gControlColore As Colorear
    Public g_traducirFormulario As Idiomas
    ' Shop and migration flag handed to Delete_BD_Local: no shop, no pending migration.
    Public gCampoID As String = ""
    Public gID As Boolean = False

    ''' <summary>
    ''' The frame of zoom and language buttons shows the buttons only: it ends just above its list of languages.
    ''' </summary>
    Public Sub Zoom(marco As Control)
        For Each c As Control In marco.Controls
            If TypeOf c Is ListBox Then marco.Height = c.Top - 1
        Next
    End Sub
End Module

''' <summary>
''' SQL texts frmAltaTarifa reads.
''' </summary>
Friend Class Comunes
    ' The filter the price lists are made with (TipoFiltro: 0 none; clientefinal, Prov or Marca).
    Public Const sqlInsertFiltro As String = "SELECT TipoFiltro FROM Promo_Filtro"
End Class
