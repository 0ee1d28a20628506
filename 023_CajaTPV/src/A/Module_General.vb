' Fills a DataGridView with a client listing read through OleDb. MuestraListadoClientes queries
' the rows for one ID, groups consecutive rows that share the same code and name, and joins their
' contact text into one string per group. Each finished group goes to MuestraDireccion, which puts
' the address text in front, cuts the result into pieces at fixed widths or marker strings, and
' inserts one grid row per piece. The EUROS flag picks which query text is built; CONEXIONMDB is
' not used here, since both methods take their connection or grid as parameters.
Imports Caja_TPV
Imports System.Security.Cryptography
Imports System.Drawing.Printing

Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports Ticket
Imports Ticket.CreadorTicket

Namespace Global.A
Partial Module Module_General
    Public CONEXIONMDB As OleDbConnection
    Public EUROS As Boolean
    ''' <summary>
    ''' Inside MuestraDireccion a parameter of the same name hides this field, so that method never
    ''' reads or writes it.
    ''' </summary>
    Private Direccion As String



#Region "Rellenar DataGridView"

    Public Sub MuestraListadoClientes(ByVal CONEXION As OleDbConnection, ByVal Es_Campo_ID As Long, ByVal DgvListado As DataGridView, ByVal Es_titulo_lista As String)


        Dim I As Long = Constantes.Entero(46472)
        Dim adapClientes As OleDbDataAdapter
        Dim Dslistados As New DataSet
        Dim SQL As String
        ' Cli_Actu and CliNombre hold the key of the group being built; a row whose code and name
        ' both match them is merged into that group instead of starting a new one.
        Dim Cli_Actu As String = ""
        Dim CliNombre As String = ""
        Dim Contacto As String = ""
        Dim Referencia As String = ""
        Dim Dir As String = ""

        ' The filter ID is joined straight into the query text; in this branch the list title too,
        ' with its quotes doubled.
        If EUROS Then
            ' The query is built as separate pieces in an array around the ID and the escaped
            ' title, then concatenated in index order.
            Dim sb() As String = Matrices.NuevaMatriz(Constantes.Entero(46476))
            sb(Constantes.Entero(46480)) = Cadenas.Texto(88021)
            sb(Constantes.Entero(46484)) = CStr(Es_Campo_ID)
            sb(Constantes.Entero(46488)) = Cadenas.Texto(88535)
            sb(Constantes.Entero(46492)) = Replace(Es_titulo_lista, "'", "''")
            sb(Constantes.Entero(46496)) = Cadenas.Texto(88604)

            SQL = String.Concat(sb)
        Else
            SQL = Cadenas.Texto(88836) & Es_Campo_ID & Cadenas.Texto(89352)
        End If

        adapClientes = New OleDbDataAdapter(SQL, CONEXION)
        Dslistados.Reset()
        adapClientes.Fill(Dslistados, Cadenas.Texto(89586))
        ' Rows are cleared before the count check, so a result with too few rows leaves the grid
        ' empty and its columns untouched.
        DgvListado.Rows.Clear()

        If Dslistados.Tables(Cadenas.Texto(89586)).Rows.Count > Constantes.Entero(46500) Then
            DgvListado.ColumnCount = Constantes.Entero(46504)
            DgvListado.Columns(Constantes.Entero(46508)).Visible = CBool(Constantes.Entero(46512))
            DgvListado.Columns(Constantes.Entero(46516)).Visible = CBool(Constantes.Entero(46520))
            DgvListado.Columns(Constantes.Entero(46524)).Visible = CBool(Constantes.Entero(46528))
            DgvListado.ColumnHeadersVisible = CBool(Constantes.Entero(46532))
            DgvListado.RowHeadersVisible = CBool(Constantes.Entero(46536))
            DgvListado.Columns(Constantes.Entero(46540)).AutoSizeMode = CType(Constantes.Entero(46544), DataGridViewAutoSizeColumnMode)

            ' Groups are only detected between adjacent rows, so the query's row order matters:
            ' one client split by another client's rows yields two separate groups.
            Do While I < Dslistados.Tables(Cadenas.Texto(89586)).Rows.Count
                Dim CodigoFila As String = IIf(IsDBNull(Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(27917))), "", Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(27917)))
                Dim NombreFila As String = IIf(IsDBNull(Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522))), "", Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522)))
                If Cli_Actu = CodigoFila And CliNombre = NombreFila Then
                    ' Within a group, a separator goes in before the next contact piece only when
                    ' this row's field equals the fixed value; otherwise the pieces run together.
                    If Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(2643)) = Constantes.Entero(46564) Then Contacto = Contacto & Cadenas.Texto(56662)
                    Contacto = Contacto & Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(36083))
                Else
                    ' Flushes the previous group before starting a new one. On the first row
                    ' Contacto is still empty, so this call adds no rows.
                    MuestraDireccion(Contacto, Cli_Actu, Referencia, DgvListado, Dir)
                    Referencia = Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(21748))
                    Cli_Actu = Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(27917))
                    CliNombre = IIf(IsDBNull(Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522))), "", Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522)))
                    ' Dir joins the name field, or fallback text when it is null, to a fixed slice
                    ' taken by Mid from another field, which has its own null fallback.
                    Dir = IIf(IsDBNull(Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522))), Cadenas.Texto(1064), Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5522))) & Cadenas.Texto(5535) & Mid(IIf(IsDBNull(Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5538))), Cadenas.Texto(89613), Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(5538))), Constantes.Entero(46572), Constantes.Entero(46576))
                    Contacto = Dslistados.Tables(Cadenas.Texto(89586)).Rows(CInt(I))(Cadenas.Texto(36083))
                End If
                I = I + Constantes.Entero(46580)
            Loop
            ' The last group never meets a change of key inside the loop, so it is written out
            ' here.
            MuestraDireccion(Contacto, Cli_Actu, Referencia, DgvListado, Dir)
        End If


    End Sub

    Public Sub MuestraDireccion(ByVal Contacto As String, ByVal Cliente As String, ByVal Referencia As String, ByVal DgvListado As DataGridView, ByVal Direccion As String)
        Dim Pos, Finpos As Integer
        Dim Dirlinea As String = ""
        Dim Guarda As String = ""
        Dim Dirori As String = ""

        Contacto = Replace(Contacto, Cadenas.Texto(89630), Cadenas.Texto(89633))
        ' Dirori keeps the contact text after the first replacement but before separators become
        ' line markers, and every row of the group stores it.
        Dirori = Contacto

        Contacto = Replace(Contacto, Cadenas.Texto(56662), Cadenas.Texto(89636))

        If Contacto <> "" Then
            ' Address and contact are joined so that one loop splits both.
            Guarda = Direccion & Cadenas.Texto(23340) & Contacto
            Finpos = Constantes.Entero(46616)
            Pos = Constantes.Entero(46620)
            Do While Pos < Len(Guarda)
                Finpos = Constantes.Entero(46624)
                ' Each pass takes a fixed-width window starting at Pos. If a marker falls inside
                ' the window, the window is cut before the marker and the step grows so that the
                ' next window starts past it.
                Dirlinea = Mid(Guarda, Pos, Finpos)

                If InStr(Dirlinea, Cadenas.Texto(89636)) > 0 Then
                    Finpos = InStr(Dirlinea, Cadenas.Texto(89636)) - Constantes.Entero(46640)
                    Dirlinea = Mid(Dirlinea, Constantes.Entero(46644), Finpos)
                    Finpos = Finpos + Constantes.Entero(46648)
                End If
                Dirlinea = Replace(Dirlinea, Cadenas.Texto(8326), "")
                ' Is compares object references, not text, so this trimming depends on Dirlinea
                ' being the same string object as Referencias.Cadena, and then on its length and
                ' leading text.
                If (Dirlinea Is Referencias.Cadena) = CBool(Constantes.Entero(46664)) Then
                    If Dirlinea.Length > Constantes.Entero(46668) Then
                        If Dirlinea.Substring(Constantes.Entero(46672), Constantes.Entero(46676)) = Cadenas.Texto(89641) Then
                            Dirlinea = Mid(Dirlinea, Constantes.Entero(46688))
                        End If
                    End If
                End If

                Dim Myrow As New DataGridViewRow
                Myrow.CreateCells(DgvListado)

                Myrow.Cells(Constantes.Entero(46692)).Value = ""
                Myrow.Cells(Constantes.Entero(46696)).Value = Dirlinea
                Myrow.Cells(Constantes.Entero(46700)).Value = Referencia
                Myrow.Cells(Constantes.Entero(46704)).Value = Dirori
                Myrow.Cells(Constantes.Entero(46708)).Value = Cliente

                ' Only the piece read when Pos equals this value also gets Cliente in this extra
                ' cell.
                If Pos = Constantes.Entero(46712) Then Myrow.Cells(Constantes.Entero(46716)).Value = Cliente
                ' Each row is inserted at a position counted back from the current end of the
                ' grid, so successive pieces keep the order in which they were cut.
                DgvListado.Rows.Insert(DgvListado.Rows.Count - Constantes.Entero(46720), Myrow)

                ' Pos advances by Finpos, which is either the full window width or the cut length
                ' plus the marker skip.
                Pos = Finpos + Pos
            Loop
        End If
    End Sub


#End Region


End Module
End Namespace
