' Loads the point-of-sale configuration for one company from the database into module-level
' variables. The single method applies defaults first, then runs a long chain of queries. Each
' query opens a DataTableReader, reads at most one row, assigns variables and closes the reader
' before the next query. Query texts, column names and constants all come from numbered
' TextosOcultos and ValoresOcultos lookups. Order matters throughout, because several flags set by
' earlier queries (bRegion1, bModo1 to bModo3, bAjusteConexion2) are overwritten by later steps,
' and the TicketBai and VeriFactu checks and the startup tasks run only after all database values
' are loaded.
Imports Caja_TPV
Imports Microsoft.VisualBasic.CompilerServices

Namespace Global.A
Partial Module ModuloConfiguracion

    ''' <summary>
    ''' Requires an open connection and a non-null codigoEmpresa, since Replace is called on it.
    ''' Nothing here catches errors, so a failing query or a missing column propagates to the caller
    ''' with the current reader still open.
    ''' </summary>
    Public Sub CargarVariablesConfiguracion(_conexion As Utilidades.ConexionBD, codigoEmpresa As String)

        ' Defaults go in first so that any query returning no row leaves the default in place;
        ' every assignment below happens only inside a successful Read.
        CargarVariablesConfiguracionPorDefecto(_conexion)

        Dim DR As DataTableReader
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(78870))

        ' Only the first row is used. IIf evaluates both branches, but a DBNull reaches the target
        ' variable only when the IsDBNull test picks it, and by then the constant fallback has
        ' been chosen instead.
        If DR.Read Then
            ' The column is compared with a numeric constant, and the result becomes one of two
            ' looked-up numbers turned into a Boolean by the "<> 0" test.
            bAjusteAplicacion1 = IIf(DR(TextosOcultos.Obtener(79292)) = ValoresOcultos.Obtener(45552), ValoresOcultos.Obtener(45560) <> 0, ValoresOcultos.Obtener(45564) <> 0)
            ' iNumeroDecimales set here is used later by FormatNumber, so this assignment must
            ' stay ahead of that step.
            iNumeroDecimales = IIf(IsDBNull(DR(TextosOcultos.Obtener(79313))), ValoresOcultos.Obtener(45568), DR(TextosOcultos.Obtener(79313)))
            iModoAplicacion = IIf(IsDBNull(DR(TextosOcultos.Obtener(79338))), ValoresOcultos.Obtener(45572), DR(TextosOcultos.Obtener(79338)))
            iAjusteAplicacion2 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79371))), ValoresOcultos.Obtener(45576), DR(TextosOcultos.Obtener(79371)))
            ' This column has no DBNull fallback, so the stored value must be non-null for the
            ' Boolean conversion to succeed.
            bAjusteAplicacion3 = DR(TextosOcultos.Obtener(79384))
            bAjusteAplicacion4 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79401))), ValoresOcultos.Obtener(45580) <> 0, DR(TextosOcultos.Obtener(79401)))
            ' Not inverts the stored value; only the DBNull case uses the constant directly.
            bAjusteAplicacion5 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79440))), ValoresOcultos.Obtener(45584) <> 0, Not DR(TextosOcultos.Obtener(79440)))
            bAjusteAplicacion6 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79475))), ValoresOcultos.Obtener(45588) <> 0, DR(TextosOcultos.Obtener(79475)))
            bAjusteAplicacion7 = IIf(IsDBNull(DR(TextosOcultos.Obtener(62951))), ValoresOcultos.Obtener(45592) <> 0, DR(TextosOcultos.Obtener(62951)))
            bAjusteAplicacion8 = IIf(IsDBNull(DR(TextosOcultos.Obtener(71038))), ValoresOcultos.Obtener(45596) <> 0, DR(TextosOcultos.Obtener(71038)))
            bAjusteAplicacion9 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79510))), ValoresOcultos.Obtener(45600) <> 0, DR(TextosOcultos.Obtener(79510)))
            iAjusteAplicacion10 = IIf(IsDBNull(DR(TextosOcultos.Obtener(79559))), ValoresOcultos.Obtener(45604), DR(TextosOcultos.Obtener(79559)))
        End If
        DR.Close()

        ' Three parameter lookups share one pattern: a query prefix, then cTablaParametros and
        ' cFiltroParametros, then a fixed suffix. Each reads the same column; DBNull gives one
        ' constant, and otherwise the value is compared with the same text.
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(79592) & cTablaParametros & cFiltroParametros & TextosOcultos.Obtener(5519))
        If DR.Read Then
            If IsDBNull(DR(TextosOcultos.Obtener(79750))) Then
                bParametro1 = ValoresOcultos.Obtener(45608) <> 0
            Else
                bParametro1 = IIf(DR(TextosOcultos.Obtener(79750)) = TextosOcultos.Obtener(22679), ValoresOcultos.Obtener(45616) <> 0, ValoresOcultos.Obtener(45620) <> 0)
            End If
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(79761) & cTablaParametros & cFiltroParametros & TextosOcultos.Obtener(5519))
        If DR.Read Then
            If IsDBNull(DR(TextosOcultos.Obtener(79750))) Then
                bParametro2 = ValoresOcultos.Obtener(45624) <> 0
            Else
                bParametro2 = IIf(DR(TextosOcultos.Obtener(79750)) = TextosOcultos.Obtener(22679), ValoresOcultos.Obtener(45632) <> 0, ValoresOcultos.Obtener(45636) <> 0)
            End If
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(79921) & cTablaParametros & cFiltroParametros & TextosOcultos.Obtener(5519))
        If DR.Read Then
            If IsDBNull(DR(TextosOcultos.Obtener(79750))) Then
                bParametro3 = ValoresOcultos.Obtener(45640) <> 0
            Else
                bParametro3 = IIf(DR(TextosOcultos.Obtener(79750)) = TextosOcultos.Obtener(22679), ValoresOcultos.Obtener(45648) <> 0, ValoresOcultos.Obtener(45652) <> 0)
            End If
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(80075))
        If DR.Read Then
            ' Read without a DBNull check, so this column must be non-null when a row exists.
            bAjusteGeneral1 = DR(TextosOcultos.Obtener(80223))
            cAjusteGeneral2 = IIf(IsDBNull(DR(TextosOcultos.Obtener(80254))), TextosOcultos.Obtener(1779), DR(TextosOcultos.Obtener(80254)))
            ' The region block runs only when the 1/0 null indicator for the column equals the
            ' looked-up constant.
            If If(IsDBNull(DR(TextosOcultos.Obtener(5522))), 1, 0) = ValoresOcultos.Obtener(45656) Then
                cCodigoRegion = DR(TextosOcultos.Obtener(5522))

                ' The argument array is sized by a constant and gets the region value at the
                ' looked-up index before a static late-bound call.
                Dim argumentos1 As Object() = MatricesOcultas.Crear(ValoresOcultos.Obtener(45660))
                argumentos1(ValoresOcultos.Obtener(45664)) = DR(TextosOcultos.Obtener(5522))
                ' Target Nothing with a type from a handle makes LateGet call a shared member
                ' named by the lookup. Comparing its result with a text gives an Object flag.
                Dim esRegion1 As Object = NewLateBinding.LateGet(Nothing, Type.GetTypeFromHandle(TiposOcultos.ObtenerManejador()), TextosOcultos.Obtener(80285), argumentos1, Nothing, Nothing, EnlaceTardioOculto.CopiaArgumentos) = TextosOcultos.Obtener(21325)
                Dim argumentos2 As Object() = MatricesOcultas.Crear(ValoresOcultos.Obtener(45672))
                argumentos2(ValoresOcultos.Obtener(45676)) = DR(TextosOcultos.Obtener(5522))
                ' Or, not OrElse, so the second late-bound call always runs even when esRegion1
                ' already matched; either match sets bRegion1.
                If esRegion1 Or NewLateBinding.LateGet(Nothing, Type.GetTypeFromHandle(TiposOcultos.ObtenerManejador()), TextosOcultos.Obtener(80285), argumentos2, Nothing, Nothing, EnlaceTardioOculto.CopiaArgumentos) = TextosOcultos.Obtener(80296) Then
                    bRegion1 = ValoresOcultos.Obtener(45684) <> 0
                End If

                Dim argumentos3 As Object() = MatricesOcultas.Crear(ValoresOcultos.Obtener(45688))
                argumentos3(ValoresOcultos.Obtener(45692)) = DR(TextosOcultos.Obtener(5522))
                If NewLateBinding.LateGet(Nothing, Type.GetTypeFromHandle(TiposOcultos.ObtenerManejador()), TextosOcultos.Obtener(80285), argumentos3, Nothing, Nothing, EnlaceTardioOculto.CopiaArgumentos) = TextosOcultos.Obtener(80307) Then
                    bRegion2 = ValoresOcultos.Obtener(45700) <> 0
                End If

                ' This check compares the raw column value directly, without the late-bound call.
                If DR(TextosOcultos.Obtener(5522)) = TextosOcultos.Obtener(80322) Then
                    bRegion3 = ValoresOcultos.Obtener(45708) <> 0
                End If
            End If
        End If
        DR.Close()

        ' bExisteRegistro starts from a constant, and each of the next two queries that returns a
        ' row replaces it. The result decides whether the two local inserts run.
        Dim bExisteRegistro As Boolean = ValoresOcultos.Obtener(45712) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(80363))
        If DR.Read Then
            bExisteRegistro = ValoresOcultos.Obtener(45716) <> 0
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(80495))
        If DR.Read Then
            bExisteRegistro = ValoresOcultos.Obtener(45720) <> 0
        End If
        DR.Close()

        If If(bExisteRegistro, 1, 0) = ValoresOcultos.Obtener(45724) Then
            ' Both inserts use the same table lookup and the shared cCampoAlta1 and cCampoAlta2
            ' values, differing only in the second argument.
            _conexion.Insert_BD_Local(TextosOcultos.Obtener(20713), TextosOcultos.Obtener(80631), cCampoAlta1, cCampoAlta2, "")
            _conexion.Insert_BD_Local(TextosOcultos.Obtener(20713), TextosOcultos.Obtener(80698), cCampoAlta1, cCampoAlta2, "")
        End If

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(80757))
        If DR.Read Then
            bAjusteEspecial = ValoresOcultos.Obtener(45728) <> 0
            ' This overrides any bRegion1 value set in the region block, so this query takes
            ' precedence when it returns a row.
            bRegion1 = ValoresOcultos.Obtener(45732) <> 0
        End If
        DR.Close()

        ' Single quotes in the company code are doubled before it is spliced into the SQL literal,
        ' so for example O'B becomes O''B and stays inside the string.
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(80891) & codigoEmpresa.Replace("'", "''") & TextosOcultos.Obtener(5519))
        If DR.Read Then
            ' Neither column has a DBNull check.
            lIdEmpresa = DR(TextosOcultos.Obtener(21748))
            cDatoEmpresa = DR(TextosOcultos.Obtener(30099))
        End If
        DR.Close()

        vDatoConexion = LeerDatoConexion(_conexion)

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(81035) & codigoEmpresa.Replace("'", "''") & TextosOcultos.Obtener(5519))
        If DR.Read Then
            cDatoEmpresa1 = IIf(IsDBNull(DR(TextosOcultos.Obtener(81509))), "", DR(TextosOcultos.Obtener(81509)))
            iDatoEmpresa2 = IIf(IsDBNull(DR(TextosOcultos.Obtener(81528))), TextosOcultos.Obtener(81555), DR(TextosOcultos.Obtener(81528)))
            cDatoEmpresa3 = IIf(IsDBNull(DR(TextosOcultos.Obtener(81560))), "", DR(TextosOcultos.Obtener(81560)))
            cDatoEmpresa4 = IIf(IsDBNull(DR(TextosOcultos.Obtener(81591))), "", DR(TextosOcultos.Obtener(81591)))
        End If
        DR.Close()

        ' These helpers read settings from the connection or locally; their results feed the later
        ' overrides.
        vAjusteConexion1 = LeerAjusteConexion1(_conexion)
        bAjusteConexion2 = LeerAjusteConexion2(_conexion)
        vAjusteConexion3 = LeerAjusteConexion3(_conexion)
        vAjusteConexion4 = LeerAjusteConexion4(_conexion)
        vAjusteLocal1 = LeerAjusteLocal1()
        vAjusteLocal2 = LeerAjusteLocal2()
        vAjusteLocal3 = LeerAjusteLocal3()
        oConfiguracionLocal = LeerConfiguracionLocal()
        ' LeerConfiguracionLocal may return Nothing, and a constant then stands in for
        ' ValorPrincipal.
        If oConfiguracionLocal Is Nothing Then
            iValorConfiguracionLocal = ValoresOcultos.Obtener(45736)
        Else
            iValorConfiguracionLocal = oConfiguracionLocal.ValorPrincipal
        End If

        ' This must stay after LeerAjusteConexion2, because it replaces that result when the mode
        ' matches.
        If iModoAplicacion = ValoresOcultos.Obtener(45740) Then
            bAjusteConexion2 = ValoresOcultos.Obtener(45744) <> 0
        End If

        bRegistroEncontrado1 = ValoresOcultos.Obtener(45748) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(81604))
        If DR.Read Then
            bRegistroEncontrado1 = ValoresOcultos.Obtener(45752) <> 0
        End If
        DR.Close()

        Dim cConsulta As String = TextosOcultos.Obtener(81782)
        ' The flag is given its constant before querying and is replaced only when the column
        ' equals the comparison text.
        bIndicador1 = ValoresOcultos.Obtener(45756) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(cConsulta)
        If DR.Read Then
            If DR(TextosOcultos.Obtener(78859)) = TextosOcultos.Obtener(22679) Then
                bIndicador1 = ValoresOcultos.Obtener(45764) <> 0
            End If
        End If
        DR.Close()

        cConsulta = TextosOcultos.Obtener(81920)
        ' In each of the three mode blocks, the block first resets its own flag and then, on a
        ' match, sets all three. A value a block gives its neighbours can therefore be reset by
        ' the next block before that block's query, for example bModo2 at 181. The final flags
        ' depend on the order of these blocks.
        bModo1 = ValoresOcultos.Obtener(45768) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(cConsulta)
        If DR.Read Then
            If DR(TextosOcultos.Obtener(78859)) = TextosOcultos.Obtener(22679) Then
                bModo1 = ValoresOcultos.Obtener(45776) <> 0
                bModo2 = ValoresOcultos.Obtener(45780) <> 0
                bModo3 = ValoresOcultos.Obtener(45784) <> 0
            End If
        End If
        DR.Close()

        cConsulta = TextosOcultos.Obtener(82054)
        bModo2 = ValoresOcultos.Obtener(45788) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(cConsulta)
        If DR.Read Then
            If DR(TextosOcultos.Obtener(78859)) = TextosOcultos.Obtener(22679) Then
                bModo2 = ValoresOcultos.Obtener(45796) <> 0
                bModo1 = ValoresOcultos.Obtener(45800) <> 0
                bModo3 = ValoresOcultos.Obtener(45804) <> 0
            End If
        End If
        DR.Close()

        cConsulta = TextosOcultos.Obtener(82184)
        bModo3 = ValoresOcultos.Obtener(45808) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(cConsulta)
        If DR.Read Then
            If DR(TextosOcultos.Obtener(78859)) = TextosOcultos.Obtener(22679) Then
                bModo3 = ValoresOcultos.Obtener(45816) <> 0
                bModo1 = ValoresOcultos.Obtener(45820) <> 0
                bModo2 = ValoresOcultos.Obtener(45824) <> 0
            End If
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(82318) & cTablaParametros & cFiltroParametros & TextosOcultos.Obtener(5519))
        If DR.Read Then
            If IsDBNull(DR(TextosOcultos.Obtener(79750))) Then
                bParametro4 = ValoresOcultos.Obtener(45828) <> 0
            Else
                bParametro4 = IIf(DR(TextosOcultos.Obtener(79750)) = TextosOcultos.Obtener(22679), ValoresOcultos.Obtener(45836) <> 0, ValoresOcultos.Obtener(45840) <> 0)
            End If
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(82474))
        If DR.Read Then
            ' FormatNumber rounds to iNumeroDecimales digits and CDbl parses the text back, both
            ' using the current culture. For example, 3.14159 with 2 decimals becomes "3.14" and
            ' then 3.14.
            dValorFormateado = CDbl(FormatNumber(CDbl(DR(TextosOcultos.Obtener(79750))), iNumeroDecimales, CType(ValoresOcultos.Obtener(45844), TriState), CType(ValoresOcultos.Obtener(45848), TriState), CType(ValoresOcultos.Obtener(45852), TriState)))
            cTextoValor = TextosOcultos.Obtener(82650)
        End If
        DR.Close()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(82661))
        ' When no row exists, bIndicador2 gets a constant. When a row exists, bIndicador2 changes
        ' only if the null indicator matches, the text length exceeds the constant and the value
        ' equals the comparison text; otherwise it keeps its earlier value.
        If DR.Read Then
            If If(IsDBNull(DR(TextosOcultos.Obtener(37264))), 1, 0) = ValoresOcultos.Obtener(45856) Then
                If DR(TextosOcultos.Obtener(37264)).ToString.Length > ValoresOcultos.Obtener(45860) Then
                    If DR(TextosOcultos.Obtener(37264)).ToString = TextosOcultos.Obtener(22679) Then
                        bIndicador2 = ValoresOcultos.Obtener(45872) <> 0
                    End If
                End If
            End If
        Else
            bIndicador2 = ValoresOcultos.Obtener(45876) <> 0
        End If
        DR.Close()

        ActualizarAjustes()

        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(82803))
        If DR.Read Then
            ' The second query runs only when this column exceeds the constant. It reuses DR, so
            ' the Close below acts on the second reader whenever it was opened.
            If DR(TextosOcultos.Obtener(82939)) > ValoresOcultos.Obtener(45880) Then
                DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(82966))
                If DR.Read Then
                    If DR(TextosOcultos.Obtener(37264)) = TextosOcultos.Obtener(22679) Then
                        bIndicador3 = ValoresOcultos.Obtener(45892) <> 0
                    End If
                End If
            End If
        End If
        DR.Close()

        vAjusteLocal4 = LeerAjusteLocal4()
        vAjusteLocal5 = LeerAjusteLocal5()

        ' Wraps the inner connection for the invoicing library; both the TicketBai and VeriFactu
        ' checks share this one wrapper.
        Dim conexionNet As New FacturacionElectronicaPV.ConexionNet(_conexion._conexion)
        bTicketBaiActivo = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoTicketbai(conexionNet)
        ' Setup data and pending-send counts are fetched only when the feature is active;
        ' otherwise the counts keep their previous values.
        If bTicketBaiActivo Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosTicketBai(conexionNet)
            nEnviosPendientesTicketBai = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesTicketBai(conexionNet)
        End If

        bVeriFactuActivo = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoVeriFactu(conexionNet)
        If bVeriFactuActivo Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosVeriFactu(conexionNet)
            nEnviosPendientesVeriFactu = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesVeriFactu(conexionNet)
        End If

        ' The startup tasks run after all configuration and invoicing state above is loaded.
        EjecutarTareaInicio1()
        EjecutarTareaInicio2()

        ' The same default-then-row-exists pattern as bExisteRegistro, applied to the last flag.
        bIndicador4 = ValoresOcultos.Obtener(45896) <> 0
        DR = _conexion.ConsultaBD_DataTableReader(TextosOcultos.Obtener(83120))
        If DR.Read Then
            bIndicador4 = ValoresOcultos.Obtener(45900) <> 0
        End If
        DR.Close()
    End Sub

End Module
End Namespace
