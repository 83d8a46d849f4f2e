Namespace Global.AccessControl.Support

    ''' <summary>El empleado responsable, que fija el programa que abre los formularios.</summary>
    Public NotInheritable Class EmployeeHolder
        Public Shared Property Value As ConexionBD.Empleado
    End Class

    Public NotInheritable Class FeatureFlags
        Public Shared Property Enabled As Boolean
        Public Shared Property Mistablets As Boolean
    End Class

End Namespace
