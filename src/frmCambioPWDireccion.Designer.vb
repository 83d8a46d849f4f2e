<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCambioPWDireccion
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCambioPWDireccion))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmdRecuerdaPW = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.cmdYoutube = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitulo2 = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.frHijo = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtPWRecordatorio = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.panelError = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numAnyo = New System.Windows.Forms.NumericUpDown()
        Me.numMes = New System.Windows.Forms.NumericUpDown()
        Me.numDia = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdCancelar2 = New System.Windows.Forms.Button()
        Me.cmdAceptarFin = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtApellidoMadre = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtPwConf = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPwNueva = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPWAnt = New System.Windows.Forms.TextBox()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.frHijo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.panelError.SuspendLayout()
        CType(Me.numAnyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(139, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cmdAyuda)
        Me.Panel2.Controls.Add(Me.cmdRecuerdaPW)
        Me.Panel2.Controls.Add(Me.cmd_Salir)
        Me.Panel2.Controls.Add(Me.cmdYoutube)
        Me.Panel2.Location = New System.Drawing.Point(0, 620)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 100)
        Me.Panel2.TabIndex = 32
        '
        'cmdAyuda
        '
        Me.cmdAyuda.BackColor = System.Drawing.Color.White
        Me.cmdAyuda.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAyuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAyuda.Image = CType(resources.GetObject("cmdAyuda.Image"), System.Drawing.Image)
        Me.cmdAyuda.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAyuda.Location = New System.Drawing.Point(10, 4)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(92, 92)
        Me.cmdAyuda.TabIndex = 60
        Me.cmdAyuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAyuda.UseVisualStyleBackColor = False
        Me.cmdAyuda.Visible = False
        '
        'cmdRecuerdaPW
        '
        Me.cmdRecuerdaPW.BackColor = System.Drawing.Color.White
        Me.cmdRecuerdaPW.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRecuerdaPW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRecuerdaPW.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecuerdaPW.Image = CType(resources.GetObject("cmdRecuerdaPW.Image"), System.Drawing.Image)
        Me.cmdRecuerdaPW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdRecuerdaPW.Location = New System.Drawing.Point(700, 4)
        Me.cmdRecuerdaPW.Name = "cmdRecuerdaPW"
        Me.cmdRecuerdaPW.Size = New System.Drawing.Size(170, 92)
        Me.cmdRecuerdaPW.TabIndex = 116
        Me.cmdRecuerdaPW.Text = "¿Recuerdas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "la contraseña" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "antigua?"
        Me.cmdRecuerdaPW.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRecuerdaPW.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRecuerdaPW.UseVisualStyleBackColor = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.ForeColor = System.Drawing.Color.Black
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.Location = New System.Drawing.Point(880, 4)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(134, 92)
        Me.cmd_Salir.TabIndex = 168
        Me.cmd_Salir.Text = "SALIR"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'cmdYoutube
        '
        Me.cmdYoutube.BackColor = System.Drawing.Color.White
        Me.cmdYoutube.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdYoutube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdYoutube.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYoutube.ForeColor = System.Drawing.Color.Black
        Me.cmdYoutube.Image = CType(resources.GetObject("cmdYoutube.Image"), System.Drawing.Image)
        Me.cmdYoutube.Location = New System.Drawing.Point(10, 4)
        Me.cmdYoutube.Name = "cmdYoutube"
        Me.cmdYoutube.Size = New System.Drawing.Size(150, 92)
        Me.cmdYoutube.TabIndex = 220
        Me.cmdYoutube.UseVisualStyleBackColor = False
        Me.cmdYoutube.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblTitulo2)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 100)
        Me.Panel1.TabIndex = 260
        '
        'lblTitulo2
        '
        Me.lblTitulo2.Font = New System.Drawing.Font("Segoe UI", 24.0!)
        Me.lblTitulo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTitulo2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.lblTitulo2.Location = New System.Drawing.Point(192, 15)
        Me.lblTitulo2.Name = "lblTitulo2"
        Me.lblTitulo2.Size = New System.Drawing.Size(640, 70)
        Me.lblTitulo2.TabIndex = 300
        Me.lblTitulo2.Text = "CAMBIANDO DIRECCIÓN DE CORREO..."
        Me.lblTitulo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitulo2.Visible = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(0, 15)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(1024, 70)
        Me.lblTitulo.TabIndex = 356
        Me.lblTitulo.Text = "CAMBIAR PASSWORD"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frHijo
        '
        Me.frHijo.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.frHijo.Controls.Add(Me.Panel4)
        Me.frHijo.Controls.Add(Me.Panel3)
        Me.frHijo.Controls.Add(Me.Panel6)
        Me.frHijo.Controls.Add(Me.Panel7)
        Me.frHijo.Location = New System.Drawing.Point(112, 108)
        Me.frHijo.Name = "frHijo"
        Me.frHijo.Size = New System.Drawing.Size(800, 480)
        Me.frHijo.TabIndex = 392
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(800, 480)
        Me.Panel4.TabIndex = 440
        Me.Panel4.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel5.Controls.Add(Me.txtPWRecordatorio)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Location = New System.Drawing.Point(100, 140)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(600, 160)
        Me.Panel5.TabIndex = 476
        '
        'txtPWRecordatorio
        '
        Me.txtPWRecordatorio.BackColor = System.Drawing.Color.White
        Me.txtPWRecordatorio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPWRecordatorio.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtPWRecordatorio.Location = New System.Drawing.Point(50, 90)
        Me.txtPWRecordatorio.MaxLength = 50
        Me.txtPWRecordatorio.Name = "txtPWRecordatorio"
        Me.txtPWRecordatorio.ReadOnly = True
        Me.txtPWRecordatorio.Size = New System.Drawing.Size(500, 22)
        Me.txtPWRecordatorio.TabIndex = 512
        Me.txtPWRecordatorio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Italic)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(20, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(520, 37)
        Me.Label14.TabIndex = 552
        Me.Label14.Text = "Contraseña actual para restablecerla:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 480)
        Me.Panel3.TabIndex = 584
        Me.Panel3.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 26.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(0, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(800, 110)
        Me.Label12.TabIndex = 616
        Me.Label12.Text = "Creación de contraseña nueva" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en todos"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Italic)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(0, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(800, 50)
        Me.Label6.TabIndex = 652
        Me.Label6.Text = "Los SERVICIOS (ESP Wifi, QualaDex, etc..)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Panel6.Controls.Add(Me.panelError)
        Me.Panel6.Controls.Add(Me.numAnyo)
        Me.Panel6.Controls.Add(Me.numMes)
        Me.Panel6.Controls.Add(Me.numDia)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.cmdCancelar2)
        Me.Panel6.Controls.Add(Me.cmdAceptarFin)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.txtApellidoMadre)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(800, 480)
        Me.Panel6.TabIndex = 688
        Me.Panel6.Visible = False
        '
        'panelError
        '
        Me.panelError.Controls.Add(Me.Button1)
        Me.panelError.Controls.Add(Me.Label13)
        Me.panelError.Location = New System.Drawing.Point(0, 20)
        Me.panelError.Name = "panelError"
        Me.panelError.Size = New System.Drawing.Size(800, 108)
        Me.panelError.TabIndex = 712
        Me.panelError.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(300, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 50)
        Me.Button1.TabIndex = 764
        Me.Button1.Text = "State Office"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(0, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(800, 40)
        Me.Label13.TabIndex = 800
        Me.Label13.Text = "Solo se puede cambiar, pidiendo ayuda al State Office."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numAnyo
        '
        Me.numAnyo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numAnyo.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.numAnyo.Location = New System.Drawing.Point(380, 315)
        Me.numAnyo.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.numAnyo.Minimum = New Decimal(New Integer() {1910, 0, 0, 0})
        Me.numAnyo.Name = "numAnyo"
        Me.numAnyo.Size = New System.Drawing.Size(90, 29)
        Me.numAnyo.TabIndex = 856
        Me.numAnyo.Value = New Decimal(New Integer() {1970, 0, 0, 0})
        '
        'numMes
        '
        Me.numMes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numMes.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.numMes.Location = New System.Drawing.Point(310, 315)
        Me.numMes.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.numMes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMes.Name = "numMes"
        Me.numMes.Size = New System.Drawing.Size(60, 29)
        Me.numMes.TabIndex = 920
        Me.numMes.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'numDia
        '
        Me.numDia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numDia.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.numDia.Location = New System.Drawing.Point(240, 315)
        Me.numDia.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numDia.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDia.Name = "numDia"
        Me.numDia.Size = New System.Drawing.Size(60, 29)
        Me.numDia.TabIndex = 984
        Me.numDia.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(60, 315)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 29)
        Me.Label5.TabIndex = 1024
        Me.Label5.Text = "Fecha nacimiento:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 24.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(60, 185)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(440, 45)
        Me.Label11.TabIndex = 1060
        Me.Label11.Text = "3. Y su fecha de nacimiento."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 24.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(60, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(390, 45)
        Me.Label10.TabIndex = 1092
        Me.Label10.Text = "2. Su apellido materno."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 24.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(30, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(260, 45)
        Me.Label9.TabIndex = 1124
        Me.Label9.Text = "Indíquenos ahora:"
        '
        'cmdCancelar2
        '
        Me.cmdCancelar2.BackColor = System.Drawing.Color.White
        Me.cmdCancelar2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar2.Image = CType(resources.GetObject("cmdCancelar2.Image"), System.Drawing.Image)
        Me.cmdCancelar2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelar2.Location = New System.Drawing.Point(620, 400)
        Me.cmdCancelar2.Name = "cmdCancelar2"
        Me.cmdCancelar2.Size = New System.Drawing.Size(160, 56)
        Me.cmdCancelar2.TabIndex = 1172
        Me.cmdCancelar2.Text = "Cancelar"
        Me.cmdCancelar2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar2.UseVisualStyleBackColor = False
        '
        'cmdAceptarFin
        '
        Me.cmdAceptarFin.BackColor = System.Drawing.Color.White
        Me.cmdAceptarFin.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptarFin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarFin.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarFin.Image = CType(resources.GetObject("cmdAceptarFin.Image"), System.Drawing.Image)
        Me.cmdAceptarFin.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptarFin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptarFin.Location = New System.Drawing.Point(440, 400)
        Me.cmdAceptarFin.Name = "cmdAceptarFin"
        Me.cmdAceptarFin.Size = New System.Drawing.Size(160, 56)
        Me.cmdAceptarFin.TabIndex = 1228
        Me.cmdAceptarFin.Text = "Aceptar"
        Me.cmdAceptarFin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptarFin.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(60, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 21)
        Me.Label7.TabIndex = 1272
        Me.Label7.Text = "Apellido materno:"
        '
        'txtApellidoMadre
        '
        Me.txtApellidoMadre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtApellidoMadre.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtApellidoMadre.Location = New System.Drawing.Point(240, 265)
        Me.txtApellidoMadre.MaxLength = 50
        Me.txtApellidoMadre.Name = "txtApellidoMadre"
        Me.txtApellidoMadre.Size = New System.Drawing.Size(300, 22)
        Me.txtApellidoMadre.TabIndex = 1304
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Italic)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(60, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(390, 45)
        Me.Label8.TabIndex = 1340
        Me.Label8.Text = "1. Su apellido paterno."
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.cmdCancelar)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Controls.Add(Me.cmdAceptar)
        Me.Panel7.Controls.Add(Me.txtPwConf)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.txtPwNueva)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.txtPWAnt)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(800, 480)
        Me.Panel7.TabIndex = 1372
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(50, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(700, 30)
        Me.Label4.TabIndex = 1400
        Me.Label4.Text = "Se enviará la contraseña a esta dirección al certificar su cuenta"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelar.Location = New System.Drawing.Point(620, 400)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(160, 56)
        Me.cmdCancelar.TabIndex = 1440
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(120, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 15)
        Me.Label3.TabIndex = 1484
        Me.Label3.Text = "Nueva contraseña:"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAceptar.Location = New System.Drawing.Point(440, 400)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(160, 56)
        Me.cmdAceptar.TabIndex = 1532
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'txtPwConf
        '
        Me.txtPwConf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPwConf.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtPwConf.Location = New System.Drawing.Point(340, 196)
        Me.txtPwConf.MaxLength = 12
        Me.txtPwConf.Name = "txtPwConf"
        Me.txtPwConf.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9787)
        Me.txtPwConf.Size = New System.Drawing.Size(300, 22)
        Me.txtPwConf.TabIndex = 1576
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(120, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 15)
        Me.Label1.TabIndex = 1612
        Me.Label1.Text = "Repita la contraseña nueva:"
        '
        'txtPwNueva
        '
        Me.txtPwNueva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPwNueva.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtPwNueva.Location = New System.Drawing.Point(340, 136)
        Me.txtPwNueva.MaxLength = 12
        Me.txtPwNueva.Name = "txtPwNueva"
        Me.txtPwNueva.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9787)
        Me.txtPwNueva.Size = New System.Drawing.Size(300, 22)
        Me.txtPwNueva.TabIndex = 1648
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(120, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 15)
        Me.Label2.TabIndex = 1684
        Me.Label2.Text = "Contraseña antigua:"
        '
        'txtPWAnt
        '
        Me.txtPWAnt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPWAnt.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtPWAnt.Location = New System.Drawing.Point(340, 76)
        Me.txtPWAnt.MaxLength = 12
        Me.txtPWAnt.Name = "txtPWAnt"
        Me.txtPWAnt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9787)
        Me.txtPWAnt.Size = New System.Drawing.Size(300, 22)
        Me.txtPWAnt.TabIndex = 1720
        '
        'frmCambioPWDireccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.Controls.Add(Me.frHijo)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1040, 759)
        Me.Name = "frmCambioPWDireccion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CAMBIO PASSWORD / DIRECCIÓN"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.frHijo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.panelError.ResumeLayout(False)
        CType(Me.numAnyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents frHijo As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents txtPWRecordatorio As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents panelError As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents numAnyo As NumericUpDown
    Friend WithEvents numMes As NumericUpDown
    Friend WithEvents numDia As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents cmdCancelar2 As Button
    Friend WithEvents cmdAceptarFin As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents txtApellidoMadre As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents txtPwConf As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPwNueva As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPWAnt As TextBox
    Friend WithEvents lblTitulo2 As Label
    Friend WithEvents cmdRecuerdaPW As Button
    Friend WithEvents cmdAyuda As Button
    Friend WithEvents cmdYoutube As Button
End Class
