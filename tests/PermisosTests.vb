Imports AccessControl.Support
Imports NivelesAcceso
Imports PermisosEmpleado
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the employee permissions screen: picking an employee, checking tree nodes, applying them
''' to PERMISOS_EMPLEADO and changing the employee's password. Tests share database files by name,
''' so parallel runs are turned off for the assembly.
''' </summary>
Public Class PermisosTests
    Inherits Prueba

    ''' <summary>
    ''' Employee 1 is Ana with password a1 and employee 2 is Luis with b2; ordering by codigo keeps
    ''' Ana first in Contraseñas results.
    ''' </summary>
    Private Const Empleados As String = "INSERT INTO empleados VALUES (1, 'Ana', 'Ruiz', 'a1'), (2, 'Luis', 'Pérez', 'b2');"
    Private Const Filas_permisos As String = "SELECT EMPLEADOS_CODIGO, PER_DLL, PER_FORMULARIO, PER_BOTON, TIENDAS_ID_CLIENTE, PER_STATUS FROM PERMISOS_EMPLEADO ORDER BY PER_COD_PERMISO"
    Private Const Contraseñas As String = "SELECT contraseña FROM empleados ORDER BY codigo"

    Private Shared Function Abrir_permisos(ByVal bd As ConexionBD.ConexionBD) As frmPermisos
        Dim f = frmPermisos.Instance(bd, Utilidades(bd))
        f.Show()
        Return f
    End Function

    ''' <summary>Pulsa el botón del primer empleado, Ana.</summary>
    Private Shared Sub Pulsar_Ana(ByVal f As frmPermisos)
        ' Employee buttons appear in code order, so the first child of the panel is Ana's.
        CType(Buscar(Of Control)(f, "panelEmpleados").Controls(0), Button).PerformClick()
    End Sub

    Private Shared Function Elegir_Ana(ByVal bd As ConexionBD.ConexionBD) As frmPermisos
        Dim f = Abrir_permisos(bd)
        Pulsar_Ana(f)
        Return f
    End Function

    Private Shared Function Arbol(ByVal f As Form) As TreeView
        Return Buscar(Of TreeView)(f, "trvPermisos")
    End Function

    ''' <summary>
    ''' Builds the row Apply is expected to store for a node, taking dll, form and button from the
    ''' Permisos object in its Tag and status "Aplicado"; the client column is passed in, empty when
    ''' no client id is set.
    ''' </summary>
    Private Shared Function Fila(ByVal codigo As Object, ByVal nodo As TreeNode, ByVal cliente As Object) As String
        Dim p = CType(nodo.Tag, Permisos)
        Return String.Join("|", codigo, p.dll, p.formulario, p.boton, cliente, "Aplicado")
    End Function

    <Fact>
    Public Sub AlAbrirMuestraUnBotonPorEmpleadoYElArbol()
        ' The colores row is keyed by machine name and processor count, the same values
        ' Utilidades1 reads, so the form finds it and takes its last value as background.
        Dim bd = Abrir("permisos", Empleados & "INSERT INTO colores VALUES ('" & Environment.MachineName & "', '" & Environment.ProcessorCount & "', -1, -16711936);")
        Dim f = Abrir_permisos(bd)
        Dim botones = Buscar(Of Control)(f, "panelEmpleados").Controls.Cast(Of Button).Select(Function(b) b.Text)
        Assert.Equal({"Ana Ruiz", "Luis Pérez"}, botones)
        Assert.True(Buscar(Of Control)(f, "frSelEmpleado").Visible)
        Assert.Equal(Color.FromArgb(-16711936), f.BackColor)
        Assert.Equal(StringLookup.GetText(6969), Arbol(f).Nodes(0).Text)
        Assert.Equal(StringLookup.GetText(16155), Arbol(f).Nodes(Arbol(f).Nodes.Count - 1).Text)
    End Sub

    <Fact>
    Public Sub ElArbolDependeDeLasNotasDeCreditoYDeLaInstalacion()
        Dim secciones = Function(bd As ConexionBD.ConexionBD) Arbol(Abrir_permisos(bd)).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()
        Dim normal = secciones(Abrir("arbol"))
        Assert.Contains(StringLookup.GetText(8799), normal)
        Assert.DoesNotContain(StringLookup.GetText(10966), normal)
        Assert.DoesNotContain(StringLookup.GetText(10292), normal)
        ' Dispose presses cmd_Salir on every open form, so each later Abrir_permisos builds a new
        ' form for the new database.
        Dispose()
        ' A configuracion row holding 1 adds a section that the plain database lacks.
        Assert.Contains(StringLookup.GetText(10966), secciones(Abrir("notas", "INSERT INTO configuracion VALUES (1);")))
        Dispose()
        ' This database name swaps the tree: one section appears and another disappears.
        Dim otra = secciones(Abrir("instalacion" & StringLookup.Get(5168)))
        Assert.Contains(StringLookup.GetText(10292), otra)
        Assert.DoesNotContain(StringLookup.GetText(8799), otra)
        Dispose()
        Dim seccion = Arbol(Abrir_permisos(Abrir("modulo" & StringLookup.Get(5062)))).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = StringLookup.GetText(12515))
        Assert.Equal(StringLookup.GetText(13161), seccion.LastNode.Text)
    End Sub

    <Fact>
    Public Sub ElegirEmpleadoMarcaSusPermisosGuardados()
        Dim bd = Abrir("elegir", Empleados)
        Dim f = Abrir_permisos(bd)
        ' The node's Tag is read before choosing Ana, and a matching row is written straight to
        ' the table, so choosing her must check that node and leave its sibling unchecked.
        Dim p = CType(Arbol(f).Nodes(1).Nodes(2).Tag, Permisos)
        bd.GrabacionBD("INSERT INTO PERMISOS_EMPLEADO (EMPLEADOS_CODIGO, PER_DLL, PER_FORMULARIO, PER_BOTON, PER_STATUS) VALUES (1, '" & p.dll & "', '" & p.formulario & "', '" & p.boton & "', 'Aplicado')")
        Pulsar_Ana(f)
        ' The title shows the first name and the surname's initial.
        Assert.Equal("PERMISOS - Ana, R.", Buscar(Of Label)(f, "lblTitulo").Text)
        Assert.True(Arbol(f).Visible)
        Assert.False(Buscar(Of Control)(f, "frSelEmpleado").Visible)
        Assert.True(Arbol(f).Nodes(1).Nodes(2).Checked)
        Assert.False(Arbol(f).Nodes(1).Nodes(1).Checked)
        Assert.True(Buscar(Of Button)(f, "cmdCambiarContraseña").Visible)
        Assert.True(Buscar(Of Button)(f, "Button2").Visible)
    End Sub

    <Fact>
    Public Sub MarcarUnNodoMarcaSusHijosYMuestraAplicar()
        Dim f = Elegir_Ana(Abrir("marcar", Empleados))
        Dim nodo = Arbol(f).Nodes(0)
        ' Checking a top node checks its descendants two levels down and shows the apply button
        ' and the pending label; unchecking clears them again.
        nodo.Checked = True
        Assert.True(nodo.Nodes(0).Checked)
        Assert.True(nodo.Nodes(0).Nodes(2).Checked)
        Assert.True(Buscar(Of Button)(f, "cmdAplicarCambios").Visible)
        Assert.True(Buscar(Of Label)(f, "lblCambios").Visible)
        nodo.Checked = False
        Assert.False(nodo.Nodes(0).Nodes(2).Checked)
    End Sub

    <Fact>
    Public Sub SeleccionarTodoMarcaCadaNodo()
        Dim f = Elegir_Ana(Abrir("todo", Empleados))
        ' Button2 checks every node of the tree, more than 100, and pressing it again re-checks a
        ' branch cleared in between.
        Pulsar(f, "Button2")
        Dim todos As New List(Of TreeNode)
        Dim recorrer As Action(Of TreeNodeCollection) = Sub(nodos)
                                                            For Each n As TreeNode In nodos
                                                                todos.Add(n)
                                                                recorrer(n.Nodes)
                                                            Next
                                                        End Sub
        recorrer(Arbol(f).Nodes)
        Assert.True(todos.Count > 100)
        Assert.All(todos, Sub(n) Assert.True(n.Checked, n.FullPath))
        Dim primero = Arbol(f).Nodes(0)
        primero.Checked = False
        Assert.False(primero.Nodes(0).Checked)
        Pulsar(f, "Button2")
        Assert.True(primero.Nodes(0).Checked)
    End Sub

    <Fact>
    Public Sub AplicarGuardaElPrimerNodoMarcadoDeCadaRamaYAlVolverSeVe()
        ' Ana's old 'viejo' row must be replaced while Luis's row stays untouched.
        Dim bd = Abrir("aplicar", Empleados & "INSERT INTO PERMISOS_EMPLEADO (EMPLEADOS_CODIGO, PER_DLL, PER_FORMULARIO, PER_BOTON, PER_STATUS) VALUES (1, 'viejo', 'x', 'y', 'Aplicado'), (2, 'otro', 'x', 'y', 'Aplicado');")
        Dim f = Elegir_Ana(bd)
        Arbol(f).Nodes(0).Checked = True
        Arbol(f).Nodes(1).Nodes(3).Checked = True
        Pulsar(f, "cmdAplicarCambios")
        ' Only the highest checked node of each branch is stored: Nodes(0) but not its children
        ' checked by cascade, and Nodes(1).Nodes(3) while Nodes(1) stays unchecked.
        Assert.Equal({"2|otro|x|y||Aplicado", Fila(1, Arbol(f).Nodes(0), ""), Fila(1, Arbol(f).Nodes(1).Nodes(3), "")}, Filas(bd, Filas_permisos))
        Assert.False(Buscar(Of Button)(f, "cmdAplicarCambios").Visible)
        Pulsar(f, "cmd_Salir")
        f = Elegir_Ana(bd)
        ' Choosing Ana again restores the checks from the stored rows, including the cascade under
        ' Nodes(0).
        Assert.True(Arbol(f).Nodes(0).Checked)
        Assert.True(Arbol(f).Nodes(1).Nodes(3).Checked)
        Assert.False(Arbol(f).Nodes(1).Checked)
    End Sub

    <Fact>
    Public Sub AplicarConClienteGuardaSuId()
        ' With client 7 the stored row carries 7 in TIENDAS_ID_CLIENTE.
        Dim bd = Abrir("cliente", Empleados, idCliente:=7)
        Dim f = Elegir_Ana(bd)
        Arbol(f).Nodes(2).Checked = True
        Pulsar(f, "cmdAplicarCambios")
        Assert.Equal({Fila(1, Arbol(f).Nodes(2), 7)}, Filas(bd, Filas_permisos))
    End Sub

    <Fact>
    Public Sub CambiarContraseñaConLaAntiguaCorrecta()
        Dim bd = Abrir("contrasena", Empleados)
        Dim f = Elegir_Ana(bd)
        Pulsar(f, "cmdCambiarContraseña")
        Assert.True(Buscar(Of Panel)(f, "frCambioContraseñas").Visible)
        ' The old password must match Ana's a1; the new one with a quote is stored as typed,
        ' Luis's stays b2, and a second change from it to n2 works too.
        Escribir(f, "txtAntigua", "a1", "txtNueva", "n'1", "txtConfirmacion", "n'1")
        Pulsar(f, "cmdAceptar")
        Assert.Equal({"n'1", "b2"}, Filas(bd, Contraseñas))
        Assert.True(Buscar(Of Panel)(f, "Panel6").Visible)
        Pulsar(f, "Button1")
        Assert.False(Buscar(Of Panel)(f, "frCambioContraseñas").Visible)
        Pulsar(f, "cmdCambiarContraseña")
        Escribir(f, "txtAntigua", "n'1", "txtNueva", "n2", "txtConfirmacion", "n2")
        Pulsar(f, "cmdAceptar")
        Assert.Equal({"n2", "b2"}, Filas(bd, Contraseñas))
        Pulsar(f, "cmdAceptar")
        Assert.False(Buscar(Of Panel)(f, "Panel6").Visible)
    End Sub

    <Fact>
    Public Sub ContraseñaAntiguaErroneaONuevasDistintasNoCambianNada()
        Dim bd = Abrir("contrasena2", Empleados)
        Dim f = Elegir_Ana(bd)
        Pulsar(f, "cmdCambiarContraseña")
        ' First a wrong old password (Luis's), then differing new ones; neither attempt changes
        ' any row or shows the confirmation panel.
        For Each intento In {({"b2", "n1", "n1"}), ({"a1", "n1", "n2"})}
            Escribir(f, "txtAntigua", intento(0), "txtNueva", intento(1), "txtConfirmacion", intento(2))
            Pulsar(f, "cmdAceptar")
            Assert.Equal({"a1", "b2"}, Filas(bd, Contraseñas))
        Next
        Assert.False(Buscar(Of Panel)(f, "Panel6").Visible)
        Pulsar(f, "cmdCancelar")
        Assert.False(Buscar(Of Panel)(f, "frCambioContraseñas").Visible)
    End Sub

    <Fact>
    Public Sub AyudaAbreElPdfYSalirDejaAbrirOtro()
        Dim bd = Abrir("ayuda", Empleados)
        Dim f = Abrir_permisos(bd)
        Dim carpeta = IO.Path.Combine(Application.StartupPath, "Ayuda")
        ' The help PDF sits in a subfolder of Ayuda, which SeAbre removes afterward.
        Assert.True(SeAbre(IO.Path.Combine(carpeta, "00 Informacion", "Ingresar_empleados_y_configurar_permisos.pdf"), Sub() Pulsar(f, "cmdAyuda"), carpeta))
        Pulsar(f, "cmd_Salir")
        Assert.True(f.IsDisposed)
        Assert.NotSame(f, Abrir_permisos(bd))
    End Sub

    <Fact>
    Public Sub CambiosPendientesSeMuestranAlAbrir()
        ' Employee 1's row status is varied: the pending-changes label shows on opening unless it
        ' is 'Aplicado', and Luis's applied row alone never triggers it.
        For Each estado In {"NULL", "'Revocado'", "'Aplicado'"}
            Dim bd = Abrir("pendientes", Empleados & "INSERT INTO PERMISOS_EMPLEADO (EMPLEADOS_CODIGO, PER_DLL, PER_FORMULARIO, PER_BOTON, PER_STATUS) VALUES (2, 'x', 'y', 'z', 'Aplicado'), (1, 'a', 'b', 'c', " & estado & ");")
            Assert.Equal(estado <> "'Aplicado'", Buscar(Of Label)(Abrir_permisos(bd), "lblCambios").Visible)
            ' Closes the form so the next pass reopens a rebuilt database under the same name.
            Dispose()
        Next
    End Sub

End Class
