Imports AccessControl.Support
Imports Mono.Data.Sqlite

''' <summary>Base de las pruebas: una base de datos nueva del esquema, y al terminar se sale de cada pantalla abierta.</summary>
Public MustInherit Class Prueba
    Implements IDisposable

    Public Sub New()
        FeatureFlags.Enabled = False
        FeatureFlags.Mistablets = False
    End Sub

    ''' <summary>Hace la acción cerrando cada mensaje modal que muestre; devuelve cuántos cerró.</summary>
    Protected Shared Function CerrandoMensajes(ByVal accion As Action) As Integer
        Dim cerrados As Integer = 0
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       m.Close()
                                       cerrados += 1
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
        Return cerrados
    End Function

    ''' <summary>Crea la base de datos nombre.db con el esquema y el SQL dado, y la abre como la abre el programa.</summary>
    Protected Shared Function Abrir(ByVal nombre As String, Optional ByVal sql As String = "", Optional ByVal idCliente As Integer = 0) As ConexionBD.ConexionBD
        Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "nivelesacceso-" & nombre & ".db")
        IO.File.Delete(ruta)
        Dim bd As New ConexionBD.ConexionBD With {.conexion = New SqliteConnection("Data Source=" & ruta), .idCliente = idCliente}
        bd.conexion.Open()
        bd.GrabacionBD(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")) & sql)
        Return bd
    End Function

    Protected Shared Function Utilidades(ByVal bd As ConexionBD.ConexionBD) As Utilidades.Utilidades1
        Return New Utilidades.Utilidades1(bd.conexion, "", "", "", Application.StartupPath)
    End Function

    ''' <summary>Pone en ruta un "PDF" ejecutable que deja una marca al abrirse, hace la acción y
    ''' dice si se abrió (espera hasta 5 s); después borra el fichero y la carpeta dada.</summary>
    Protected Shared Function SeAbre(ByVal ruta As String, ByVal accion As Action, Optional ByVal borrar As String = Nothing) As Boolean
        Dim marca As String = ruta & ".abierto"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ruta))
        IO.File.WriteAllText(ruta, "#!/bin/sh" & vbLf & "touch '" & marca & "'" & vbLf)
        Process.Start("chmod", "+x """ & ruta & """").WaitForExit()
        Try
            accion()
            Dim espera = Stopwatch.StartNew()
            Do Until IO.File.Exists(marca) OrElse espera.ElapsedMilliseconds > 5000
                Threading.Thread.Sleep(50)
            Loop
            Return IO.File.Exists(marca)
        Finally
            IO.File.Delete(ruta)
            IO.File.Delete(marca)
            If borrar IsNot Nothing Then IO.Directory.Delete(borrar, True)
        End Try
    End Function

    Protected Shared Sub Escribir(ByVal f As Form, ByVal ParamArray campos() As String)
        For i As Integer = 0 To campos.Length - 1 Step 2
            Buscar(Of TextBox)(f, campos(i)).Text = campos(i + 1)
        Next
    End Sub

    Protected Shared Function Buscar(Of T As Control)(ByVal f As Form, ByVal nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    Protected Shared Sub Pulsar(ByVal f As Form, ByVal boton As String)
        Buscar(Of Button)(f, boton).PerformClick()
    End Sub

    ''' <summary>Las filas de la consulta, una cadena por fila con sus columnas separadas por |.</summary>
    Protected Shared Function Filas(ByVal bd As ConexionBD.ConexionBD, ByVal sql As String) As List(Of String)
        Dim lista As New List(Of String)
        Dim datos As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        Do While datos.Read()
            Dim valores(datos.FieldCount - 1) As Object
            datos.GetValues(valores)
            lista.Add(String.Join("|", valores))
        Loop
        Return lista
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Pulsar(f, "cmd_Salir")
        Next
    End Sub

End Class
