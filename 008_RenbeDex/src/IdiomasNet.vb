' Translates the visible text of a Windows Forms form or control tree by looking each string up in
' the Idiomas table and putting the matching TraduccionCas value in its place. Each public entry
' point first stores a ConexionNet built from the given connection, then walks the controls
' depth-first, translating a control's children before the control itself. retornarTraduccion
' depends on that stored object, so one of the entry points must run before any lookup.
Imports System.Data.OleDb
Public Class IdiomasNet
    Private mDBADO As ConexionNet
    Private mConexionNet As OleDbConnection

    Public Sub TraducirFormulario(ByVal Conexion As OleDbConnection, ByRef form As System.Windows.Forms.Form)
        mConexionNet = Conexion
        mDBADO = New ConexionNet(Conexion)
        Dim ctr As Control
        ' On Error Resume Next makes a failure on one control skip only the failing statement, so
        ' the walk goes on through the rest of the form.
        For Each ctr In form.Controls
            On Error Resume Next
            If ctr.HasChildren Then
                TraducirControlHijo(ctr)
            End If
            TraducirControl(ctr)
            On Error GoTo 0
        Next
    End Sub
    Private Sub TraducirControlHijo(ByRef form As System.Windows.Forms.Control)
        Dim ctr As Control
        For Each ctr In form.Controls
            On Error Resume Next
            If ctr.HasChildren Then
                TraducirControlHijo(ctr)
            End If
            TraducirControl(ctr)
            On Error GoTo 0
        Next
    End Sub
    ' Funcion de traducir formularios nuevos para el windows 8 o superior
    Public Sub TraducirPrincipalWindows8(ByVal Conexion As OleDbConnection, ByRef form As System.Windows.Forms.Control)
        mDBADO = New ConexionNet(Conexion)
        TraducirControlHijo(form)
    End Sub
    ''' <summary>
    ''' Controls named exactly as listed keep their text. A DataGridView gets only its non-empty
    ''' column headers translated, and any other control with non-empty Text has that Text replaced,
    ''' so empty strings never reach the lookup.
    ''' </summary>
    Private Sub TraducirControl(ByVal ctr As Control)
        Dim ctrGrid As DataGridView
        Dim ctrGridColumn As DataGridViewColumn
        'Si es un textBox o un numero
        If ctr.Name = "TextBox" Or ctr.Name = "NumericUpDown_1" Or ctr.Name = "NumericUpDown_2" Or ctr.Name = "popupFPL" Or ctr.Name = "popupHTML" _
            Or ctr.Name = "TextBoxNue" Or ctr.Name = "TextBoxAntig" Or ctr.Name = "texto" Or ctr.Name = "RichTextBox_textoNotificacion" Then
        Else
            'Si es un datagrid
            If TypeOf (ctr) Is DataGridView Then
                ctrGrid = New DataGridView
                ctrGrid = ctr
                For Each ctrGridColumn In ctrGrid.Columns
                    ' ---------------------------------------------------------
                    ' descripcion: Traduce la cabecera
                    ' ---------------------------------------------------------
                    If ctrGridColumn.HeaderText.Length > 0 Then
                        ctrGridColumn.HeaderText = retornarTraduccion(ctrGridColumn.HeaderText)
                    End If
                Next
            ElseIf ctr.Text.Length > 0 Then
                ctr.Text = retornarTraduccion(ctr.Text)
            End If
        End If
    End Sub

    ' ---------------------------------------------------------
    ' descripcion: Funcion que traduce
    ' ---------------------------------------------------------
    Private Function retornarTraduccion(ByVal input As String) As String
        Dim inputByFunction As String = input
        Dim registro As DataTableReader
        ' Single quotes are doubled so the text stays one SQL literal, e.g. Don't becomes
        ' 'Don''t'. When no row matches, Read returns False and the input comes back unchanged.
        ' The Finally closes the reader even if reading the column fails.
        registro = mDBADO.ConsultaBD_DataTableReader("SELECT TraduccionCas FROM Idiomas WHERE TraduccionUnid = '" & input.Replace("'", "''") & "'")
        Try
            If registro.Read Then
                inputByFunction = registro.Item("TraduccionCas")
            End If
        Finally
            registro.Close()
        End Try

        Return inputByFunction
    End Function
End Class
