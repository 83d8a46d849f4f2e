' Stand-in for the maker's Utilidades library (not available here): only the constructor and the
' terminal's identifiers that NivelesAcceso reads.
Namespace Utilidades

    Public Class Utilidades1
        ''' <summary>This terminal's identifiers, read from the machine.</summary>
        Public disco_num As String = Environment.MachineName
        Public proc As String = CStr(Environment.ProcessorCount)

        Public Sub New(ByVal conexion As Data.IDbConnection, ByVal selectUsu As String, ByVal selectCli As String,
                       ByVal icono As String, ByVal startupPath As String)
        End Sub
    End Class

End Namespace
