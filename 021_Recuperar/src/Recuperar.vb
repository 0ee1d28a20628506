' Thirteen small classes each open the shared frm_Principal dialog modally over the given OleDb
' connection and return the first-cell text of the row the user picked. The table name string goes
' into the form's constructor, which keeps it so the Load handler can fill the grid and choose a
' column style. After ShowDialog returns, the form object still exists, so MyResultado can read
' the grid's selection. The classes differ only in that name string.
Imports System.Data.OleDb
Public Class Generos
    Public Function Recuperar(con As OleDbConnection) As String
        ' This empty default is what the caller gets whenever the dialog ends other than with
        ' OK, so an empty result means cancelled or nothing picked.
        Recuperar = ""
        ' The table name must match a Case in frm_Principal.CargarListado exactly. A name with no
        ' match opens with an empty list.
        Dim frm As frm_Principal = New frm_Principal(con, "Generos")
        ' ShowDialog blocks until the form closes. Any result other than OK falls through and
        ' leaves the empty default, such as Cancel when the window's close box is used.
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                ' MyResultado is read after the form has closed. This works because a form shown
                ' with ShowDialog is hidden rather than disposed, so its grid still holds the
                ' selection. With OK but no selected row, it still yields an empty string.
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Lenguas
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Lenguas")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Marcas
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        ' Only the string differs between these classes. For example, "Marcas" reaches the
        ' "Marcas" Case in MiEstilo, gets EstiloMarcas, and then gets EstiloGlobal.
        Dim frm As frm_Principal = New frm_Principal(con, "Marcas")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class PackServicios
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        ' The table name is the plural "PacksServicios", not the class name. It must stay in
        ' step with the Case in CargarListado.
        Dim frm As frm_Principal = New frm_Principal(con, "PacksServicios")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class PackSpa
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        ' Likewise "PacksSPA" must keep the same spelling and capitals as its Case in
        ' CargarListado.
        Dim frm As frm_Principal = New frm_Principal(con, "PacksSPA")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Productos
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        ' "Productos" is passed unchanged to Basicos.CargarGrid and to MiEstilo's Select Case, so
        ' both uses take the same spelling.
        Dim frm As frm_Principal = New frm_Principal(con, "Productos")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Proveedores
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Proveedores")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Razas
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Razas")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Secciones
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Secciones")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Servicios
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Servicios")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Tallas
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Tallas")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Talleres
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        ' A name with no Case in MiEstilo would still be passed to Basicos.CargarGrid, but its
        ' grid would receive only EstiloGlobal.
        Dim frm As frm_Principal = New frm_Principal(con, "Talleres")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
Public Class Temporadas
    Public Function Recuperar(con As OleDbConnection) As String
        Recuperar = ""
        Dim frm As frm_Principal = New frm_Principal(con, "Temporadas")
        Select Case frm.ShowDialog()
            Case DialogResult.OK
                ' The caller gets whatever column 0 of the chosen row holds, converted to String,
                ' not a row index.
                Recuperar = frm.MyResultado
        End Select
    End Function
End Class
