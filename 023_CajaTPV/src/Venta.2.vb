' Moves voided sale detail lines out of the temporary detail table into the
' Elevate_Detalle_Facturas history table, then unlocks the items those lines held. Each selected
' Detalle_Factura_Temp row is copied column by column into a hand-built INSERT, with DBNull values
' replaced by zero or empty defaults. VentaYaCerrada is checked for each row, and when it reports
' true the insert also carries a Ref_Detalle_Factura value. After each insert, the matching
' Articulos or Combos row has Bloqueado reset to 0 for the current Id_Usuario_Accion.
#Region "Imports"

Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Security.AccessControl
Imports Caja_TPV.Modelos
Imports Caja_TPV.TicketVenta
Imports FacturacionElectronicaPV
Imports FacturacionElectronicaPV.ServicioFacturacionElectronica
Imports System.Data.SqlClient
Imports Facturas_Fiscales

#End Region

#Region "Venta"

Partial Public Class Venta


#Region "Metodos"


#Region "Métodos Locales"

#Region "Insert, Update"

    ''' <summary>
    ''' NumFactura is matched against Id_Detalle_Factura, not against an invoice number column. With
    ''' the default codigo of -1, every temp line of that detail is voided. A positive codigo
    ''' narrows the selection to a single line.
    ''' </summary>
    Public Sub AnularDetalle_Factura_Temp(ByVal bd As Utilidades.ConexionBD, ByVal NumFactura As Long, _
                                          Optional ByVal codigo As Long = -1, _
                                          Optional ByVal tipo_item As String = "", _
                                          Optional ByVal codEmp As Long = -1, _
                                          Optional ByVal linea As Integer = -1)

        Dim sql As String
        Dim where As String

        'Construimos el WHERE

        where = "WHERE Id_Detalle_Factura=" & NumFactura

        ' Once codigo is positive, all four filters are applied together. Any optional left at its
        ' default is still compared, so codEmp = -1 would require CodEmpresa=-1.
        If codigo > 0 Then

            ' With NumFactura=100, codigo=15, tipo_item "Articulos", codEmp=2 and linea=3, this
            ' builds WHERE Id_Detalle_Factura=100 AND _cod=15 AND tipo_item='Articulos' AND
            ' CodEmpresa=2 AND linea=3.
            Dim wheres() = {where, " AND _cod=" & codigo, " AND tipo_item='" & Replace(tipo_item, "'", "''") & "'",
                            " AND CodEmpresa=" & codEmp,
                           " AND linea=" & linea}

            where = String.Concat(wheres)

        End If

        Dim reader As DataTableReader
        ' The rows are read into a DataTableReader, so the loop below runs over data that is
        ' already fetched. The inserts and updates it issues go through the same bd object.
        reader = bd.ConsultaBD_DataTableReader("Select * From Detalle_Factura_Temp " & where)

        While reader.Read()

            ' The column list here must match, in order, the values appended below, ending with
            ' Subtotal and Anulacion and optionally Ref_Detalle_Factura.
            sql = "INSERT INTO Elevate_Detalle_Facturas (NumFactura, cod_barras, Descripcion, Cantidad, " & _
                    "Precio_Unitario, Descuento, Imp1, Imp2, Imp3, IVA, Inc_Prec, PrecioImp1, PrecioImp2, " & _
                    "PrecioImp3, PrecioIva, PrecioIncPrec, Total, _cod, tipo_item, cod_art, TotGrabada, " & _
                    "TotExenta, TotNOSujeta, YaVisualizado, Imp1_Pje, Imp2_Pje, Imp3_Pje, " & _
                    "ImporteTotalImp1, ImporteTotalImp2, ImporteTotalImp3, Id_Usuario_Accion, Fecha, Hora, " & _
                    "Subtotal, Anulacion"

            Dim NumFact As Long = -1
            ' This is called inside the loop, so it runs once for every copied row. When it
            ' returns true, NumFact supplies the reference written into Ref_Detalle_Factura.
            Dim venta_ya_cerrada As Boolean = VentaYaCerrada(bd, NumFactura, NumFact, False)

            ' The extra column is opened here and its value is appended after Anulacion, so both
            ' branches of this test and the one below must stay paired.
            If venta_ya_cerrada Then
                sql += ",Ref_Detalle_Factura) VALUES ("
            Else
                sql += ") VALUES ("
            End If

            sql += reader("Id_Detalle_Factura") & ","

            sql += CStr(IIf(IsDBNull(reader("Id_Producto")), 0, reader("Id_Producto")))
            sql += ","


            ' The first four characters of Descripcion are dropped before it is stored. This
            ' assumes every description is at least four characters long.
            sql += "'" & Replace(Microsoft.VisualBasic.Right(reader("Descripcion"), (reader("Descripcion").ToString.Length - 4)), "'", "''") & "',"

            'Cantidad, Precio_Unitario, Descuento, Imp1, Imp2, Imp3, 
            'IVA, Inc_Prec, PrecioImp1, PrecioImp2, PrecioImp3, PrecioIva, PrecioIncPrec, 
            'Total, _cod, tipo_item, cod_art, TotGrabada, TotExenta, TotNOSujeta, YaVisualizado

            sql += CStr(IIf(IsDBNull(reader("Cantidad")), 0.0, reader("Cantidad"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Precio_Unitario")), 0.0, reader("Precio_Unitario"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Descuento")), 0.0, reader("Descuento"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Imp1")), 0.0, reader("Imp1"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Imp2")), 0.0, reader("Imp2"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Imp3")), 0.0, reader("Imp3"))) & ","

            sql += CStr(IIf(IsDBNull(reader("IVA")), 0.0, reader("IVA"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Inc_Prec")), 0.0, reader("Inc_Prec"))) & ","

            sql += CStr(IIf(IsDBNull(reader("PrecioImp1")), 0.0, reader("PrecioImp1"))) & ","

            sql += CStr(IIf(IsDBNull(reader("PrecioImp2")), 0.0, reader("PrecioImp2"))) & ","

            sql += CStr(IIf(IsDBNull(reader("PrecioImp3")), 0.0, reader("PrecioImp3"))) & ","

            sql += CStr(IIf(IsDBNull(reader("PrecioIva")), 0.0, reader("PrecioIva"))) & ","

            sql += CStr(IIf(IsDBNull(reader("PrecioIncPrec")), 0.0, reader("PrecioIncPrec"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Total")), 0.0, reader("Total"))) & ","

            sql += CStr(IIf(IsDBNull(reader("_cod")), 0, reader("_cod"))) & ","

            ' A null tipo_item is stored as "Articulos", but the unlock checks further down read
            ' the raw reader value, not this default.
            sql += "'" & Replace(CStr(IIf(IsDBNull(reader("tipo_item")), "Articulos", reader("tipo_item"))), "'", "''") & "',"

            sql += "'" & Replace(CStr(IIf(IsDBNull(reader("cod_art")), "", reader("cod_art"))), "'", "''") & "',"

            'TotGrabada, TotExenta, TotNOSujeta, YaVisualizado

            sql += CStr(IIf(IsDBNull(reader("TotGrabada")), 0.0, reader("TotGrabada"))) & ","

            sql += CStr(IIf(IsDBNull(reader("TotExenta")), 0.0, reader("TotExenta"))) & ","

            sql += CStr(IIf(IsDBNull(reader("TotNOSujeta")), 0.0, reader("TotNOSujeta"))) & ","

            sql += CStr(IIf(IsDBNull(reader("YaVisualizado")), 0, reader("YaVisualizado"))) & ","

            'Imp1_Pje, Imp2_Pje, Imp3_Pje, ImporteTotalImp1, ImporteTotalImp2, 
            'ImporteTotalImp3, Id_Usuario_Accion, Fecha, Hora, Subtotal, Anulacion

            sql += CStr(IIf(IsDBNull(reader("Imp1_Pje")), 0.0, reader("Imp1_Pje"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Imp2_Pje")), 0.0, reader("Imp2_Pje"))) & ","

            sql += CStr(IIf(IsDBNull(reader("Imp3_Pje")), 0.0, reader("Imp3_Pje"))) & ","

            sql += CStr(IIf(IsDBNull(reader("ImporteTotalImp1")), 0.0, reader("ImporteTotalImp1"))) & ","

            sql += CStr(IIf(IsDBNull(reader("ImporteTotalImp2")), 0.0, reader("ImporteTotalImp2"))) & ","

            sql += CStr(IIf(IsDBNull(reader("ImporteTotalImp3")), 0.0, reader("ImporteTotalImp3"))) & ","

            ' Id_Usuario_Accion is copied without a DBNull fallback, unlike most other numeric
            ' columns.
            sql += reader("Id_Usuario_Accion") & ","

            ' Fecha and Hora record when the line was voided, not when it was sold. They are
            ' formatted with the current culture's short date and time patterns.
            sql += "'" & DateTime.Now.ToShortDateString() & "',"

            sql += "'" & DateTime.Now.ToShortTimeString() & "',"

            Dim Nota As String = CStr(IIf(IsDBNull(reader("codigo")), "", reader("codigo")))
            ' Subtotal is always written as 0. The line's codigo goes into Anulacion.
            sql += "0,'" & Replace(Nota, "'", "''") & "'"

            ' This closes the VALUES list and adds NumFact only in the case where
            ' Ref_Detalle_Factura was added to the column list.
            If venta_ya_cerrada Then
                sql += "," & NumFact & ")"
            Else
                sql += ")"
            End If
            ' Each row is written with its own statement, so rows inserted before a failure are
            ' not rolled back by this method.
            bd.GrabacionBD(sql)

            ' The voided item is unlocked by matching on product id, the class-level
            ' Id_Usuario_Accion, code, description and barcode. The conditions are joined with the
            ' "-AND-" marker rather than plain AND.
            If reader("tipo_item") = "Articulos" Then

                bd.Update_BD_Local("Articulos", "Bloqueado=0", "", False,
                                   "WHERE id_Articulo=" & reader("Id_Producto") _
                                   & "-AND-Id_Usuario_Accion=" & Id_Usuario_Accion _
                                   & "-AND-cod_art='" & Replace(reader("cod_art").ToString(), "'", "''") & "'" _
                                   & "-AND-DescripArticulo='" & Replace(reader("Descripcion").ToString(), "'", "''") & "'" _
                                   & "-AND-cod_barras='" & Replace(reader("cod_barras").ToString(), "'", "''") & "'",
                                   False, "", "", "", 0)

            End If

            ' Combos are matched the same way, except the description is compared against
            ' Descripcion instead of DescripArticulo.
            If reader("tipo_item") = "Combos" Then
                bd.Update_BD_Local("Combos", "Bloqueado=0", "", False,
                                   "WHERE id_Articulo=" & reader("Id_Producto") _
                                   & "-AND-Id_Usuario_Accion=" & Id_Usuario_Accion _
                                   & "-AND-cod_art='" & Replace(reader("cod_art").ToString(), "'", "''") & "'" _
                                   & "-AND-Descripcion='" & Replace(reader("Descripcion").ToString(), "'", "''") & "'" _
                                   & "-AND-cod_barras='" & Replace(reader("cod_barras").ToString(), "'", "''") & "'",
                                   False, "", "", "", 0)

            End If


        End While

        ' The reader is closed only after every row has been copied and unlocked. An exception
        ' inside the loop would skip this call.
        reader.Close()


    End Sub


#End Region

#End Region


#End Region

End Class

#End Region
