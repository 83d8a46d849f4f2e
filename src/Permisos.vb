Namespace Global.PermisosEmpleado

    ''' <summary>
    ''' Three strings compared field by field, with Equals and GetHashCode kept consistent so equal
    ''' triples match as keys in hashed collections.
    ''' </summary>
    Public Class Permisos
        Public dll As String
        Public formulario As String
        Public boton As String

        Public Sub New(ByVal dll As String, ByVal formulario As String, ByVal boton As String)
            Me.dll = dll
            Me.formulario = formulario
            Me.boton = boton
        End Sub

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim otro As Permisos = TryCast(obj, Permisos)
            Return otro IsNot Nothing AndAlso dll = otro.dll AndAlso formulario = otro.formulario AndAlso boton = otro.boton
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' The vbNullChar separators keep ("ab", "c", x) and ("a", "bc", x) from joining into
            ' the same string.
            Return (dll & vbNullChar & formulario & vbNullChar & boton).GetHashCode()
        End Function
    End Class

End Namespace
