Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaciente))
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TexNombre = New System.Windows.Forms.TextBox()
        Me.TexAntecedentes = New System.Windows.Forms.TextBox()
        Me.LabPaciente = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabEdad = New System.Windows.Forms.Label()
        Me.TexNIF = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TexHC = New System.Windows.Forms.TextBox()
        Me.LabHC = New System.Windows.Forms.Label()
        Me.LabAntecedentes = New System.Windows.Forms.Label()
        Me.Texdireccion = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TexCpostal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TexProvincia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TexLocalidad = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TexTelefono = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TexCorreoE = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TexProfesion = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TexAseguradora = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TexNotas = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.BtnLista = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnHoy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnDeshacer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnDinero = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonBorrarPaciente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnVisitas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnNumero = New System.Windows.Forms.Button()
        Me.BtnFotos = New System.Windows.Forms.Button()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.TexCP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnBorrarPaciente = New System.Windows.Forms.Button()
        Me.BtnRecetas = New System.Windows.Forms.Button()
        Me.BtnOdontograma = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TexDto = New System.Windows.Forms.TextBox()
        Me.LabID_cuenta = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanCobrado = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabTotal2 = New System.Windows.Forms.Label()
        Me.DGV2 = New System.Windows.Forms.DataGridView()
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabTotal = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TexMovil = New System.Windows.Forms.TextBox()
        Me.PanFotos = New System.Windows.Forms.Panel()
        Me.BtnImagenesDerma = New System.Windows.Forms.Button()
        Me.BtnCancelarFotos = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.Timer400 = New System.Windows.Forms.Timer(Me.components)
        Me.LabAlertas = New System.Windows.Forms.Label()
        Me.PicOculta2 = New System.Windows.Forms.PictureBox()
        Me.PicOculta = New System.Windows.Forms.PictureBox()
        Me.TexFechaN = New System.Windows.Forms.TextBox()
        Me.LabBuscarOtroPaciente = New System.Windows.Forms.Label()
        Me.TexBuscarPaciente = New System.Windows.Forms.TextBox()
        Me.LabBorrando = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.picCapture = New System.Windows.Forms.PictureBox()
        Me.lstDevices = New System.Windows.Forms.ListBox()
        Me.sfdImage = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicPaciente = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BtnSalvarDatos = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanCobrado.SuspendLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanFotos.SuspendLayout()
        CType(Me.PicOculta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicOculta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicPaciente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TexNombre
        '
        Me.TexNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNombre.Location = New System.Drawing.Point(263, 67)
        Me.TexNombre.MaxLength = 45
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(443, 22)
        Me.TexNombre.TabIndex = 1
        '
        'TexAntecedentes
        '
        Me.TexAntecedentes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexAntecedentes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexAntecedentes.Location = New System.Drawing.Point(27, 332)
        Me.TexAntecedentes.MaxLength = 0
        Me.TexAntecedentes.Multiline = True
        Me.TexAntecedentes.Name = "TexAntecedentes"
        Me.TexAntecedentes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexAntecedentes.Size = New System.Drawing.Size(600, 189)
        Me.TexAntecedentes.TabIndex = 12
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.ForeColor = System.Drawing.Color.White
        Me.LabPaciente.Location = New System.Drawing.Point(267, 49)
        Me.LabPaciente.Name = "LabPaciente"
        Me.LabPaciente.Size = New System.Drawing.Size(127, 16)
        Me.LabPaciente.TabIndex = 12
        Me.LabPaciente.Text = "Apellidos y Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(708, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "F. Nacimiento "
        '
        'LabEdad
        '
        Me.LabEdad.AutoSize = True
        Me.LabEdad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEdad.ForeColor = System.Drawing.Color.White
        Me.LabEdad.Location = New System.Drawing.Point(806, 71)
        Me.LabEdad.Name = "LabEdad"
        Me.LabEdad.Size = New System.Drawing.Size(45, 16)
        Me.LabEdad.TabIndex = 14
        Me.LabEdad.Text = "Edad"
        '
        'TexNIF
        '
        Me.TexNIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNIF.Location = New System.Drawing.Point(153, 67)
        Me.TexNIF.MaxLength = 9
        Me.TexNIF.Name = "TexNIF"
        Me.TexNIF.Size = New System.Drawing.Size(104, 22)
        Me.TexNIF.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(150, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "D.N.I."
        '
        'TexHC
        '
        Me.TexHC.BackColor = System.Drawing.Color.White
        Me.TexHC.ForeColor = System.Drawing.Color.Black
        Me.TexHC.Location = New System.Drawing.Point(258, 4)
        Me.TexHC.MaxLength = 6
        Me.TexHC.Name = "TexHC"
        Me.TexHC.Size = New System.Drawing.Size(77, 22)
        Me.TexHC.TabIndex = 999
        Me.TexHC.TabStop = False
        Me.TexHC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TexHC.Visible = False
        '
        'LabHC
        '
        Me.LabHC.AutoSize = True
        Me.LabHC.ForeColor = System.Drawing.Color.White
        Me.LabHC.Location = New System.Drawing.Point(155, 8)
        Me.LabHC.Name = "LabHC"
        Me.LabHC.Size = New System.Drawing.Size(51, 16)
        Me.LabHC.TabIndex = 18
        Me.LabHC.Text = "Nº H.C."
        Me.LabHC.Visible = False
        '
        'LabAntecedentes
        '
        Me.LabAntecedentes.AutoSize = True
        Me.LabAntecedentes.ForeColor = System.Drawing.Color.White
        Me.LabAntecedentes.Location = New System.Drawing.Point(24, 313)
        Me.LabAntecedentes.Name = "LabAntecedentes"
        Me.LabAntecedentes.Size = New System.Drawing.Size(146, 16)
        Me.LabAntecedentes.TabIndex = 19
        Me.LabAntecedentes.Text = "Antecedentes médicos"
        '
        'Texdireccion
        '
        Me.Texdireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Texdireccion.Location = New System.Drawing.Point(27, 112)
        Me.Texdireccion.MaxLength = 55
        Me.Texdireccion.Name = "Texdireccion"
        Me.Texdireccion.Size = New System.Drawing.Size(517, 22)
        Me.Texdireccion.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(30, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Dirección"
        '
        'TexCpostal
        '
        Me.TexCpostal.Location = New System.Drawing.Point(27, 156)
        Me.TexCpostal.MaxLength = 5
        Me.TexCpostal.Name = "TexCpostal"
        Me.TexCpostal.Size = New System.Drawing.Size(51, 22)
        Me.TexCpostal.TabIndex = 5
        Me.TexCpostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(30, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "C.Pstal"
        '
        'TexProvincia
        '
        Me.TexProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexProvincia.Location = New System.Drawing.Point(84, 156)
        Me.TexProvincia.MaxLength = 25
        Me.TexProvincia.Name = "TexProvincia"
        Me.TexProvincia.Size = New System.Drawing.Size(220, 22)
        Me.TexProvincia.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(84, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Provincia"
        '
        'TexLocalidad
        '
        Me.TexLocalidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexLocalidad.Location = New System.Drawing.Point(555, 112)
        Me.TexLocalidad.MaxLength = 35
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(350, 22)
        Me.TexLocalidad.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(552, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 16)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Localidad"
        '
        'TexTelefono
        '
        Me.TexTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTelefono.Location = New System.Drawing.Point(310, 156)
        Me.TexTelefono.MaxLength = 50
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(430, 22)
        Me.TexTelefono.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(307, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 16)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Teléfonos"
        '
        'TexCorreoE
        '
        Me.TexCorreoE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCorreoE.Location = New System.Drawing.Point(27, 200)
        Me.TexCorreoE.MaxLength = 50
        Me.TexCorreoE.Name = "TexCorreoE"
        Me.TexCorreoE.Size = New System.Drawing.Size(500, 22)
        Me.TexCorreoE.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(30, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Correo electrónico"
        '
        'TexProfesion
        '
        Me.TexProfesion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexProfesion.Location = New System.Drawing.Point(540, 200)
        Me.TexProfesion.MaxLength = 20
        Me.TexProfesion.Name = "TexProfesion"
        Me.TexProfesion.Size = New System.Drawing.Size(200, 22)
        Me.TexProfesion.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(537, 181)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Profesión"
        '
        'TexAseguradora
        '
        Me.TexAseguradora.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexAseguradora.Location = New System.Drawing.Point(755, 200)
        Me.TexAseguradora.MaxLength = 15
        Me.TexAseguradora.Name = "TexAseguradora"
        Me.TexAseguradora.Size = New System.Drawing.Size(150, 22)
        Me.TexAseguradora.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(752, 181)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 16)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Aseguradora"
        '
        'TexNotas
        '
        Me.TexNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexNotas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNotas.Location = New System.Drawing.Point(27, 244)
        Me.TexNotas.MaxLength = 0
        Me.TexNotas.Multiline = True
        Me.TexNotas.Name = "TexNotas"
        Me.TexNotas.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexNotas.Size = New System.Drawing.Size(600, 66)
        Me.TexNotas.TabIndex = 12
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(30, 225)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 16)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Notas"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnLista, Me.ToolStripSeparator3, Me.BtnHoy, Me.ToolStripSeparator4, Me.BtnDeshacer, Me.ToolStripSeparator5, Me.BtnDinero, Me.ToolStripSeparator6, Me.ToolStripButtonBorrarPaciente, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.BtnVisitas, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(930, 25)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'BtnLista
        '
        Me.BtnLista.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnLista.Image = CType(resources.GetObject("BtnLista.Image"), System.Drawing.Image)
        Me.BtnLista.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnLista.Name = "BtnLista"
        Me.BtnLista.Size = New System.Drawing.Size(23, 22)
        Me.BtnLista.Text = "Opciones predefinidas"
        Me.BtnLista.ToolTipText = "Opciones predefinidas. Tecla F1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'BtnHoy
        '
        Me.BtnHoy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnHoy.Image = CType(resources.GetObject("BtnHoy.Image"), System.Drawing.Image)
        Me.BtnHoy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnHoy.Name = "BtnHoy"
        Me.BtnHoy.Size = New System.Drawing.Size(23, 22)
        Me.BtnHoy.Text = "Inserta la fecha de hoy"
        Me.BtnHoy.ToolTipText = "Inserta la fecha de hoy.  Tecla F2 "
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BtnDeshacer
        '
        Me.BtnDeshacer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnDeshacer.Image = CType(resources.GetObject("BtnDeshacer.Image"), System.Drawing.Image)
        Me.BtnDeshacer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDeshacer.Name = "BtnDeshacer"
        Me.BtnDeshacer.Size = New System.Drawing.Size(23, 22)
        Me.BtnDeshacer.Text = "Deshacer cambios.  Tecla F5"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'BtnDinero
        '
        Me.BtnDinero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnDinero.Image = CType(resources.GetObject("BtnDinero.Image"), System.Drawing.Image)
        Me.BtnDinero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDinero.Name = "BtnDinero"
        Me.BtnDinero.Size = New System.Drawing.Size(23, 22)
        Me.BtnDinero.Text = "Historico de pagos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonBorrarPaciente
        '
        Me.ToolStripButtonBorrarPaciente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBorrarPaciente.Image = My.Resources.Resources.BorrarRojo
        Me.ToolStripButtonBorrarPaciente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBorrarPaciente.Name = "ToolStripButtonBorrarPaciente"
        Me.ToolStripButtonBorrarPaciente.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonBorrarPaciente.Text = "Borrar el paciente"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(25, 22)
        Me.ToolStripLabel1.Text = "      "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BtnVisitas
        '
        Me.BtnVisitas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnVisitas.Image = CType(resources.GetObject("BtnVisitas.Image"), System.Drawing.Image)
        Me.BtnVisitas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnVisitas.Name = "BtnVisitas"
        Me.BtnVisitas.Size = New System.Drawing.Size(23, 22)
        Me.BtnVisitas.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BtnNumero
        '
        Me.BtnNumero.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnNumero.FlatAppearance.BorderSize = 0
        Me.BtnNumero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNumero.ForeColor = System.Drawing.Color.Black
        Me.BtnNumero.Location = New System.Drawing.Point(212, 4)
        Me.BtnNumero.Name = "BtnNumero"
        Me.BtnNumero.Size = New System.Drawing.Size(40, 25)
        Me.BtnNumero.TabIndex = 57
        Me.BtnNumero.Text = "Nº"
        Me.ToolTip1.SetToolTip(Me.BtnNumero, "Genera número de historia clínica")
        Me.BtnNumero.UseVisualStyleBackColor = False
        Me.BtnNumero.Visible = False
        '
        'BtnFotos
        '
        Me.BtnFotos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotos.FlatAppearance.BorderSize = 0
        Me.BtnFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotos.Image = CType(resources.GetObject("BtnFotos.Image"), System.Drawing.Image)
        Me.BtnFotos.Location = New System.Drawing.Point(658, 39)
        Me.BtnFotos.Name = "BtnFotos"
        Me.BtnFotos.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotos.TabIndex = 1002
        Me.BtnFotos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnFotos, "Acceso a fotos")
        Me.BtnFotos.UseVisualStyleBackColor = False
        Me.BtnFotos.Visible = False
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnNuevo.FlatAppearance.BorderSize = 0
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 522)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnNuevo.Size = New System.Drawing.Size(40, 40)
        Me.BtnNuevo.TabIndex = 1005
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnNuevo, "Nuevo paciente")
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'TexCP
        '
        Me.TexCP.BackColor = System.Drawing.Color.PeachPuff
        Me.TexCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCP.Location = New System.Drawing.Point(27, 67)
        Me.TexCP.MaxLength = 6
        Me.TexCP.Name = "TexCP"
        Me.TexCP.ReadOnly = True
        Me.TexCP.Size = New System.Drawing.Size(68, 22)
        Me.TexCP.TabIndex = 1009
        Me.TexCP.TabStop = False
        Me.TexCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TexCP, "Código del Paciente")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(27, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 1010
        Me.Label4.Text = "Código"
        Me.ToolTip1.SetToolTip(Me.Label4, "Código del Paciente")
        '
        'BtnBorrarPaciente
        '
        Me.BtnBorrarPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarPaciente.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnBorrarPaciente.FlatAppearance.BorderSize = 0
        Me.BtnBorrarPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarPaciente.Image = CType(resources.GetObject("BtnBorrarPaciente.Image"), System.Drawing.Image)
        Me.BtnBorrarPaciente.Location = New System.Drawing.Point(66, 523)
        Me.BtnBorrarPaciente.Name = "BtnBorrarPaciente"
        Me.BtnBorrarPaciente.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnBorrarPaciente.Size = New System.Drawing.Size(40, 40)
        Me.BtnBorrarPaciente.TabIndex = 1015
        Me.BtnBorrarPaciente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnBorrarPaciente, "Borrar paciente")
        Me.BtnBorrarPaciente.UseVisualStyleBackColor = False
        '
        'BtnRecetas
        '
        Me.BtnRecetas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecetas.ForeColor = System.Drawing.Color.White
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.Location = New System.Drawing.Point(555, 522)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(40, 40)
        Me.BtnRecetas.TabIndex = 1017
        Me.ToolTip1.SetToolTip(Me.BtnRecetas, "Recetas")
        Me.BtnRecetas.UseVisualStyleBackColor = True
        '
        'BtnOdontograma
        '
        Me.BtnOdontograma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOdontograma.FlatAppearance.BorderSize = 0
        Me.BtnOdontograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOdontograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOdontograma.ForeColor = System.Drawing.Color.White
        Me.BtnOdontograma.Image = CType(resources.GetObject("BtnOdontograma.Image"), System.Drawing.Image)
        Me.BtnOdontograma.Location = New System.Drawing.Point(622, 523)
        Me.BtnOdontograma.Name = "BtnOdontograma"
        Me.BtnOdontograma.Size = New System.Drawing.Size(40, 40)
        Me.BtnOdontograma.TabIndex = 1020
        Me.ToolTip1.SetToolTip(Me.BtnOdontograma, "Odontograma")
        Me.BtnOdontograma.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.FlatAppearance.BorderSize = 0
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.Location = New System.Drawing.Point(11, 5)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Padding = New System.Windows.Forms.Padding(2)
        Me.btnStart.Size = New System.Drawing.Size(40, 40)
        Me.btnStart.TabIndex = 1023
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnStart, "Capturar foto")
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.FlatAppearance.BorderSize = 0
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
        Me.btnStop.Location = New System.Drawing.Point(77, 4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Padding = New System.Windows.Forms.Padding(2)
        Me.btnStop.Size = New System.Drawing.Size(40, 40)
        Me.btnStop.TabIndex = 1024
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnStop, "Salvar cambios")
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(232, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(2)
        Me.btnSave.Size = New System.Drawing.Size(40, 40)
        Me.btnSave.TabIndex = 1025
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnSave, "Salvar foto")
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'TexDto
        '
        Me.TexDto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDto.Location = New System.Drawing.Point(869, 68)
        Me.TexDto.MaxLength = 3
        Me.TexDto.Name = "TexDto"
        Me.TexDto.Size = New System.Drawing.Size(36, 22)
        Me.TexDto.TabIndex = 1028
        Me.TexDto.Text = "0"
        Me.TexDto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TexDto, "Descuento aplicable al paciente")
        '
        'LabID_cuenta
        '
        Me.LabID_cuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabID_cuenta.ForeColor = System.Drawing.Color.White
        Me.LabID_cuenta.Location = New System.Drawing.Point(99, 70)
        Me.LabID_cuenta.Name = "LabID_cuenta"
        Me.LabID_cuenta.Size = New System.Drawing.Size(50, 16)
        Me.LabID_cuenta.TabIndex = 1030
        Me.LabID_cuenta.Text = "0"
        Me.LabID_cuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LabID_cuenta, "Cuenta Contable")
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(13, 35)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(200, 416)
        Me.DGV.TabIndex = 55
        Me.DGV.TabStop = False
        '
        'PanCobrado
        '
        Me.PanCobrado.BackColor = System.Drawing.Color.SandyBrown
        Me.PanCobrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanCobrado.Controls.Add(Me.Label18)
        Me.PanCobrado.Controls.Add(Me.LabTotal2)
        Me.PanCobrado.Controls.Add(Me.DGV2)
        Me.PanCobrado.Controls.Add(Me.LabTotal)
        Me.PanCobrado.Controls.Add(Me.Label7)
        Me.PanCobrado.Controls.Add(Me.Label1)
        Me.PanCobrado.Controls.Add(Me.BtnAceptar)
        Me.PanCobrado.Controls.Add(Me.DGV)
        Me.PanCobrado.Location = New System.Drawing.Point(1095, 228)
        Me.PanCobrado.Name = "PanCobrado"
        Me.PanCobrado.Size = New System.Drawing.Size(496, 536)
        Me.PanCobrado.TabIndex = 56
        Me.PanCobrado.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(281, 460)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(103, 16)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Total Facturado"
        '
        'LabTotal2
        '
        Me.LabTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal2.ForeColor = System.Drawing.Color.Black
        Me.LabTotal2.Location = New System.Drawing.Point(384, 460)
        Me.LabTotal2.Name = "LabTotal2"
        Me.LabTotal2.Size = New System.Drawing.Size(100, 16)
        Me.LabTotal2.TabIndex = 61
        Me.LabTotal2.Text = "0,00"
        Me.LabTotal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fecha, Me.importe})
        Me.DGV2.EnableHeadersVisualStyles = False
        Me.DGV2.Location = New System.Drawing.Point(284, 35)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.ReadOnly = True
        Me.DGV2.RowHeadersVisible = False
        Me.DGV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV2.Size = New System.Drawing.Size(200, 416)
        Me.DGV2.TabIndex = 60
        Me.DGV2.TabStop = False
        '
        'fecha
        '
        Me.fecha.HeaderText = "Fecha"
        Me.fecha.Name = "fecha"
        Me.fecha.ReadOnly = True
        '
        'importe
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.importe.DefaultCellStyle = DataGridViewCellStyle1
        Me.importe.HeaderText = "Importe"
        Me.importe.Name = "importe"
        Me.importe.ReadOnly = True
        Me.importe.Width = 76
        '
        'LabTotal
        '
        Me.LabTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal.ForeColor = System.Drawing.Color.Black
        Me.LabTotal.Location = New System.Drawing.Point(113, 460)
        Me.LabTotal.Name = "LabTotal"
        Me.LabTotal.Size = New System.Drawing.Size(100, 16)
        Me.LabTotal.TabIndex = 59
        Me.LabTotal.Text = "0,00"
        Me.LabTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 460)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 16)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Total Facturado"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Importes facturados"
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(382, 481)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 56
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(749, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 1001
        Me.Label2.Text = "Movil SMS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexMovil
        '
        Me.TexMovil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexMovil.Location = New System.Drawing.Point(822, 156)
        Me.TexMovil.MaxLength = 9
        Me.TexMovil.Name = "TexMovil"
        Me.TexMovil.Size = New System.Drawing.Size(83, 22)
        Me.TexMovil.TabIndex = 8
        '
        'PanFotos
        '
        Me.PanFotos.BackColor = System.Drawing.Color.SandyBrown
        Me.PanFotos.Controls.Add(Me.BtnImagenesDerma)
        Me.PanFotos.Controls.Add(Me.BtnCancelarFotos)
        Me.PanFotos.Location = New System.Drawing.Point(157, 225)
        Me.PanFotos.Name = "PanFotos"
        Me.PanFotos.Size = New System.Drawing.Size(219, 282)
        Me.PanFotos.TabIndex = 1003
        '
        'BtnImagenesDerma
        '
        Me.BtnImagenesDerma.BackColor = System.Drawing.SystemColors.Control
        Me.BtnImagenesDerma.FlatAppearance.BorderSize = 0
        Me.BtnImagenesDerma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImagenesDerma.Location = New System.Drawing.Point(20, 15)
        Me.BtnImagenesDerma.Name = "BtnImagenesDerma"
        Me.BtnImagenesDerma.Size = New System.Drawing.Size(181, 41)
        Me.BtnImagenesDerma.TabIndex = 3
        Me.BtnImagenesDerma.Tag = "VISITASG"
        Me.BtnImagenesDerma.Text = "Imagenes Odontología"
        Me.BtnImagenesDerma.UseVisualStyleBackColor = False
        '
        'BtnCancelarFotos
        '
        Me.BtnCancelarFotos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarFotos.FlatAppearance.BorderSize = 0
        Me.BtnCancelarFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarFotos.Location = New System.Drawing.Point(20, 225)
        Me.BtnCancelarFotos.Name = "BtnCancelarFotos"
        Me.BtnCancelarFotos.Size = New System.Drawing.Size(181, 41)
        Me.BtnCancelarFotos.TabIndex = 2
        Me.BtnCancelarFotos.Tag = "NADA"
        Me.BtnCancelarFotos.Text = "Cancelar"
        Me.BtnCancelarFotos.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(872, 3)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(40, 40)
        Me.BtnCerrar.TabIndex = 1004
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.Red
        Me.LabMsg.Location = New System.Drawing.Point(437, 38)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(75, 16)
        Me.LabMsg.TabIndex = 1006
        Me.LabMsg.Text = "Mensajes"
        Me.LabMsg.Visible = False
        '
        'Timer400
        '
        Me.Timer400.Interval = 400
        '
        'LabAlertas
        '
        Me.LabAlertas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAlertas.AutoSize = True
        Me.LabAlertas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAlertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAlertas.ForeColor = System.Drawing.Color.Yellow
        Me.LabAlertas.Location = New System.Drawing.Point(647, 13)
        Me.LabAlertas.Name = "LabAlertas"
        Me.LabAlertas.Size = New System.Drawing.Size(66, 20)
        Me.LabAlertas.TabIndex = 1008
        Me.LabAlertas.Text = "Alertas"
        Me.LabAlertas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicOculta2
        '
        Me.PicOculta2.Image = CType(resources.GetObject("PicOculta2.Image"), System.Drawing.Image)
        Me.PicOculta2.Location = New System.Drawing.Point(619, 28)
        Me.PicOculta2.Name = "PicOculta2"
        Me.PicOculta2.Size = New System.Drawing.Size(20, 26)
        Me.PicOculta2.TabIndex = 44
        Me.PicOculta2.TabStop = False
        Me.PicOculta2.Visible = False
        '
        'PicOculta
        '
        Me.PicOculta.Image = CType(resources.GetObject("PicOculta.Image"), System.Drawing.Image)
        Me.PicOculta.Location = New System.Drawing.Point(593, 28)
        Me.PicOculta.Name = "PicOculta"
        Me.PicOculta.Size = New System.Drawing.Size(20, 26)
        Me.PicOculta.TabIndex = 43
        Me.PicOculta.TabStop = False
        Me.PicOculta.Visible = False
        '
        'TexFechaN
        '
        Me.TexFechaN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexFechaN.Location = New System.Drawing.Point(711, 67)
        Me.TexFechaN.MaxLength = 10
        Me.TexFechaN.Name = "TexFechaN"
        Me.TexFechaN.Size = New System.Drawing.Size(90, 22)
        Me.TexFechaN.TabIndex = 2
        '
        'LabBuscarOtroPaciente
        '
        Me.LabBuscarOtroPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabBuscarOtroPaciente.AutoSize = True
        Me.LabBuscarOtroPaciente.ForeColor = System.Drawing.Color.White
        Me.LabBuscarOtroPaciente.Location = New System.Drawing.Point(125, 533)
        Me.LabBuscarOtroPaciente.Name = "LabBuscarOtroPaciente"
        Me.LabBuscarOtroPaciente.Size = New System.Drawing.Size(132, 16)
        Me.LabBuscarOtroPaciente.TabIndex = 1013
        Me.LabBuscarOtroPaciente.Text = "Buscar otro Paciente"
        '
        'TexBuscarPaciente
        '
        Me.TexBuscarPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TexBuscarPaciente.BackColor = System.Drawing.Color.White
        Me.TexBuscarPaciente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexBuscarPaciente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexBuscarPaciente.Location = New System.Drawing.Point(266, 531)
        Me.TexBuscarPaciente.MaxLength = 50
        Me.TexBuscarPaciente.Name = "TexBuscarPaciente"
        Me.TexBuscarPaciente.Size = New System.Drawing.Size(229, 22)
        Me.TexBuscarPaciente.TabIndex = 1012
        Me.TexBuscarPaciente.Tag = "0"
        '
        'LabBorrando
        '
        Me.LabBorrando.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabBorrando.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBorrando.Location = New System.Drawing.Point(11, 375)
        Me.LabBorrando.Name = "LabBorrando"
        Me.LabBorrando.Size = New System.Drawing.Size(395, 88)
        Me.LabBorrando.TabIndex = 1016
        Me.LabBorrando.Text = "Borrando.."
        Me.LabBorrando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabBorrando.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(398, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 1018
        Me.TextBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(507, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1019
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'picCapture
        '
        Me.picCapture.Location = New System.Drawing.Point(7, 48)
        Me.picCapture.Name = "picCapture"
        Me.picCapture.Size = New System.Drawing.Size(265, 198)
        Me.picCapture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCapture.TabIndex = 1021
        Me.picCapture.TabStop = False
        '
        'lstDevices
        '
        Me.lstDevices.FormattingEnabled = True
        Me.lstDevices.ItemHeight = 16
        Me.lstDevices.Location = New System.Drawing.Point(865, 110)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.Size = New System.Drawing.Size(108, 84)
        Me.lstDevices.TabIndex = 1022
        Me.lstDevices.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.SaddleBrown
        Me.Panel1.Controls.Add(Me.picCapture)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnStart)
        Me.Panel1.Controls.Add(Me.btnStop)
        Me.Panel1.Location = New System.Drawing.Point(633, 244)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 278)
        Me.Panel1.TabIndex = 1026
        '
        'PicPaciente
        '
        Me.PicPaciente.BackColor = System.Drawing.Color.Black
        Me.PicPaciente.Location = New System.Drawing.Point(414, 228)
        Me.PicPaciente.Name = "PicPaciente"
        Me.PicPaciente.Size = New System.Drawing.Size(235, 106)
        Me.PicPaciente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPaciente.TabIndex = 1027
        Me.PicPaciente.TabStop = False
        Me.PicPaciente.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(870, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.TabIndex = 1029
        Me.Label19.Text = "Dto."
        '
        'BtnSalvarDatos
        '
        Me.BtnSalvarDatos.FlatAppearance.BorderSize = 0
        Me.BtnSalvarDatos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalvarDatos.Image = CType(resources.GetObject("BtnSalvarDatos.Image"), System.Drawing.Image)
        Me.BtnSalvarDatos.Location = New System.Drawing.Point(811, 3)
        Me.BtnSalvarDatos.Name = "BtnSalvarDatos"
        Me.BtnSalvarDatos.Size = New System.Drawing.Size(40, 40)
        Me.BtnSalvarDatos.TabIndex = 1032
        Me.BtnSalvarDatos.UseVisualStyleBackColor = True
        '
        'FrmPaciente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Chocolate
        Me.ClientSize = New System.Drawing.Size(916, 566)
        Me.Controls.Add(Me.BtnSalvarDatos)
        Me.Controls.Add(Me.LabID_cuenta)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TexDto)
        Me.Controls.Add(Me.PicPaciente)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lstDevices)
        Me.Controls.Add(Me.BtnOdontograma)
        Me.Controls.Add(Me.LabBorrando)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BtnRecetas)
        Me.Controls.Add(Me.BtnBorrarPaciente)
        Me.Controls.Add(Me.LabBuscarOtroPaciente)
        Me.Controls.Add(Me.TexBuscarPaciente)
        Me.Controls.Add(Me.TexCP)
        Me.Controls.Add(Me.TexFechaN)
        Me.Controls.Add(Me.LabAlertas)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.PanCobrado)
        Me.Controls.Add(Me.PanFotos)
        Me.Controls.Add(Me.TexMovil)
        Me.Controls.Add(Me.TexNotas)
        Me.Controls.Add(Me.TexAseguradora)
        Me.Controls.Add(Me.TexProfesion)
        Me.Controls.Add(Me.TexCorreoE)
        Me.Controls.Add(Me.TexTelefono)
        Me.Controls.Add(Me.TexLocalidad)
        Me.Controls.Add(Me.TexProvincia)
        Me.Controls.Add(Me.TexCpostal)
        Me.Controls.Add(Me.Texdireccion)
        Me.Controls.Add(Me.TexAntecedentes)
        Me.Controls.Add(Me.TexHC)
        Me.Controls.Add(Me.TexNIF)
        Me.Controls.Add(Me.TexNombre)
        Me.Controls.Add(Me.BtnFotos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnNumero)
        Me.Controls.Add(Me.PicOculta2)
        Me.Controls.Add(Me.PicOculta)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LabAntecedentes)
        Me.Controls.Add(Me.LabHC)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabEdad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabPaciente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPaciente"
        Me.Text = "Paciente"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanCobrado.ResumeLayout(False)
        Me.PanCobrado.PerformLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanFotos.ResumeLayout(False)
        CType(Me.PicOculta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicOculta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCapture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicPaciente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
