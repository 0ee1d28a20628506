' Runs a database closing process from a form, gated by HayMasDeUnAnio and a key typed into a
' password panel. OnPasswordEntered calls ProcesoDepuracion, which advances pgbCerrando while
' calling the copy, Insertar/Eliminar sales, compaction and GuardarFechasCierre steps in that
' order. The database methods each open their own Jet OLE DB connection to
' "<_databaseFileName>.mdb" in the startup folder, using _databasePassword. Copy files share that
' base name with fixed suffixes, and a date suffix where an older copy is kept. CargarCieeres
' fills gridCierres from the same Fechas table that GuardarFechasCierre writes to.
Imports System.Data.OleDb
Imports System.IO
Imports DocumentConversion

Partial Public Class Form1
    Inherits Form

    'Requerido por el Diseñador de Windows Forms

    Public Sub CompactarBasesDeDatos()

        ' Converts "<name>Copia.mdb" into a new "<name>Copia2.mdb" with the same password on both
        ' sides, then swaps the files so the converted result ends up under the original copy
        ' name.
        Dim origen As String
        Dim destino As String


        origen = Application.StartupPath & "\" & _databaseFileName & "Copia" & ".mdb"
        destino = Application.StartupPath & "\" & _databaseFileName & "Copia2" & ".mdb"
        DocumentConverter.ConvertDocument(origen, _databasePassword, destino, _databasePassword, DocumentConverter.ExportFlags.Option256, True)

        ' aqui renombramos la base de copia
        Dim ORIGEN_copia As String
        Dim DESTINO_copia As String

        ' The date suffix is Day, Month and Year joined without padding, so day 5 and month 3 give
        ' "53" followed by the four-digit year. An existing file with that name is deleted first
        ' because RenameFile fails when the target name already exists.
        If File.Exists(Application.StartupPath & "\" & _databaseFileName & "Copia" & Now.Day & Now.Month & Now.Year & ".mdb") Then

            FileIO.FileSystem.DeleteFile(Application.StartupPath & "\" & _databaseFileName & "Copia" & Now.Day & Now.Month & Now.Year & ".mdb")

        End If

        'borramos la copia y renombramos la compactada
        FileIO.FileSystem.RenameFile(origen, _databaseFileName & "Copia" & Now.Day & Now.Month & Now.Year & ".mdb")

        ' RenameFile takes only a new name, so both files stay in the startup folder. The previous
        ' copy is kept under the dated name, and the converted file becomes "<name>Copia.mdb".
        FileIO.FileSystem.RenameFile(destino, _databaseFileName & "Copia.mdb")



        ' Repeats the convert-and-swap for the copy in the "Compactadas" subfolder, and only if it
        ' exists there. The result goes to "CopiaCompactada.mdb", while the input is renamed to
        ' the dated Copia name.
        If File.Exists(Application.StartupPath & "\" & "Compactadas" & "\" & _databaseFileName & "Copia.mdb") Then

            ORIGEN_copia = Application.StartupPath & "\" & "Compactadas" & "\" & _databaseFileName & "Copia.mdb"
            DESTINO_copia = Application.StartupPath & "\" & "Compactadas" & "\" & _databaseFileName & "CopiaCompactada.mdb"

            DocumentConverter.ConvertDocument(ORIGEN_copia, _databasePassword, DESTINO_copia, _databasePassword, DocumentConverter.ExportFlags.Option256, True)

            If File.Exists(ORIGEN_copia & Now.Day & Now.Month & Now.Year & ".mdb") Then

                FileIO.FileSystem.DeleteFile(ORIGEN_copia & Now.Day & Now.Month & Now.Year & ".mdb")

            End If

            FileIO.FileSystem.RenameFile(ORIGEN_copia, _databaseFileName & "Copia" & Now.Day & Now.Month & Now.Year & ".mdb")

            FileIO.FileSystem.RenameFile(DESTINO_copia, _databaseFileName & "CopiaCompactada.mdb")

        End If


    End Sub

    ''' <summary>
    ''' Re-checks HayMasDeUnAnio because this can be reached from the password button without
    ''' passing OnDeleteTestDataClicked again.
    ''' </summary>
    Public Sub ProcesoDepuracion()

        If HayMasDeUnAnio() = True Then

            ' Shows the progress panel and hides both buttons so neither can be clicked while the
            ' process runs. Only cmd_Salir is shown again at the end.
            Panel5.Visible = True
            cmd_Salir.Visible = False
            cmdAceptarEliminarDatosPrueba.Visible = False

            pgbCerrando.Value = 25

            ' Without a compacted copy in "Compactadas", a fresh copy is made before deleting.
            ' With one, the old sales are inserted first and then deleted.
            If File.Exists(Application.StartupPath & "\" & "Compactadas" & "\" & _databaseFileName & "CopiaCompactada.mdb") = False Then

                CrearCopiaBaseDeDatos()

                ' UCase makes the name test case-insensitive. Any name containing one of these
                ' three words takes the hostelería routines, and every other name takes the TPV
                ' routines.
                If UCase(_databaseFileName).Contains("HOSTELERIA") Or UCase(_databaseFileName).Contains("CATERING") Or UCase(_databaseFileName).Contains("HECHI") Then

                    EliminarVentasAntiguasHostleria()

                Else

                    EliminarVentasAntiguasTPV()

                End If

            Else
                If UCase(_databaseFileName).Contains("HOSTELERIA") Or UCase(_databaseFileName).Contains("CATERING") Or UCase(_databaseFileName).Contains("HECHI") Then

                    InsertarVentasAntiguasHosteleria()
                    EliminarVentasAntiguasHostleria()

                Else

                    InsertarVentasAntiguasTpv()
                    EliminarVentasAntiguasTPV()

                End If


            End If


            ' 50 and 75 are set back to back, so the bar jumps from 25 straight to 75 before
            ' compaction starts.
            pgbCerrando.Value = 50

            pgbCerrando.Value = 75

            CompactarBasesDeDatos()

            pgbCerrando.Value = 100

            GuardarFechasCierre()

            Dim _respuesta As MsgBoxResult = MsgBox(Nothing, MsgBoxStyle.OkOnly)

            Panel5.Visible = False
            cmd_Salir.Visible = True

        Else

            Dim _respuesta As MsgBoxResult = MsgBox("No se permite el cierre en zona 20 años de cliente", MsgBoxStyle.OkOnly)

        End If


    End Sub

    ''' <summary>
    ''' Appends one row to Fechas numbered one above the current maximum. With an empty table, MAX
    ''' returns DBNull, which maps to 1, so the first row gets Numero 2.
    ''' </summary>
    Public Sub GuardarFechasCierre()

        Dim _Numero As Integer = 1
        Dim Dba_Global As String

        Dba_Global = Application.StartupPath & "\" & _databaseFileName & ".mdb"

        Dim Conexion As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Dba_Global & "; Jet OLEDB:Database Password= " & _databasePassword)

        Try

            If Conexion.State = ConnectionState.Closed Then

                Conexion.Open()

            End If


        Catch ex As Exception
            ' If the connection cannot open, the exception is shown and nothing is written. The
            ' Finally below only covers the code after a successful open.
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim sCadenaSql As String = "Select max(numero) as numero from Fechas"
        Try
        Dim daConsulta As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(sCadenaSql, Conexion)
        Dim dt As New DataTable
        daConsulta.Fill(dt)
        Dim dtr As DataTableReader = dt.CreateDataReader

        If dtr.Read Then

            _Numero = IIf(IsDBNull(dtr("numero")), 1, dtr("numero"))

            _Numero = _Numero + 1

            ' Fecha is written as "yyyy/MM/dd" and Hora with a leading space (" HH:mm:ss"), both
            ' as text, and Usuario is always the literal '1'.
            Dim Comando As New OleDbCommand("insert into Fechas (Fecha, Hora, Usuario, Numero) VALUES ('" & Now.ToString("yyyy/MM/dd") & "','" & Now.ToString(" HH:mm:ss") & "','" & 1 & "',  " & _Numero & ")", Conexion)

            Dim cuantos As Integer = Comando.ExecuteNonQuery()

            Comando.Dispose()

        Else

            ' Reached only when the query returns no row, so _Numero is still its initial 1.
            Dim Comando As New OleDbCommand("insert into Fechas (Fecha, Hora, Usuario, Numero) VALUES ('" & Now.ToString("yyyy/MM/dd") & "','" & Now.ToString(" HH:mm:ss") & "','" & 1 & "',  " & _Numero & ")", Conexion)

            Dim cuantos As Integer = Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        dtr.Close()
        Finally
        Conexion.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads every fecha and hora row and appends it to gridCierres, turning DBNull into empty
    ''' text. The grid is not cleared here, so calling this again adds the same rows a second time.
    ''' </summary>
    Public Sub CargarCieeres()

        Dim Dba_Global As String


        Dba_Global = Application.StartupPath & "\" & _databaseFileName & ".mdb"

        Dim Conexion As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Dba_Global & "; Jet OLEDB:Database Password= " & _databasePassword)

        Try

            If Conexion.State = ConnectionState.Closed Then

                Conexion.Open()

            End If

        Catch ex As Exception

            MsgBox(ex.ToString)
            Exit Sub

        End Try

        Dim sCadenaSql As String = "Select fecha,hora from Fechas"
        Try

        Dim daConsulta As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(sCadenaSql, Conexion)
        Dim dt As New DataTable
        daConsulta.Fill(dt)
        Dim dtr As DataTableReader = dt.CreateDataReader

        While dtr.Read
            Dim fecha As String
            Dim hora As String
            fecha = IIf(IsDBNull(dtr("fecha")), "", dtr("fecha"))
            hora = IIf(IsDBNull(dtr("hora")), "", dtr("hora"))
            gridCierres.Rows.Add(fecha, hora)
        End While

        dtr.Close()
        Finally
        Conexion.Close()
        End Try

    End Sub


    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As EventArgs)

        Me.Close()

    End Sub

    Private Sub OnDeleteTestDataClicked(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptarEliminarDatosPrueba.Click


        ' Only opens the key panel and focuses txtClave. The closing itself starts from
        ' OnPasswordEntered.
        If HayMasDeUnAnio() = True Then

            frPidePassword.Visible = True

            txtClave.Focus()

        Else

            MsgBox("No se permite el cierre en zona 20 años de cliente", MsgBoxStyle.OkOnly)

        End If


    End Sub

    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub OnPasswordEntered(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        ' _isBusy is set by clicking Label5. Otherwise the typed key must match the value stored
        ' in txtClave.Tag.
        If _isBusy = True And txtClave.Text = "CLAVE_MAESTRA_AQUI" Then

            frPidePassword.Visible = False
            ProcesoDepuracion()

        Else

            If txtClave.Tag = txtClave.Text Then

                frPidePassword.Visible = False
                ProcesoDepuracion()

            Else

                ' On a wrong key the panel stays visible and focus returns to the box for another
                ' try.
                MsgBox("Clave incorrecta", MsgBoxStyle.OkOnly)
                txtClave.Focus()

            End If

        End If


    End Sub

    Private Sub OnFormLoaded(ByVal sender As Object, ByVal e As EventArgs) Handles Label5.Click

        _isBusy = True

    End Sub

    Private Sub OnGroupBox1Paint(sender As Object, e As PaintEventArgs) Handles GroupBox1.Paint

        Dim col As Color = Color.White

        Dim p As Pen = New Pen(col, 1)


        ' y = 7 with height H−8 puts the bottom edge at H−1, and width W−1 puts the right edge at
        ' W−1, so the white border sits inside the client area below the caption line.
        e.Graphics.DrawRectangle(p, 0, 7, GroupBox1.ClientRectangle.Width - 1, GroupBox1.ClientRectangle.Height - 8)

    End Sub

    Private Sub OnGroupBox2Paint(sender As Object, e As PaintEventArgs) Handles GroupBox2.Paint

        Dim col As Color = Color.White

        Dim p As Pen = New Pen(col, 1)


        e.Graphics.DrawRectangle(p, 0, 7, GroupBox2.ClientRectangle.Width - 1, GroupBox2.ClientRectangle.Height - 8)

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' _components is disposed only on an explicit Dispose, and the base Dispose runs even
            ' if that throws.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
