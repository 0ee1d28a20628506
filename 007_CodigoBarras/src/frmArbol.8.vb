' Adds a Categoria record to the form, along with a button handler that ends every running process
' with a given name and then starts an executable from the application folder again. The handler
' gets the executable path, the process name and the arguments from BarcodeApp.StringTable. That
' table's shared constructor loads an embedded resource into a byte array once, before the table
' is first used. ReadString then turns a byte offset in that array into a length-prefixed UTF-16
' string.
Imports CodigoBarras
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports BotonAyuda
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports System.IO
Imports LocucionVoz
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Text
Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plain record of one category row: its own id, its parent's id, a description, a position and
    ''' three related ids. It only stores values and has no other logic.
    ''' </summary>
    Public Class Categoria

        ' Constructor
        Public Sub New(_IdCategoria As Integer, _IdCategoriaPadre As Integer, _Descripcion As String,
                       _Posicion As Integer, _idRespuesta As Integer, _idAudio As Integer, _idTexto As Integer)

            ' Values go through the properties, so the constructor and later assignments share the
            ' same backing fields.
            Me.IdCategoria = _IdCategoria
            Me.IdCategoriaPadre = _IdCategoriaPadre
            Me.Descripcion = _Descripcion
            Me.Posicion = _Posicion
            Me.idRespuesta = _idRespuesta
            Me.idAudio = _idAudio
            Me.idTexto = _idTexto
        End Sub
        Public Property IdCategoria() As Integer
            Get
                Return _categoriaId
            End Get
            Set(value As Integer)
                _categoriaId = value
            End Set
        End Property
        ''' <summary>
        ''' Hides the backing field in the debugger so only the property shows; the same attribute
        ''' repeats for each field below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _categoriaId As Integer
        Public Property IdCategoriaPadre() As Integer
            Get
                Return _categoriaPadreId
            End Get
            Set(value As Integer)
                _categoriaPadreId = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _categoriaPadreId As Integer
        Public Property Descripcion() As String
            Get
                Return _descripcion
            End Get
            Set(value As String)
                _descripcion = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _descripcion As String
        Public Property Posicion() As Integer
            Get
                Return _posicion
            End Get
            Set(value As Integer)
                _posicion = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _posicion As Integer
        Public Property idRespuesta() As Integer
            Get
                Return _respuestaId
            End Get
            Set(value As Integer)
                _respuestaId = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _respuestaId As Integer
        Public Property idAudio() As Integer
            Get
                Return _audioId
            End Get
            Set(value As Integer)
                _audioId = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _audioId As Integer
        Public Property idTexto() As Integer
            Get
                Return _textoId
            End Get
            Set(value As Integer)
                _textoId = value
            End Set
        End Property
        <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
        Dim _textoId As Integer
    End Class
    ''' <summary>
    ''' Does nothing unless the executable exists under the startup folder, so a missing file leaves
    ''' the running processes untouched.
    ''' </summary>
    Private Sub KillProcessesAndRelaunch(sender As Object, e As EventArgs) Handles Button18.Click
        Dim exePath As String =
            Application.StartupPath + BarcodeApp.StringTable.ReadString(17926)
        If System.IO.File.Exists(exePath) Then
            Dim processName As String =
                BarcodeApp.StringTable.ReadString(17983)
            ' Matar todos los procesos existentes
            Dim processes() As Process = Process.GetProcessesByName(
                processName)
            For Each runningProcess As Process In processes
                ' A failure to kill one process is ignored so the loop still reaches the rest, and
                ' Finally releases each process handle either way.
                Try
                    runningProcess.Kill()
                    runningProcess.WaitForExit()
                Catch ex As Exception
                Finally
                    runningProcess.Dispose()
                End Try
            Next
            ' Esperar un momento para que todos los procesos se cierren completamente
            System.Threading.Thread.Sleep(1000)
            Dim arguments As String =
BarcodeApp.StringTable.ReadString(18010)
            ' Iniciar un nuevo proceso
            Dim newProcess As New Process()
            newProcess.StartInfo.FileName =
                exePath
            newProcess.StartInfo.Arguments =
                arguments
            Dim started As Boolean =
                newProcess.Start()
            ' Dispose only releases this Process object's resources; the started program keeps
            ' running.
            newProcess.Dispose()
        End If
    End Sub
End Class
Namespace Global.BarcodeApp
Friend Class StringTable
    Friend Shared ReadOnly StringData As Byte()

    ''' <summary>
    ''' Runs once, before the first use of StringTable. The resource name is stored in Base64 and
    ''' decoded as UTF-8 before the manifest lookup, and the decoded stream becomes StringData for
    ''' every later ReadString call.
    ''' </summary>
    Shared Sub New()
        If StringData Is Nothing Then
            Dim resourceName As String = "Q29kaWdvQmFycmFzJA=="
            Dim nameBytes As Byte() = Convert.FromBase64String(resourceName)
            resourceName = Encoding.UTF8.GetString(nameBytes, 0, nameBytes.Length)
            Dim resourceStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
            StringData = EmbeddedData.LectorRecursos.Decode(resourceStream)
        End If
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads a length prefix at the given byte offset, then that many bytes as UTF-16. A first byte
    ''' below 128 is the length itself. A first byte of the form 10xxxxxx gives its low six bits as
    ''' the high part of a two-byte length, and 11xxxxxx gives six bits as the top of a four-byte
    ''' length. For example, bytes 0x81 0x02 give (1 &lt;&lt; 8) Or 2 = 258 bytes, or 129
    ''' characters.
    ''' </summary>
    Friend Shared Function ReadString(index As Integer) As String
        Dim length As Integer = 0
        If (StringData(index) And 128) = 0 Then
            length = StringData(index)
            index += 1
        ElseIf (StringData(index) And 64) = 0 Then
            length = (StringData(index) And Not 128) << 8
            length = length Or StringData(index + 1)
            index += 2
        Else
            length = (StringData(index) And Not 192) << 24
            length = length Or (CInt(StringData(index + 1)) << 16)
            length = length Or (CInt(StringData(index + 2)) << 8)
            length = length Or StringData(index + 3)
            index += 4
        End If
        ' A zero length returns an empty string without decoding anything.
        If length < 1 Then
            Return String.Empty
        End If
        Dim value As String = Encoding.Unicode.GetString(StringData, index, length)
        ' Interning makes repeated reads of the same text share one string instance.
        Return String.Intern(value)
    End Function
End Class
End Namespace
