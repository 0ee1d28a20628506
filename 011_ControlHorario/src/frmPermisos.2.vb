' Reads the current employee's permissions from the database and ticks the matching nodes of a
' permissions tree. LoadPermissions builds the list, and CheckPermissionNodes walks a node's
' descendants recursively against it.
Option Strict On
Option Explicit On

Imports PanelTactil.frmTecladoTactil
Imports Utilidades
Imports App.Resources

Partial Public Class frmPermisos
    Inherits Form

#Region "Metodos"
    Private Sub CheckPermissionNodes(n As TreeNode, lista_permisos_empleado As List(Of Permisos))
        For Each nodoHijo As TreeNode In n.Nodes
            ' Matching relies on how Permisos compares for equality. A matched child is checked
            ' and its own subtree is not searched here, so only unmatched nodes recurse.
            If lista_permisos_empleado.Contains(CType(nodoHijo.Tag, Permisos)) Then
                nodoHijo.Checked = True 'enjamba evento checked del node al ponerlo a true
            Else
                If nodoHijo.Nodes.Count > 0 Then
                    CheckPermissionNodes(nodoHijo, lista_permisos_empleado)
                End If
            End If
        Next
    End Sub

    Private Function LoadPermissions() As List(Of Permisos)
        Dim result As New List(Of Permisos)

        ' The query text is completed by appending the employee code.
        Dim sqlQuery As String = ResourceStringPool.ReadPooledString(12222) & _currentEmployee.codigo
        Dim conex As ConexionBD = New ConexionBD(SessionData.STR_CONEXION)
        Dim dr As DataTableReader = conex.ConsultaBD_DataTableReader(sqlQuery)

        While dr.Read
            ' Each row supplies three columns, converted with CStr, to build one Permisos.
            Dim permiso = New Permisos(CStr(dr(ResourceStringPool.ReadPooledString(12335))), CStr(dr(ResourceStringPool.ReadPooledString(12342))), CStr(dr(ResourceStringPool.ReadPooledString(12351))))
            result.Add(permiso)
        End While
        ' If the query returns no rows, this is an empty list.
        Return result
    End Function

#End Region


End Class
