' This partial form class lays out the permission panels, opens the help resources and keeps an
' employee's permissions in step between the trvPermisos tree and the database. LoadPermissions
' reads the stored permissions through GetEmployeePermissions and checks the matching nodes.
' ApplyChanges deletes the employee's stored rows, then SavePermissions walks the tree and writes
' one row per checked node. Both walks stop going down a branch at its first checked node, so
' children under a checked node are neither checked on load nor written on save. The walks share
' _employee and _database, and the Grabacionpermisos flag picks which insert statement is built.
Imports System.Windows.Forms

Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

    Private Sub UpdateLayout()

        frSelEmpleado.Visible = True
        frPermisos.Visible = False

        frSelEmpleado.Left = 0
        ' Places the selection panel directly under the header.
        frSelEmpleado.Top = fr_cabecera.Top + fr_cabecera.Height

        ' The permissions and password panels copy this location and size so they sit in the same
        ' spot; the Visible settings above pick which one shows.
        frPermisos.Location = frSelEmpleado.Location
        frPermisos.Size = frSelEmpleado.Size

        frCambioContraseñas.Location = frSelEmpleado.Location
        frCambioContraseñas.Size = frSelEmpleado.Size

        ' Set after the size copy, so it overrides the copied height to fill the client area below
        ' the header.
        frCambioContraseñas.Height = ClientSize.Height - fr_cabecera.Height

        cmdYoutube.Location = cmdAyuda.Location

        ' In either of these two database modes, both help buttons are hidden.
        If DatabaseType = My.Resources.trabajar_con_menu Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = False
        End If

        If DatabaseType = My.Resources.menu_rapido Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = False
        End If

    End Sub

    Private Sub OpenYoutube(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        Process.Start("https://www.youtube.com/watch?v=tutorial0001")
    End Sub

    Private Sub OpenHelpFile(sender As Object, e As EventArgs) Handles cmdAyuda.Click
        ' The PDF opens only if it exists; otherwise the message sends the user to the video
        ' button.
        If IO.File.Exists(Application.StartupPath + "\Ayuda\00 Informacion\Ingresar_empleados_y_configurar_permisos.pdf") Then
            Process.Start(Application.StartupPath + "\Ayuda\00 Informacion\Ingresar_empleados_y_configurar_permisos.pdf")
        Else
            MsgBox("No se puede encontrar el archivo o vídeo de ayuda: " + Application.StartupPath +
                   "\Ayuda\00 Informacion\Ingresar_empleados_y_configurar_permisos.pdf" +
                   " pulse el enlace de youtube para acceder a un vídeo tutorial sobre el funcionamiento de programa",
                   MsgBoxStyle.OkOnly)
        End If
    End Sub

#Region "Aplicar Cambios"

    Private Sub ApplyChanges(sender As Object, e As EventArgs) Handles cmdAplicarCambios.Click


        ' All stored permissions for the employee are deleted first, so the rows written next come
        ' only from the tree's current checks.
        _database.GrabacionBD(My.Resources.Eliminar_permisos_por_empleado + _employee.codigo)

        SavePermissions()

        cmdAplicarCambios.Visible = False
        lblCambios.Visible = False
    End Sub

    Private Sub SavePermissions()

        ' A checked root is recorded and its children skipped; an unchecked root goes to
        ' RecordCheckedNodes, which tests Checked again and then goes straight to the children.
        For Each nodo As TreeNode In trvPermisos.Nodes

            If nodo.Checked Then

                RecordPermission(DirectCast(nodo.Tag, Permisos), _employee.codigo)

            Else

                RecordCheckedNodes(nodo)

            End If


        Next

    End Sub

    ''' <summary>
    ''' Depth-first. For example, with root unchecked, child A checked and grandchild B checked,
    ''' only A is recorded.
    ''' </summary>
    Private Sub RecordCheckedNodes(ByVal nodo As TreeNode)

        If nodo.Checked Then

            RecordPermission(DirectCast(nodo.Tag, Permisos), _employee.codigo)
        Else

            If nodo.Nodes.Count > 0 Then
                For Each nod As TreeNode In nodo.Nodes
                    RecordCheckedNodes(nod)
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the insert by joining resource fragments with the employee code and the tag's dll,
    ''' formulario and boton. When Grabacionpermisos is True, the client id from _database is added
    ''' before the _bd suffix; otherwise the F fragments are used without it.
    ''' </summary>
    Private Sub RecordPermission(ByVal permiso As Permisos, ByVal codigo_empleado As Long)

        Dim instruccion_SQL As String

        If Grabacionpermisos = True Then
            instruccion_SQL =
                My.Resources.Insertar_permisosemp + CStr(codigo_empleado) + My.Resources.codigo_acceso +
                permiso.dll + My.Resources._formulario + permiso.formulario +
                My.Resources._formulario + permiso.boton + My.Resources._host + CStr(_database.idCliente) +
                My.Resources._bd

            _database.GrabacionBD(instruccion_SQL)
        Else
            instruccion_SQL =
                My.Resources.Insertar_permisosempF + CStr(codigo_empleado) + My.Resources.codigo_acceso +
                permiso.dll + My.Resources._formulario + permiso.formulario + My.Resources._formulario +
                permiso.boton + My.Resources._bdF

            _database.GrabacionBD(instruccion_SQL)
        End If

    End Sub

#End Region

#Region "Actualizar Permisos"

    Private Sub LoadPermissions()

        Dim lista_permisos As List(Of Permisos) = GetEmployeePermissions()

        For Each N1 As TreeNode In trvPermisos.Nodes

            ' List.Contains compares through Permisos equality, so a node is checked only when its
            ' tag equals one of the objects read from the database.
            If lista_permisos.Contains(DirectCast(N1.Tag, Permisos)) Then

                N1.Checked = True

            Else

                If N1.Nodes.Count > 0 Then

                    CheckChildPermissions(N1, lista_permisos)

                End If
            End If

        Next
        ' These are set only after every node check has been applied.
        cmdCambiarContraseña.Visible = True
        Button2.Visible = True
        _isInitialized = True

    End Sub

    ''' <summary>
    ''' Uses the same stop-at-first-match rule as RecordCheckedNodes, so loading and saving treat
    ''' the tree alike.
    ''' </summary>
    Private Sub CheckChildPermissions(ByVal N As TreeNode, ByVal lp As List(Of Permisos))

        For Each Nh As TreeNode In N.Nodes

            If lp.Contains(DirectCast(Nh.Tag, Permisos)) Then

                Nh.Checked = True
            Else
                If Nh.Nodes.Count > 0 Then CheckChildPermissions(Nh, lp)
            End If

        Next

    End Sub

    Private Function GetEmployeePermissions() As List(Of Permisos)

        Dim lp As New List(Of Permisos)

        Dim Instruccion_SQL As String = My.Resources.Seleccionar_permisosemp_desdePE + _employee.codigo

        Dim dtr_permisos As DataTableReader =
                _database.ConsultaBD_DataTableReader(Instruccion_SQL)

        Do While dtr_permisos.Read

            ' Each row gives one Permisos built from the dll, form and button columns, in that
            ' order.
            Dim p As New Permisos(CStr(dtr_permisos(My.Resources.Cdll)),
                                  CStr(dtr_permisos(My.Resources.C_Formulario)),
                                  CStr(dtr_permisos(My.Resources.C_nomboton)))
            lp.Add(p)

        Loop

        Return lp

    End Function


#End Region

#Region "Arbol Permisos"

    ''' <summary>
    ''' The root's permission depends on whether acceso contains _bd2, and that test also sets mdl
    ''' for the children. Three children share boton as their first field and mdl as their second,
    ''' and differ only in the third field and the label.
    ''' </summary>
    Private Function CreatePermissionNode(ByVal acceso As String,
                                     ByVal formulario As String, ByVal boton As String) As TreeNode

        Dim nodo As TreeNode, nodoH As TreeNode
        Dim mdl As String = My.Resources.Todos_los_formularios

        If acceso.Contains(My.Resources._bd2) Then
            mdl = My.Resources.Salir

            nodo = CreateNode(New Permisos(My.Resources.BD_Cliente, My.Resources.Todos_los_formularios, acceso),
                                formulario)
        Else
            nodo = CreateNode(New Permisos(My.Resources.Todos_los_permisos,
                                             My.Resources.Todos_los_formularios, acceso), formulario
                )
        End If

        nodoH = CreateNode(New Permisos(boton, mdl, My.Resources.Debe_existir),
                             My.Resources.Modulos_del_programa)

        nodo.Nodes.Add(nodoH)

        nodoH = CreateNode(New Permisos(boton, mdl, My.Resources.Debe_ser_ejecutable),
                             My.Resources.Botones_del_formulario)

        nodo.Nodes.Add(nodoH)
        nodoH = CreateNode(New Permisos(boton, mdl, My.Resources.Titulo_texto),
                             My.Resources.Titular)

        nodo.Nodes.Add(nodoH)

        Return nodo

    End Function

#End Region

End Class
