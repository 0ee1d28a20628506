' Loads settings from database query results into SharedState. CargarDatosMigracion reads one row
' through the connection it is given and sets the details flag and notes from a status column.
' CargarDatosIniciales reads one row through SharedState.Database and sets the row limit and
' credit permission. Each routine looks only at the first row returned.
Imports CustomerDebtSupport

Partial Class frmClientesConDeuda
    Inherits System.Windows.Forms.Form

    Public Sub CargarDatosMigracion(ByVal bd As Utilidades.ConexionBD)

        ' Defaults are set first, so an empty result set leaves these values in place.
        SharedState.Notes = ""
        SharedState.ShowDetails = EmbeddedBlob.ReadInt32(3012) <> 0
        Dim dt1 As DataTableReader = bd.ConsultaBD_DataTableReader(StringTable.GetString(4590))
        If dt1.Read Then
            If IsDBNull(dt1.Item(StringTable.GetString(4683))) Then
                SharedState.ShowDetails = EmbeddedBlob.ReadInt32(3016) <> 0
                SharedState.Notes = ""
            Else
                ' These three checks are separate Ifs. A status value matching none of them keeps
                ' the defaults from above.
                If dt1.Item(StringTable.GetString(4683)) = "" Then
                    SharedState.ShowDetails = EmbeddedBlob.ReadInt32(3024) <> 0
                    SharedState.Notes = ""
                End If
                If dt1.Item(StringTable.GetString(4683)) = StringTable.GetString(4706) Then
                    SharedState.ShowDetails = EmbeddedBlob.ReadInt32(3032) <> 0
                    SharedState.Notes = dt1.Item(StringTable.GetString(4709))
                End If
                If dt1.Item(StringTable.GetString(4683)) = StringTable.GetString(4734) Then
                    SharedState.ShowDetails = EmbeddedBlob.ReadInt32(3040) <> 0
                    SharedState.Notes = dt1.Item(StringTable.GetString(4709))
                End If
            End If
        End If

    End Sub

    Public Sub CargarDatosIniciales()
        Dim dt1 As DataTableReader = SharedState.Database.ConsultaBD_DataTableReader(StringTable.GetString(4737))
        If dt1.Read Then
            ' IIf evaluates both branches before choosing one, so the column is read even when it
            ' is null, and then the stored default is used instead.
            SharedState.MaxRows = IIf(IsDBNull(dt1.Item(StringTable.GetString(4921))), EmbeddedBlob.ReadInt32(3044), dt1.Item(StringTable.GetString(4921)))
            SharedState.AllowCredit = IIf(IsDBNull(dt1.Item(StringTable.GetString(4946))), EmbeddedBlob.ReadInt32(3048) <> 0, dt1.Item(StringTable.GetString(4946)))
        End If
    End Sub

End Class
