' Ejemplo: hace la parte del programa que abre las pantallas, y nada más.
' Uso: Example.exe [permisos | cambio | recordar]
Module Programa

    Sub Main(ByVal args As String())
        Dim bd As ConexionBD.ConexionBD = ConexionBD.ConexionBD.AbrirConexion()
        Dim ut As New Utilidades.Utilidades1(bd.conexion, "SELECT * FROM cuenta", "SELECT * FROM clientes", "icono_principal", Application.StartupPath)
        Select Case If(args.Length > 0, args(0), "permisos")
            Case "cambio" : Application.Run(NivelesAcceso.frmCambioPWDireccion.Instance(bd, ut, False))
            Case "recordar" : Application.Run(NivelesAcceso.frmCambioPWDireccion.Instance(bd, ut, True))
            Case Else : Application.Run(NivelesAcceso.frmPermisos.Instance(bd, ut))
        End Select
    End Sub

End Module
