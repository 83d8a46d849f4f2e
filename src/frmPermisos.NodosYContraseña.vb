Imports PermisosEmpleado
Imports ConexionBD

Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Crea un node para el TREEVIEW
    ''' </summary>
    ''' <param name="dataP">contiene la informacion del node</param>
    ''' <param name="texto">texto a desplegar del node</param>
    Private Function CreateNode(ByVal dataP As Permisos, ByVal texto As String) As TreeNode

        Dim treN As New TreeNode
        treN.Text = texto
        treN.Tag = dataP
        CreateNode = treN

    End Function

    ''' <summary>
    ''' Propaga la seleccion del NODE a sus hijos
    ''' </summary>
    Private Sub HandleTreeAfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvPermisos.AfterCheck
        ' mostrando botones para actualizar cambios
        If Me._isInitialized = True Then
            Me._isInitialized = False
            Me.SetNodeCheckedRecursive(e.Node, e.Node.Checked)
            Me._isInitialized = True

        End If
        Me.cmdAplicarCambios.Visible = True
        Me.lblCambios.Visible = True
    End Sub

    ''' <summary>
    ''' Seleccionar todos los nodos hijos del recién seleccionado
    ''' </summary>
    Private Sub SetNodeCheckedRecursive(ByVal pnode As TreeNode, ByVal pestado As Boolean)
        Dim subNodo As TreeNode

        If pnode.Nodes.Count > 0 Then
            For Each subNodo In pnode.Nodes
                Me.SetNodeCheckedRecursive(subNodo, pestado)

            Next
        End If
        pnode.Checked = pestado

    End Sub

    ''' <summary>
    ''' Boton para seleccionar todos los permisos
    ''' </summary>
    Private Sub SetAllNodesChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim miNode As TreeNode

        If Me._isInitialized = True Then
            Me._isInitialized = False
            For Each miNode In Me.trvPermisos.Nodes
                miNode.Checked = True
                Me.SetNodeCheckedRecursive(miNode, True)

            Next
            Me._isInitialized = True
        End If

    End Sub

    ''' <summary>
    ''' Boton para mostrar el formulario para cambiar contraseña
    ''' </summary>
    Private Sub ShowPasswordPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambiarContraseña.Click
        Me.frCambioContraseñas.Visible = True
    End Sub

    ''' <summary>
    ''' Boton para ocultar el formulario para cambiar contraseña
    ''' </summary>
    Private Sub HidePasswordPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click, Button1.Click
        Me.frCambioContraseñas.Visible = False
    End Sub

    ''' <summary>
    ''' Boton para aceptar el cambio de contraseña
    ''' </summary>
    Private Sub ApplyPasswordChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Me.txtAntigua.Text = Me._employee.contraseña And Me.txtNueva.Text = Me.txtConfirmacion.Text Then
            Me._database.Update_BD_Local("empleados", "contraseña ='" + Me.txtNueva.Text.Replace("'", "''") + "'", "codigo= " + Me._employee.codigo)
            Me._employee.contraseña = Me.txtNueva.Text
            Panel4.Visible = True
            Button1.Visible = True
            Panel6.Visible = True
        Else
            Panel6.Visible = False
        End If
    End Sub
End Class
