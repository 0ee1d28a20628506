Imports System.Data.OleDb
Imports System.Reflection

''' <summary>A temp data file made from the shipped schemas, and a driver for the modal windows.</summary>
Public Module Dialogo

    Public Function Conexion() As OleDbConnection
        ' The workstation the program runs on (disk and processor ids), read from StartupPath\Equipo.mdb.
        Using equipo As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Equipo.mdb")
            equipo.Open()
            If CInt(Valor(equipo, "SELECT COUNT(*) FROM Equipo")) = 0 Then Ejecutar(equipo, "INSERT INTO Equipo (ENTORNO, PROCESADOR) VALUES ('1', '1')")
        End Using
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "prueba_" & Guid.NewGuid.ToString("N") & ".mdb")
        Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ruta)
        con.Open()
        Return con
    End Function

    Public Sub Ejecutar(con As OleDbConnection, ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Public Function Valor(con As OleDbConnection, sql As String) As Object
        Using cmd As New OleDbCommand(sql, con)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs llamada (which shows a modal window) and, once the window is up, accion on it.</summary>
    Public Function EnDialogo(llamada As Func(Of String), accion As Action(Of Form)) As String
        Dim fallo As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       t.Stop()
                                       Try
                                           accion(f)
                                       Catch ex As Exception
                                           fallo = ex
                                           f.Close()
                                       End Try
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim resultado As String = llamada()
        t.Dispose()
        If fallo IsNot Nothing Then Throw New Exception("En la ventana: " & fallo.Message, fallo)
        Return resultado
    End Function

    Public Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    Public Sub Pulsar(f As Form, boton As String)
        Ctl(Of Button)(f, boton).PerformClick()
    End Sub

    ''' <summary>A double click on a row of the grid, as the user makes it.</summary>
    Public Sub DobleClic(f As Form, fila As Integer)
        Dim grid = Ctl(Of DataGridView)(f, "grid_resultado")
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, fila)})
    End Sub

End Module
