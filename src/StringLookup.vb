' Stand-in for the program's hidden string table (not part of this code): every key gives a neutral
' placeholder made of its own digits, the same from Get and GetText, so distinct keys stay distinct.
Namespace Global.AccessControl.Support

    Public NotInheritable Class StringLookup
        Public Shared Function [Get](ByVal clave As Integer) As String
            Return CStr(clave)
        End Function

        Public Shared Function GetText(ByVal clave As Integer) As String
            Return [Get](clave)
        End Function
    End Class

    Public NotInheritable Class IntConstants
        Public Shared Function [Get](ByVal clave As Integer) As Integer
            Return clave
        End Function
    End Class

End Namespace
