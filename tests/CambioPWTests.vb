Imports NivelesAcceso
Imports Xunit

''' <summary>
''' Drives the password change and reminder screen end to end through its controls, against a fresh
''' SQLite database per test, and checks both what it shows and what it writes. Abrir_cambio opens
''' the form in change mode (False) or reminder mode (True); Primer_paso and Segundo_paso chain the
''' two change steps, the first entering old and new passwords, the second a birth date and surname.
''' CerrandoMensajes counts the modal messages a press raises, so a rejection shows up as one
''' message and success as zero. Each test closes any screen it reopens, because closed screens must
''' be rebuilt by Instance.
''' </summary>
Public Class CambioPWTests
    Inherits Prueba

    ''' <summary>
    ''' The 'usuario' row holds the stored password 'clave'; the 'cliente' row holds the reminder
    ''' answers, a dd/MM/yyyy date and a surname. Ordering by tipo lists 'cliente' before 'usuario',
    ''' and a NULL surname joins as an empty field, giving "usuario|clave|".
    ''' </summary>
    Private Const Cuenta As String = "INSERT INTO cuenta VALUES ('usuario', 'clave', NULL), ('cliente', '01/02/1970', 'Martínez');"
    Private Const Filas_cuenta As String = "SELECT tipo, dato, apellido_madre FROM cuenta ORDER BY tipo"

    Private Shared Function Abrir_cambio(ByVal bd As ConexionBD.ConexionBD, ByVal recordando As Boolean) As frmCambioPWDireccion
        Dim f = frmCambioPWDireccion.Instance(bd, Utilidades(bd), recordando)
        f.Show()
        Return f
    End Function

    Private Shared Sub Fecha(ByVal f As Form, ByVal dia As Integer, ByVal mes As Integer, ByVal anyo As Integer)
        Buscar(Of NumericUpDown)(f, "numAnyo").Value = anyo
        Buscar(Of NumericUpDown)(f, "numMes").Value = mes
        Buscar(Of NumericUpDown)(f, "numDia").Value = dia
    End Sub

    ''' <summary>Abre en modo cambio y pasa el primer paso con la contraseña antigua dada.</summary>
    Private Shared Function Primer_paso(ByVal bd As ConexionBD.ConexionBD, ByVal antigua As String) As frmCambioPWDireccion
        Dim f = Abrir_cambio(bd, False)
        ' The new password carries a quote, so the stored rows checked later show it reaches the
        ' database unchanged.
        Escribir(f, "txtPWAnt", antigua, "txtPwNueva", "n'1", "txtPwConf", "n'1")
        Pulsar(f, "cmdAceptar")
        Return f
    End Function

    ''' <summary>Pasa el segundo paso con el 3/4/1980 y el apellido dado; devuelve cuántos mensajes cerró.</summary>
    Private Shared Function Segundo_paso(ByVal f As Form, ByVal apellido As String) As Integer
        Fecha(f, 3, 4, 1980)
        Escribir(f, "txtApellidoMadre", apellido)
        ' A successful second step raises no message, so callers expect 0.
        Return CerrandoMensajes(Sub() Pulsar(f, "cmdAceptarFin"))
    End Function

    ''' <summary>Cada control cabe en su contenedor, así que se ve entero y se puede pulsar.</summary>
    Private Shared Sub Cabe(ByVal c As Control)
        ' Recursive: every nested control must lie inside its parent's client area, not just the
        ' form's direct children.
        For Each h As Control In c.Controls
            Assert.True(c.ClientRectangle.Contains(h.Bounds), h.Name & " " & h.Bounds.ToString() & " fuera de " & c.Name)
            Cabe(h)
        Next
    End Sub

    <Fact>
    Public Sub AbreEnModoCambioYEnModoRecuerdo()
        Dim bd = Abrir("abrir", Cuenta)
        Dim f = Abrir_cambio(bd, False)
        Assert.True(Buscar(Of Panel)(f, "Panel7").Visible)
        Assert.False(Buscar(Of Panel)(f, "Panel6").Visible)
        Assert.True(Buscar(Of Button)(f, "cmdRecuerdaPW").Visible)
        ' The year selector must allow the current year as its maximum.
        Assert.Equal(Date.Now.Year, CInt(Buscar(Of NumericUpDown)(f, "numAnyo").Maximum))
        Assert.True(Screen.PrimaryScreen.Bounds.Contains(New Rectangle(Point.Empty, f.MinimumSize)))
        Cabe(f)
        ' Closing first lets the next Abrir_cambio build a new form in reminder mode.
        Pulsar(f, "cmd_Salir")
        f = Abrir_cambio(bd, True)
        Assert.True(Buscar(Of Panel)(f, "Panel6").Visible)
        Assert.False(Buscar(Of Panel)(f, "Panel7").Visible)
        Assert.False(Buscar(Of Button)(f, "cmdRecuerdaPW").Visible)
        Assert.True(Buscar(Of Label)(f, "lblTitulo2").Visible)
        Cabe(f)
    End Sub

    <Fact>
    Public Sub LosBotonesDeAyudaDependenDeLaInstalacion()
        ' Only the database name differs between the two openings, and it alone decides whether
        ' the video button appears.
        Dim f = Abrir_cambio(Abrir("ayuda"), False)
        Assert.True(Buscar(Of Button)(f, "cmdAyuda").Visible)
        Assert.False(Buscar(Of Button)(f, "cmdYoutube").Visible)
        Pulsar(f, "cmd_Salir")
        f = Abrir_cambio(Abrir("esp_cites"), False)
        Assert.True(Buscar(Of Button)(f, "cmdAyuda").Visible)
        Assert.True(Buscar(Of Button)(f, "cmdYoutube").Visible)
        ' The two buttons must not sit on top of each other when both show.
        Assert.False(Buscar(Of Button)(f, "cmdAyuda").Bounds.Contains(Buscar(Of Button)(f, "cmdYoutube").Bounds))
    End Sub

    <Fact>
    Public Sub PrimerPasoConLaContraseñaGuardadaPasaAlSegundo()
        Dim f = Primer_paso(Abrir("paso1", Cuenta), "clave")
        Assert.True(Buscar(Of Panel)(f, "Panel6").Visible)
        Assert.False(Buscar(Of Panel)(f, "Panel7").Visible)
    End Sub

    <Fact>
    Public Sub PrimerPasoErroneoAvisaYVaciaLosCampos()
        ' A wrong old password raises one message and empties all three fields; a right old
        ' password with differing new ones raises one message but keeps the old password typed.
        Dim f = Abrir_cambio(Abrir("paso1mal", Cuenta), False)
        Escribir(f, "txtPWAnt", "otra", "txtPwNueva", "n1", "txtPwConf", "n1")
        Assert.Equal(1, CerrandoMensajes(Sub() Pulsar(f, "cmdAceptar")))
        Assert.Equal({"", "", ""}, {"txtPWAnt", "txtPwNueva", "txtPwConf"}.Select(Function(n) Buscar(Of TextBox)(f, n).Text))
        Escribir(f, "txtPWAnt", "clave", "txtPwNueva", "n1", "txtPwConf", "n2")
        Assert.Equal(1, CerrandoMensajes(Sub() Pulsar(f, "cmdAceptar")))
        Assert.Equal({"clave", "", ""}, {"txtPWAnt", "txtPwNueva", "txtPwConf"}.Select(Function(n) Buscar(Of TextBox)(f, n).Text))
        Assert.False(Buscar(Of Panel)(f, "Panel6").Visible)
    End Sub

    <Fact>
    Public Sub SegundoPasoGuardaContraseñaFechaYApellido()
        Dim bd = Abrir("paso2", Cuenta)
        Dim f = Primer_paso(bd, "clave")
        Assert.Equal(0, Segundo_paso(f, "Gómez"))
        ' Day 3, month 4 is stored as "03/04/1980", day first, and the 'usuario' row now holds
        ' "n'1".
        Assert.Equal({"cliente|03/04/1980|Gómez", "usuario|n'1|"}, Filas(bd, Filas_cuenta))
        Assert.True(Buscar(Of Panel)(f, "Panel3").Visible)
    End Sub

    <Fact>
    Public Sub SegundoPasoSinCuentaLaInsertaYEnMistabletsEscribeElCliente()
        ' With no cuenta rows, an empty old password passes the first step and the second step
        ' inserts both rows.
        Dim bd = Abrir("paso2nueva")
        Dim f = Primer_paso(bd, "")
        Segundo_paso(f, "Fernández")
        Assert.Equal({"cliente|03/04/1980|Fernández", "usuario|n'1|"}, Filas(bd, Filas_cuenta))
        Pulsar(f, "cmd_Salir")
        ' Under this database name with client 4, the password and answers go to that client's row
        ' in clientes, client 5 stays empty and cuenta gets nothing.
        bd = Abrir("esp_carruajes", "INSERT INTO clientes (id_cliente) VALUES (4), (5);", idCliente:=4)
        f = Primer_paso(bd, "")
        Segundo_paso(f, "Fernández")
        Assert.Equal({"4|n'1|03/04/1980|Fernández", "5|||"}, Filas(bd, "SELECT id_cliente, password, fecha_nacimiento, apellido_madre FROM clientes ORDER BY id_cliente"))
        Assert.Empty(Filas(bd, Filas_cuenta))
    End Sub

    <Fact>
    Public Sub SegundoPasoConFechaInvalidaOApellidoCortoNoGuardaNada()
        Dim bd = Abrir("paso2mal", Cuenta)
        Dim f = Primer_paso(bd, "clave")
        ' February 31 is rejected with one message; then a valid date with the four-letter surname
        ' "Ruiz" is rejected too, and neither attempt changes the stored rows.
        Fecha(f, 31, 2, 1980)
        Escribir(f, "txtApellidoMadre", "Fernández")
        Assert.Equal(1, CerrandoMensajes(Sub() Pulsar(f, "cmdAceptarFin")))
        Fecha(f, 28, 2, 1980)
        Escribir(f, "txtApellidoMadre", "Ruiz")
        Assert.Equal(1, CerrandoMensajes(Sub() Pulsar(f, "cmdAceptarFin")))
        Assert.Equal({"cliente|01/02/1970|Martínez", "usuario|clave|"}, Filas(bd, Filas_cuenta))
        Assert.False(Buscar(Of Panel)(f, "Panel3").Visible)
    End Sub

    <Fact>
    Public Sub RecordarConRespuestasCorrectasMuestraLaContraseña()
        Dim f = Abrir_cambio(Abrir("recordar", Cuenta), True)
        ' Matches the stored 01/02/1970; the surname is typed in capitals, so the comparison
        ' ignores case.
        Fecha(f, 1, 2, 1970)
        Escribir(f, "txtApellidoMadre", "MARTÍNEZ")
        Pulsar(f, "cmdAceptarFin")
        Assert.Equal("clave", Buscar(Of TextBox)(f, "txtPWRecordatorio").Text)
        Assert.True(Buscar(Of Panel)(f, "Panel4").Visible)
    End Sub

    <Fact>
    Public Sub RecordarConRespuestasErroneasMuestraElError()
        Dim f = Abrir_cambio(Abrir("recordarmal", Cuenta), True)
        ' Day 2 instead of 1 is enough to show the error panel and keep the password hidden;
        ' Button1 dismisses it.
        Fecha(f, 2, 2, 1970)
        Escribir(f, "txtApellidoMadre", "Martínez")
        Pulsar(f, "cmdAceptarFin")
        Assert.True(Buscar(Of Panel)(f, "panelError").Visible)
        Assert.Equal("", Buscar(Of TextBox)(f, "txtPWRecordatorio").Text)
        Pulsar(f, "Button1")
        Assert.False(Buscar(Of Panel)(f, "panelError").Visible)
    End Sub

    <Fact>
    Public Sub RecuerdasSinContraseñaPasaAModoRecuerdoYConEllaAvisa()
        ' With no stored account the reminder button switches straight to reminder mode; with one
        ' stored, it raises a single message and stays in change mode.
        Dim f = Abrir_cambio(Abrir("recuerdas"), False)
        Pulsar(f, "cmdRecuerdaPW")
        Assert.True(Buscar(Of Panel)(f, "Panel6").Visible)
        Assert.False(Buscar(Of Button)(f, "cmdRecuerdaPW").Visible)
        Pulsar(f, "cmd_Salir")
        f = Abrir_cambio(Abrir("recuerdas2", Cuenta), False)
        Assert.Equal(1, CerrandoMensajes(Sub() Pulsar(f, "cmdRecuerdaPW")))
        Assert.False(Buscar(Of Panel)(f, "Panel6").Visible)
    End Sub

    <Fact>
    Public Sub AyudaFocoCancelarYSalir()
        Dim bd = Abrir("ayuda2", Cuenta)
        Dim f = Abrir_cambio(bd, False)
        ' SeAbre checks that the help button launches Ayuda.pdf from the startup folder.
        Assert.True(SeAbre(IO.Path.Combine(Application.StartupPath, "Ayuda.pdf"), Sub() Pulsar(f, "cmdAyuda")))
        Dim antigua = Buscar(Of TextBox)(f, "txtPWAnt")
        antigua.Focus()
        ' The focused field turns yellow and goes back to white when focus leaves it.
        Assert.Equal(Color.Yellow, antigua.BackColor)
        Buscar(Of TextBox)(f, "txtPwNueva").Focus()
        Assert.Equal(Color.White, antigua.BackColor)
        ' Cancel disposes the form, so the next Instance call returns a different object, and
        ' after a plain Close it still returns a usable, undisposed form.
        Pulsar(f, "cmdCancelar")
        Assert.True(f.IsDisposed)
        Dim otro = Abrir_cambio(bd, False)
        Assert.NotSame(f, otro)
        otro.Close()
        Assert.False(Abrir_cambio(bd, False).IsDisposed)
    End Sub

End Class
