' Stand-in for the maker's ConexionBD library (not available here): a small working replacement
' on SQLite (Mono.Data.Sqlite), with only the members that NivelesAcceso calls.
Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace ConexionBD

    Public Class Empleado
        Public codigo As String
        Public nombre As String
        Public apellidos As String
        Public contraseña As String
    End Class

    Public Class ConexionBD
        Public conexion As SqliteConnection
        Public idCliente As Integer
        Public tienda As Integer

        ''' <summary>Opens the database named by the host's settings (ConexionBD, idCliente, tienda).</summary>
        Public Shared Function AbrirConexion() As ConexionBD
            Dim ajustes = ConfigurationManager.AppSettings
            Dim bd As New ConexionBD With {.conexion = New SqliteConnection(ajustes("ConexionBD")),
                .idCliente = Val(ajustes("idCliente")), .tienda = Val(ajustes("tienda"))}
            bd.conexion.Open()
            Return bd
        End Function

        Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
            Dim tabla As New DataTable
            Using adaptador As New SqliteDataAdapter(sql, conexion)
                adaptador.Fill(tabla)
            End Using
            Return tabla.CreateDataReader()
        End Function

        ''' <summary>Runs a statement and returns the rows written.</summary>
        Public Function GrabacionBD(ByVal sql As String) As Integer
            Using comando As New SqliteCommand(sql, conexion)
                Return comando.ExecuteNonQuery()
            End Using
        End Function

        Public Function Update_BD_Local(ByVal tabla As String, ByVal campos As String, ByVal condicion As String) As Integer
            Return GrabacionBD("UPDATE " & tabla & " SET " & campos & " WHERE " & condicion)
        End Function

        ''' <summary>One PanelTactil.ObjetoPanel per employee, its Valor an Empleado.</summary>
        Public Function Empleados(ByVal ordenados As Boolean) As List(Of Object)
            Dim lista As New List(Of Object)
            Dim datos = ConsultaBD_DataTableReader("SELECT codigo, nombre, apellidos, contraseña FROM empleados" & If(ordenados, " ORDER BY nombre", ""))
            Do While datos.Read()
                Dim emp As New Empleado With {.codigo = CStr(datos("codigo")), .nombre = datos("nombre").ToString(),
                    .apellidos = datos("apellidos").ToString(), .contraseña = datos("contraseña").ToString()}
                lista.Add(New PanelTactil.ObjetoPanel With {.Valor = emp, .Texto = emp.nombre & " " & emp.apellidos})
            Loop
            Return lista
        End Function
    End Class

End Namespace
