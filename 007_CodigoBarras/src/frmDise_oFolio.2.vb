' Part of the folio design form: loads the migration setting from the database into two fields,
' and wires the form's load and exit handlers. On load the connection object is built before
' initial data loads; exiting clears the shared instance and closes with OK.
Imports BarcodeApp

Partial Public Class frmDiseñoFolio
    Inherits System.Windows.Forms.Form

    Public Sub CargarDatosMigracion()
        ' Reset first so that no row, a null column or an unrecognized value all leave migration
        ' off with an empty filter.
        _lastFilter = ""
        _cambiosPendientes = False
        Dim dataReaderObj = _conexionBd.ConsultaBD_DataTableReader(StringTable.ReadString(26015))
        If dataReaderObj.Read() Then
            If IsDBNull(dataReaderObj(StringTable.ReadString(26108))) Then
                _cambiosPendientes = False
                _lastFilter = ""
            Else
                If dataReaderObj(StringTable.ReadString(26108)) = "" Then
                    _cambiosPendientes = False
                    _lastFilter = ""
                End If
                'SI MIGRACION ESTA ACTIVADO
                If dataReaderObj(StringTable.ReadString(26108)) = StringTable.ReadString(8935) Then
                    _cambiosPendientes = True
                    _lastFilter = dataReaderObj(StringTable.ReadString(26131))
                End If
                If dataReaderObj(StringTable.ReadString(26108)) = StringTable.ReadString(4383) Then
                    _cambiosPendientes = True
                    _lastFilter = dataReaderObj(StringTable.ReadString(26131))
                End If
            End If
        End If
    End Sub

    '*************************************** S A L I R
    Private Sub AcceptAndClose(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        _defaultInstance = Nothing
        DialogResult = DialogResult.OK
        txt_nombreetiqueta.Text = ""
        Close()
    End Sub

    Private Sub InitializeFormData(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The connection is created before CargarDatosIniciales runs.
        _conexionBd = New ConexionBD(_dbConnection)
        fr_horizontal.BackColor = _colorTheme.ObtenerColor_Barras
        CargarDatosIniciales()
    End Sub

End Class
