<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgendaNotas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAgendaNotas))
        Me.TexNotas = New System.Windows.Forms.TextBox()
        Me.LabTconsulta = New System.Windows.Forms.Label()
        Me.LabFecha = New System.Windows.Forms.Label()
        Me.LabHora = New System.Windows.Forms.Label()
        Me.ChePrimeraVez = New System.Windows.Forms.CheckBox()
        Me.TexTelefono = New System.Windows.Forms.TextBox()
        Me.LabTtelefonos = New System.Windows.Forms.Label()
        Me.TexMovil = New System.Windows.Forms.TextBox()
        Me.LabTnotas = New System.Windows.Forms.Label()
        Me.TexAseguradora = New System.Windows.Forms.TextBox()
        Me.TexTipoConsulta = New System.Windows.Forms.TextBox()
        Me.LabColorPiloto = New System.Windows.Forms.Label()
        Me.TexMotivoC = New System.Windows.Forms.TextBox()
        Me.LabTaseguradora = New System.Windows.Forms.Label()
        Me.LabTfecha = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabHoraF = New System.Windows.Forms.Label()
        Me.LabTnombre = New System.Windows.Forms.Label()
        Me.LabTmotivo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabVerificar = New System.Windows.Forms.Label()
        Me.MenSalvar = New System.Windows.Forms.MenuStrip()
        Me.WqewqToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TexNombre = New System.Windows.Forms.TextBox()
        Me.LabTmovilSMS = New System.Windows.Forms.Label()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnMotivoC = New System.Windows.Forms.Button()
        Me.BtnPacientes = New System.Windows.Forms.Button()
        Me.BtnColor9 = New System.Windows.Forms.Button()
        Me.PicPiloto = New System.Windows.Forms.PictureBox()
        Me.BtnColor8 = New System.Windows.Forms.Button()
        Me.BtnColor7 = New System.Windows.Forms.Button()
        Me.BtnColor6 = New System.Windows.Forms.Button()
        Me.BtnColor5 = New System.Windows.Forms.Button()
        Me.BtnColor4 = New System.Windows.Forms.Button()
        Me.BtnColor3 = New System.Windows.Forms.Button()
        Me.BtnColor2 = New System.Windows.Forms.Button()
        Me.BtnColor1 = New System.Windows.Forms.Button()
        Me.BtnTipoConsulta = New System.Windows.Forms.Button()
        Me.BtnAseguradora = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnSMS = New System.Windows.Forms.Button()
        Me.MenSalvar.SuspendLayout()
        CType(Me.PicPiloto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TexNotas
        '
        Me.TexNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TexNotas.Location = New System.Drawing.Point(12, 275)
        Me.TexNotas.Multiline = True
        Me.TexNotas.Name = "TexNotas"
        Me.TexNotas.Size = New System.Drawing.Size(734, 87)
        Me.TexNotas.TabIndex = 17
        '
        'LabTconsulta
        '
        Me.LabTconsulta.Location = New System.Drawing.Point(12, 124)
        Me.LabTconsulta.Name = "LabTconsulta"
        Me.LabTconsulta.Size = New System.Drawing.Size(127, 16)
        Me.LabTconsulta.TabIndex = 6
        Me.LabTconsulta.Text = "Tipo de Consulta"
        Me.LabTconsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabFecha
        '
        Me.LabFecha.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabFecha.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha.Location = New System.Drawing.Point(144, 23)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(84, 22)
        Me.LabFecha.TabIndex = 8
        Me.LabFecha.Text = "01-01-2001"
        Me.LabFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabHora
        '
        Me.LabHora.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabHora.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHora.Location = New System.Drawing.Point(304, 23)
        Me.LabHora.Name = "LabHora"
        Me.LabHora.Size = New System.Drawing.Size(46, 22)
        Me.LabHora.TabIndex = 9
        Me.LabHora.Text = "00:00"
        Me.LabHora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChePrimeraVez
        '
        Me.ChePrimeraVez.AutoSize = True
        Me.ChePrimeraVez.Location = New System.Drawing.Point(423, 122)
        Me.ChePrimeraVez.Name = "ChePrimeraVez"
        Me.ChePrimeraVez.Size = New System.Drawing.Size(261, 20)
        Me.ChePrimeraVez.TabIndex = 4
        Me.ChePrimeraVez.Text = "Es la primera vez que acude a consulta"
        Me.ChePrimeraVez.UseVisualStyleBackColor = True
        '
        'TexTelefono
        '
        Me.TexTelefono.Location = New System.Drawing.Point(144, 154)
        Me.TexTelefono.MaxLength = 40
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(419, 22)
        Me.TexTelefono.TabIndex = 5
        '
        'LabTtelefonos
        '
        Me.LabTtelefonos.Location = New System.Drawing.Point(12, 157)
        Me.LabTtelefonos.Name = "LabTtelefonos"
        Me.LabTtelefonos.Size = New System.Drawing.Size(127, 16)
        Me.LabTtelefonos.TabIndex = 14
        Me.LabTtelefonos.Text = "Telefonos"
        Me.LabTtelefonos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexMovil
        '
        Me.TexMovil.Location = New System.Drawing.Point(646, 154)
        Me.TexMovil.MaxLength = 9
        Me.TexMovil.Name = "TexMovil"
        Me.TexMovil.Size = New System.Drawing.Size(83, 22)
        Me.TexMovil.TabIndex = 6
        '
        'LabTnotas
        '
        Me.LabTnotas.AutoSize = True
        Me.LabTnotas.Location = New System.Drawing.Point(12, 256)
        Me.LabTnotas.Name = "LabTnotas"
        Me.LabTnotas.Size = New System.Drawing.Size(44, 16)
        Me.LabTnotas.TabIndex = 16
        Me.LabTnotas.Text = "Notas"
        '
        'TexAseguradora
        '
        Me.TexAseguradora.BackColor = System.Drawing.SystemColors.Window
        Me.TexAseguradora.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexAseguradora.Location = New System.Drawing.Point(144, 218)
        Me.TexAseguradora.MaxLength = 15
        Me.TexAseguradora.Name = "TexAseguradora"
        Me.TexAseguradora.Size = New System.Drawing.Size(150, 22)
        Me.TexAseguradora.TabIndex = 15
        Me.TexAseguradora.Tag = "Aseguradora"
        '
        'TexTipoConsulta
        '
        Me.TexTipoConsulta.BackColor = System.Drawing.SystemColors.Window
        Me.TexTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexTipoConsulta.Location = New System.Drawing.Point(144, 121)
        Me.TexTipoConsulta.MaxLength = 15
        Me.TexTipoConsulta.Name = "TexTipoConsulta"
        Me.TexTipoConsulta.Size = New System.Drawing.Size(150, 22)
        Me.TexTipoConsulta.TabIndex = 2
        Me.TexTipoConsulta.Tag = "Tipo de Consulta"
        '
        'LabColorPiloto
        '
        Me.LabColorPiloto.Location = New System.Drawing.Point(12, 190)
        Me.LabColorPiloto.Name = "LabColorPiloto"
        Me.LabColorPiloto.Size = New System.Drawing.Size(127, 16)
        Me.LabColorPiloto.TabIndex = 26
        Me.LabColorPiloto.Text = "Color piloto"
        Me.LabColorPiloto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexMotivoC
        '
        Me.TexMotivoC.BackColor = System.Drawing.SystemColors.Window
        Me.TexMotivoC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexMotivoC.Location = New System.Drawing.Point(144, 88)
        Me.TexMotivoC.MaxLength = 25
        Me.TexMotivoC.Name = "TexMotivoC"
        Me.TexMotivoC.Size = New System.Drawing.Size(219, 22)
        Me.TexMotivoC.TabIndex = 1
        Me.TexMotivoC.Tag = "Tipo de Consulta"
        '
        'LabTaseguradora
        '
        Me.LabTaseguradora.Location = New System.Drawing.Point(12, 221)
        Me.LabTaseguradora.Name = "LabTaseguradora"
        Me.LabTaseguradora.Size = New System.Drawing.Size(127, 16)
        Me.LabTaseguradora.TabIndex = 38
        Me.LabTaseguradora.Text = "Aseguradora"
        Me.LabTaseguradora.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTfecha
        '
        Me.LabTfecha.Location = New System.Drawing.Point(12, 26)
        Me.LabTfecha.Name = "LabTfecha"
        Me.LabTfecha.Size = New System.Drawing.Size(127, 16)
        Me.LabTfecha.TabIndex = 39
        Me.LabTfecha.Text = "Fecha"
        Me.LabTfecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(256, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Hora"
        '
        'LabHoraF
        '
        Me.LabHoraF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabHoraF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabHoraF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHoraF.Location = New System.Drawing.Point(369, 23)
        Me.LabHoraF.Name = "LabHoraF"
        Me.LabHoraF.Size = New System.Drawing.Size(46, 22)
        Me.LabHoraF.TabIndex = 41
        Me.LabHoraF.Text = "00:00"
        Me.LabHoraF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabHoraF.Visible = False
        '
        'LabTnombre
        '
        Me.LabTnombre.Location = New System.Drawing.Point(12, 58)
        Me.LabTnombre.Name = "LabTnombre"
        Me.LabTnombre.Size = New System.Drawing.Size(127, 16)
        Me.LabTnombre.TabIndex = 42
        Me.LabTnombre.Text = "Apellidos y Nombre"
        Me.LabTnombre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTmotivo
        '
        Me.LabTmotivo.Location = New System.Drawing.Point(12, 91)
        Me.LabTmotivo.Name = "LabTmotivo"
        Me.LabTmotivo.Size = New System.Drawing.Size(127, 16)
        Me.LabTmotivo.TabIndex = 43
        Me.LabTmotivo.Text = "Motivo Consulta"
        Me.LabTmotivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(173, 196)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 4)
        Me.Panel1.TabIndex = 46
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Location = New System.Drawing.Point(343, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(60, 4)
        Me.Panel2.TabIndex = 47
        '
        'LabVerificar
        '
        Me.LabVerificar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabVerificar.Location = New System.Drawing.Point(576, 31)
        Me.LabVerificar.Name = "LabVerificar"
        Me.LabVerificar.Size = New System.Drawing.Size(170, 82)
        Me.LabVerificar.TabIndex = 49
        Me.LabVerificar.Text = "Paciente introducido manualmente. Pulsar en el botón de la cara para ver si esta" & _
            " en la base de datos."
        Me.LabVerificar.Visible = False
        '
        'MenSalvar
        '
        Me.MenSalvar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WqewqToolStripMenuItem})
        Me.MenSalvar.Location = New System.Drawing.Point(0, 0)
        Me.MenSalvar.Name = "MenSalvar"
        Me.MenSalvar.Size = New System.Drawing.Size(758, 24)
        Me.MenSalvar.TabIndex = 51
        Me.MenSalvar.Text = "Salvar"
        Me.MenSalvar.Visible = False
        '
        'WqewqToolStripMenuItem
        '
        Me.WqewqToolStripMenuItem.Name = "WqewqToolStripMenuItem"
        Me.WqewqToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.WqewqToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.WqewqToolStripMenuItem.Text = "Salvar"
        '
        'TexNombre
        '
        Me.TexNombre.BackColor = System.Drawing.SystemColors.Window
        Me.TexNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexNombre.Location = New System.Drawing.Point(145, 55)
        Me.TexNombre.MaxLength = 50
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(391, 22)
        Me.TexNombre.TabIndex = 0
        Me.TexNombre.Tag = "Tipo de Consulta"
        '
        'LabTmovilSMS
        '
        Me.LabTmovilSMS.AutoSize = True
        Me.LabTmovilSMS.Location = New System.Drawing.Point(568, 157)
        Me.LabTmovilSMS.Name = "LabTmovilSMS"
        Me.LabTmovilSMS.Size = New System.Drawing.Size(72, 16)
        Me.LabTmovilSMS.TabIndex = 53
        Me.LabTmovilSMS.Text = "Movil SMS"
        Me.LabTmovilSMS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(530, 369)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCancelar.TabIndex = 19
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevo.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNuevo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 369)
        Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(100, 42)
        Me.BtnNuevo.TabIndex = 52
        Me.BtnNuevo.TabStop = False
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNuevo.UseVisualStyleBackColor = False
        Me.BtnNuevo.Visible = False
        '
        'BtnMotivoC
        '
        Me.BtnMotivoC.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMotivoC.Image = CType(resources.GetObject("BtnMotivoC.Image"), System.Drawing.Image)
        Me.BtnMotivoC.Location = New System.Drawing.Point(369, 85)
        Me.BtnMotivoC.Name = "BtnMotivoC"
        Me.BtnMotivoC.Size = New System.Drawing.Size(28, 28)
        Me.BtnMotivoC.TabIndex = 48
        Me.BtnMotivoC.UseVisualStyleBackColor = False
        '
        'BtnPacientes
        '
        Me.BtnPacientes.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPacientes.Image = CType(resources.GetObject("BtnPacientes.Image"), System.Drawing.Image)
        Me.BtnPacientes.Location = New System.Drawing.Point(542, 52)
        Me.BtnPacientes.Name = "BtnPacientes"
        Me.BtnPacientes.Size = New System.Drawing.Size(28, 28)
        Me.BtnPacientes.TabIndex = 45
        Me.BtnPacientes.UseVisualStyleBackColor = False
        '
        'BtnColor9
        '
        Me.BtnColor9.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor9.Image = CType(resources.GetObject("BtnColor9.Image"), System.Drawing.Image)
        Me.BtnColor9.Location = New System.Drawing.Point(529, 184)
        Me.BtnColor9.Name = "BtnColor9"
        Me.BtnColor9.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor9.TabIndex = 44
        Me.BtnColor9.UseVisualStyleBackColor = False
        '
        'PicPiloto
        '
        Me.PicPiloto.BackColor = System.Drawing.Color.Transparent
        Me.PicPiloto.Location = New System.Drawing.Point(144, 187)
        Me.PicPiloto.Name = "PicPiloto"
        Me.PicPiloto.Size = New System.Drawing.Size(22, 22)
        Me.PicPiloto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicPiloto.TabIndex = 35
        Me.PicPiloto.TabStop = False
        '
        'BtnColor8
        '
        Me.BtnColor8.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor8.Image = CType(resources.GetObject("BtnColor8.Image"), System.Drawing.Image)
        Me.BtnColor8.Location = New System.Drawing.Point(496, 184)
        Me.BtnColor8.Name = "BtnColor8"
        Me.BtnColor8.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor8.TabIndex = 18
        Me.BtnColor8.UseVisualStyleBackColor = False
        '
        'BtnColor7
        '
        Me.BtnColor7.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor7.Image = CType(resources.GetObject("BtnColor7.Image"), System.Drawing.Image)
        Me.BtnColor7.Location = New System.Drawing.Point(463, 184)
        Me.BtnColor7.Name = "BtnColor7"
        Me.BtnColor7.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor7.TabIndex = 13
        Me.BtnColor7.UseVisualStyleBackColor = False
        '
        'BtnColor6
        '
        Me.BtnColor6.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor6.Image = CType(resources.GetObject("BtnColor6.Image"), System.Drawing.Image)
        Me.BtnColor6.Location = New System.Drawing.Point(430, 184)
        Me.BtnColor6.Name = "BtnColor6"
        Me.BtnColor6.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor6.TabIndex = 12
        Me.BtnColor6.UseVisualStyleBackColor = False
        '
        'BtnColor5
        '
        Me.BtnColor5.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor5.Image = CType(resources.GetObject("BtnColor5.Image"), System.Drawing.Image)
        Me.BtnColor5.Location = New System.Drawing.Point(397, 184)
        Me.BtnColor5.Name = "BtnColor5"
        Me.BtnColor5.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor5.TabIndex = 11
        Me.BtnColor5.UseVisualStyleBackColor = False
        '
        'BtnColor4
        '
        Me.BtnColor4.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor4.Image = CType(resources.GetObject("BtnColor4.Image"), System.Drawing.Image)
        Me.BtnColor4.Location = New System.Drawing.Point(364, 184)
        Me.BtnColor4.Name = "BtnColor4"
        Me.BtnColor4.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor4.TabIndex = 10
        Me.BtnColor4.UseVisualStyleBackColor = False
        '
        'BtnColor3
        '
        Me.BtnColor3.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor3.Image = CType(resources.GetObject("BtnColor3.Image"), System.Drawing.Image)
        Me.BtnColor3.Location = New System.Drawing.Point(331, 184)
        Me.BtnColor3.Name = "BtnColor3"
        Me.BtnColor3.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor3.TabIndex = 9
        Me.BtnColor3.UseVisualStyleBackColor = False
        '
        'BtnColor2
        '
        Me.BtnColor2.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor2.Image = CType(resources.GetObject("BtnColor2.Image"), System.Drawing.Image)
        Me.BtnColor2.Location = New System.Drawing.Point(298, 184)
        Me.BtnColor2.Name = "BtnColor2"
        Me.BtnColor2.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor2.TabIndex = 8
        Me.BtnColor2.UseVisualStyleBackColor = False
        '
        'BtnColor1
        '
        Me.BtnColor1.BackColor = System.Drawing.SystemColors.Control
        Me.BtnColor1.Image = CType(resources.GetObject("BtnColor1.Image"), System.Drawing.Image)
        Me.BtnColor1.Location = New System.Drawing.Point(265, 184)
        Me.BtnColor1.Name = "BtnColor1"
        Me.BtnColor1.Size = New System.Drawing.Size(28, 28)
        Me.BtnColor1.TabIndex = 7
        Me.BtnColor1.UseVisualStyleBackColor = False
        '
        'BtnTipoConsulta
        '
        Me.BtnTipoConsulta.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoConsulta.Image = CType(resources.GetObject("BtnTipoConsulta.Image"), System.Drawing.Image)
        Me.BtnTipoConsulta.Location = New System.Drawing.Point(304, 118)
        Me.BtnTipoConsulta.Name = "BtnTipoConsulta"
        Me.BtnTipoConsulta.Size = New System.Drawing.Size(28, 28)
        Me.BtnTipoConsulta.TabIndex = 3
        Me.BtnTipoConsulta.UseVisualStyleBackColor = False
        '
        'BtnAseguradora
        '
        Me.BtnAseguradora.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAseguradora.Image = CType(resources.GetObject("BtnAseguradora.Image"), System.Drawing.Image)
        Me.BtnAseguradora.Location = New System.Drawing.Point(304, 215)
        Me.BtnAseguradora.Name = "BtnAseguradora"
        Me.BtnAseguradora.Size = New System.Drawing.Size(28, 28)
        Me.BtnAseguradora.TabIndex = 16
        Me.BtnAseguradora.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(646, 369)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 18
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'BtnSMS
        '
        Me.BtnSMS.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSMS.Enabled = False
        Me.BtnSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSMS.Location = New System.Drawing.Point(646, 184)
        Me.BtnSMS.Name = "BtnSMS"
        Me.BtnSMS.Size = New System.Drawing.Size(83, 28)
        Me.BtnSMS.TabIndex = 54
        Me.BtnSMS.Text = "SMS"
        Me.BtnSMS.UseVisualStyleBackColor = False
        '
        'FrmAgendaNotas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGreen
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(758, 422)
        Me.Controls.Add(Me.BtnSMS)
        Me.Controls.Add(Me.LabTmovilSMS)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.TexNombre)
        Me.Controls.Add(Me.LabVerificar)
        Me.Controls.Add(Me.BtnMotivoC)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BtnPacientes)
        Me.Controls.Add(Me.BtnColor9)
        Me.Controls.Add(Me.LabHoraF)
        Me.Controls.Add(Me.TexMotivoC)
        Me.Controls.Add(Me.PicPiloto)
        Me.Controls.Add(Me.BtnColor8)
        Me.Controls.Add(Me.BtnColor7)
        Me.Controls.Add(Me.BtnColor6)
        Me.Controls.Add(Me.BtnColor5)
        Me.Controls.Add(Me.BtnColor4)
        Me.Controls.Add(Me.BtnColor3)
        Me.Controls.Add(Me.BtnColor2)
        Me.Controls.Add(Me.BtnColor1)
        Me.Controls.Add(Me.BtnTipoConsulta)
        Me.Controls.Add(Me.TexTipoConsulta)
        Me.Controls.Add(Me.BtnAseguradora)
        Me.Controls.Add(Me.TexAseguradora)
        Me.Controls.Add(Me.TexMovil)
        Me.Controls.Add(Me.TexTelefono)
        Me.Controls.Add(Me.ChePrimeraVez)
        Me.Controls.Add(Me.LabHora)
        Me.Controls.Add(Me.LabFecha)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.TexNotas)
        Me.Controls.Add(Me.MenSalvar)
        Me.Controls.Add(Me.LabTmotivo)
        Me.Controls.Add(Me.LabTnombre)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabTfecha)
        Me.Controls.Add(Me.LabTaseguradora)
        Me.Controls.Add(Me.LabColorPiloto)
        Me.Controls.Add(Me.LabTnotas)
        Me.Controls.Add(Me.LabTtelefonos)
        Me.Controls.Add(Me.LabTconsulta)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenSalvar
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmAgendaNotas"
        Me.Text = "Agenda"
        Me.MenSalvar.ResumeLayout(False)
        Me.MenSalvar.PerformLayout()
        CType(Me.PicPiloto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TexNotas As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents LabTconsulta As System.Windows.Forms.Label
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents LabHora As System.Windows.Forms.Label
    Friend WithEvents ChePrimeraVez As System.Windows.Forms.CheckBox
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents LabTtelefonos As System.Windows.Forms.Label
    Friend WithEvents TexMovil As System.Windows.Forms.TextBox
    Friend WithEvents LabTnotas As System.Windows.Forms.Label
    Friend WithEvents TexAseguradora As System.Windows.Forms.TextBox
    Friend WithEvents BtnAseguradora As System.Windows.Forms.Button
    Friend WithEvents TexTipoConsulta As System.Windows.Forms.TextBox
    Friend WithEvents BtnTipoConsulta As System.Windows.Forms.Button
    Friend WithEvents LabColorPiloto As System.Windows.Forms.Label
    Friend WithEvents BtnColor1 As System.Windows.Forms.Button
    Friend WithEvents BtnColor2 As System.Windows.Forms.Button
    Friend WithEvents BtnColor3 As System.Windows.Forms.Button
    Friend WithEvents BtnColor4 As System.Windows.Forms.Button
    Friend WithEvents BtnColor5 As System.Windows.Forms.Button
    Friend WithEvents BtnColor6 As System.Windows.Forms.Button
    Friend WithEvents BtnColor7 As System.Windows.Forms.Button
    Friend WithEvents BtnColor8 As System.Windows.Forms.Button
    Friend WithEvents PicPiloto As System.Windows.Forms.PictureBox
    Friend WithEvents TexMotivoC As System.Windows.Forms.TextBox
    Friend WithEvents LabTaseguradora As System.Windows.Forms.Label
    Friend WithEvents LabTfecha As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabHoraF As System.Windows.Forms.Label
    Friend WithEvents LabTnombre As System.Windows.Forms.Label
    Friend WithEvents LabTmotivo As System.Windows.Forms.Label
    Friend WithEvents BtnColor9 As System.Windows.Forms.Button
    Friend WithEvents BtnPacientes As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnMotivoC As System.Windows.Forms.Button
    Friend WithEvents LabVerificar As System.Windows.Forms.Label
    Friend WithEvents MenSalvar As System.Windows.Forms.MenuStrip
    Friend WithEvents WqewqToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents LabTmovilSMS As System.Windows.Forms.Label
    Friend WithEvents BtnSMS As System.Windows.Forms.Button
End Class
