' Stand-in for the web shop's window (frm_Principal of the shop program, not in this repository) that the till's
' flag button opens: it opens the shop's start page (index.htm beside the program) when there is one.
Public Class frm_Principal
    Inherits Form

    Public Sub New(ByVal pass As String, ByVal ejercicio As Integer, ByVal tienda As String, ByVal conexion As Object, ByVal libre As Object)
        Text = "Tienda web " & tienda
        Size = New Size(400, 120)
        Dim etiqueta As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Dim inicio As String = IO.Path.Combine(Application.StartupPath, "index.htm")
        etiqueta.Text = If(IO.File.Exists(inicio), inicio, "La tienda web no está instalada en este equipo.")
        Controls.Add(etiqueta)
    End Sub
End Class
