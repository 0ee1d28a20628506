Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Printing
Imports LibPrintTicket
Imports PanelTactil

Imports Utilidades
Imports System.Net.Mail

Partial Public Class frm_Caja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' numventa selects the sale in both source tables, and the same number is written back into
    ''' every copied row rather than the value read from the source.
    ''' </summary>
    Public Sub PasarABDNueva(ByVal numventa As Long, esboleta As Boolean)
        Dim rutabasedatosnueva As String = "BaseDatosTPV.mdb"

        Dim rutafinal = Application.StartupPath & "\Valsavan\" & rutabasedatosnueva
        ' When the file is absent the method returns without error and copies nothing, so callers
        ' get no signal that the sale was skipped.
        If System.IO.File.Exists(rutafinal) Then

            ' trozos(0) is never assigned, so the connection string starts at trozos(1); the
            ' pieces are joined in index order.
            Dim trozos(5) As String
            trozos(1) = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
            trozos(2) = Application.StartupPath
            trozos(3) = "\Valsavan\"
            trozos(4) = rutabasedatosnueva
            trozos(5) = ";Jet OLEDB:Database Password=<password>"
            Dim nueva = trozos(0) & trozos(1) & trozos(2) & trozos(3) & trozos(4) & trozos(5)
            Dim ConexBase As Utilidades.ConexionBD
            Dim ConexionMutacion As New System.Data.OleDb.OleDbConnection(nueva)
            ' Only Finally follows, so any failure in opening or querying still propagates to the
            ' caller after the connection is disposed.
            Try
            If ConexionMutacion.State = ConnectionState.Closed Then ConexionMutacion.Open()
            ConexBase = New ConexionBD(ConexionMutacion)

            Dim tabla = "tblVenta"
            If esboleta Then
                tabla = "tblBolVenta"
            End If
            ' numventa is a Long, so concatenating it straight into the WHERE clause yields a
            ' plain number such as "where numventa=15".
            Dim Dr_Cur As DataTableReader = ConexBase.ConsultaBD_DataTableReader("select * from " & tabla & " where numventa=" & numventa)

            Dim valor As String
            ' Only the first matching header row is read; with no match no header is inserted, yet
            ' the line rows below are still copied.
            If Dr_Cur.Read Then
                ' For numventa 15 the list starts " numventa=15;", and each further pair is
                ' appended with a trailing semicolon except the last, nombrefabricante.
                valor = " numventa=" & numventa & ";"
                valor = valor & "numusuario= " & Dr_Cur.Item("numusuario") & ";"
                valor = valor & "nombreuser= '" & TextoSQL(Dr_Cur.Item("nombreuser")) & "';"
                valor = valor & "apellidosuser= '" & TextoSQL(Dr_Cur.Item("apellidosuser")) & "';"
                valor = valor & "fecha= '" & TextoSQL(Dr_Cur.Item("fecha")) & "';"
                valor = valor & "hora= '" & TextoSQL(Dr_Cur.Item("hora")) & "';"
                valor = valor & "numlineaventa= " & Dr_Cur.Item("numlineaventa") & ";"
                valor = valor & "codigolineaventa= '" & TextoSQL(Dr_Cur.Item("codigolineaventa")) & "';"
                valor = valor & "descripcionlineaventa= '" & TextoSQL(Dr_Cur.Item("descripcionlineaventa")) & "';"
                valor = valor & "codigoarticulo= '" & TextoSQL(Dr_Cur.Item("codigoarticulo")) & "';"
                valor = valor & "codigobarraslineaventa= '" & TextoSQL(Dr_Cur.Item("codigobarraslineaventa")) & "';"
                valor = valor & "descripcionarticulo= '" & TextoSQL(Dr_Cur.Item("descripcionarticulo")) & "';"
                valor = valor & "precioarticulo=" & Dr_Cur.Item("precioarticulo") & ";"
                valor = valor & "tasaivaarticulo=" & Dr_Cur.Item("tasaivaarticulo") & ";"
                valor = valor & "tasaequivalenciaarticulo=" & Dr_Cur.Item("tasaequivalenciaarticulo") & ";"
                valor = valor & "unidadeslineaventa=" & Dr_Cur.Item("unidadeslineaventa") & ";"
                valor = valor & "pesoarticulo=" & Dr_Cur.Item("pesoarticulo") & ";"
                ' IIf evaluates both branches, but only the chosen one is used: a null
                ' unidadbasearticulo becomes Constantes.VACIO before quoting. Numeric columns such
                ' as idcategoria take Constantes.CERO instead and stay unquoted.
                valor = valor & "unidadbasearticulo= '" & TextoSQL(IIf(IsDBNull(Dr_Cur.Item("unidadbasearticulo")), Constantes.VACIO, Dr_Cur.Item("unidadbasearticulo"))) & "';"
                valor = valor & "idcategoria=" & IIf(IsDBNull(Dr_Cur.Item("idcategoria")), Constantes.CERO, Dr_Cur.Item("idcategoria")) & ";"
                valor = valor & "nombrecategoria= '" & TextoSQL(IIf(IsDBNull(Dr_Cur.Item("nombrecategoria")), Constantes.VACIO, Dr_Cur.Item("nombrecategoria"))) & "';"
                ' idfamilia and nombrefamilia get no DBNull fallback, unlike the category,
                ' subfamily and manufacturer columns around them.
                valor = valor & "idfamilia= " & Dr_Cur.Item("idfamilia") & ";"
                valor = valor & "nombrefamilia= '" & TextoSQL(Dr_Cur.Item("nombrefamilia")) & "';"
                valor = valor & "idsubfamilia=" & IIf(IsDBNull(Dr_Cur.Item("idsubfamilia")), Constantes.CERO, Dr_Cur.Item("idsubfamilia")) & ";"
                valor = valor & "nombresubfamilia='" & TextoSQL(IIf(IsDBNull(Dr_Cur.Item("nombresubfamilia")), Constantes.VACIO, Dr_Cur.Item("nombresubfamilia"))) & "';"
                valor = valor & "idfabricante=" & IIf(IsDBNull(Dr_Cur.Item("idfabricante")), Constantes.CERO, Dr_Cur.Item("idfabricante")) & ";"
                valor = valor & "nombrefabricante = '" & TextoSQL(IIf(IsDBNull(Dr_Cur.Item("nombrefabricante")), Constantes.VACIO, Dr_Cur.Item("nombrefabricante"))) & "'"

                ' The destination table name is the same as the source table chosen above, so a
                ' boleta sale lands in tblBolVenta.
                If esboleta Then
                    Insert_BD_Local("tblBolVenta", valor, "", True, "")
                Else
                    Insert_BD_Local("tblVenta", valor, "", True, "")
                End If

            End If
            ' The header reader is closed before the line query is issued on the same ConexionBD.
            Dr_Cur.Close()
            'pasamos lineaventa
            tabla = "tblLineaVenta"
            If esboleta Then
                tabla = "tblBolLineaVenta"
            End If
            Dim valor2 As String
            Dim cadenaconsulta = "select * from " & tabla & " where numventa=" & numventa
            Dim Dr_Curlinea As DataTableReader = ConexBase.ConsultaBD_DataTableReader(cadenaconsulta)
            ' Each source line becomes one Insert_BD_Local call, so a sale with three lines
            ' produces three inserts, in reader order.
            While Dr_Curlinea.Read
                ' Unlike the header list, this one has no leading space before numventa; the pair
                ' set and order otherwise match the header exactly.
                valor2 = "numventa= " & numventa & ";"
                valor2 = valor2 & "numusuario= " & Dr_Curlinea.Item("numusuario") & ";"
                valor2 = valor2 & "nombreuser= '" & TextoSQL(Dr_Curlinea.Item("nombreuser")) & "';"
                valor2 = valor2 & "apellidosuser= '" & TextoSQL(Dr_Curlinea.Item("apellidosuser")) & "';"
                valor2 = valor2 & "fecha= '" & TextoSQL(Dr_Curlinea.Item("fecha")) & "';"
                valor2 = valor2 & "hora= '" & TextoSQL(Dr_Curlinea.Item("hora")) & "';"
                valor2 = valor2 & "numlineaventa= " & Dr_Curlinea.Item("numlineaventa") & ";"
                valor2 = valor2 & "codigolineaventa= '" & TextoSQL(Dr_Curlinea.Item("codigolineaventa")) & "';"
                valor2 = valor2 & "descripcionlineaventa= '" & TextoSQL(Dr_Curlinea.Item("descripcionlineaventa")) & "';"
                valor2 = valor2 & "codigoarticulo= '" & TextoSQL(Dr_Curlinea.Item("codigoarticulo")) & "';"
                valor2 = valor2 & "codigobarraslineaventa= '" & TextoSQL(Dr_Curlinea.Item("codigobarraslineaventa")) & "';"
                valor2 = valor2 & "descripcionarticulo= '" & TextoSQL(Dr_Curlinea.Item("descripcionarticulo")) & "';"
                valor2 = valor2 & "precioarticulo=" & Dr_Curlinea.Item("precioarticulo") & ";"
                valor2 = valor2 & "tasaivaarticulo=" & Dr_Curlinea.Item("tasaivaarticulo") & ";"
                valor2 = valor2 & "tasaequivalenciaarticulo=" & Dr_Curlinea.Item("tasaequivalenciaarticulo") & ";"
                valor2 = valor2 & "unidadeslineaventa=" & Dr_Curlinea.Item("unidadeslineaventa") & ";"
                valor2 = valor2 & "pesoarticulo=" & Dr_Curlinea.Item("pesoarticulo") & ";"
                valor2 = valor2 & "unidadbasearticulo= '" & TextoSQL(IIf(IsDBNull(Dr_Curlinea.Item("unidadbasearticulo")), Constantes.VACIO, Dr_Curlinea.Item("unidadbasearticulo"))) & "';"
                valor2 = valor2 & "idcategoria=" & IIf(IsDBNull(Dr_Curlinea.Item("idcategoria")), Constantes.CERO, Dr_Curlinea.Item("idcategoria")) & ";"
                valor2 = valor2 & "nombrecategoria= '" & TextoSQL(IIf(IsDBNull(Dr_Curlinea.Item("nombrecategoria")), Constantes.VACIO, Dr_Curlinea.Item("nombrecategoria"))) & "';"
                valor2 = valor2 & "idfamilia= " & Dr_Curlinea.Item("idfamilia") & ";"
                valor2 = valor2 & "nombrefamilia= '" & TextoSQL(Dr_Curlinea.Item("nombrefamilia")) & "';"
                valor2 = valor2 & "idsubfamilia=" & IIf(IsDBNull(Dr_Curlinea.Item("idsubfamilia")), Constantes.CERO, Dr_Curlinea.Item("idsubfamilia")) & ";"
                valor2 = valor2 & "nombresubfamilia='" & TextoSQL(IIf(IsDBNull(Dr_Curlinea.Item("nombresubfamilia")), Constantes.VACIO, Dr_Curlinea.Item("nombresubfamilia"))) & "';"
                valor2 = valor2 & "idfabricante=" & IIf(IsDBNull(Dr_Curlinea.Item("idfabricante")), Constantes.CERO, Dr_Curlinea.Item("idfabricante")) & ";"
                valor2 = valor2 & "nombrefabricante = '" & TextoSQL(IIf(IsDBNull(Dr_Curlinea.Item("nombrefabricante")), Constantes.VACIO, Dr_Curlinea.Item("nombrefabricante"))) & "'"
                If esboleta Then
                    Insert_BD_Local("tblBolLineaVenta", valor2, "", True, "")
                Else
                    Insert_BD_Local("tblLineaVenta", valor2, "", True, "")
                End If
            End While
            Dr_Curlinea.Close()
            Finally
                ' Disposing closes the connection whether the copy finished or threw, so no file
                ' handle on the .mdb is left open.
                ConexionMutacion.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared helper used for every quoted value: concatenating with "" turns the object into text,
    ''' and each single quote is doubled so it cannot end the SQL literal. For example, d'or becomes
    ''' d''or.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal valor As Object) As String
        Return ("" & valor).Replace("'", "''")
    End Function


End Class
