' Sets up a designer-generated Windows form whose constructor first copies its arguments into the
' shared AppSession.SessionData state. The connection is stored first so a ConexionBD wrapper can
' be built over it. The drive and process values are then stored and joined into Ruta. Session
' initialization and configuration loading follow, and only after that does the form call
' lanzarPrincipal, so that step sees a fully populated session.
Imports Utilidades
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Threading
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmSolicitar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across all instances, but nothing in this constructor assigns it.
    ''' </summary>
    Private Shared _defaultInstance As frmSolicitar
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button13 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents lbladvertencia As Label
    Friend WithEvents frEspera As Panel
    Friend WithEvents lblinfo As Label
    Friend WithEvents pgEspera As ProgressBar
    Friend WithEvents lblFin As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents frHijo As Panel
    Friend WithEvents PanelTeclado As Panel
    Friend WithEvents Button35 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents txtAutorizacion As TextBox
    Friend WithEvents fr_Principal As Panel
    Friend WithEvents fr_cabecera As System.Windows.Forms.Panel

    ''' <summary>
    ''' Starts as an empty string, unlike _valor, which stays Nothing until something assigns it.
    ''' </summary>
    Private _texto As String = ""

    Private _campoTexto As TextBox

    Private _valor As String

    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal tamaño As Redimensionar, ByVal idiomaTrad As String)
        MyBase.New()
        AppSession.SessionData.Conexion = conexion
        ' Must follow the Conexion assignment, because the wrapper is built from the connection
        ' just stored.
        AppSession.SessionData.BaseDatos = New ConexionBD(AppSession.SessionData.Conexion)
        AppSession.SessionData.Disco = disco
        AppSession.SessionData.Proceso = proc
        AppSession.SessionData.Tamano = tamaño
        AppSession.SessionData.IdiomaTraduccion = idiomaTrad
        ' Plain concatenation with no separator added, so Disco "D:\Datos\" and Proceso "Horario"
        ' give "D:\Datos\Horario".
        AppSession.SessionData.Ruta = AppSession.SessionData.Disco & AppSession.SessionData.Proceso
        AppSession.SessionData.Inicializar()
        ' Runs after Inicializar, so the configuration is read only once every session field above
        ' has been set.
        AppSession.SessionData.Configuracion = AppSession.SessionData.ObtenerConfiguracion()
        Me.lanzarPrincipal()

    End Sub

End Class
