' Sets up the permissions form and reacts to its events. On load it colours the form, fills the
' employee touch panel, shows the pending-changes label and stacks the frames. Picking an employee
' hides the selector, shows the permissions frame, adds the employee's name to the title and loads
' that employee's permissions. Closing clears the shared _instance reference.
Imports PanelTactil
Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

#Region "EVENTOS DEL FORMULARIO"


    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub frmPermisos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _instance = Nothing
    End Sub

    Private Sub frmPermisos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = _colorer.ObtenerColor_Barras
        PantallaInicial()
        ' The label's visibility comes from a database query, so it reflects the stored statuses
        ' at load time.
        lblCambios.Visible = CambiosSinAplicar()
        ' The frames are stacked under the header with gaps of 12 and 16. For example, a header of
        ' 80 and a selector of 300 give a selector top of 92 and a buttons top of 396.
        frSelEmpleado.Top = (fr_cabecera.Height + 12)
        fr_botones.Top = fr_cabecera.Height + frSelEmpleado.Height + 16
    End Sub

    Private Function CambiosSinAplicar() As Boolean
        Dim bln_CambiosPendientes As Boolean = False
        Dim str_SentenciaSQL As String = "SELECT PER_COD_PERMISO, PER_STATUS FROM PERMISOS_EMPLEADO"
        ' The store filter applies only inside the client filter, so a store code without a client
        ' code reads every row.
        If _database.idCliente > 0 Then
            str_SentenciaSQL &= " WHERE TIENDAS_ID_CLIENTE=" & _database.idCliente
            If _database.tienda > 0 Then str_SentenciaSQL &= " AND TIENDAS_CODTIENDAS=" & _database.tienda
        End If
        Dim drPendientes As DataTableReader = _database.ConsultaBD_DataTableReader(str_SentenciaSQL)
        Do While bln_CambiosPendientes = False And drPendientes.Read() = True
            ' Rows are examined until one is pending; an empty result leaves the answer False. A
            ' null status counts as pending, like "Pendiente" and "Revocado".
            If IsDBNull(drPendientes("PER_STATUS")) = True Then
                bln_CambiosPendientes = True
            ElseIf drPendientes("PER_STATUS") = "Pendiente" Or drPendientes("PER_STATUS") = "Revocado" Then
                bln_CambiosPendientes = True
            End If
        Loop
        Return bln_CambiosPendientes
    End Function

    ''' <summary>True graba los permisos con el id del cliente: la conexión tiene cliente.</summary>
    Private ReadOnly Property Grabacionpermisos As Boolean
        Get
            Return _database.idCliente > 0
        End Get
    End Property

    ''' <summary>Si la instalación tiene el módulo de notas de crédito (tabla configuracion; sin fila, no).</summary>
    Private Function Permitir_Notas_Credito() As Boolean
        Dim drConfiguracion As DataTableReader = _database.ConsultaBD_DataTableReader("SELECT notas_credito FROM configuracion")
        ' AndAlso skips reading the column when the table has no row.
        Return drConfiguracion.Read() AndAlso CBool(drConfiguracion("notas_credito"))
    End Function

    Private Sub Ev_ClickBoton(obj As Object, objetoPanel As Object)
        Dim obj_Context As PanelTactil.ObjetoPanel = CType(objetoPanel, PanelTactil.ObjetoPanel)
        _employee = obj_Context.Valor
        frSelEmpleado.Visible = False
        frPermisos.Visible = True
        lblTitulo.Text &= " - " & _employee.nombre
        ' Only the surname's initial is shown, so "García" becomes ", G.". An empty surname adds
        ' nothing.
        If _employee.apellidos.Length > 0 Then lblTitulo.Text &= ", " & _employee.apellidos.Substring(0, 1) & "."
        LoadPermissions()
    End Sub

    Public Sub PantallaInicial()
        UpdateLayout()

        ' Cargamos los empleados
        Dim lst_Contexto As List(Of Object) = _database.Empleados(True)
        ' Every item returned is cast to ObjetoPanel here, and each one gets the same click
        ' handler.
        For Each elemento As PanelTactil.ObjetoPanel In lst_Contexto
            AddHandler elemento.ClickBoton, AddressOf Ev_ClickBoton
        Next
        panelEmpleados.MostrarLista(lst_Contexto)
        LoadPermissionTree()
    End Sub


#End Region

End Class
