Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.Reporting.WinForms
Imports Utilidades

''' <summary>
''' The run and display of a listing, as 029's Listados_Stock does it: the listing fills its report table on a worker
''' thread behind frmEspera, then frmGrafico shows that table (frmNoHayDatos when it has no rows).
''' </summary>
Friend Module MostrarListado

    Friend Sub Lanzar(trabajo As ThreadStart, conexion As OleDbConnection, conexionInformes As OleDbConnection, tabla As String, rpt As String,
                      posicion As Point, tam As Size, color As Colorear, rd As Redimensionar, idioma As String, migracion As Boolean)
        Dim hilo As New Thread(trabajo)
        hilo.Start()
        Dim frm As New frmEspera(conexion, posicion, tam, color, rd, idioma, migracion)
        frm.Show()
        Do
            Application.DoEvents()
        Loop While hilo.IsAlive
        frm.Cerrar()

        Dim espera As New frmEspera(conexion, posicion, tam, color, rd, idioma)
        espera.ShowDialog()

        Dim datos As New DataTable(tabla)
        Dim da As New OleDbDataAdapter("Select * from " & tabla, conexionInformes)
        da.Fill(datos)
        If datos.Rows.Count > 0 Then
            Dim grafico As New frmGrafico
            grafico.ReportViewer1.LocalReport.ReportEmbeddedResource = rpt
            grafico.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(tabla, datos))
            grafico.Show()
        Else
            Dim nada As New frmNoHayDatos
            nada.Top = posicion.Y + (tam.Height / 2 - nada.Height / 2)
            nada.Left = posicion.X + (tam.Width / 2 - nada.Width / 2)
            nada.BackColor = color.ObtenercolorHijo
            nada.Show()
        End If
    End Sub

End Module
