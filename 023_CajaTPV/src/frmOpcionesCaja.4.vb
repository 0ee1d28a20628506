' Turns one sale, either an invoice or a boleta, from the TPV.mdb Access file beside the
' executable into text summaries and passes them to MiBase.Insert_BD_Local. One OleDb connection
' is opened. For each header row whose CODVENTA matches the sale number, the code reads that
' sale's line rows and joins labelled fields into a single string. A first pass sends these
' strings to Fac_Boleta or Facturas_pr. A second pass, run only when TPV.mdb or TPV_boleta.mdb
' exists, rebuilds them in a slightly different layout for Factura_boleta or DocCabecera, and a
' Finally block disposes the connection.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports FacturacionElectronicaPV.clsFacturacion
Imports Utilidades.Cadenas
Imports Utilidades.Fechas
Imports Utilidades
Imports Ticket
Imports ServicioCorreos.ServiciosCorreo

Partial Public Class frmOpcionesCaja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' numventa selects rows by CODVENTA, and esboleta switches both the source tables and the
    ''' target names to their boleta variants; if TPV.mdb is absent the method returns without doing
    ''' anything.
    ''' </summary>
    Public Sub PasarABDNueva(ByVal numventa As Long, ByVal esboleta As Boolean)

        Dim FichOrigen As String = "TPV.mdb"
        Dim rutacompleta As String

        ' The only guard before connecting is this file-existence check on the path under the
        ' startup folder.
        rutacompleta = Application.StartupPath + "\" + FichOrigen
        If System.IO.File.Exists(rutacompleta) Then
            'Colgar BD origen y destino
            Dim constr As String
            Dim cn As OleDbConnection
            Dim dr As DataTableReader
            Dim dr2 As DataTableReader
            Dim BDConexion As ConexionBD

            ' The connection string comes back as three pieces that are simply joined at the next
            ' step; BD_pass supplies the database password.
            Dim cadenaconexion() As String = cadenaConexionBDConPass(rutacompleta, BD_pass)

            constr = cadenaconexion(0) + cadenaconexion(1) + cadenaconexion(2)

            cn = New OleDbConnection(constr)
            ' The Try starts after the connection object is created, so the Finally disposes it
            ' even if Open throws; no exception is caught, so errors still reach the caller after
            ' disposal.
            Try

            ' A freshly constructed OleDbConnection is closed, so this always opens it.
            If cn.State = ConnectionState.Closed Then cn.Open()

            BDConexion = New ConexionBD(cn)
            Dim TablaCab As String = "Fac_Cab"
            If esboleta = True Then
                TablaCab = "Boleta_Cab"
            End If
            ' numventa is a Long, so the concatenated WHERE clause contains only a number.
            dr = BDConexion.ConsultaBD_DataTableReader("SELECT * FROM " & TablaCab & " WHERE CODVENTA=" & numventa)
            Dim consultatotal As String
            While dr.Read()

                ' Resetting the string per header row gives each header its own summary instead of
                ' accumulating across rows.
                consultatotal = "Factura Num: " & numventa & ", "

                'Reconstruir la consulta a la otra BD 
                consultatotal += "Id:" + dr("IDVENTA").ToString & ", "
                ' Some fields have no trailing separator, so the value runs into the next label,
                ' e.g. "Entreg:20TotBase:20, "; changing separators changes the stored text.
                consultatotal = consultatotal & "Entreg:" & dr("ENTREGADO") & ""
                consultatotal = consultatotal & "TotBase:" & dr("TOTALBASE") & ", "
                consultatotal = consultatotal & "TotFac:" & dr("TOTALFACTURA") & ", "

                consultatotal = consultatotal & "Camb:" & dr("CAMBIO") & ", "
                consultatotal = consultatotal & "CP:" & dr("CPCP") & ", "
                consultatotal = consultatotal & "TotNeto:" + dr("TOTALNETO").ToString & ", "
                consultatotal = consultatotal & "TotIvaF:" + dr("IVAFACTURA").ToString & ", "
                consultatotal = consultatotal & "TotRquF:" & dr("RECARGOF") & ","
                consultatotal = consultatotal & "TotRetF:" & dr("TOTALIMPORTERET") & ","
                consultatotal = consultatotal & "RazS:" & dr("RAZONSOCIAL") & ", "
                consultatotal = consultatotal & "DirF:" & dr("DIRFACTURA") & ", "
                consultatotal = consultatotal & "Pob:" & dr("POBLACION") & ", "
                consultatotal = consultatotal & "TotBInApli:" & dr("BASEIMPO") & ", "
                consultatotal = consultatotal & "CodV:" & dr("CODVENTA") & ""
                ' Because + binds tighter than &, TOTALDTO and BASEDTO are combined before
                ' concatenation: 2.5 and 10 give "Dto:12.5".
                consultatotal = consultatotal & "Dto:" & dr("TOTALDTO") + dr("BASEDTO") & ""
                consultatotal = consultatotal & "NomAgenCred:" & ""

                ' At most one of the four flags becomes 1, for FORMAPAGO "0" to "3"; any other
                ' value leaves all four at 0. FORMAPAGO "2" yields "GEN:0CON:0TAR:1CRED:0".
                consultatotal = consultatotal & "GEN:" & IIf(dr("FORMAPAGO") = "0", "1", "0")
                consultatotal = consultatotal & "CON:" & IIf(dr("FORMAPAGO") = "1", "1", "0")
                consultatotal = consultatotal & "TAR:" & IIf(dr("FORMAPAGO") = "2", "1", "0")
                consultatotal = consultatotal & "CRED:" & IIf(dr("FORMAPAGO") = "3", "1", "0")

                consultatotal = consultatotal & "COD:" & dr("CONTACTO") & "" & ", "
                consultatotal = consultatotal & "DatosCont: numalb:" & dr("NUMSERIE") & ", "

                ' These three fields are fixed constants, not read from the row.
                consultatotal = consultatotal & "MoneEuro:" & 1 & ", "
                consultatotal = consultatotal & "NumAplic:" & 0 & ", "
                consultatotal = consultatotal & "IdAgenCred:" & 0 & ", "


                ' Reset per header so one header's lines are not carried into the next; if two
                ' header rows share a CODVENTA, both strings contain the same lines.
                Dim consultaentera As String = ""
                Dim tabla As String = "LINEAS_FACTURA"
                If esboleta = True Then
                    tabla = "Boleta_Lineas"
                End If
                ' Lines are queried inside the header loop and this reader is closed before the
                ' next header is read.
                dr2 = BDConexion.ConsultaBD_DataTableReader("SELECT * FROM " & tabla & " WHERE CODVENTA=" & numventa)
                While dr2.Read()
                    ' Every line row is appended to the same string, so a sale with three lines
                    ' produces one summary holding three line segments.
                    consultaentera += "Factura Num: " & numventa & ", "

                    consultaentera += "Id:" + dr2("IDVENTA").ToString & "  ,"
                    consultaentera += "TotNeto:" & dr2("TOTALNETO") & " , "
                    consultaentera += "CP:" & dr2("CODFACTURA") & "  ,"
                    consultaentera += "FP" + dr2("FORMAPAGO").ToString & "  ,"
                    consultaentera += "IP" + dr2("CANTIDAD").ToString & "  ,"
                    consultaentera += "RS " & dr2("DESCRIPCION") & "  ,"
                    consultaentera += "RP " & dr2("PVP") & "  ,"
                    ' PVP is written twice, under RP and under PR.
                    consultaentera += "PR " & dr2("PVP") & "  ,"
                    consultaentera += "Dt " & dr2("DTO") & "  ,"
                    consultaentera += "fec " & dr2("FECHA") & "  ,"
                    consultaentera += "Albarán:" + dr2("NumAlbaran").ToString & "  ,"
                    consultaentera += " GEN:" & IIf(dr2("FORMAPAGO") = "0", "1", "0")
                    consultaentera += " CON:" & IIf(dr2("FORMAPAGO") = "1", "1", "0")
                    consultaentera += " TAR:" & IIf(dr2("FORMAPAGO") = "2", "1", "0")
                    consultaentera += " CRED:" & IIf(dr2("FORMAPAGO") = "3", "1", "0")

                    consultaentera += "DatosCont: numalb." & dr2("NUMALBARAN") & ", "

                    consultaentera += "MoneEuro:" & 1 & ", "
                    consultaentera += "IncluyeAplic:" & 0 & ", "

                    Dim condicion = 1
                    consultaentera += "FamCons:" + 0.ToString
                    consultaentera += "SubFam:" + 0.ToString
                    consultaentera += "Stock:" + 0.ToString
                    consultaentera += "Condi:" + condicion.ToString
                End While
                dr2.Close()
                consultatotal = consultatotal & consultaentera
                ' ToShortTimeString adds only the current time in the machine's culture format,
                ' with no date.
                consultatotal = consultatotal & "  FEC: " & DateTime.Now.ToShortTimeString & "  "
                Dim insertar As String
                insertar = consultatotal
                ' One insert is made per header row, carrying the header text followed by all its
                ' line text.
                If (esboleta = True) Then
                    MiBase.Insert_BD_Local("Fac_Boleta", insertar, "", Modo_DEBUG, "")
                Else
                    MiBase.Insert_BD_Local("Facturas_pr", insertar, "", Modo_DEBUG, "")
                End If
            End While
            ' The first pass ends here; the second pass reuses TablaCab and consultatotal.
            dr.Close()

            ' The second pass checks TPV_boleta.mdb for boletas and TPV.mdb for invoices.
            FichOrigen = "TPV.mdb"
            If esboleta = True Then
                FichOrigen = "TPV_boleta.mdb"
            End If
            rutacompleta = Application.StartupPath + "\" + FichOrigen
            ' This check only decides whether the second pass runs; its queries still go through
            ' BDConexion, which is bound to the TPV.mdb connection opened earlier.
            If System.IO.File.Exists(rutacompleta) Then
                Dim consulta As String
                TablaCab = "Fac_Cab"
                If esboleta = True Then
                    TablaCab = "Boleta_Cab"
                End If
                consulta = "SELECT * FROM " & TablaCab & " WHERE CODVENTA=" & numventa
                Dim rLista As DataTableReader
                rLista = BDConexion.ConsultaBD_DataTableReader(consulta)
                While rLista.Read()
                    ' This layout differs from the first pass: IdV carries NUMSERIE, NomAgenCred
                    ' carries CODVENTA, and there is no DatosCont field.
                    consultatotal = "Factura Num: " & numventa & ", "
                    consultatotal += "Id:" & rLista("IDVENTA") & "  ,"
                    consultatotal += "IdV:" + rLista("NUMSERIE").ToString & "  ,"
                    consultatotal += "Entreg:" & rLista("ENTREGADO") & "  ,"
                    consultatotal += "TotBase:" & rLista("TOTALBASE") & "  ,"
                    consultatotal += "TotFac:" & rLista("TOTALFACTURA") & "  ,"
                    consultatotal += "Camb:" & rLista("CAMBIO") & " , "
                    consultatotal += "CP:" & rLista("CPCP") & "  ,"
                    consultatotal += "TotNeto:" + rLista("TOTALNETO").ToString & "  ,"
                    consultatotal += "TotIvaF:" + rLista("IVAFACTURA").ToString & "  ,"
                    consultatotal += "TotRquF:" + rLista("RECARGOF").ToString & "  ,"
                    consultatotal += "TotRetF:" + rLista("TOTALIMPORTERET").ToString & "  ,"
                    consultatotal += "TotDto:" & rLista("TOTALDTO") + rLista("BASEDTO") & "  ,"
                    consultatotal += "RazS:" & rLista("RAZONSOCIAL") & "  ,"
                    consultatotal += "DirCli:" & rLista("DIRFACTURA") & "  ,"
                    consultatotal += "Pob:" & rLista("POBLACION") & "  ,"
                    consultatotal += "TotBImp:" & rLista("BASEIMPO") & "  ,"
                    consultatotal += "NomAgenCred:" & rLista("CODVENTA") & ", "

                    consultatotal += " GEN:" & IIf(rLista("FORMAPAGO") = "0", "1", "0")
                    consultatotal += " CON:" & IIf(rLista("FORMAPAGO") = "1", "1", "0")
                    consultatotal += " TAR:" & IIf(rLista("FORMAPAGO") = "2", "1", "0")
                    consultatotal += " CRED:" & IIf(rLista("FORMAPAGO") = "3", "1", "0")

                    consultatotal += "COD:" & rLista("CONTACTO") & ","


                    consultatotal += "MoneEuro:" & 1 & ", "
                    consultatotal += "NumAplic:" & 0 & ", "
                    consultatotal += "IdAgenCred:" & 0 & ", "

                    Dim consultaentera As String = ""
                    Dim tabla As String = "LINEAS_FACTURA"
                    If esboleta = True Then
                        tabla = "Boleta_Lineas"
                    End If
                    Dim rLista2 As DataTableReader
                    Dim consulta2 As String = "SELECT * FROM " & tabla & " WHERE CODVENTA=" & numventa
                    ' As in the first pass, the lines are re-read for each header row and this
                    ' reader is closed before the next header.
                    rLista2 = BDConexion.ConsultaBD_DataTableReader(consulta2)

                    While rLista2.Read()
                        consultaentera += "Factura Num: " & numventa & " *"
                        consultaentera += "Id:" & rLista2("IDVENTA").ToString & ","
                        consultaentera += "TotNeto:" & rLista2("TOTALNETO") & " , "
                        consultaentera += "CP:" & rLista2("CODFACTURA") & "  ,"
                        consultaentera += "FP:" + rLista2("FORMAPAGO").ToString & "  ,"
                        consultaentera += "IP:" + rLista2("CANTIDAD").ToString & "  ,"
                        consultaentera += "RS:" & rLista2("DESCRIPCION") & "  ,"
                        consultaentera += "RP:" & rLista2("PVP") & "  ,"
                        consultaentera += "PR:" & rLista2("PVP") & "  ,"
                        consultaentera += "Dt:" & rLista2("DTO") & "  ,"
                        consultaentera += "fec:" & rLista2("FECHA") & "  ,"
                        ' Only invoice lines get the NumAlbaran value; boleta lines never read
                        ' that column.
                        If (esboleta = False) Then
                            consultaentera += "Albarán:" + rLista2("NumAlbaran").ToString & "  ,"
                        End If

                        ' Unlike the first pass, each flag here is followed by a separator, e.g.
                        ' "GEN:0  ,CON:1  ,TAR:0  ,CRED:0  ,".
                        consultaentera += "GEN:" & IIf(rLista2("FORMAPAGO") = "0", "1", "0") & "  ,"
                        consultaentera += "CON:" & IIf(rLista2("FORMAPAGO") = "1", "1", "0") & "  ,"
                        consultaentera += "TAR:" & IIf(rLista2("FORMAPAGO") = "2", "1", "0") & "  ,"
                        consultaentera += "CRED:" & IIf(rLista2("FORMAPAGO") = "3", "1", "0") & "  ,"

                        consultaentera += "MoneEuro:" & 1 & ", "
                        consultaentera += "IncluyeAplic:" & 0 & ", "

                        Dim condicion = 1
                        consultaentera += "FamCons:" + 0.ToString
                        consultaentera += "SubFam:" + 0.ToString
                        consultaentera += "Stock:" + 0.ToString
                        consultaentera += "Condi:" + condicion.ToString

                    End While
                    rLista2.Close()
                    consultatotal += consultaentera
                    ' The time stamp has no leading spaces here, unlike the first pass.
                    consultatotal += "FEC:" & DateTime.Now.ToShortTimeString & "  "
                    Dim insertar As String
                    insertar = consultatotal
                    ' The second pass targets Factura_boleta or DocCabecera, which are different
                    ' names from the first pass.
                    If (esboleta = True) Then
                        MiBase.Insert_BD_Local("Factura_boleta", insertar, "", Modo_DEBUG, "")
                    Else
                        MiBase.Insert_BD_Local("DocCabecera", insertar, "", Modo_DEBUG, "")
                    End If

                End While
                rLista.Close()
            End If
            Finally
                ' Disposing the connection runs on every path out of the Try; readers left open by
                ' an exception are not closed explicitly.
                cn.Dispose()
            End Try
        End If
    End Sub
End Class
