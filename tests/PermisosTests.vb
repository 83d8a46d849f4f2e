Imports NivelesAcceso
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class PermisosTests
    Inherits Prueba

    Private Const Empleados As String = "INSERT INTO empleados VALUES (1, 'Ana', 'Ruiz', 'a1'), (2, 'Luis', 'Pérez', 'b2');"

    <Fact>
    Public Sub AlAbrirMuestraUnBotonPorEmpleado()
        Dim bd = Abrir("permisos", Empleados)
        Dim f = frmPermisos.Instance(bd, Utilidades(bd))
        f.Show()
        Dim botones = Buscar(Of Control)(f, "panelEmpleados").Controls.Cast(Of Button).Select(Function(b) b.Text)
        Assert.Equal({"Ana Ruiz", "Luis Pérez"}, botones)
        Assert.True(Buscar(Of Control)(f, "frSelEmpleado").Visible)
    End Sub

End Class
