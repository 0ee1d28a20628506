Imports Utilidades
Imports CajaData

Partial Public Class Listados_Ventas

    'An#ade la posibilidad de sacar el n#mero de ventas totalizado por empleado

    Public Sub CrearListadoVentasxEmpleados()
        ' Writes an opening statement to the report database before any employee listing is
        ' generated, so this step always runs first.
        bdInformes.GrabacionBD(StringTable.DecodeString(121))

        ' A code of -1 means no single employee was chosen, so every row returned by the query is
        ' processed; any other value uses only the stored codEmpleado and nombreEmpleado.
        If codEmpleado = -1 Then
            Dim reader As System.Data.OleDb.OleDbDataReader
            ' The reader is read forward once, and each row supplies an employee code (converted
            ' with CLng) and a name (converted with CStr) to the individual listing routine; a
            ' DBNull in either column makes the conversion throw.
            reader = MainDatabase.ConsultaBD(StringTable.DecodeString(173511))
            Do While reader.Read
                ' totalizado picks the per-employee summed listing or the detailed one, and the
                ' same flag picks the matching shared-sales step after the loop, so both parts of
                ' the report use one mode.
                If totalizado Then

                    CrearListadoVentasxEmpleadoIndividualTotalizado(Desde, Hasta, List_Completo, tiendaSel, CLng(reader(StringTable.DecodeString(15234))), CStr(reader(StringTable.DecodeString(5935))))
                Else
                    CrearListadoVentasxEmpleadoIndividualDetallado(Desde, Hasta, List_Completo, tiendaSel, CLng(reader(StringTable.DecodeString(15234))), CStr(reader(StringTable.DecodeString(5935))))
                End If

            Loop
            If totalizado Then
                ' Shared sales are handled once, after all employees have been processed, and -1
                ' is passed so that routine covers every employee rather than a single code.
                CrearListadoVentasxEmpleadoIndividualTotalizado_Compartidas(-1)

            Else
                CrearListadoHistoricoXEmpleadosDetallado_Compartidas(-1)
            End If
        Else
            If totalizado Then
                ' For one employee, the individual listing runs first and then the shared-sales
                ' listing for the same code, the same order as in the all-employees branch.
                CrearListadoVentasxEmpleadoIndividualTotalizado(Desde, Hasta, List_Completo, tiendaSel, codEmpleado, nombreEmpleado)
                CrearListadoVentasxEmpleadoIndividualTotalizado_Compartidas(codEmpleado)
            Else
                CrearListadoVentasxEmpleadoIndividualDetallado(Desde, Hasta, List_Completo, tiendaSel, codEmpleado, nombreEmpleado)
                CrearListadoHistoricoXEmpleadosDetallado_Compartidas(codEmpleado)
            End If

        End If
        ' After the listing rows, one statement is built from Emp_Nombre, espacio and both dates
        ' as short dates, joined with fixed text segments.
        bdInformes.GrabacionBD(StringTable.DecodeString(1970) + Emp_Nombre + StringTable.DecodeString(2031) + espacio + StringTable.DecodeString(22248) + Desde.ToShortDateString + StringTable.DecodeString(22313) + Hasta.ToShortDateString + StringTable.DecodeString(7637))
        If migracion Then
            ' The selected store, tiendaSel, is recorded only when migracion is set.
            bdInformes.GrabacionBD(StringTable.DecodeString(2282) + tiendaSel + StringTable.DecodeString(1098))
        End If
        ' When idiomaTrad differs from the compared value, each of the following statements stores
        ' a label obtained, or created if absent, through DbLookups.GetOrCreateValue. The
        ' statements for the Desde and Hasta labels also append their date.
        If idiomaTrad <> StringTable.DecodeString(31787) Then
            bdInformes.GrabacionBD(StringTable.DecodeString(173681) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173738)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(173795) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(24761)) + StringTable.DecodeString(4295) + Desde.ToShortDateString + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33340) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(33530)) + StringTable.DecodeString(4295) + Hasta.ToShortDateString + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33242) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(7950)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(64723) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31867)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33134) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173852)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(33020) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32070)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(64858) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(31996)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126262) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173861)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126321) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32353)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32520) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32429)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126380) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(173874)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(126439) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(119085)) + StringTable.DecodeString(1098))
            bdInformes.GrabacionBD(StringTable.DecodeString(32614) + DbLookups.GetOrCreateValue(MainDatabase, StringTable.DecodeString(32279)) + StringTable.DecodeString(1098))
        End If
    End Sub

End Class
