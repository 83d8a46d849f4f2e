' Stand-in for the maker's PanelTactil touch panel (not available here): one button per
' ObjetoPanel in a grid of NumFilasPanelInterno x NumColumnasPanelInterno, with only the members
' NivelesAcceso sets or calls.
Namespace PanelTactil

    Public Class ObjetoPanel
        Public Property Valor As Object
        Public Property Texto As String

        Public Event ClickBoton(ByVal obj As Object, ByVal objetoPanel As Object)

        Friend Sub Pulsar(ByVal boton As Object)
            RaiseEvent ClickBoton(boton, Me)
        End Sub
    End Class

    Public Class PanelTactil
        Inherits UserControl

        Public Property ColorActivado As Boolean
        Public Property ColorPanel_1 As Color
        Public Property ColorPanel_2 As Color
        Public Property ColorPanel_3 As Color
        Public Property ColorVisible As Boolean
        Public Property FlechaDerVisible As Boolean
        Public Property FlechaIzqVisible As Boolean
        Public Property MovimientoActivado As Boolean
        Public Property MovimientoVisible As Boolean
        Public Property NumColumnasPanelInterno As Integer = 1
        Public Property NumFilasPanelInterno As Integer = 1

        Public Sub MostrarLista(ByVal lista As List(Of Object))
            Controls.Clear()
            AutoScroll = True
            Dim ancho As Integer = ClientSize.Width \ NumColumnasPanelInterno
            Dim alto As Integer = ClientSize.Height \ NumFilasPanelInterno
            For i As Integer = 0 To lista.Count - 1
                Dim objeto As ObjetoPanel = lista(i)
                Dim boton As New Button With {.Text = objeto.Texto, .BackColor = ColorPanel_2, .ForeColor = Color.White,
                    .Bounds = New Rectangle((i Mod NumColumnasPanelInterno) * ancho + 2, (i \ NumColumnasPanelInterno) * alto + 2, ancho - 4, alto - 4)}
                AddHandler boton.Click, Sub(sender, e) objeto.Pulsar(sender)
                Controls.Add(boton)
            Next
        End Sub
    End Class

End Namespace
