' Stand-in for the maker's Redimensionar library (not available here): scales a form to the screen
' and colours it with the colours stored for this terminal, with only the members NivelesAcceso calls.
Imports Mono.Data.Sqlite

Namespace Redimensionar

    Public Class Redimensionar
        ''' <summary>Scales the form and its controls from its designed size to the screen's.</summary>
        Public Sub CambiarTamaño(ByVal form As Form, ByVal ancho As Integer, ByVal alto As Integer,
                                 ByVal anchoPantalla As Integer, ByVal altoPantalla As Integer)
            form.Scale(New SizeF(CSng(anchoPantalla / ancho), CSng(altoPantalla / alto)))
        End Sub
    End Class

    ''' <summary>Colours read from the table colores for this terminal; the designed ones where there are none.</summary>
    Public Class Colorear
        Private ReadOnly _fondo As Object
        Private _barras As Object

        Public Sub New(ByVal conexion As SqliteConnection, ByVal disco_num As String, ByVal proc As String)
            Using comando As New SqliteCommand("SELECT color_fondo, color_barras FROM colores WHERE disco_num = @disco AND proc = @proc", conexion)
                comando.Parameters.AddWithValue("@disco", disco_num)
                comando.Parameters.AddWithValue("@proc", proc)
                Using datos = comando.ExecuteReader()
                    If datos.Read() Then
                        _fondo = datos("color_fondo")
                        _barras = datos("color_barras")
                    End If
                End Using
            End Using
        End Sub

        Public Sub ColorearFormulario(ByVal form As Form)
            If _barras Is Nothing OrElse IsDBNull(_barras) Then _barras = form.BackColor.ToArgb()
            If _fondo IsNot Nothing AndAlso Not IsDBNull(_fondo) Then form.BackColor = Color.FromArgb(CInt(_fondo))
        End Sub

        Public ReadOnly Property ObtenerColor_Barras As Color
            Get
                Return Color.FromArgb(CInt(_barras))
            End Get
        End Property
    End Class

End Namespace
