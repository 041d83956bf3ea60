<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPaciente
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaciente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TexNombre = New System.Windows.Forms.TextBox
        Me.DTPfechaN = New System.Windows.Forms.DateTimePicker
        Me.TexEdad = New System.Windows.Forms.TextBox
        Me.LabNombre = New System.Windows.Forms.Label
        Me.LabFechaN = New System.Windows.Forms.Label
        Me.LabEdad = New System.Windows.Forms.Label
        Me.TexNIF = New System.Windows.Forms.TextBox
        Me.LabDNI = New System.Windows.Forms.Label
        Me.TexHC = New System.Windows.Forms.TextBox
        Me.LabHC = New System.Windows.Forms.Label
        Me.Texdireccion = New System.Windows.Forms.TextBox
        Me.LabDireccion = New System.Windows.Forms.Label
        Me.TexCpostal = New System.Windows.Forms.TextBox
        Me.LabCpostal = New System.Windows.Forms.Label
        Me.TexProvincia = New System.Windows.Forms.TextBox
        Me.LabProvincia = New System.Windows.Forms.Label
        Me.TexLocalidad = New System.Windows.Forms.TextBox
        Me.LabLocalidad = New System.Windows.Forms.Label
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.LabTelefonos = New System.Windows.Forms.Label
        Me.TexCorreoE = New System.Windows.Forms.TextBox
        Me.LabCorrreoE = New System.Windows.Forms.Label
        Me.TexProfesion = New System.Windows.Forms.TextBox
        Me.LabProfesion = New System.Windows.Forms.Label
        Me.TexAseguradora = New System.Windows.Forms.TextBox
        Me.LabAseguradora = New System.Windows.Forms.Label
        Me.TexNotas = New System.Windows.Forms.TextBox
        Me.LabNotas = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnNuevoPaciente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonBorrarPaciente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnDinero = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.BtnVisitas = New System.Windows.Forms.ToolStripButton
        Me.BtnLista = New System.Windows.Forms.ToolStripButton
        Me.BtnHoy = New System.Windows.Forms.ToolStripButton
        Me.BtnDeshacer = New System.Windows.Forms.ToolStripButton
        Me.PicOculta = New System.Windows.Forms.PictureBox
        Me.PicOculta2 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnNumero = New System.Windows.Forms.Button
        Me.BtnFotos = New System.Windows.Forms.Button
        Me.BtnAntecedentes = New System.Windows.Forms.Button
        Me.BtnRecetas = New System.Windows.Forms.Button
        Me.BtnAsociados = New System.Windows.Forms.Button
        Me.PanCobrado = New System.Windows.Forms.Panel
        Me.LabTotalFacturado = New System.Windows.Forms.Label
        Me.LabTotal2 = New System.Windows.Forms.Label
        Me.DGV2 = New System.Windows.Forms.DataGridView
        Me.fecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LabImportesFacturados = New System.Windows.Forms.Label
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.LabMovilSMS = New System.Windows.Forms.Label
        Me.TexMovil = New System.Windows.Forms.TextBox
        Me.PanFotos = New System.Windows.Forms.Panel
        Me.BtnImagenesDerma = New System.Windows.Forms.Button
        Me.BtnCancelarFotos = New System.Windows.Forms.Button
        Me.BtnAseguradora = New System.Windows.Forms.Button
        Me.TexCP = New System.Windows.Forms.TextBox
        Me.LabCodigo = New System.Windows.Forms.Label
        Me.BtnNotas = New System.Windows.Forms.Button
        Me.PicSexo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PicOculta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicOculta2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanCobrado.SuspendLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanFotos.SuspendLayout()
        CType(Me.PicSexo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TexNombre
        '
        Me.TexNombre.Location = New System.Drawing.Point(275, 67)
        Me.TexNombre.MaxLength = 45
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(440, 22)
        Me.TexNombre.TabIndex = 1
        '
        'DTPfechaN
        '
        Me.DTPfechaN.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfechaN.Location = New System.Drawing.Point(767, 67)
        Me.DTPfechaN.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DTPfechaN.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DTPfechaN.Name = "DTPfechaN"
        Me.DTPfechaN.Size = New System.Drawing.Size(93, 22)
        Me.DTPfechaN.TabIndex = 2
        '
        'TexEdad
        '
        Me.TexEdad.Location = New System.Drawing.Point(866, 67)
        Me.TexEdad.MaxLength = 45
        Me.TexEdad.Name = "TexEdad"
        Me.TexEdad.ReadOnly = True
        Me.TexEdad.Size = New System.Drawing.Size(34, 22)
        Me.TexEdad.TabIndex = 5
        Me.TexEdad.TabStop = False
        Me.TexEdad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabNombre
        '
        Me.LabNombre.AutoSize = True
        Me.LabNombre.Location = New System.Drawing.Point(275, 48)
        Me.LabNombre.Name = "LabNombre"
        Me.LabNombre.Size = New System.Drawing.Size(127, 16)
        Me.LabNombre.TabIndex = 12
        Me.LabNombre.Text = "Apellidos y Nombre"
        '
        'LabFechaN
        '
        Me.LabFechaN.AutoSize = True
        Me.LabFechaN.Location = New System.Drawing.Point(764, 48)
        Me.LabFechaN.Name = "LabFechaN"
        Me.LabFechaN.Size = New System.Drawing.Size(93, 16)
        Me.LabFechaN.TabIndex = 13
        Me.LabFechaN.Text = "F. Nacimiento "
        '
        'LabEdad
        '
        Me.LabEdad.AutoSize = True
        Me.LabEdad.Location = New System.Drawing.Point(863, 48)
        Me.LabEdad.Name = "LabEdad"
        Me.LabEdad.Size = New System.Drawing.Size(41, 16)
        Me.LabEdad.TabIndex = 14
        Me.LabEdad.Text = "Edad"
        '
        'TexNIF
        '
        Me.TexNIF.Location = New System.Drawing.Point(165, 67)
        Me.TexNIF.MaxLength = 9
        Me.TexNIF.Name = "TexNIF"
        Me.TexNIF.Size = New System.Drawing.Size(100, 22)
        Me.TexNIF.TabIndex = 0
        '
        'LabDNI
        '
        Me.LabDNI.AutoSize = True
        Me.LabDNI.Location = New System.Drawing.Point(165, 48)
        Me.LabDNI.Name = "LabDNI"
        Me.LabDNI.Size = New System.Drawing.Size(40, 16)
        Me.LabDNI.TabIndex = 16
        Me.LabDNI.Text = "D.N.I."
        '
        'TexHC
        '
        Me.TexHC.BackColor = System.Drawing.Color.White
        Me.TexHC.Location = New System.Drawing.Point(96, 67)
        Me.TexHC.MaxLength = 5
        Me.TexHC.Name = "TexHC"
        Me.TexHC.Size = New System.Drawing.Size(59, 22)
        Me.TexHC.TabIndex = 999
        Me.TexHC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabHC
        '
        Me.LabHC.AutoSize = True
        Me.LabHC.Location = New System.Drawing.Point(96, 48)
        Me.LabHC.Name = "LabHC"
        Me.LabHC.Size = New System.Drawing.Size(51, 16)
        Me.LabHC.TabIndex = 18
        Me.LabHC.Text = "Nº H.C."
        '
        'Texdireccion
        '
        Me.Texdireccion.Location = New System.Drawing.Point(27, 112)
        Me.Texdireccion.MaxLength = 45
        Me.Texdireccion.Name = "Texdireccion"
        Me.Texdireccion.Size = New System.Drawing.Size(450, 22)
        Me.Texdireccion.TabIndex = 3
        '
        'LabDireccion
        '
        Me.LabDireccion.AutoSize = True
        Me.LabDireccion.Location = New System.Drawing.Point(26, 92)
        Me.LabDireccion.Name = "LabDireccion"
        Me.LabDireccion.Size = New System.Drawing.Size(65, 16)
        Me.LabDireccion.TabIndex = 21
        Me.LabDireccion.Text = "Dirección"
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
        'LabCpostal
        '
        Me.LabCpostal.AutoSize = True
        Me.LabCpostal.Location = New System.Drawing.Point(26, 137)
        Me.LabCpostal.Name = "LabCpostal"
        Me.LabCpostal.Size = New System.Drawing.Size(58, 16)
        Me.LabCpostal.TabIndex = 23
        Me.LabCpostal.Text = "C.Postal"
        '
        'TexProvincia
        '
        Me.TexProvincia.Location = New System.Drawing.Point(84, 156)
        Me.TexProvincia.MaxLength = 25
        Me.TexProvincia.Name = "TexProvincia"
        Me.TexProvincia.Size = New System.Drawing.Size(241, 22)
        Me.TexProvincia.TabIndex = 6
        '
        'LabProvincia
        '
        Me.LabProvincia.AutoSize = True
        Me.LabProvincia.Location = New System.Drawing.Point(84, 137)
        Me.LabProvincia.Name = "LabProvincia"
        Me.LabProvincia.Size = New System.Drawing.Size(64, 16)
        Me.LabProvincia.TabIndex = 25
        Me.LabProvincia.Text = "Provincia"
        '
        'TexLocalidad
        '
        Me.TexLocalidad.Location = New System.Drawing.Point(483, 112)
        Me.TexLocalidad.MaxLength = 35
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(350, 22)
        Me.TexLocalidad.TabIndex = 4
        '
        'LabLocalidad
        '
        Me.LabLocalidad.AutoSize = True
        Me.LabLocalidad.Location = New System.Drawing.Point(480, 94)
        Me.LabLocalidad.Name = "LabLocalidad"
        Me.LabLocalidad.Size = New System.Drawing.Size(68, 16)
        Me.LabLocalidad.TabIndex = 27
        Me.LabLocalidad.Text = "Localidad"
        '
        'TexTelefono
        '
        Me.TexTelefono.Location = New System.Drawing.Point(331, 156)
        Me.TexTelefono.MaxLength = 40
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(389, 22)
        Me.TexTelefono.TabIndex = 7
        '
        'LabTelefonos
        '
        Me.LabTelefonos.AutoSize = True
        Me.LabTelefonos.Location = New System.Drawing.Point(328, 137)
        Me.LabTelefonos.Name = "LabTelefonos"
        Me.LabTelefonos.Size = New System.Drawing.Size(69, 16)
        Me.LabTelefonos.TabIndex = 29
        Me.LabTelefonos.Text = "Teléfonos"
        '
        'TexCorreoE
        '
        Me.TexCorreoE.Location = New System.Drawing.Point(27, 200)
        Me.TexCorreoE.MaxLength = 50
        Me.TexCorreoE.Name = "TexCorreoE"
        Me.TexCorreoE.Size = New System.Drawing.Size(481, 22)
        Me.TexCorreoE.TabIndex = 9
        '
        'LabCorrreoE
        '
        Me.LabCorrreoE.AutoSize = True
        Me.LabCorrreoE.Location = New System.Drawing.Point(30, 181)
        Me.LabCorrreoE.Name = "LabCorrreoE"
        Me.LabCorrreoE.Size = New System.Drawing.Size(118, 16)
        Me.LabCorrreoE.TabIndex = 31
        Me.LabCorrreoE.Text = "Correo electrónico"
        '
        'TexProfesion
        '
        Me.TexProfesion.Location = New System.Drawing.Point(517, 200)
        Me.TexProfesion.MaxLength = 20
        Me.TexProfesion.Name = "TexProfesion"
        Me.TexProfesion.Size = New System.Drawing.Size(200, 22)
        Me.TexProfesion.TabIndex = 10
        '
        'LabProfesion
        '
        Me.LabProfesion.AutoSize = True
        Me.LabProfesion.Location = New System.Drawing.Point(514, 181)
        Me.LabProfesion.Name = "LabProfesion"
        Me.LabProfesion.Size = New System.Drawing.Size(65, 16)
        Me.LabProfesion.TabIndex = 33
        Me.LabProfesion.Text = "Profesión"
        '
        'TexAseguradora
        '
        Me.TexAseguradora.Location = New System.Drawing.Point(732, 200)
        Me.TexAseguradora.MaxLength = 15
        Me.TexAseguradora.Name = "TexAseguradora"
        Me.TexAseguradora.Size = New System.Drawing.Size(150, 22)
        Me.TexAseguradora.TabIndex = 11
        '
        'LabAseguradora
        '
        Me.LabAseguradora.AutoSize = True
        Me.LabAseguradora.Location = New System.Drawing.Point(729, 181)
        Me.LabAseguradora.Name = "LabAseguradora"
        Me.LabAseguradora.Size = New System.Drawing.Size(87, 16)
        Me.LabAseguradora.TabIndex = 35
        Me.LabAseguradora.Text = "Aseguradora"
        '
        'TexNotas
        '
        Me.TexNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexNotas.Location = New System.Drawing.Point(27, 244)
        Me.TexNotas.MaxLength = 0
        Me.TexNotas.Multiline = True
        Me.TexNotas.Name = "TexNotas"
        Me.TexNotas.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexNotas.Size = New System.Drawing.Size(908, 310)
        Me.TexNotas.TabIndex = 12
        '
        'LabNotas
        '
        Me.LabNotas.AutoSize = True
        Me.LabNotas.Location = New System.Drawing.Point(30, 225)
        Me.LabNotas.Name = "LabNotas"
        Me.LabNotas.Size = New System.Drawing.Size(44, 16)
        Me.LabNotas.TabIndex = 37
        Me.LabNotas.Text = "Notas"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnNuevoPaciente, Me.ToolStripSeparator1, Me.ToolStripButtonBorrarPaciente, Me.ToolStripSeparator3, Me.BtnDinero, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.BtnVisitas, Me.BtnLista, Me.BtnHoy, Me.BtnDeshacer})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(966, 25)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnNuevoPaciente
        '
        Me.ToolStripBtnNuevoPaciente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnNuevoPaciente.Image = CType(resources.GetObject("ToolStripBtnNuevoPaciente.Image"), System.Drawing.Image)
        Me.ToolStripBtnNuevoPaciente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNuevoPaciente.Name = "ToolStripBtnNuevoPaciente"
        Me.ToolStripBtnNuevoPaciente.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnNuevoPaciente.Text = "Nuevo paciente"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonBorrarPaciente
        '
        Me.ToolStripButtonBorrarPaciente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBorrarPaciente.Image = CType(resources.GetObject("ToolStripButtonBorrarPaciente.Image"), System.Drawing.Image)
        Me.ToolStripButtonBorrarPaciente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBorrarPaciente.Name = "ToolStripButtonBorrarPaciente"
        Me.ToolStripButtonBorrarPaciente.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonBorrarPaciente.Text = "Borrar el paciente"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(25, 22)
        Me.ToolStripLabel1.Text = "      "
        '
        'BtnVisitas
        '
        Me.BtnVisitas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnVisitas.Image = CType(resources.GetObject("BtnVisitas.Image"), System.Drawing.Image)
        Me.BtnVisitas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnVisitas.Name = "BtnVisitas"
        Me.BtnVisitas.Size = New System.Drawing.Size(23, 22)
        Me.BtnVisitas.Text = "ToolStripButton1"
        Me.BtnVisitas.Visible = False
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
        Me.BtnLista.Visible = False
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
        Me.BtnHoy.Visible = False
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
        'PicOculta
        '
        Me.PicOculta.Image = CType(resources.GetObject("PicOculta.Image"), System.Drawing.Image)
        Me.PicOculta.Location = New System.Drawing.Point(622, 29)
        Me.PicOculta.Name = "PicOculta"
        Me.PicOculta.Size = New System.Drawing.Size(20, 26)
        Me.PicOculta.TabIndex = 43
        Me.PicOculta.TabStop = False
        Me.PicOculta.Visible = False
        '
        'PicOculta2
        '
        Me.PicOculta2.Image = CType(resources.GetObject("PicOculta2.Image"), System.Drawing.Image)
        Me.PicOculta2.Location = New System.Drawing.Point(648, 29)
        Me.PicOculta2.Name = "PicOculta2"
        Me.PicOculta2.Size = New System.Drawing.Size(20, 26)
        Me.PicOculta2.TabIndex = 44
        Me.PicOculta2.TabStop = False
        Me.PicOculta2.Visible = False
        '
        'BtnNumero
        '
        Me.BtnNumero.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnNumero.Image = CType(resources.GetObject("BtnNumero.Image"), System.Drawing.Image)
        Me.BtnNumero.Location = New System.Drawing.Point(478, 31)
        Me.BtnNumero.Name = "BtnNumero"
        Me.BtnNumero.Size = New System.Drawing.Size(30, 25)
        Me.BtnNumero.TabIndex = 57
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
        Me.BtnFotos.Location = New System.Drawing.Point(928, 181)
        Me.BtnFotos.Name = "BtnFotos"
        Me.BtnFotos.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotos.TabIndex = 1002
        Me.BtnFotos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnFotos, "Acceso a fotos")
        Me.BtnFotos.UseVisualStyleBackColor = False
        Me.BtnFotos.Visible = False
        '
        'BtnAntecedentes
        '
        Me.BtnAntecedentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAntecedentes.FlatAppearance.BorderSize = 0
        Me.BtnAntecedentes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAntecedentes.Image = CType(resources.GetObject("BtnAntecedentes.Image"), System.Drawing.Image)
        Me.BtnAntecedentes.Location = New System.Drawing.Point(928, 30)
        Me.BtnAntecedentes.Name = "BtnAntecedentes"
        Me.BtnAntecedentes.Size = New System.Drawing.Size(26, 26)
        Me.BtnAntecedentes.TabIndex = 1004
        Me.BtnAntecedentes.TabStop = False
        Me.BtnAntecedentes.Text = " "
        Me.ToolTip1.SetToolTip(Me.BtnAntecedentes, "Antecedentes del paciente")
        Me.BtnAntecedentes.UseCompatibleTextRendering = True
        Me.BtnAntecedentes.UseVisualStyleBackColor = False
        '
        'BtnRecetas
        '
        Me.BtnRecetas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.Location = New System.Drawing.Point(928, 68)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(26, 26)
        Me.BtnRecetas.TabIndex = 1006
        Me.BtnRecetas.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnRecetas, "Recetas")
        Me.BtnRecetas.UseVisualStyleBackColor = False
        '
        'BtnAsociados
        '
        Me.BtnAsociados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociados.FlatAppearance.BorderSize = 0
        Me.BtnAsociados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociados.Image = CType(resources.GetObject("BtnAsociados.Image"), System.Drawing.Image)
        Me.BtnAsociados.Location = New System.Drawing.Point(928, 108)
        Me.BtnAsociados.Name = "BtnAsociados"
        Me.BtnAsociados.Size = New System.Drawing.Size(26, 26)
        Me.BtnAsociados.TabIndex = 1009
        Me.BtnAsociados.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAsociados, "Archivos asociados a la Filiación")
        Me.BtnAsociados.UseVisualStyleBackColor = False
        '
        'PanCobrado
        '
        Me.PanCobrado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanCobrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanCobrado.Controls.Add(Me.LabTotalFacturado)
        Me.PanCobrado.Controls.Add(Me.LabTotal2)
        Me.PanCobrado.Controls.Add(Me.DGV2)
        Me.PanCobrado.Controls.Add(Me.LabImportesFacturados)
        Me.PanCobrado.Controls.Add(Me.BtnAceptar)
        Me.PanCobrado.Location = New System.Drawing.Point(255, 263)
        Me.PanCobrado.Name = "PanCobrado"
        Me.PanCobrado.Size = New System.Drawing.Size(234, 536)
        Me.PanCobrado.TabIndex = 56
        Me.PanCobrado.Visible = False
        '
        'LabTotalFacturado
        '
        Me.LabTotalFacturado.AutoSize = True
        Me.LabTotalFacturado.ForeColor = System.Drawing.Color.Black
        Me.LabTotalFacturado.Location = New System.Drawing.Point(13, 460)
        Me.LabTotalFacturado.Name = "LabTotalFacturado"
        Me.LabTotalFacturado.Size = New System.Drawing.Size(103, 16)
        Me.LabTotalFacturado.TabIndex = 63
        Me.LabTotalFacturado.Text = "Total Facturado"
        '
        'LabTotal2
        '
        Me.LabTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal2.ForeColor = System.Drawing.Color.Black
        Me.LabTotal2.Location = New System.Drawing.Point(116, 460)
        Me.LabTotal2.Name = "LabTotal2"
        Me.LabTotal2.Size = New System.Drawing.Size(100, 16)
        Me.LabTotal2.TabIndex = 61
        Me.LabTotal2.Text = "0,00"
        Me.LabTotal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV2
        '
        Me.DGV2.AllowUserToAddRows = False
        Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fecha, Me.importe})
        Me.DGV2.EnableHeadersVisualStyles = False
        Me.DGV2.Location = New System.Drawing.Point(16, 31)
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
        'LabImportesFacturados
        '
        Me.LabImportesFacturados.AutoSize = True
        Me.LabImportesFacturados.ForeColor = System.Drawing.Color.Black
        Me.LabImportesFacturados.Location = New System.Drawing.Point(13, 12)
        Me.LabImportesFacturados.Name = "LabImportesFacturados"
        Me.LabImportesFacturados.Size = New System.Drawing.Size(126, 16)
        Me.LabImportesFacturados.TabIndex = 57
        Me.LabImportesFacturados.Text = "Importes facturados"
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(116, 483)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 56
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'LabMovilSMS
        '
        Me.LabMovilSMS.AutoSize = True
        Me.LabMovilSMS.Location = New System.Drawing.Point(726, 159)
        Me.LabMovilSMS.Name = "LabMovilSMS"
        Me.LabMovilSMS.Size = New System.Drawing.Size(72, 16)
        Me.LabMovilSMS.TabIndex = 1001
        Me.LabMovilSMS.Text = "Movil SMS"
        Me.LabMovilSMS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexMovil
        '
        Me.TexMovil.Location = New System.Drawing.Point(799, 156)
        Me.TexMovil.MaxLength = 9
        Me.TexMovil.Name = "TexMovil"
        Me.TexMovil.Size = New System.Drawing.Size(83, 22)
        Me.TexMovil.TabIndex = 8
        '
        'PanFotos
        '
        Me.PanFotos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanFotos.Controls.Add(Me.BtnImagenesDerma)
        Me.PanFotos.Controls.Add(Me.BtnCancelarFotos)
        Me.PanFotos.Location = New System.Drawing.Point(512, 225)
        Me.PanFotos.Name = "PanFotos"
        Me.PanFotos.Size = New System.Drawing.Size(219, 282)
        Me.PanFotos.TabIndex = 1003
        '
        'BtnImagenesDerma
        '
        Me.BtnImagenesDerma.BackColor = System.Drawing.SystemColors.Control
        Me.BtnImagenesDerma.Location = New System.Drawing.Point(20, 15)
        Me.BtnImagenesDerma.Name = "BtnImagenesDerma"
        Me.BtnImagenesDerma.Size = New System.Drawing.Size(181, 41)
        Me.BtnImagenesDerma.TabIndex = 3
        Me.BtnImagenesDerma.Tag = "VISITASG"
        Me.BtnImagenesDerma.Text = "Imagenes médicas"
        Me.BtnImagenesDerma.UseVisualStyleBackColor = False
        '
        'BtnCancelarFotos
        '
        Me.BtnCancelarFotos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarFotos.Image = CType(resources.GetObject("BtnCancelarFotos.Image"), System.Drawing.Image)
        Me.BtnCancelarFotos.Location = New System.Drawing.Point(20, 225)
        Me.BtnCancelarFotos.Name = "BtnCancelarFotos"
        Me.BtnCancelarFotos.Size = New System.Drawing.Size(181, 41)
        Me.BtnCancelarFotos.TabIndex = 2
        Me.BtnCancelarFotos.Tag = "NADA"
        Me.BtnCancelarFotos.UseVisualStyleBackColor = False
        '
        'BtnAseguradora
        '
        Me.BtnAseguradora.FlatAppearance.BorderSize = 0
        Me.BtnAseguradora.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAseguradora.Image = CType(resources.GetObject("BtnAseguradora.Image"), System.Drawing.Image)
        Me.BtnAseguradora.Location = New System.Drawing.Point(888, 197)
        Me.BtnAseguradora.Name = "BtnAseguradora"
        Me.BtnAseguradora.Size = New System.Drawing.Size(28, 28)
        Me.BtnAseguradora.TabIndex = 1005
        Me.BtnAseguradora.UseVisualStyleBackColor = False
        '
        'TexCP
        '
        Me.TexCP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TexCP.Location = New System.Drawing.Point(27, 67)
        Me.TexCP.MaxLength = 5
        Me.TexCP.Name = "TexCP"
        Me.TexCP.ReadOnly = True
        Me.TexCP.Size = New System.Drawing.Size(59, 22)
        Me.TexCP.TabIndex = 1007
        Me.TexCP.TabStop = False
        Me.TexCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabCodigo
        '
        Me.LabCodigo.AutoSize = True
        Me.LabCodigo.Location = New System.Drawing.Point(27, 48)
        Me.LabCodigo.Name = "LabCodigo"
        Me.LabCodigo.Size = New System.Drawing.Size(52, 16)
        Me.LabCodigo.TabIndex = 1008
        Me.LabCodigo.Text = "Código"
        '
        'BtnNotas
        '
        Me.BtnNotas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNotas.FlatAppearance.BorderSize = 0
        Me.BtnNotas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNotas.Image = CType(resources.GetObject("BtnNotas.Image"), System.Drawing.Image)
        Me.BtnNotas.Location = New System.Drawing.Point(936, 244)
        Me.BtnNotas.Name = "BtnNotas"
        Me.BtnNotas.Size = New System.Drawing.Size(28, 28)
        Me.BtnNotas.TabIndex = 1010
        Me.BtnNotas.UseVisualStyleBackColor = False
        '
        'PicSexo
        '
        Me.PicSexo.Location = New System.Drawing.Point(724, 57)
        Me.PicSexo.Name = "PicSexo"
        Me.PicSexo.Size = New System.Drawing.Size(32, 32)
        Me.PicSexo.TabIndex = 1011
        Me.PicSexo.TabStop = False
        '
        'FrmPaciente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.ClientSize = New System.Drawing.Size(966, 566)
        Me.Controls.Add(Me.PicSexo)
        Me.Controls.Add(Me.BtnNotas)
        Me.Controls.Add(Me.PanFotos)
        Me.Controls.Add(Me.PanCobrado)
        Me.Controls.Add(Me.BtnAsociados)
        Me.Controls.Add(Me.LabCodigo)
        Me.Controls.Add(Me.TexCP)
        Me.Controls.Add(Me.BtnRecetas)
        Me.Controls.Add(Me.BtnAseguradora)
        Me.Controls.Add(Me.BtnAntecedentes)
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
        Me.Controls.Add(Me.TexHC)
        Me.Controls.Add(Me.TexNIF)
        Me.Controls.Add(Me.TexEdad)
        Me.Controls.Add(Me.DTPfechaN)
        Me.Controls.Add(Me.TexNombre)
        Me.Controls.Add(Me.BtnFotos)
        Me.Controls.Add(Me.LabMovilSMS)
        Me.Controls.Add(Me.BtnNumero)
        Me.Controls.Add(Me.PicOculta2)
        Me.Controls.Add(Me.PicOculta)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LabNotas)
        Me.Controls.Add(Me.LabAseguradora)
        Me.Controls.Add(Me.LabProfesion)
        Me.Controls.Add(Me.LabCorrreoE)
        Me.Controls.Add(Me.LabTelefonos)
        Me.Controls.Add(Me.LabLocalidad)
        Me.Controls.Add(Me.LabProvincia)
        Me.Controls.Add(Me.LabCpostal)
        Me.Controls.Add(Me.LabDireccion)
        Me.Controls.Add(Me.LabHC)
        Me.Controls.Add(Me.LabDNI)
        Me.Controls.Add(Me.LabEdad)
        Me.Controls.Add(Me.LabFechaN)
        Me.Controls.Add(Me.LabNombre)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(946, 604)
        Me.Name = "FrmPaciente"
        Me.Text = "Paciente"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PicOculta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicOculta2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanCobrado.ResumeLayout(False)
        Me.PanCobrado.PerformLayout()
        CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanFotos.ResumeLayout(False)
        CType(Me.PicSexo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents DTPfechaN As System.Windows.Forms.DateTimePicker
    Friend WithEvents TexEdad As System.Windows.Forms.TextBox
    Friend WithEvents LabNombre As System.Windows.Forms.Label
    Friend WithEvents LabFechaN As System.Windows.Forms.Label
    Friend WithEvents LabEdad As System.Windows.Forms.Label
    Friend WithEvents TexNIF As System.Windows.Forms.TextBox
    Friend WithEvents LabDNI As System.Windows.Forms.Label
    Friend WithEvents TexHC As System.Windows.Forms.TextBox
    Friend WithEvents LabHC As System.Windows.Forms.Label
    Friend WithEvents Texdireccion As System.Windows.Forms.TextBox
    Friend WithEvents LabDireccion As System.Windows.Forms.Label
    Friend WithEvents TexCpostal As System.Windows.Forms.TextBox
    Friend WithEvents LabCpostal As System.Windows.Forms.Label
    Friend WithEvents TexProvincia As System.Windows.Forms.TextBox
    Friend WithEvents LabProvincia As System.Windows.Forms.Label
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents LabLocalidad As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents LabTelefonos As System.Windows.Forms.Label
    Friend WithEvents TexCorreoE As System.Windows.Forms.TextBox
    Friend WithEvents LabCorrreoE As System.Windows.Forms.Label
    Friend WithEvents TexProfesion As System.Windows.Forms.TextBox
    Friend WithEvents LabProfesion As System.Windows.Forms.Label
    Friend WithEvents TexAseguradora As System.Windows.Forms.TextBox
    Friend WithEvents LabAseguradora As System.Windows.Forms.Label
    Friend WithEvents TexNotas As System.Windows.Forms.TextBox
    Friend WithEvents LabNotas As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnVisitas As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicOculta As System.Windows.Forms.PictureBox
    Friend WithEvents PicOculta2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnLista As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnHoy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnDeshacer As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnDinero As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanCobrado As System.Windows.Forms.Panel
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents LabImportesFacturados As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnNumero As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonBorrarPaciente As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabMovilSMS As System.Windows.Forms.Label
    Friend WithEvents TexMovil As System.Windows.Forms.TextBox
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents LabTotal2 As System.Windows.Forms.Label
    Friend WithEvents LabTotalFacturado As System.Windows.Forms.Label
    Friend WithEvents fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnFotos As System.Windows.Forms.Button
    Friend WithEvents PanFotos As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarFotos As System.Windows.Forms.Button
    Friend WithEvents BtnImagenesDerma As System.Windows.Forms.Button
    Friend WithEvents BtnAntecedentes As System.Windows.Forms.Button
    Friend WithEvents BtnAseguradora As System.Windows.Forms.Button
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents LabCodigo As System.Windows.Forms.Label
    Friend WithEvents ToolStripBtnNuevoPaciente As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnAsociados As System.Windows.Forms.Button
    Friend WithEvents BtnNotas As System.Windows.Forms.Button
    Friend WithEvents PicSexo As System.Windows.Forms.PictureBox

End Class
