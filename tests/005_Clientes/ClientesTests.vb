Imports System.Data.OleDb
Imports System.IO
Imports Xunit

Public Class ClientesTests

    Private Shared Function Base(ruta As String) As OleDbConnection
        Dim con As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ruta)
        con.Open()
        Return con
    End Function

    Private Shared Sub Ejecutar(con As OleDbConnection, ParamArray sql() As String)
        For Each s In sql
            Using cmd As New OleDbCommand(s, con)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function

    Private Shared Function Temporal(nombre As String) As String
        Return Path.Combine(Path.GetTempPath(), nombre & "_" & Guid.NewGuid.ToString("N"))
    End Function

    ''' <summary>
    ''' The customer file's start stops at its hidden numbers; the observation's signing employee window, which it opens,
    ''' has one button per employee, and a click gives its id.
    ''' </summary>
    <Fact>
    Public Sub El_selector_de_empleados_devuelve_el_elegido()
        Dim ex = Assert.Throws(Of TypeInitializationException)(Function() New Clientes.frm_Principal())
        Assert.Equal("EmbeddedData.EmbeddedIntReader", ex.TypeName)
        Using con = Base(Temporal("clientes") & ".accdb")
            Ejecutar(con, "INSERT INTO Clientes_Empleados (idEmpleado, Nombre, Apellidos) VALUES (4, 'Luis', 'Pérez')",
                     "INSERT INTO Clientes_Empleados (idEmpleado, Nombre, Apellidos) VALUES (9, 'Ana', 'Ruiz')")
            Dim tam As New Utilidades.Redimensionar(con, "1", "2")
            Using f As New Clientes.frmEmpleados(con, Point.Empty, New Size(400, 300), New Utilidades.Colorear(con, "1", "2", "Clientes.frmEmpleados"), tam, "esp", False)
                f.Show()
                Application.DoEvents()
                Dim botones = f.Controls.Find("cmdBoton", True)
                Assert.Equal(2, botones.Length)
                CType(botones(0), Button).PerformClick()
                Assert.Equal(DialogResult.OK, f.DialogResult)
                Assert.Equal(9L, f.Valor)
            End Using
        End Using
    End Sub

    ''' <summary>The client report fills Informes.accdb's Informes rows into the report (the viewer stand-in's grid).</summary>
    <Fact>
    Public Sub El_informe_del_cliente_muestra_las_filas_de_Informes()
        Dim carpeta = Temporal("informes")
        AppDomain.CurrentDomain.SetData("DataDirectory", carpeta)
        Using con = Base(Path.Combine(carpeta, "Informes", "Informes.accdb"))
            Ejecutar(con, "INSERT INTO Informes (Codigo, Texto1, Numerico1) VALUES (1, 'Ana Ruiz', 3)")
        End Using
        Using f As New Clientes.frmMostrarInforme()
            f.Show()
            Application.DoEvents()
            Dim grid = Todos(f).OfType(Of DataGridView)().Single()
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("Ana Ruiz", grid.Rows(0).Cells("Texto1").Value)
        End Using
    End Sub

End Class
