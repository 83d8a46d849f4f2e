Imports Redimensionar
Imports AccessControl.Support

Public Class frmCambioPWDireccion

    Private ReadOnly bd As ConexionBD.ConexionBD
    Private ReadOnly ut As Utilidades.Utilidades1
    Private recordando As Boolean = False       'Para saber si recuerda la contraseña o es el que la cambia

    Private cData As Colorear   'Mundo de color
    Private Shared instancia As frmCambioPWDireccion

    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _recordando As Boolean) As frmCambioPWDireccion
        Get
            If instancia Is Nothing Then
                instancia = New frmCambioPWDireccion(_bd, _ut, _recordando)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    Private icono_clase As String = My.Resources.NombresRecursos.iconoClasePrincipal_12

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _recordando As Boolean)

        bd = _bd
        ut = _ut
        recordando = _recordando

        'Cargamos el diseño del formulario
        InitializeComponent()

        'Cambiamos la resolución de la pantalla
        Dim [redim] As New Redimensionar.Redimensionar
        [redim].CambiarTamaño(Me,
                            Me.Width,
                            Me.Height,
                            Screen.PrimaryScreen.WorkingArea.Width,
                            Screen.PrimaryScreen.WorkingArea.Height)

        'Coloreamos la pantalla
        cData = New Colorear(bd.conexion, ut.disco_num, ut.proc)
        cData.ColorearFormulario(Me)

        'Miramos si es qualadex
        If UCase(bd.conexion.ConnectionString).Contains("ESP_CITES") Then
            icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal_ESP

        ElseIf UCase(bd.conexion.ConnectionString).Contains("203.0.113.10") Then        'Si es Qualadex
            icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal_QUALADEX

        ElseIf LCase(bd.conexion.ConnectionString).Contains("esp_carruajes") Or
            LCase(bd.conexion.ConnectionString).Contains("203.0.113.20") Then

            FeatureFlags.Mistablets = True
        End If

    End Sub

    Public Sub New()

        bd = ConexionBD.ConexionBD.AbrirConexion
        ut = New Utilidades.Utilidades1(bd.conexion, My.Resources.NombresRecursos.SelectUsu, My.Resources.NombresRecursos.SelectCli, My.Resources.NombresRecursos.iconoClasePrincipal_12, Application.StartupPath)

        'Cargamos el diseño del formulario
        InitializeComponent()

        'Cambiamos la resolución de la pantalla
        Dim [redim] As New Redimensionar.Redimensionar
        [redim].CambiarTamaño(Me,
                            Me.Width,
                            Me.Height,
                            Screen.PrimaryScreen.WorkingArea.Width,
                            Screen.PrimaryScreen.WorkingArea.Height)

        'Coloreamos la pantalla
        cData = New Colorear(bd.conexion, "", "")
        cData.ColorearFormulario(Me)

        'Miramos si es qualadex
        If UCase(bd.conexion.ConnectionString).Contains("ESP_CITES") Then
            icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal_ESP

        ElseIf UCase(bd.conexion.ConnectionString).Contains("203.0.113.10") Then        'Si es Qualadex
            icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal_QUALADEX

        ElseIf LCase(bd.conexion.ConnectionString).Contains("esp_carruajes") Or
            LCase(bd.conexion.ConnectionString).Contains("203.0.113.20") Then

            FeatureFlags.Mistablets = True
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click, cmdCancelar2.Click, cmdCancelar.Click
        instancia = Nothing
        Me.Close()

    End Sub

    Private Sub frmCambioPWDireccion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Cerrado también desde la ventana: la próxima Instance crea uno nuevo
        instancia = Nothing
    End Sub

    Private Sub frmCambioPWDireccion_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.BackColor = cData.ObtenerColor_Barras

        PantallaInicial()

    End Sub

    Public Sub PantallaInicial()

        'No se puede seleccionar como máximo CENTANARIOS
        numAnyo.Maximum = DateTime.Now.Year

        If recordando Then

            'Ponemos el título en color gris para meterlo en la pantalla de recuerdo
            lblTitulo2.Location = lblTitulo.Location
            lblTitulo2.Left = (Width / 2) - (lblTitulo2.Width / 4)

            lblTitulo.Visible = False
            lblTitulo2.Visible = True

            cmdRecuerdaPW.Visible = False

            'Ponemos el recuerdo en la pos de la contraseña
            Panel6.Location = Panel7.Location
            Panel7.Visible = False

            Panel6.Visible = True
        End If

        cmdYoutube.Location = cmdAyuda.Location
        If icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal_ESP Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = True
        End If
        If icono_clase = My.Resources.NombresRecursos.iconoClasePrincipal Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = False
        End If

        frHijo.Top = Panel1.Height + 8
        Panel2.Top = Panel1.Height + frHijo.Height + 40

    End Sub

    Private Sub cmdYoutube_Click(sender As Object, e As EventArgs) Handles cmdYoutube.Click

        Process.Start("https://www.youtube.com/channel/CANAL_AYUDA")

    End Sub

    Private Sub cmdAyuda_Click(sender As Object, e As EventArgs) Handles cmdAyuda.Click

        'Comprobamos que existe el fichero ayuda.pdf
        If System.IO.File.Exists(Application.StartupPath + "\Ayuda.pdf") Then
            Process.Start(Application.StartupPath + "\Ayuda.pdf")
        Else
            MsgBox("El fichero de ayuda " + "'Ayuda.pdf' " + "no se encuentra en la ruta: " + Application.StartupPath +
                   vbCr + "Busque dicho archivo en la ruta indicada y pruebe otra vez.", MsgBoxStyle.OkOnly)
        End If


    End Sub


    Private Sub LimpiarPw()

        Me.txtPWAnt.Text = ""

    End Sub

    Private Sub Entrada_Text(sender As Object, e As EventArgs) Handles txtPWAnt.GotFocus, txtPwNueva.GotFocus, txtPwConf.GotFocus, txtApellidoMadre.GotFocus

        sender.BackColor = Color.Yellow

    End Sub

    Private Sub Salida_Text(sender As Object, e As EventArgs) Handles txtPWAnt.LostFocus, txtPwNueva.LostFocus, txtPwConf.LostFocus, txtApellidoMadre.LostFocus

        sender.BackColor = Color.White

    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        'Comprobaciones
        If txtPWAnt.Text = ObtenerPassword() Then

            'comprobamos que repite la misma contraseña
            If txtPwNueva.Text = txtPwConf.Text Then

                'Borramos la barra
                Panel6.Location = Panel7.Location
                Panel7.Visible = False


                Panel6.Visible = True

            Else        'Si no son iguales
                MsgBox("Las contraseñas no son iguales..." + vbCr + "Vuelva a repetir la operación",
                    MsgBoxStyle.OkOnly, Title:="Contraseñas no coinciden")

                txtPwNueva.Text = ""
                txtPwConf.Text = ""
                txtPwNueva.Focus()

            End If
        Else    'Si no se ha posado la misma contraseña que ha puesto
            MsgBox("No ha posado la misma contraseña que pone...",
                   MsgBoxStyle.OkOnly, Title:="Contraseñas no coinciden")

            txtPWAnt.Text = ""
            txtPwNueva.Text = ""
            txtPwConf.Text = ""
            txtPWAnt.Focus()

        End If


    End Sub

    Private Sub cmdAceptarFin_Click(sender As Object, e As EventArgs) Handles cmdAceptarFin.Click

        Dim muestraerror As Boolean = False
        'Procedemos a cambiar la contraseña de los servicios y de la empresa
        'Comprobamos que numAnyo, numMes y numDia sean fechas válidas
        Dim dFecha As DateTime = DateTime.Now
        Try
            dFecha = New DateTime(Convert.ToInt32(numAnyo.Value), Convert.ToInt32(numMes.Value), Convert.ToInt32(numDia.Value))

        Catch ex As Exception
            muestraerror = True
            MsgBox("La fecha no es válida. Repita.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

        If muestraerror = False Then

            'Si el apellido materno tiene al menos 5 caracteres (es una mínima comprobación)
            If txtApellidoMadre.Text.Length >= 5 Then

                If recordando Then
                    'Comprobamos que coincida la Fecha y ApellidoMadre

                    If ValidacionSegundaPw(Format(dFecha, "dd/MM/yyyy"), txtApellidoMadre.Text) Then

                        'Ponemos el objeto en la pos de la contraseña
                        Panel4.Location = Panel7.Location
                        Panel7.Visible = False

                        Panel6.Visible = True
                        Panel3.Visible = True
                        Panel4.Visible = True
                        cmdRecuerdaPW.Visible = True

                        txtPWRecordatorio.Text = ObtenerPassword()

                    Else
                        panelError.Top = Label9.Top
                        panelError.Left = 0
                        panelError.Visible = True
                    End If
                Else


                    BD_Actualizamos_Usuario()

                    'Actualizamos la fecha de nacimiento
                    BD_Actualizamos_Cliente(Format(dFecha, "dd/MM/yyyy"), txtApellidoMadre.Text)

                    'Ponemos el objeto en la pos de la contraseña
                    Panel3.Location = Panel7.Location
                    Panel7.Visible = False

                    Panel6.Visible = True
                    Panel3.Visible = True
                End If
            Else
                MsgBox("El primer apellido debe tener mínimo 5 letras",
                       MsgBoxStyle.OkOnly +
                       MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    Private Sub BD_Actualizamos_Usuario()

        'Actualizamos la tabla clientes y usarios del state office para cambiar el password
        Dim sSql As String = My.Resources.NombresRecursos.ConsultaUsuarioCBD

        Dim data As DataTableReader = bd.ConsultaBD_DataTableReader(sSql)

        Dim pwNueva As String = Replace(txtPwNueva.Text, "'", "''")

        'Conseguimos el usuario de la BD del state office
        If data.Read Then
            Dim scamposSO As String = My.Resources.NombresRecursos.campo_bd & pwNueva & My.Resources.NombresRecursos.where_bd
            Dim stablas As String = My.Resources.NombresRecursos.stbl_usuario_bd
            bd.Update_BD_Local(My.Resources.NombresRecursos.UpdateTablasBD, scamposSO, stablas)
        Else
            'Insertamos
            'Si es tablet no pedimos la contraseña de la BD y usamos la del usuario
            'MISTABLETS SOLO ->
            If FeatureFlags.Mistablets Then
                bd.GrabacionBD(My.Resources.NombresRecursos.UpdateClienteBD &
                               pwNueva &
                               My.Resources.NombresRecursos.Where_Usuario_password &
                               CStr(bd.idCliente) &
                               My.Resources.NombresRecursos.cierre_idcliente)
            Else
                'FIN MISTABLETS SOLO ->
                bd.GrabacionBD(My.Resources.NombresRecursos.Insert_UsuarioCBD &
                               pwNueva & My.Resources.NombresRecursos.insert_cierreabrecolum)
            End If
        End If
    End Sub

    Private Sub BD_Actualizamos_Cliente(ByVal sFechaNacimiento As String, ByVal sApellido As String)

        'Actualizamos el cliente principal con los nuevos datos
        Dim sSql As String = My.Resources.NombresRecursos.ConsultaClienteCBD

        Dim data As DataTableReader = bd.ConsultaBD_DataTableReader(sSql)

        Dim apellido As String = Replace(sApellido, "'", "''")

        'Conseguimos el usuario de la BD
        If data.Read Then
            Dim scamposSO As String = My.Resources.NombresRecursos.campo_bd & sFechaNacimiento & My.Resources.NombresRecursos.where_bd
            scamposSO += My.Resources.NombresRecursos.campo_apellido_bd & apellido & My.Resources.NombresRecursos.where_bd
            Dim stablas As String = My.Resources.NombresRecursos.stbl_cliente_bd
            bd.Update_BD_Local(My.Resources.NombresRecursos.UpdateTablasBD, scamposSO, stablas)
        Else
            'Insertamos
            'Si es tablet no pedimos la contraseña de la BD y usamos la del usuaior
            'MISTABLETS SOLO ->
            If FeatureFlags.Mistablets Then
                bd.GrabacionBD(My.Resources.NombresRecursos.UpdateClienteBD_nacim &
                               sFechaNacimiento &
                               My.Resources.NombresRecursos.insert_separcol_ap &
                               apellido &
                               My.Resources.NombresRecursos.Where_Usuario_password &
                               CStr(bd.idCliente) &
                               My.Resources.NombresRecursos.cierre_idcliente)
            Else        'Si hay que colocar la contraseña de la BD
                'FIN MISTABLETS SOLO ->
                bd.GrabacionBD(My.Resources.NombresRecursos.Insert_UsuarioCBD_ap &
                               sFechaNacimiento &
                               My.Resources.NombresRecursos.insert_separcol_ap &
                               apellido &
                               My.Resources.NombresRecursos.insert_cierreabrecolum)
            End If
        End If
    End Sub


    Private Sub Pw_TextChanged(sender As Object, e As EventArgs) Handles txtPWAnt.TextChanged

    End Sub

    Private Sub cmdRecuerdaPW_Click(sender As Object, e As EventArgs) Handles cmdRecuerdaPW.Click

        'Hay que comprobar que si ha trabajado en el programa en varios centros aparezca no solo el del state office
        If ObtenerPassword() <> "" Then
            MsgBox("La contraseña que recuerdas es la que has utilizado en TODOS los servicios" +
                   vbCr + "Debería recordar también que trabaja en otras aplicaciones desde esa misma contraseña." +
                   vbCr + vbCr + "(Correo de la casa, Microsoft 360, .... Multitud de programas de internet)", MsgBoxStyle.OkOnly, Title:="Recordando password")

        Else
            'Actualizamos el estado de recuerdo de la contraseña
            recordando = True
            cmdRecuerdaPW.Visible = False

            'Ponemos el recuerdo en la pos de la contraseña
            Panel6.Location = Panel7.Location
            Panel7.Visible = False

            Panel6.Visible = True

        End If
    End Sub


    Private Function ValidacionSegundaPw(ByVal sFechaNacimiento As String, ByVal sApellido As String) As Boolean

        Dim devuelve As Boolean = False
        Dim sSql As String = My.Resources.NombresRecursos.ConsultaClienteCBD
        Dim data As DataTableReader = bd.ConsultaBD_DataTableReader(sSql)

        'Conseguimos el usuario de la BD
        If data.Read Then
            If data.Item(My.Resources.NombresRecursos.campo_fecha_nac_bd) = sFechaNacimiento And
                    LCase(data.Item(My.Resources.NombresRecursos.apellido_bd).ToString()) = LCase(sApellido) Then
                devuelve = True
            End If
        Else
            devuelve = False
        End If

        Return devuelve

    End Function

    Private Function ObtenerPassword() As String

        'La contraseña guardada de la cuenta ("" si no hay)
        Dim data As DataTableReader = bd.ConsultaBD_DataTableReader(My.Resources.NombresRecursos.ConsultaUsuarioCBD)
        If data.Read Then Return data.Item(0).ToString()
        Return ""

    End Function

    Private Sub CerrarError(sender As Object, e As EventArgs) Handles Button1.Click

        'Cerramos el panel del error
        panelError.Visible = False

    End Sub

End Class
