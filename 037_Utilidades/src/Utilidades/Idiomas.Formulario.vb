Imports System.Data.OleDb

Namespace Utilidades
Partial Public Class Idiomas

    Public Sub TraducirFormulario(Conexion As OleDbConnection, ByRef form As Form)
        _conexion = Conexion
        _dbConnection = New ConexionBD(Conexion)
        TraducirControles(form)
    End Sub

    Private Sub TraducirControles(ByRef contenedor As Control)
        For Each c As Control In contenedor.Controls
            ' Resume Next lets an error on one control fall through, so the rest are still translated.
            On Error Resume Next
            If c.HasChildren = True Then
                TraducirControles(c)
            End If
            TraducirControl(c)
            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' Controls with the listed names keep their text. A grid gets its non-empty column headers
    ''' translated instead of its Text.
    ''' </summary>
    Private Sub TraducirControl(ByVal ctrl As Control)
        If ctrl.Name = "ProgressBar1" Or ctrl.Name = "DateTimePickerInicio" Or
            ctrl.Name = "DateTimePickerFin" Or ctrl.Name = "TextEscribir" Or ctrl.Name = "WebBrowser1" Or
            ctrl.Name = "MaskedTextBoxBuscar" Or ctrl.Name = "CrystalReport11" Or ctrl.Name = "TextBoxInBlock" Or
            ctrl.Name = "ReportViewer1" Then
        ElseIf TypeOf ctrl Is DataGridView Then
            For Each Columna As DataGridViewColumn In DirectCast(ctrl, DataGridView).Columns
                If Columna.HeaderText.Length > 0 Then
                    Columna.HeaderText = Traducir(Columna.HeaderText)
                End If
            Next
        ElseIf ctrl.Text.Length > 0 Then
            ctrl.Text = Traducir(ctrl.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns the text unchanged when the table has no row for it.
    ''' </summary>
    Private Function Traducir(ByVal texto As String) As String
        Dim resultado As String = texto
        Dim lector As DataTableReader = _dbConnection.ConsultaBD_DataTableReader("SELECT idiomas.text " &
                "FROM Language INNER JOIN Idiomas ON language.Id_idioma=Idiomas.Id_idioma " &
                "WHERE Idiomas.textBase ='" & texto.Replace("'", "''") & "'")
        Try
            If lector.Read Then
                resultado = CStr(lector.Item("text"))
            End If
        Finally
            lector.Close()
        End Try
        Return resultado
    End Function

End Class
End Namespace
