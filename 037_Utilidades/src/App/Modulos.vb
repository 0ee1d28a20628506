' Entry points of modules that part 005 (Clientes) opens and that are not in this repository: the clinical history
' (Clinicas / HistorialClinico, through App.FormLauncher), SMS, FichaTecnica, Mascotas and the ticket printer (Ticket).
' They are declared here so the callers compile; each one says at run time that its module is absent.
Imports System.Data.OleDb

Namespace App
    Public NotInheritable Class FormLauncher
        Public Shared Sub OpenPrincipalTpvForm(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long)
            Throw New ModuloAusenteException("Clinicas")
        End Sub
        Public Shared Sub OpenPrincipalForm(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long)
            Throw New ModuloAusenteException("Clinicas")
        End Sub
        Public Shared Sub OpenHistorialForm(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long)
            Throw New ModuloAusenteException("HistorialClinico")
        End Sub
    End Class

    ''' <summary>Raised by the entry point of a module that is not part of this repository.</summary>
    Public Class ModuloAusenteException
        Inherits NotSupportedException
        Public Sub New(modulo As String)
            MyBase.New("El módulo " & modulo & " no forma parte de esta instalación.")
        End Sub
    End Class
End Namespace

Namespace Global.SMS
    Public Class frmPrincipal
        Inherits Form
        Public Shared Function Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long, texto As String) As frmPrincipal
            Throw New App.ModuloAusenteException("SMS")
        End Function
    End Class
End Namespace

Namespace Global.FichaTecnica
    Public Class frmPrincipal
        Inherits Form
        Public Shared Function Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long, codigo As Long) As frmPrincipal
            Throw New App.ModuloAusenteException("FichaTecnica")
        End Function
    End Class
End Namespace

Namespace Global.Mascotas
    Public Class frm_Principal
        Inherits Form
        Public Shared Function Instance(conexion As OleDbConnection, disco As String, proc As String, tamaño As Utilidades.Redimensionar, idioma As String, cliente As Long, mascota As Long) As frm_Principal
            Throw New App.ModuloAusenteException("Mascotas")
        End Function
    End Class
End Namespace

Namespace Global.Ticket
    Partial Public Class Imprimir
        Public Sub New(bd As Utilidades.ConexionBD, clave As String, decimales As Integer)
            Throw New App.ModuloAusenteException("Ticket")
        End Sub
        Public Sub ImprimirTicket(impresora As String, caracteres As Integer, numero As Long, texto1 As String, texto2 As String, corte As String, puerto As String, regalo As Boolean, copia As Boolean, abrirCajon As Boolean)
        End Sub
        Public Sub ImprimirBoleta(impresora As String, caracteres As Integer, numero As Long, texto1 As String, texto2 As String, corte As String, puerto As String)
        End Sub
        Public Sub ImprimirTarjetaRegalo(impresora As String, caracteres As Integer, numero As Long, corte As String, puerto As String)
        End Sub
    End Class

    Partial Public Class ImprimirFactura
        Public Sub New(conexion As OleDbConnection, conexionInformes As OleDbConnection, posicion As Point, tamaño As Size, color As Utilidades.Colorear, redimension As Utilidades.Redimensionar, empleado As String, texto As String)
            Throw New App.ModuloAusenteException("Ticket")
        End Sub
        Public Sub CrearFactura(numero As Long)
        End Sub
        Public Sub CrearAbonoModificacion(numero As Long, texto As String)
        End Sub
    End Class
End Namespace
