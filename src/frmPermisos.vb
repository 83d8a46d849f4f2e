' Builds a permissions window that works on a database connection and a Utilidades1 object, which
' are either passed in or created by the form itself, and records the current employee from
' EmployeeHolder. Both constructors set these fields before calling lanzarPrincipal, which reads
' them to build the controls, scale the form to the primary screen's working area, apply
' colouring, and then classify the connection string. The shared Instance property hands out one
' cached form rather than building a new one on each call.
Imports ConexionBD
Imports Utilidades
Imports AccessControl.Support

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPermisos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps this looked-up default unless one of the first three connection-string checks in
    ''' lanzarPrincipal matches.
    ''' </summary>
    Private DatabaseType As String = StringLookup.Get(4938)
    Private _utilidades As Utilidades.Utilidades1

    Private _colorer As Redimensionar.Colorear

    ''' <summary>
    ''' One cached form shared by every caller of Instance.
    ''' </summary>
    Private Shared _instance As frmPermisos

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents frPermisos As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents fr_botones As Panel
    Friend WithEvents cmdAyuda As Button
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents fr_cabecera As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents trvPermisos As TreeView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents cmdAplicarCambios As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents lblCambios As Label
    Friend WithEvents cmdCambiarContraseña As Button
    Friend WithEvents frCambioContraseñas As Panel
    Friend WithEvents txtAntigua As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents txtConfirmacion As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtNueva As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents frSelEmpleado As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents panelEmpleados As PanelTactil.PanelTactil
    Friend WithEvents cmdYoutube As Button

    Private _database As ConexionBD.ConexionBD
    Private _isInitialized As Boolean
    Private _employee As Empleado


    ''' <summary>
    ''' Constructor con conexion
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1)
        MyBase.New()

        'El requisito para validar el cambio es el empleado responsable
        _employee = EmployeeHolder.Value

        ' These must be set before lanzarPrincipal, which reads _database.conexion and the
        ' disco_num and proc members of _utilidades.
        _database = _bd
        _utilidades = _ut

        lanzarPrincipal()

    End Sub

    Public Sub New()
        MyBase.New()

        'El requisito para validar el cambio es el empleado responsable
        _employee = EmployeeHolder.Value

        ' Without arguments the form opens its own connection and builds Utilidades1 on that
        ' connection.
        _database = ConexionBD.ConexionBD.AbrirConexion()
        _utilidades = New Utilidades.Utilidades1(_database.conexion, StringLookup.Get(5126), StringLookup.Get(5147), StringLookup.Get(4938), Application.StartupPath)

        lanzarPrincipal()
    End Sub

    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1) As frmPermisos
        Get
            ' A new form is built only when none is open (closing the form clears _instance);
            ' otherwise the open form is activated and returned, and _bd and _ut are not used.
            If _instance Is Nothing Then
                _instance = New frmPermisos(_bd, _ut)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    Public Sub lanzarPrincipal()

        InitializeComponent()

        'REDIMENSIONA EL FORMULARIO A LA RESOLUCION DE PANTALLA
        Dim res As New Redimensionar.Redimensionar()
        ' Passes the form's designed size together with the working-area size, so scaling happens
        ' after InitializeComponent has set Width and Height.
        res.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        ' Built only after _database and _utilidades are assigned and after resizing.
        _colorer = New Redimensionar.Colorear(_database.conexion, _utilidades.disco_num, _utilidades.proc)
        _colorer.ColorearFormulario(Me)

        ' The first match wins. The first three tests upper-case the connection string and the
        ' last lower-cases it, and Contains is case-sensitive, so each looked-up fragment only
        ' matches when it is in that same case.
        If UCase(_database.conexion.ConnectionString).Contains(StringLookup.Get(4963)) Then
            DatabaseType = StringLookup.Get(2563)
        ElseIf UCase(_database.conexion.ConnectionString).Contains(StringLookup.Get(5004)) Then
            DatabaseType = StringLookup.Get(5051)
        ElseIf UCase(_database.conexion.ConnectionString).Contains(StringLookup.Get(5168)) Then
            DatabaseType = StringLookup.Get(5168)
        ElseIf LCase(_database.conexion.ConnectionString).Contains(StringLookup.Get(5062)) Or LCase(_database.conexion.ConnectionString).Contains(StringLookup.Get(5071)) Then
            ' In this branch DatabaseType keeps its default and only the flag changes, becoming
            ' True when the constant is nonzero; if no branch matches, nothing changes.
            FeatureFlags.Enabled = IntConstants.Get(2208) <> 0
        End If

    End Sub


End Class
