Imports System.Data.OleDb
Imports Utilidades
Imports CajaData

Partial Public Class Listados_Estadisticas
    'mios

    Public codMarca As Long

    ''' <summary>
    ''' Builds a per-brand profit listing by copying line data from the bd_anterior database into a
    ''' table on the report connection. Two queries over the desde–hasta range run one after the
    ''' other, and each row read becomes a new row in rsInf. The second pass stores two of its
    ''' amounts with the sign flipped. When tipo_Programa matches any of three markers, a different
    ''' query text is used and each row is enriched through DbLookups.GetDetailAndAmount. All rows
    ''' are then inserted in one Update, followed by extra writes that record the company, the store
    ''' when migrating, and the date range.
    ''' </summary>
    Public Sub CrearListadoBeneficiosXMarca()

        ' Runs a write statement on the report database before any rows are gathered, so it
        ' executes even if the reads below fail.
        bdInformes.GrabacionBD(StringTable.DecodeString(121))
        Dim miregistro As OleDbDataReader
        Dim rsInf As DataTable = New DataTable
        Dim dataAdapterInf As OleDbDataAdapter
        Dim CommandBuilderInf As OleDbCommandBuilder

        ' The adapter reads and writes through conexionInformes, while the source rows come from
        ' bd_anterior, so the copy spans two connections.
        dataAdapterInf = New OleDbDataAdapter(StringTable.DecodeString(166), conexionInformes)
        CommandBuilderInf = New OleDbCommandBuilder(dataAdapterInf)
        dataAdapterInf.InsertCommand = CommandBuilderInf.GetInsertCommand(True)
        ' Fill gives rsInf its columns; without it, NewRow would have no named columns and every
        ' fila(...) assignment would throw.
        dataAdapterInf.Fill(rsInf)

        ''''consulta lineas facturas emitidas
        Dim consulta2 As String = ""
        consulta2 = StringTable.DecodeString(110372) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        ' This same three-marker test appears in four places and must stay identical in all of
        ' them. Each loop reads an extra field only under this test, and that field comes only
        ' from the alternative query chosen here.
        If (tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301))) Then
            'NO ES EL PROGRAMA DEL 84 o no esta disponible el portes en el programa
            consulta2 = StringTable.DecodeString(111526) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)
        End If

        ' A negative codMarca such as -1 leaves out the brand filter. Zero or any positive value
        ' appends it, so the default 0 filters on brand 0.
        If codMarca > -1 Then
            consulta2 = consulta2 & StringTable.DecodeString(112764) & codMarca
        End If
        ' An empty tiendaSel means no store filter. Otherwise its text is spliced into the query
        ' four times.
        If tiendaSel <> "" Then
            consulta2 = consulta2 & StringTable.DecodeString(7640) & tiendaSel & StringTable.DecodeString(66023) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(112811) & tiendaSel & StringTable.DecodeString(1098)
        End If
        miregistro = bd_anterior.ConsultaBD(consulta2)
        While miregistro.Read
            Dim fila As DataRow = rsInf.NewRow
            fila(StringTable.DecodeString(1754)) = miregistro(StringTable.DecodeString(98782)) 'cod pedido
            ' The first column defaults to one reader field and is replaced by a second field only
            ' when that field is neither DBNull nor empty text.
            If Not IsDBNull(miregistro(StringTable.DecodeString(98809))) Then
                If miregistro(StringTable.DecodeString(98809)).ToString.Length > 0 Then
                    fila(StringTable.DecodeString(1754)) = miregistro(StringTable.DecodeString(98809)) 'cod pedido
                End If
            End If
            fila(StringTable.DecodeString(5802)) = miregistro(StringTable.DecodeString(98834)) 'linea
            fila(StringTable.DecodeString(5830)) = miregistro(StringTable.DecodeString(112866)) 'codigo
            fila(StringTable.DecodeString(4360)) = miregistro(StringTable.DecodeString(112883)) 'articulo
            fila(StringTable.DecodeString(4404)) = miregistro(StringTable.DecodeString(15158)) 'campaña
            fila(StringTable.DecodeString(5894)) = miregistro(StringTable.DecodeString(98899)) 'total coste
            fila(StringTable.DecodeString(5913)) = miregistro(StringTable.DecodeString(98910)) 'traslado
            fila(StringTable.DecodeString(84199)) = miregistro(StringTable.DecodeString(98933))
            fila(StringTable.DecodeString(37484)) = miregistro(StringTable.DecodeString(98933))


            If (tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301))) Then

                'no esta disponible el traslado
                Dim costeMedioline3 As Double = 0
                Dim traslado As String = DbLookups.GetDetailAndAmount(bd_anterior, CLng(miregistro(StringTable.DecodeString(98933))), CStr(miregistro(StringTable.DecodeString(15282))), costeMedioline3)
                fila(StringTable.DecodeString(5802)) = miregistro(StringTable.DecodeString(98834)) & StringTable.DecodeString(4295) & traslado
                If Not IsDBNull(miregistro(StringTable.DecodeString(15282))) Then
                    If (miregistro(StringTable.DecodeString(15282)).ToString.Length > 0 And miregistro(StringTable.DecodeString(15282)) <> StringTable.DecodeString(15317)) Then
                        fila(StringTable.DecodeString(5894)) = costeMedioline3
                    End If
                End If

                ' The key column joins two fields as text, for example 12 and "A" give "12A".
                ' Outside this branch it holds the first field alone.
                fila(StringTable.DecodeString(37484)) = miregistro(StringTable.DecodeString(98933)) & miregistro(StringTable.DecodeString(15282))
            End If
            rsInf.Rows.Add(fila)
        End While

        ' The second pass repeats the first with its own query texts, and its rows are appended to
        ' the same rsInf.
        consulta2 = StringTable.DecodeString(112900) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)

        If (tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301))) Then
            'NO ES EL PROGRAMA DEL 84 o no esta disponible el portes en el programa
            consulta2 = StringTable.DecodeString(114022) & Format(desde, DateFormat) & StringTable.DecodeString(1021) & Format(hasta, DateFormat) & StringTable.DecodeString(7637)
        End If

        If codMarca > -1 Then
            consulta2 = consulta2 & StringTable.DecodeString(112764) & codMarca
        End If
        If tiendaSel <> "" Then
            consulta2 = consulta2 & StringTable.DecodeString(67732) & tiendaSel & StringTable.DecodeString(67801) & tiendaSel & StringTable.DecodeString(98656) & tiendaSel & StringTable.DecodeString(112811) & tiendaSel & StringTable.DecodeString(1098)
        End If
        miregistro = bd_anterior.ConsultaBD(consulta2)
        While miregistro.Read
            Dim fila As DataRow = rsInf.NewRow
            fila(StringTable.DecodeString(1754)) = miregistro(StringTable.DecodeString(98782)) 'cod pedido
            If Not IsDBNull(miregistro(StringTable.DecodeString(98809))) Then
                If miregistro(StringTable.DecodeString(98809)).ToString.Length > 0 Then
                    fila(StringTable.DecodeString(1754)) = miregistro(StringTable.DecodeString(98809)) 'cod pedido
                End If
            End If
            fila(StringTable.DecodeString(5802)) = miregistro(StringTable.DecodeString(98834)) 'linea
            fila(StringTable.DecodeString(5830)) = miregistro(StringTable.DecodeString(112866)) 'codigo
            fila(StringTable.DecodeString(4360)) = miregistro(StringTable.DecodeString(112883)) 'articulo
            fila(StringTable.DecodeString(4404)) = -miregistro(StringTable.DecodeString(15158)) 'campaña
            fila(StringTable.DecodeString(5894)) = miregistro(StringTable.DecodeString(98899)) 'total coste
            fila(StringTable.DecodeString(5913)) = -miregistro(StringTable.DecodeString(98910)) 'traslado
            fila(StringTable.DecodeString(84199)) = miregistro(StringTable.DecodeString(98933))
            fila(StringTable.DecodeString(37484)) = miregistro(StringTable.DecodeString(98933))


            If (tipo_Programa.Contains(StringTable.DecodeString(8261)) Or tipo_Programa.Contains(StringTable.DecodeString(8282)) Or tipo_Programa.Contains(StringTable.DecodeString(8301))) Then
                'NO ES EL PROGRAMA DEL 84 o no esta disponible el portes en el programa
                'no esta disponible el traslado
                Dim costeMedioline3 As Double = 0
                Dim traslado As String = DbLookups.GetDetailAndAmount(bd_anterior, CLng(miregistro(StringTable.DecodeString(98933))), CStr(miregistro(StringTable.DecodeString(15282))), costeMedioline3)
                fila(StringTable.DecodeString(5802)) = miregistro(StringTable.DecodeString(98834)) & StringTable.DecodeString(4295) & traslado
                If Not IsDBNull(miregistro(StringTable.DecodeString(15282))) Then
                    If (miregistro(StringTable.DecodeString(15282)).ToString.Length > 0 And miregistro(StringTable.DecodeString(15282)) <> StringTable.DecodeString(15317)) Then
                        fila(StringTable.DecodeString(5894)) = costeMedioline3
                    End If
                End If

                fila(StringTable.DecodeString(37484)) = miregistro(StringTable.DecodeString(98933)) & miregistro(StringTable.DecodeString(15282))
            End If
            rsInf.Rows.Add(fila)
        End While

        dataAdapterInf.Update(rsInf)
        Dim f As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(37763) & Emp_Nombre & StringTable.DecodeString(103988) & espacio & StringTable.DecodeString(1098))
        ' The store record is written only when migracion is True.
        If migracion = True Then
            Dim f1 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(70749) & tiendaSel & StringTable.DecodeString(1098))

        End If
        ' The dates are written in short date form here, whereas the queries formatted them with
        ' DateFormat.
        Dim f2 As Integer = bdInformes.GrabacionBD(StringTable.DecodeString(104013) & desde.ToShortDateString() & StringTable.DecodeString(22313) & hasta.ToShortDateString() & StringTable.DecodeString(7637))


    End Sub


End Class
