Imports Utilidades
Imports App.Resources

Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

#Region "VARIABLES GENERALES"
    '------- INICIALIZACION

    'MANEJO DEL ARBOL DE PERMISOS

#End Region
#Region "MANEJO DEL ARBOL DE PERMISOS"

    'FUNCIONES PARA LLENAR EL ÁRBOL DE PERMISOS
    Private Function CreatePermisoNode(ByVal elPermiso As Permisos, ByVal texto As String) As TreeNode
        Dim elNodo As TreeNode
        elNodo = New TreeNode
        elNodo.Text = texto
        elNodo.Tag = elPermiso
        CreatePermisoNode = elNodo
    End Function

    ''' <summary>
    ''' Builds the root node for one object, labelled with tipo_obj and carrying obj in its Permisos
    ''' tag. It then adds three fixed child nodes and, only when par matches one pooled value, a
    ''' fourth, so the root ends up with three or four children.
    ''' </summary>
    Private Function BuildPermisoTree(obj As String, tipo_obj As String, par As String) As TreeNode
        Dim arbolCompleto As TreeNode
        Dim nodoHijo As TreeNode

        ' The root's second Permisos argument depends on whether the session's default permissions
        ' contain a given pooled entry. The children below always use the value from the Else
        ' branch.
        If SessionData.Permisos_predeterminados.Contains(ResourceStringPool.ReadPooledString(2057)) Then
            'Raíz del árbol
            arbolCompleto = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(22603), ResourceStringPool.ReadPooledString(12389), obj), tipo_obj)
        Else
            arbolCompleto = CreatePermisoNode(New Permisos(ResourceStringPool.ReadPooledString(22603), ResourceStringPool.ReadPooledString(12362), obj), tipo_obj)
        End If

        ' Each child shares par and a common second argument, and differs only in its third
        ' Permisos argument and its label. Add returns the new child's index, which is stored in
        ' Prueba.
        nodoHijo = CreatePermisoNode(New Permisos(par, ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22648)), ResourceStringPool.ReadPooledString(22665))
        Dim Prueba As Integer
        Prueba = arbolCompleto.Nodes.Add(nodoHijo)

        nodoHijo = CreatePermisoNode(New Permisos(par, ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(15196)), ResourceStringPool.ReadPooledString(22676))
        Prueba = arbolCompleto.Nodes.Add(nodoHijo)

        nodoHijo = CreatePermisoNode(New Permisos(par, ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22693)), ResourceStringPool.ReadPooledString(22712))
        arbolCompleto.Nodes.Add(nodoHijo)

        ' The fourth child exists only for one specific par value. For any other par, the tree
        ' stops at three children.
        If par = ResourceStringPool.ReadPooledString(4504) Then
            nodoHijo = CreatePermisoNode(New Permisos(par, ResourceStringPool.ReadPooledString(12362), ResourceStringPool.ReadPooledString(22731)), ResourceStringPool.ReadPooledString(22756))
            Prueba = arbolCompleto.Nodes.Add(nodoHijo)
        End If

        BuildPermisoTree = arbolCompleto
        Return BuildPermisoTree
    End Function

    ''' <summary>
    ''' _isLoaded guards against re-entry. SetNodeChecked sets Checked on each node it visits, which
    ''' raises AfterCheck again. Those nested calls find the flag True and skip the cascade, so only
    ''' the node the user clicked propagates its state down its subtree.
    ''' </summary>
    Private Sub OnTrvPermisosAfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvPermisos.AfterCheck

        If _isLoaded = False Then
            'Evita que la subrutina se vuelva a llamar mientras se marcan los nodos hijos
            _isLoaded = True
            SetNodeChecked(e.Node, e.Node.Checked)
            _isLoaded = False
        End If

        ' Every AfterCheck, nested ones included, shows the apply button and hides the changes
        ' label. This marks the tree as having pending changes.
        cmdAplicarCambios.Visible = True
        lblCambios.Visible = False
    End Sub

    ''' <summary>
    ''' Works depth-first: all descendants are set before the node itself. After setting the check
    ''' state, the node's label gains or loses a marker suffix. For example, checking a node
    ''' labelled "A" turns it into "A" plus the marker, and checking it again leaves the label
    ''' unchanged because of the Contains test. Unchecking removes every occurrence of the marker.
    ''' </summary>
    Private Sub SetNodeChecked(ByVal nodo As TreeNode, ByVal tipo_check As Boolean)
        Dim Target_Nodo As String
        Dim Nodo_Actual As String

        If (nodo.Nodes.Count > 0) Then
            For Each hijito As TreeNode In nodo.Nodes
                SetNodeChecked(hijito, tipo_check)
            Next
        End If

        nodo.Checked = tipo_check

        Target_Nodo = ResourceStringPool.ReadPooledString(22803)
        Nodo_Actual = nodo.Text

        If tipo_check = True Then
            If Not Nodo_Actual.Contains(Target_Nodo) Then
                Nodo_Actual = Nodo_Actual & Target_Nodo
            End If
        Else
            If Nodo_Actual.Contains(Target_Nodo) Then
                Nodo_Actual = Nodo_Actual.Replace(Target_Nodo, "")
            End If
        End If

        nodo.Text = Nodo_Actual
    End Sub

    ''' <summary>
    ''' Runs only when no check cascade is in progress. Each root is unchecked, and then its whole
    ''' subtree is unchecked and its markers removed. Every Checked assignment raises AfterCheck, so
    ''' the apply button becomes visible.
    ''' </summary>
    Private Sub ClearAllPermisos(sender As Object, e As EventArgs) Handles Button2.Click
        If Not _isLoaded Then
            For Each elNodo As TreeNode In trvPermisos.Nodes
                elNodo.Checked = False
                SetNodeChecked(elNodo, False)
            Next
            _isLoaded = False
        End If
    End Sub

#End Region

#Region "CAMBIO DE CONTRASEÑA"

    Private Sub ShowPasswordPanel(sender As Object, e As EventArgs) Handles cmdCambiarContraseña.Click
        frCambioContraseñas.Visible = True
    End Sub

    Private Sub HidePasswordPanel(sender As Object, e As EventArgs) Handles Button1.Click
        frCambioContraseñas.Visible = False
    End Sub

    Private Sub ChangePassword(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The change goes through only when the old password matches the stored one and the new
        ' password equals its confirmation. Otherwise nothing happens and no message is shown.
        ' Single quotes are doubled so the new password can sit inside a quoted literal in the
        ' update text. The record is selected by the employee's code.
        If txtAntigua.Text = _currentEmployee.contraseña And (txtNueva.Text = txtConfirmacion.Text) Then
            _conexionBD.Update_BD_Local(ResourceStringPool.ReadPooledString(22874), ResourceStringPool.ReadPooledString(22893) & txtNueva.Text.Replace("'", "''") & ResourceStringPool.ReadPooledString(7296), _localDbName, _migrationFlag, ResourceStringPool.ReadPooledString(10978) & _currentEmployee.codigo, False, "", "", "", -1L)
            Panel4.Visible = False
            Button1.Visible = True
            Panel6.Visible = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Colours the form, resizes it to the screen, and stores the resulting size back into the
    ''' session. It then reads the font and border colours the rest of the session uses. The title
    ''' is appended to, not replaced. It gets the employee's first name and the first character of
    ''' the surname, which is empty when the surname is empty.
    ''' </summary>
    Public Sub lanzarPrincipal()

        Panels_de_colores()
        SessionData.cd = New Colorear(SessionData.fondo, SessionData.General, SessionData.contenedor, Reflection.Assembly.GetExecutingAssembly().GetName().Name & ResourceStringPool.ReadPooledString(154) & Me.GetType().ToString)
        SessionData.cd.ColorearFormulario(Me)
        SessionData.Redimensionador.ObtenerDimensiones(SessionData.Anchura_pantalla, SessionData.Altura_pantalla)
        SessionData.Redimensionador.CambiarTamaño(Me, Me.Width, Me.Height, SessionData.Anchura_pantalla, SessionData.Altura_pantalla, True)
        SessionData.Anchura_pantalla = Me.Width
        SessionData.Altura_pantalla = Me.Height
        SessionData.AjustarFormulario(Me)
        SessionData.ColorLetra = SessionData.cd.Obtenercolorletra
        SessionData.ColorBorde = cmd_Salir.FlatAppearance.BorderColor
        lblTitulo.Text = lblTitulo.Text & ResourceStringPool.ReadPooledString(22906) & _currentEmployee.nombre & ResourceStringPool.ReadPooledString(6776) & Microsoft.VisualBasic.Strings.Left(_currentEmployee.apellidos, 1) & ResourceStringPool.ReadPooledString(1490)
        trvPermisos.BackColor = SessionData.cd.ObtenercolorTextBox

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
