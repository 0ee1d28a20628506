Namespace Utilidades
Partial Public Class Redimensionar

    ''' <summary>
    ''' Rescales the form, its controls and their fonts by the ratio between the old size and the
    ''' new one, and stores the new size unless the caller passes False. Fonts take the mean of both
    ''' ratios, capped at 1, so text only shrinks or stays.
    ''' </summary>
    Public Sub CambiarTamaño(ByVal form As Control, ByVal anchoAnt As Double, ByVal altoAnt As Double, ByVal anchoNuevo As Double, ByVal altoNuevo As Double, Optional ByVal grabarNuevoTamaño As Boolean = True)
        ' A zero size, old or new (none stored yet for this workstation), keeps the ratio at 1.
        Dim anchoProporcion As Double = If(anchoAnt = 0 Or anchoNuevo = 0, 1, anchoNuevo / anchoAnt)
        Dim altoProporcion As Double = If(altoAnt = 0 Or altoNuevo = 0, 1, altoNuevo / altoAnt)
        form.Width = form.Width * anchoProporcion
        form.Height = form.Height * altoProporcion
        CambiarTamañoHijos(form, anchoProporcion, altoProporcion, Math.Min(1, (altoProporcion + anchoProporcion) / 2))
        If grabarNuevoTamaño Then
            ActualizarRegistro(form.Width, form.Height)
        End If
    End Sub

    Public Sub CambiarTamañoHijos(ByVal contenedor As Control, ByVal proporcionAncho As Double, ByVal proporcionAlto As Double, ByVal proporcionFuente As Double)
        For Each ctr As Control In contenedor.Controls
            On Error Resume Next
            ' A Tag containing "Image" leaves that control and all of its children untouched.
            If ctr.Tag IsNot Nothing AndAlso ctr.Tag.ToString.Contains("Image") Then Continue For
            ' The children of a TabControl or DateTimePicker are not scaled, but the control itself is.
            If ctr.HasChildren AndAlso Not TypeOf ctr Is TabControl AndAlso Not TypeOf ctr Is DateTimePicker Then
                CambiarTamañoHijos(ctr, proporcionAncho, proporcionAlto, proporcionFuente)
            End If
            ctr.Width = ctr.Width * proporcionAncho
            ctr.Height = ctr.Height * proporcionAlto
            ctr.Left = ctr.Left * proporcionAncho
            ctr.Top = ctr.Top * proporcionAlto
            ' Panels and TabControls keep their font; a grid scales its header and cell fonts.
            If TypeOf ctr Is DataGridView Then
                Dim grid As DataGridView = ctr
                grid.ColumnHeadersDefaultCellStyle.Font = New Font(grid.ColumnHeadersDefaultCellStyle.Font.Name, grid.ColumnHeadersDefaultCellStyle.Font.Size * proporcionFuente)
                grid.DefaultCellStyle.Font = New Font(grid.DefaultCellStyle.Font.Name, grid.DefaultCellStyle.Font.Size * proporcionFuente)
            ElseIf Not TypeOf ctr Is Panel AndAlso Not TypeOf ctr Is TabControl Then
                ctr.Font = New Font(ctr.Font.Name, CSng(ctr.Font.Size * proporcionFuente), ctr.Font.Style)
            End If
            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' Tries the video first, then the local help file, then a message box.
    ''' </summary>
    Public Sub AbrirAyuda(ByVal urlVideo As String, ByVal AyudaHtml As String)
        If urlVideo.Length > 0 AndAlso ExisteConexionInternet() Then
            System.Diagnostics.Process.Start(urlVideo)
        ElseIf AyudaHtml.Length > 0 AndAlso IO.File.Exists(AyudaHtml) Then
            System.Diagnostics.Process.Start(AyudaHtml)
        Else
            MsgBox("No existe ayuda para este proceso.", MsgBoxStyle.Information, "Ayuda")
        End If
    End Sub

End Class
End Namespace
