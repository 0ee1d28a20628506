' Translates the visible texts of a Windows Forms form by looking each text up in an OLE DB
' database and replacing it with the stored translation. Each public entry point builds a
' ConexionBD from the given connection and keeps it in a field. It then walks the control tree
' recursively, so every lookup in Traducir goes through that shared field, which must be set
' before any control is translated. Controls with certain fixed names are left alone, grids get
' their column headers translated, and other controls get their Text translated.
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class Idiomas
    Dim DatabaseAccess As ConexionBD
    Dim _conexion As OleDbConnection

    Public Sub TraducirFormulario(Conexion As OleDbConnection, ByRef form As Form)
        _conexion = Conexion
        DatabaseAccess = New ConexionBD(Conexion)

        ' Only top-level controls are iterated here. Containers are passed to TraducirControles,
        ' which recurses, so nested controls are translated before their container's own text.
        For Each c As Control In form.Controls
            ' An error while translating one control is ignored so the loop moves on to the next
            ' control. Error handling is reset at the end of each pass.
            On Error Resume Next
            If c.HasChildren = True Then
                TraducirControles(c)
            End If

            TraducirControl(c)
            On Error GoTo 0
        Next
    End Sub

    Private Sub TraducirControles(ByRef contenedor As Control)
        For Each c As Control In contenedor.Controls
            On Error Resume Next

            If c.HasChildren = True Then
                TraducirControles(c)
            End If

            TraducirControl(c)

            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' Runs the same recursive walk but starts from any control, and it refreshes only the lookup
    ''' object, not _conexion.
    ''' </summary>
    Public Sub TraducirPrincipalWindows8(Conexion As OleDbConnection, ByRef form As Control)
        DatabaseAccess = New ConexionBD(Conexion)
        TraducirControles(form)
    End Sub

    Private Sub TraducirControl(ByVal ctrl As Control)
        ' The listed names lead to an empty branch, so those controls keep their content
        ' unchanged.
        If ctrl.Name = "ProgressBar1" Or ctrl.Name = "DateTimePickerInicio" Or
            ctrl.Name = "DateTimePickerFin" Or ctrl.Name = "TextEscribir" Or ctrl.Name = "WebBrowser1" Or
            ctrl.Name = "MaskedTextBoxBuscar" Or ctrl.Name = "CrystalReport11" Or ctrl.Name = "TextBoxInBlock" Or
            ctrl.Name = "ReportViewer1" Then
        ElseIf TypeOf ctrl Is DataGridView Then
            Dim tablas As New DataGridView
            Dim Columna As DataGridViewColumn
            tablas = DirectCast(ctrl, DataGridView)

            For Each Columna In tablas.Columns
                ' Empty headers and texts are skipped, which avoids a database query for them.
                If Columna.HeaderText.Length > 0 Then
                    Columna.HeaderText = Traducir(Columna.HeaderText)
                End If
            Next
        Else
            If ctrl.Text.Length > 0 Then
                ctrl.Text = Traducir(ctrl.Text)
            End If
        End If
    End Sub

    Private Function Traducir(ByVal texto As String) As String
        Dim resultado As String = texto
        ' Single quotes are doubled so that a text such as Don't becomes the literal 'Don''t'
        ' inside the SQL.
        Dim lector As DataTableReader = DatabaseAccess.ConsultaBD_DataTableReader("SELECT idiomas.text " &
                "FROM Language INNER JOIN Idiomas ON language.Id_idioma=Idiomas.Id_idioma " &
                "WHERE Idiomas.textBase ='" & texto.Replace("'", "''") & "'")
        ' Only the first matching row is used. With no match the input is returned unchanged, so
        ' untranslated texts stay as they were.
        If lector.Read Then
            resultado = CStr(lector.Item("text"))
        End If
        lector.Close()
        Return resultado
    End Function

End Class
