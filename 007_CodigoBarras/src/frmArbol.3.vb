' On load, places the voice-reading controls beside the answer and search text boxes and sets
' fixed background colors. It then sorts _code into a category from 1 to 5 by searching its
' lowercase form for texts from BarcodeApp.StringTable, before calling LoadCategories and
' BuildTreeNodes.
Partial Public Class frmArbol
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button17 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button35 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button37 As Button
    Friend WithEvents btnMostrarTeclado As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button18 As Button

    Private Sub ArrangeAndClassify(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Right-aligns this control with txtRespuestaTexto and puts it 5 pixels above it: with
        ' Left 100, Width 300 and a control width of 40, Left becomes 360.
        LocucionVozTextoLectura.Left = txtRespuestaTexto.Left + txtRespuestaTexto.Width - LocucionVozTextoLectura.Width
        LocucionVozTextoLectura.Top = txtRespuestaTexto.Top - LocucionVozTextoLectura.Height - 5
        ' Places the control 5 pixels right of txtBuscar, with their tops aligned.
        LocucionVozMiniTexto1.Left = txtBuscar.Left + txtBuscar.Width + 5
        LocucionVozMiniTexto1.Top = txtBuscar.Top
        lblNoEncontrado.BackColor = Color.Yellow
        txtRespuestaCliente.BackColor = Color.White
        txtBuscar.BackColor = Color.White
        txtRespuestaTexto.BackColor = Color.White
        ' Branches are tested in order and the first match wins, so a code containing texts for
        ' both category 2 and category 4 gets 2.
        If _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10878)) Or _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10899)) Or _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10916)) Then
            _categoryCode = 2
        ElseIf _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10927)) Or _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10950)) Or _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10975)) Then
            _categoryCode = 3
        ElseIf _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(10992)) Then
            _categoryCode = 4
        ElseIf _code.ToLower().Contains(BarcodeApp.StringTable.ReadString(11005)) Then
            _categoryCode = 5
        Else
            ' Used when none of the listed texts occur in the code.
            _categoryCode = 1
        End If
        LoadCategories()
        ' Tree building starts with 0 and no node, after the categories have loaded.
        BuildTreeNodes(0, Nothing)
    End Sub

End Class
