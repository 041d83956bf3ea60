Partial Class FrmAgenda
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAgenda))
		Me.DGV = New System.Windows.Forms.DataGridView
		Me.LabHuecosOcupados = New System.Windows.Forms.Label
		Me.LabHuecosLibres = New System.Windows.Forms.Label
		Me.LabHanLLegado = New System.Windows.Forms.Label
		Me.LabFecha = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.BtnImprimir = New System.Windows.Forms.Button
		Me.BtnVerPP = New System.Windows.Forms.Button
		Me.BtnRefrescar = New System.Windows.Forms.Button
		Me.BtnPaciente = New System.Windows.Forms.Button
		Me.BtnBuscarPaciente = New System.Windows.Forms.Button
		Me.BtnAlmanaque = New System.Windows.Forms.Button
		Me.BtnProximoPaciente = New System.Windows.Forms.Button
		Me.BtnDiaMas = New System.Windows.Forms.Button
		Me.BtnDiaMenos = New System.Windows.Forms.Button
		Me.BtnDiaHoy = New System.Windows.Forms.Button
		Me.BtnVisitas = New System.Windows.Forms.Button
		Me.BtnSMS = New System.Windows.Forms.Button
		Me.BtnFranja1 = New System.Windows.Forms.Button
		Me.BtnFranja2 = New System.Windows.Forms.Button
		Me.LabLibres = New System.Windows.Forms.Label
		Me.LabOcupadas = New System.Windows.Forms.Label
		Me.LabEsperando = New System.Windows.Forms.Label
		Me.LabPaciente = New System.Windows.Forms.Label
		Me.ContextMenuYaCitado = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.VerFiliacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.MenCortarCita = New System.Windows.Forms.ToolStripMenuItem
		Me.MenCopiarCita = New System.Windows.Forms.ToolStripMenuItem
		Me.MenPegarCita = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.MenAnularCita = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.NoHaLlegadoAúnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PonerEnSalaDeEsperaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PasarAConsultaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PendienteDeCobroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CobradoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
		Me.EnviarSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.LisSubAgendas = New System.Windows.Forms.ListBox
		Me.LisDisponibles = New System.Windows.Forms.ListBox
		Me.LabeHuecosLibres = New System.Windows.Forms.Label
		Me.LabAgendas = New System.Windows.Forms.Label
		Me.TexBuscar = New System.Windows.Forms.TextBox
		Me.LabBuscar = New System.Windows.Forms.Label
		Me.BtnFranja3 = New System.Windows.Forms.Button
		Me.LabHoy = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.PanRepetidos = New System.Windows.Forms.Panel
		Me.BtnNuevo = New System.Windows.Forms.Button
		Me.LabNuevoPaciente = New System.Windows.Forms.Label
		Me.LabSelecionePaciente = New System.Windows.Forms.Label
		Me.LabPacienteRepetido = New System.Windows.Forms.Label
		Me.BtnCancelar = New System.Windows.Forms.Button
		Me.BtnAceptar = New System.Windows.Forms.Button
		Me.LabHayVarios = New System.Windows.Forms.Label
		Me.DGV2 = New System.Windows.Forms.DataGridView
		Me.nif = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.FechaN = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.movil = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Telefono = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.cp = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.PanUnMomento = New System.Windows.Forms.Panel
		Me.Label8 = New System.Windows.Forms.Label
		Me.PanMarcarComo = New System.Windows.Forms.Panel
		Me.rbEnfermo = New System.Windows.Forms.RadioButton
		Me.rbCongreso = New System.Windows.Forms.RadioButton
		Me.rbFestivo = New System.Windows.Forms.RadioButton
		Me.rbComer = New System.Windows.Forms.RadioButton
		Me.rbNoCitar = New System.Windows.Forms.RadioButton
		Me.PicLogoMarcarComo = New System.Windows.Forms.PictureBox
		Me.LabMarcarComo = New System.Windows.Forms.Label
		Me.LabMarcarComoTitulo = New System.Windows.Forms.Label
		Me.BtnMarcarTodoMotivo = New System.Windows.Forms.Button
		Me.LabMotivo = New System.Windows.Forms.Label
		Me.TexMarcarComoMotivo = New System.Windows.Forms.TextBox
		Me.BtnMarcarComo = New System.Windows.Forms.Button
		Me.BtnCancelarMarcarComo = New System.Windows.Forms.Button
		Me.BtnAceptarMarcarComo = New System.Windows.Forms.Button
		Me.TexMarcarComo = New System.Windows.Forms.TextBox
		Me.ContextMenuCitarMulti = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.MenCitarMulti = New System.Windows.Forms.ToolStripMenuItem
		Me.MenBorrarMulti = New System.Windows.Forms.ToolStripMenuItem
		Me.MenMarcarComoMulti = New System.Windows.Forms.ToolStripMenuItem
		Me.ContextMenuCitarUno = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.MenCitarUno = New System.Windows.Forms.ToolStripMenuItem
		Me.MenBorrarUno = New System.Windows.Forms.ToolStripMenuItem
		Me.MenMarcarUno = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.MenPegarCitaUno = New System.Windows.Forms.ToolStripMenuItem
		Me.CheVerTodo = New System.Windows.Forms.CheckBox
		Me.PanFacturado = New System.Windows.Forms.Panel
		Me.LabBrinoLix = New System.Windows.Forms.Label
		Me.BtnCerrarFacturado = New System.Windows.Forms.Button
		Me.DGVsms = New System.Windows.Forms.DataGridView
		Me.nombreSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.movilSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.mensajeSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuYaCitado.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.PanRepetidos.SuspendLayout()
		CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanUnMomento.SuspendLayout()
		Me.PanMarcarComo.SuspendLayout()
		CType(Me.PicLogoMarcarComo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuCitarMulti.SuspendLayout()
		Me.ContextMenuCitarUno.SuspendLayout()
		Me.PanFacturado.SuspendLayout()
		CType(Me.DGVsms, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'DGV
		'
		Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
		Me.DGV.Location = New System.Drawing.Point(120, 38)
		Me.DGV.Name = "DGV"
		Me.DGV.Size = New System.Drawing.Size(999, 494)
		Me.DGV.TabIndex = 2
		'
		'LabHuecosOcupados
		'
		Me.LabHuecosOcupados.BackColor = System.Drawing.Color.Silver
		Me.LabHuecosOcupados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabHuecosOcupados.ForeColor = System.Drawing.Color.Maroon
		Me.LabHuecosOcupados.Location = New System.Drawing.Point(86, 149)
		Me.LabHuecosOcupados.Name = "LabHuecosOcupados"
		Me.LabHuecosOcupados.Size = New System.Drawing.Size(28, 16)
		Me.LabHuecosOcupados.TabIndex = 5
		Me.LabHuecosOcupados.Text = "0"
		Me.LabHuecosOcupados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabHuecosLibres
		'
		Me.LabHuecosLibres.BackColor = System.Drawing.Color.Silver
		Me.LabHuecosLibres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabHuecosLibres.ForeColor = System.Drawing.Color.Maroon
		Me.LabHuecosLibres.Location = New System.Drawing.Point(86, 133)
		Me.LabHuecosLibres.Name = "LabHuecosLibres"
		Me.LabHuecosLibres.Size = New System.Drawing.Size(28, 16)
		Me.LabHuecosLibres.TabIndex = 6
		Me.LabHuecosLibres.Text = "0"
		Me.LabHuecosLibres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabHanLLegado
		'
		Me.LabHanLLegado.BackColor = System.Drawing.Color.Silver
		Me.LabHanLLegado.Cursor = System.Windows.Forms.Cursors.Help
		Me.LabHanLLegado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabHanLLegado.ForeColor = System.Drawing.Color.Maroon
		Me.LabHanLLegado.Location = New System.Drawing.Point(86, 165)
		Me.LabHanLLegado.Name = "LabHanLLegado"
		Me.LabHanLLegado.Size = New System.Drawing.Size(28, 16)
		Me.LabHanLLegado.TabIndex = 8
		Me.LabHanLLegado.Text = "0"
		Me.LabHanLLegado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.LabHanLLegado, "Pacientes que están en sala de espera")
		'
		'LabFecha
		'
		Me.LabFecha.AutoSize = True
		Me.LabFecha.BackColor = System.Drawing.SystemColors.Control
		Me.LabFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabFecha.Location = New System.Drawing.Point(2, 8)
		Me.LabFecha.Name = "LabFecha"
		Me.LabFecha.Size = New System.Drawing.Size(285, 24)
		Me.LabFecha.TabIndex = 12
		Me.LabFecha.Text = "Lunes 01 de septiembre 2008"
		'
		'BtnImprimir
		'
		Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnImprimir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
		Me.BtnImprimir.Location = New System.Drawing.Point(1122, 502)
		Me.BtnImprimir.Name = "BtnImprimir"
		Me.BtnImprimir.Size = New System.Drawing.Size(30, 30)
		Me.BtnImprimir.TabIndex = 46
		Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprimir la citas")
		Me.BtnImprimir.UseVisualStyleBackColor = False
		'
		'BtnVerPP
		'
		Me.BtnVerPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnVerPP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnVerPP.Image = CType(resources.GetObject("BtnVerPP.Image"), System.Drawing.Image)
		Me.BtnVerPP.Location = New System.Drawing.Point(1122, 299)
		Me.BtnVerPP.Name = "BtnVerPP"
		Me.BtnVerPP.Size = New System.Drawing.Size(30, 30)
		Me.BtnVerPP.TabIndex = 42
		Me.ToolTip1.SetToolTip(Me.BtnVerPP, "Ver Próximo Paciente")
		Me.BtnVerPP.UseVisualStyleBackColor = False
		Me.BtnVerPP.Visible = False
		'
		'BtnRefrescar
		'
		Me.BtnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnRefrescar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnRefrescar.Image = CType(resources.GetObject("BtnRefrescar.Image"), System.Drawing.Image)
		Me.BtnRefrescar.Location = New System.Drawing.Point(988, 5)
		Me.BtnRefrescar.Name = "BtnRefrescar"
		Me.BtnRefrescar.Size = New System.Drawing.Size(30, 30)
		Me.BtnRefrescar.TabIndex = 39
		Me.ToolTip1.SetToolTip(Me.BtnRefrescar, "Refrescar Agenda. F5")
		Me.BtnRefrescar.UseVisualStyleBackColor = False
		'
		'BtnPaciente
		'
		Me.BtnPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnPaciente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnPaciente.Image = CType(resources.GetObject("BtnPaciente.Image"), System.Drawing.Image)
		Me.BtnPaciente.Location = New System.Drawing.Point(1122, 167)
		Me.BtnPaciente.Name = "BtnPaciente"
		Me.BtnPaciente.Size = New System.Drawing.Size(30, 30)
		Me.BtnPaciente.TabIndex = 37
		Me.ToolTip1.SetToolTip(Me.BtnPaciente, "Ver filiación del paciente / Añadir paciente... ")
		Me.BtnPaciente.UseVisualStyleBackColor = False
		'
		'BtnBuscarPaciente
		'
		Me.BtnBuscarPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnBuscarPaciente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnBuscarPaciente.Image = CType(resources.GetObject("BtnBuscarPaciente.Image"), System.Drawing.Image)
		Me.BtnBuscarPaciente.Location = New System.Drawing.Point(1122, 135)
		Me.BtnBuscarPaciente.Name = "BtnBuscarPaciente"
		Me.BtnBuscarPaciente.Size = New System.Drawing.Size(30, 30)
		Me.BtnBuscarPaciente.TabIndex = 33
		Me.ToolTip1.SetToolTip(Me.BtnBuscarPaciente, "Buscar paciente para añadir  a la agenda")
		Me.BtnBuscarPaciente.UseVisualStyleBackColor = False
		'
		'BtnAlmanaque
		'
		Me.BtnAlmanaque.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnAlmanaque.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnAlmanaque.Image = CType(resources.GetObject("BtnAlmanaque.Image"), System.Drawing.Image)
		Me.BtnAlmanaque.Location = New System.Drawing.Point(1122, 5)
		Me.BtnAlmanaque.Name = "BtnAlmanaque"
		Me.BtnAlmanaque.Size = New System.Drawing.Size(30, 30)
		Me.BtnAlmanaque.TabIndex = 25
		Me.ToolTip1.SetToolTip(Me.BtnAlmanaque, "Almanaque para selecionar otro dia")
		Me.BtnAlmanaque.UseVisualStyleBackColor = False
		'
		'BtnProximoPaciente
		'
		Me.BtnProximoPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnProximoPaciente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnProximoPaciente.Image = CType(resources.GetObject("BtnProximoPaciente.Image"), System.Drawing.Image)
		Me.BtnProximoPaciente.Location = New System.Drawing.Point(1122, 364)
		Me.BtnProximoPaciente.Name = "BtnProximoPaciente"
		Me.BtnProximoPaciente.Size = New System.Drawing.Size(30, 30)
		Me.BtnProximoPaciente.TabIndex = 35
		Me.ToolTip1.SetToolTip(Me.BtnProximoPaciente, "Poner como Próximo Paciente para consulta")
		Me.BtnProximoPaciente.UseVisualStyleBackColor = False
		Me.BtnProximoPaciente.Visible = False
		'
		'BtnDiaMas
		'
		Me.BtnDiaMas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnDiaMas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnDiaMas.Image = CType(resources.GetObject("BtnDiaMas.Image"), System.Drawing.Image)
		Me.BtnDiaMas.Location = New System.Drawing.Point(1087, 5)
		Me.BtnDiaMas.Name = "BtnDiaMas"
		Me.BtnDiaMas.Size = New System.Drawing.Size(30, 30)
		Me.BtnDiaMas.TabIndex = 14
		Me.ToolTip1.SetToolTip(Me.BtnDiaMas, "Avanza un día")
		Me.BtnDiaMas.UseVisualStyleBackColor = False
		'
		'BtnDiaMenos
		'
		Me.BtnDiaMenos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnDiaMenos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnDiaMenos.Image = CType(resources.GetObject("BtnDiaMenos.Image"), System.Drawing.Image)
		Me.BtnDiaMenos.Location = New System.Drawing.Point(1021, 5)
		Me.BtnDiaMenos.Name = "BtnDiaMenos"
		Me.BtnDiaMenos.Size = New System.Drawing.Size(30, 30)
		Me.BtnDiaMenos.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.BtnDiaMenos, "Retocede un día")
		Me.BtnDiaMenos.UseVisualStyleBackColor = False
		'
		'BtnDiaHoy
		'
		Me.BtnDiaHoy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnDiaHoy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnDiaHoy.Image = CType(resources.GetObject("BtnDiaHoy.Image"), System.Drawing.Image)
		Me.BtnDiaHoy.Location = New System.Drawing.Point(1054, 5)
		Me.BtnDiaHoy.Name = "BtnDiaHoy"
		Me.BtnDiaHoy.Size = New System.Drawing.Size(30, 30)
		Me.BtnDiaHoy.TabIndex = 49
		Me.ToolTip1.SetToolTip(Me.BtnDiaHoy, "Hoy. Muestra la agenda de Hoy.")
		Me.BtnDiaHoy.UseVisualStyleBackColor = False
		'
		'BtnVisitas
		'
		Me.BtnVisitas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnVisitas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnVisitas.Image = CType(resources.GetObject("BtnVisitas.Image"), System.Drawing.Image)
		Me.BtnVisitas.Location = New System.Drawing.Point(1122, 199)
		Me.BtnVisitas.Name = "BtnVisitas"
		Me.BtnVisitas.Size = New System.Drawing.Size(30, 30)
		Me.BtnVisitas.TabIndex = 51
		Me.ToolTip1.SetToolTip(Me.BtnVisitas, "Visitas del paciente")
		Me.BtnVisitas.UseVisualStyleBackColor = False
		'
		'BtnSMS
		'
		Me.BtnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnSMS.Image = CType(resources.GetObject("BtnSMS.Image"), System.Drawing.Image)
		Me.BtnSMS.Location = New System.Drawing.Point(1122, 436)
		Me.BtnSMS.Name = "BtnSMS"
		Me.BtnSMS.Size = New System.Drawing.Size(30, 30)
		Me.BtnSMS.TabIndex = 55
		Me.ToolTip1.SetToolTip(Me.BtnSMS, "Envia SMS recordatorio citas")
		Me.BtnSMS.UseVisualStyleBackColor = False
		'
		'BtnFranja1
		'
		Me.BtnFranja1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnFranja1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnFranja1.Location = New System.Drawing.Point(1122, 39)
		Me.BtnFranja1.Name = "BtnFranja1"
		Me.BtnFranja1.Size = New System.Drawing.Size(30, 30)
		Me.BtnFranja1.TabIndex = 28
		Me.BtnFranja1.Text = "1"
		Me.BtnFranja1.UseVisualStyleBackColor = False
		'
		'BtnFranja2
		'
		Me.BtnFranja2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnFranja2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnFranja2.Location = New System.Drawing.Point(1122, 71)
		Me.BtnFranja2.Name = "BtnFranja2"
		Me.BtnFranja2.Size = New System.Drawing.Size(30, 30)
		Me.BtnFranja2.TabIndex = 29
		Me.BtnFranja2.Text = "2"
		Me.BtnFranja2.UseVisualStyleBackColor = False
		'
		'LabLibres
		'
		Me.LabLibres.Location = New System.Drawing.Point(1, 133)
		Me.LabLibres.Name = "LabLibres"
		Me.LabLibres.Size = New System.Drawing.Size(84, 16)
		Me.LabLibres.TabIndex = 17
		Me.LabLibres.Text = "Libres:"
		Me.LabLibres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabOcupadas
		'
		Me.LabOcupadas.Location = New System.Drawing.Point(1, 149)
		Me.LabOcupadas.Name = "LabOcupadas"
		Me.LabOcupadas.Size = New System.Drawing.Size(84, 16)
		Me.LabOcupadas.TabIndex = 18
		Me.LabOcupadas.Text = "Ocupadas:"
		Me.LabOcupadas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabEsperando
		'
		Me.LabEsperando.Location = New System.Drawing.Point(1, 165)
		Me.LabEsperando.Name = "LabEsperando"
		Me.LabEsperando.Size = New System.Drawing.Size(84, 16)
		Me.LabEsperando.TabIndex = 19
		Me.LabEsperando.Text = "Esperando:"
		Me.LabEsperando.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabPaciente
		'
		Me.LabPaciente.AutoSize = True
		Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabPaciente.ForeColor = System.Drawing.Color.Red
		Me.LabPaciente.Location = New System.Drawing.Point(120, 3)
		Me.LabPaciente.Name = "LabPaciente"
		Me.LabPaciente.Size = New System.Drawing.Size(88, 18)
		Me.LabPaciente.TabIndex = 20
		Me.LabPaciente.Text = "Paciente..."
		'
		'ContextMenuYaCitado
		'
		Me.ContextMenuYaCitado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerFiliacionToolStripMenuItem, Me.ToolStripSeparator1, Me.MenCortarCita, Me.MenCopiarCita, Me.MenPegarCita, Me.ToolStripSeparator3, Me.MenAnularCita, Me.ToolStripSeparator2, Me.NoHaLlegadoAúnToolStripMenuItem, Me.PonerEnSalaDeEsperaToolStripMenuItem, Me.PasarAConsultaToolStripMenuItem, Me.PendienteDeCobroToolStripMenuItem, Me.CobradoToolStripMenuItem, Me.ToolStripSeparator5, Me.EnviarSMSToolStripMenuItem})
		Me.ContextMenuYaCitado.Name = "ContextMenuStrip1"
		Me.ContextMenuYaCitado.Size = New System.Drawing.Size(199, 270)
		'
		'VerFiliacionToolStripMenuItem
		'
		Me.VerFiliacionToolStripMenuItem.Image = CType(resources.GetObject("VerFiliacionToolStripMenuItem.Image"), System.Drawing.Image)
		Me.VerFiliacionToolStripMenuItem.Name = "VerFiliacionToolStripMenuItem"
		Me.VerFiliacionToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.VerFiliacionToolStripMenuItem.Text = "Ver Filiación"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
		'
		'MenCortarCita
		'
		Me.MenCortarCita.Image = CType(resources.GetObject("MenCortarCita.Image"), System.Drawing.Image)
		Me.MenCortarCita.Name = "MenCortarCita"
		Me.MenCortarCita.Size = New System.Drawing.Size(198, 22)
		Me.MenCortarCita.Text = "Cortar Cita"
		'
		'MenCopiarCita
		'
		Me.MenCopiarCita.Image = CType(resources.GetObject("MenCopiarCita.Image"), System.Drawing.Image)
		Me.MenCopiarCita.Name = "MenCopiarCita"
		Me.MenCopiarCita.Size = New System.Drawing.Size(198, 22)
		Me.MenCopiarCita.Text = "Copiar Cita"
		'
		'MenPegarCita
		'
		Me.MenPegarCita.Image = CType(resources.GetObject("MenPegarCita.Image"), System.Drawing.Image)
		Me.MenPegarCita.Name = "MenPegarCita"
		Me.MenPegarCita.Size = New System.Drawing.Size(198, 22)
		Me.MenPegarCita.Text = "Pegar Cita"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
		'
		'MenAnularCita
		'
		Me.MenAnularCita.Image = CType(resources.GetObject("MenAnularCita.Image"), System.Drawing.Image)
		Me.MenAnularCita.Name = "MenAnularCita"
		Me.MenAnularCita.Size = New System.Drawing.Size(198, 22)
		Me.MenAnularCita.Text = "Anular Cita"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
		'
		'NoHaLlegadoAúnToolStripMenuItem
		'
		Me.NoHaLlegadoAúnToolStripMenuItem.Image = CType(resources.GetObject("NoHaLlegadoAúnToolStripMenuItem.Image"), System.Drawing.Image)
		Me.NoHaLlegadoAúnToolStripMenuItem.Name = "NoHaLlegadoAúnToolStripMenuItem"
		Me.NoHaLlegadoAúnToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.NoHaLlegadoAúnToolStripMenuItem.Text = "No ha llegado aún"
		'
		'PonerEnSalaDeEsperaToolStripMenuItem
		'
		Me.PonerEnSalaDeEsperaToolStripMenuItem.Image = CType(resources.GetObject("PonerEnSalaDeEsperaToolStripMenuItem.Image"), System.Drawing.Image)
		Me.PonerEnSalaDeEsperaToolStripMenuItem.Name = "PonerEnSalaDeEsperaToolStripMenuItem"
		Me.PonerEnSalaDeEsperaToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.PonerEnSalaDeEsperaToolStripMenuItem.Text = "Poner en Sala de espera"
		'
		'PasarAConsultaToolStripMenuItem
		'
		Me.PasarAConsultaToolStripMenuItem.Image = CType(resources.GetObject("PasarAConsultaToolStripMenuItem.Image"), System.Drawing.Image)
		Me.PasarAConsultaToolStripMenuItem.Name = "PasarAConsultaToolStripMenuItem"
		Me.PasarAConsultaToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.PasarAConsultaToolStripMenuItem.Text = "Pasar a Consulta"
		'
		'PendienteDeCobroToolStripMenuItem
		'
		Me.PendienteDeCobroToolStripMenuItem.Image = CType(resources.GetObject("PendienteDeCobroToolStripMenuItem.Image"), System.Drawing.Image)
		Me.PendienteDeCobroToolStripMenuItem.Name = "PendienteDeCobroToolStripMenuItem"
		Me.PendienteDeCobroToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.PendienteDeCobroToolStripMenuItem.Text = "Cobrar"
		'
		'CobradoToolStripMenuItem
		'
		Me.CobradoToolStripMenuItem.Image = CType(resources.GetObject("CobradoToolStripMenuItem.Image"), System.Drawing.Image)
		Me.CobradoToolStripMenuItem.Name = "CobradoToolStripMenuItem"
		Me.CobradoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.CobradoToolStripMenuItem.Text = "Cobrado"
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(195, 6)
		'
		'EnviarSMSToolStripMenuItem
		'
		Me.EnviarSMSToolStripMenuItem.Image = CType(resources.GetObject("EnviarSMSToolStripMenuItem.Image"), System.Drawing.Image)
		Me.EnviarSMSToolStripMenuItem.Name = "EnviarSMSToolStripMenuItem"
		Me.EnviarSMSToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
		Me.EnviarSMSToolStripMenuItem.Text = "Enviar SMS"
		'
		'LisSubAgendas
		'
		Me.LisSubAgendas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LisSubAgendas.FormattingEnabled = True
		Me.LisSubAgendas.ItemHeight = 16
		Me.LisSubAgendas.Location = New System.Drawing.Point(6, 57)
		Me.LisSubAgendas.Name = "LisSubAgendas"
		Me.LisSubAgendas.Size = New System.Drawing.Size(109, 66)
		Me.LisSubAgendas.TabIndex = 21
		'
		'LisDisponibles
		'
		Me.LisDisponibles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LisDisponibles.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
		Me.LisDisponibles.FormattingEnabled = True
		Me.LisDisponibles.ItemHeight = 15
		Me.LisDisponibles.Location = New System.Drawing.Point(6, 215)
		Me.LisDisponibles.MultiColumn = True
		Me.LisDisponibles.Name = "LisDisponibles"
		Me.LisDisponibles.Size = New System.Drawing.Size(109, 287)
		Me.LisDisponibles.TabIndex = 22
		'
		'LabeHuecosLibres
		'
		Me.LabeHuecosLibres.BackColor = System.Drawing.Color.SteelBlue
		Me.LabeHuecosLibres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LabeHuecosLibres.ForeColor = System.Drawing.Color.White
		Me.LabeHuecosLibres.Location = New System.Drawing.Point(6, 196)
		Me.LabeHuecosLibres.Name = "LabeHuecosLibres"
		Me.LabeHuecosLibres.Size = New System.Drawing.Size(109, 20)
		Me.LabeHuecosLibres.TabIndex = 23
		Me.LabeHuecosLibres.Text = "Huecos Libres"
		Me.LabeHuecosLibres.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LabAgendas
		'
		Me.LabAgendas.BackColor = System.Drawing.Color.SteelBlue
		Me.LabAgendas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LabAgendas.ForeColor = System.Drawing.Color.White
		Me.LabAgendas.Location = New System.Drawing.Point(6, 38)
		Me.LabAgendas.Name = "LabAgendas"
		Me.LabAgendas.Size = New System.Drawing.Size(109, 20)
		Me.LabAgendas.TabIndex = 24
		Me.LabAgendas.Text = "Agendas"
		Me.LabAgendas.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'TexBuscar
		'
		Me.TexBuscar.Location = New System.Drawing.Point(5, 3)
		Me.TexBuscar.Name = "TexBuscar"
		Me.TexBuscar.Size = New System.Drawing.Size(109, 22)
		Me.TexBuscar.TabIndex = 26
		'
		'LabBuscar
		'
		Me.LabBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.LabBuscar.Location = New System.Drawing.Point(1, 520)
		Me.LabBuscar.Name = "LabBuscar"
		Me.LabBuscar.Size = New System.Drawing.Size(64, 18)
		Me.LabBuscar.TabIndex = 27
		Me.LabBuscar.Text = "Buscar"
		Me.LabBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'BtnFranja3
		'
		Me.BtnFranja3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnFranja3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnFranja3.Location = New System.Drawing.Point(1122, 103)
		Me.BtnFranja3.Name = "BtnFranja3"
		Me.BtnFranja3.Size = New System.Drawing.Size(30, 30)
		Me.BtnFranja3.TabIndex = 30
		Me.BtnFranja3.Text = "3"
		Me.BtnFranja3.UseVisualStyleBackColor = False
		'
		'LabHoy
		'
		Me.LabHoy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LabHoy.AutoSize = True
		Me.LabHoy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabHoy.ForeColor = System.Drawing.Color.Teal
		Me.LabHoy.Location = New System.Drawing.Point(935, 8)
		Me.LabHoy.Name = "LabHoy"
		Me.LabHoy.Size = New System.Drawing.Size(47, 24)
		Me.LabHoy.TabIndex = 31
		Me.LabHoy.Text = "Hoy"
		Me.LabHoy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.LabHoy.Visible = False
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Panel1.Controls.Add(Me.TexBuscar)
		Me.Panel1.Controls.Add(Me.LabPaciente)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel1.Location = New System.Drawing.Point(0, 538)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(1156, 28)
		Me.Panel1.TabIndex = 32
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "CheckOff.ico")
		Me.ImageList1.Images.SetKeyName(1, "Check1.ico")
		Me.ImageList1.Images.SetKeyName(2, "Check2.ico")
		Me.ImageList1.Images.SetKeyName(3, "Check3.ico")
		Me.ImageList1.Images.SetKeyName(4, "Check4.ico")
		'
		'PanRepetidos
		'
		Me.PanRepetidos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.PanRepetidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PanRepetidos.Controls.Add(Me.BtnNuevo)
		Me.PanRepetidos.Controls.Add(Me.LabNuevoPaciente)
		Me.PanRepetidos.Controls.Add(Me.LabSelecionePaciente)
		Me.PanRepetidos.Controls.Add(Me.LabPacienteRepetido)
		Me.PanRepetidos.Controls.Add(Me.BtnCancelar)
		Me.PanRepetidos.Controls.Add(Me.BtnAceptar)
		Me.PanRepetidos.Controls.Add(Me.LabHayVarios)
		Me.PanRepetidos.Controls.Add(Me.DGV2)
		Me.PanRepetidos.Location = New System.Drawing.Point(353, 24)
		Me.PanRepetidos.Name = "PanRepetidos"
		Me.PanRepetidos.Size = New System.Drawing.Size(576, 487)
		Me.PanRepetidos.TabIndex = 41
		Me.PanRepetidos.Visible = False
		'
		'BtnNuevo
		'
		Me.BtnNuevo.BackColor = System.Drawing.SystemColors.Control
		Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
		Me.BtnNuevo.Location = New System.Drawing.Point(342, 436)
		Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnNuevo.Name = "BtnNuevo"
		Me.BtnNuevo.Size = New System.Drawing.Size(100, 42)
		Me.BtnNuevo.TabIndex = 48
		Me.BtnNuevo.TabStop = False
		Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnNuevo.UseVisualStyleBackColor = False
		'
		'LabNuevoPaciente
		'
		Me.LabNuevoPaciente.AutoSize = True
		Me.LabNuevoPaciente.ForeColor = System.Drawing.Color.Maroon
		Me.LabNuevoPaciente.Location = New System.Drawing.Point(12, 449)
		Me.LabNuevoPaciente.Name = "LabNuevoPaciente"
		Me.LabNuevoPaciente.Size = New System.Drawing.Size(325, 16)
		Me.LabNuevoPaciente.TabIndex = 47
		Me.LabNuevoPaciente.Text = "Ó pulse el botón Nuevo para crear un nuevo paciente"
		'
		'LabSelecionePaciente
		'
		Me.LabSelecionePaciente.AutoSize = True
		Me.LabSelecionePaciente.ForeColor = System.Drawing.Color.Maroon
		Me.LabSelecionePaciente.Location = New System.Drawing.Point(91, 389)
		Me.LabSelecionePaciente.Name = "LabSelecionePaciente"
		Me.LabSelecionePaciente.Size = New System.Drawing.Size(360, 16)
		Me.LabSelecionePaciente.TabIndex = 46
		Me.LabSelecionePaciente.Text = "Seleccione el paciente que desea y pulse el botón Aceptar"
		'
		'LabPacienteRepetido
		'
		Me.LabPacienteRepetido.AutoSize = True
		Me.LabPacienteRepetido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabPacienteRepetido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.LabPacienteRepetido.Location = New System.Drawing.Point(291, 16)
		Me.LabPacienteRepetido.Name = "LabPacienteRepetido"
		Me.LabPacienteRepetido.Size = New System.Drawing.Size(26, 16)
		Me.LabPacienteRepetido.TabIndex = 45
		Me.LabPacienteRepetido.Text = "XX"
		'
		'BtnCancelar
		'
		Me.BtnCancelar.BackColor = System.Drawing.SystemColors.Control
		Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
		Me.BtnCancelar.Location = New System.Drawing.Point(467, 434)
		Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnCancelar.Name = "BtnCancelar"
		Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
		Me.BtnCancelar.TabIndex = 44
		Me.BtnCancelar.TabStop = False
		Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnCancelar.UseVisualStyleBackColor = False
		'
		'BtnAceptar
		'
		Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
		Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
		Me.BtnAceptar.Location = New System.Drawing.Point(467, 376)
		Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnAceptar.Name = "BtnAceptar"
		Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
		Me.BtnAceptar.TabIndex = 43
		Me.BtnAceptar.TabStop = False
		Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnAceptar.UseVisualStyleBackColor = False
		'
		'LabHayVarios
		'
		Me.LabHayVarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.LabHayVarios.ForeColor = System.Drawing.Color.Maroon
		Me.LabHayVarios.Location = New System.Drawing.Point(12, 16)
		Me.LabHayVarios.Name = "LabHayVarios"
		Me.LabHayVarios.Size = New System.Drawing.Size(273, 16)
		Me.LabHayVarios.TabIndex = 42
		Me.LabHayVarios.Text = "Hay varios pacientes que coinciden con.."
		'
		'DGV2
		'
		Me.DGV2.AllowUserToAddRows = False
		Me.DGV2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nif, Me.FechaN, Me.movil, Me.Telefono, Me.nombre, Me.cp})
		Me.DGV2.EnableHeadersVisualStyles = False
		Me.DGV2.Location = New System.Drawing.Point(12, 56)
		Me.DGV2.Name = "DGV2"
		Me.DGV2.ReadOnly = True
		Me.DGV2.RowHeadersVisible = False
		Me.DGV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DGV2.Size = New System.Drawing.Size(555, 313)
		Me.DGV2.TabIndex = 41
		'
		'nif
		'
		Me.nif.HeaderText = "DNI"
		Me.nif.Name = "nif"
		Me.nif.ReadOnly = True
		'
		'FechaN
		'
		Me.FechaN.HeaderText = "F. Nacimiento"
		Me.FechaN.Name = "FechaN"
		Me.FechaN.ReadOnly = True
		'
		'movil
		'
		Me.movil.HeaderText = "Movil"
		Me.movil.Name = "movil"
		Me.movil.ReadOnly = True
		'
		'Telefono
		'
		Me.Telefono.HeaderText = "Telefono"
		Me.Telefono.Name = "Telefono"
		Me.Telefono.ReadOnly = True
		Me.Telefono.Width = 240
		'
		'nombre
		'
		Me.nombre.HeaderText = "nombre"
		Me.nombre.Name = "nombre"
		Me.nombre.ReadOnly = True
		Me.nombre.Visible = False
		'
		'cp
		'
		Me.cp.HeaderText = "cp"
		Me.cp.Name = "cp"
		Me.cp.ReadOnly = True
		Me.cp.Visible = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 400
		'
		'PanUnMomento
		'
		Me.PanUnMomento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.PanUnMomento.Controls.Add(Me.Label8)
		Me.PanUnMomento.Location = New System.Drawing.Point(189, 378)
		Me.PanUnMomento.Name = "PanUnMomento"
		Me.PanUnMomento.Size = New System.Drawing.Size(257, 43)
		Me.PanUnMomento.TabIndex = 43
		Me.PanUnMomento.Visible = False
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(70, 7)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(113, 20)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "Un momento..."
		'
		'PanMarcarComo
		'
		Me.PanMarcarComo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PanMarcarComo.Controls.Add(Me.rbEnfermo)
		Me.PanMarcarComo.Controls.Add(Me.rbCongreso)
		Me.PanMarcarComo.Controls.Add(Me.rbFestivo)
		Me.PanMarcarComo.Controls.Add(Me.rbComer)
		Me.PanMarcarComo.Controls.Add(Me.rbNoCitar)
		Me.PanMarcarComo.Controls.Add(Me.PicLogoMarcarComo)
		Me.PanMarcarComo.Controls.Add(Me.LabMarcarComo)
		Me.PanMarcarComo.Controls.Add(Me.LabMarcarComoTitulo)
		Me.PanMarcarComo.Controls.Add(Me.BtnMarcarTodoMotivo)
		Me.PanMarcarComo.Controls.Add(Me.LabMotivo)
		Me.PanMarcarComo.Controls.Add(Me.TexMarcarComoMotivo)
		Me.PanMarcarComo.Controls.Add(Me.BtnMarcarComo)
		Me.PanMarcarComo.Controls.Add(Me.BtnCancelarMarcarComo)
		Me.PanMarcarComo.Controls.Add(Me.BtnAceptarMarcarComo)
		Me.PanMarcarComo.Controls.Add(Me.TexMarcarComo)
		Me.PanMarcarComo.Location = New System.Drawing.Point(154, 149)
		Me.PanMarcarComo.Name = "PanMarcarComo"
		Me.PanMarcarComo.Size = New System.Drawing.Size(485, 294)
		Me.PanMarcarComo.TabIndex = 44
		Me.PanMarcarComo.Visible = False
		'
		'rbEnfermo
		'
		Me.rbEnfermo.AutoSize = True
		Me.rbEnfermo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbEnfermo.Location = New System.Drawing.Point(224, 182)
		Me.rbEnfermo.Name = "rbEnfermo"
		Me.rbEnfermo.Size = New System.Drawing.Size(86, 19)
		Me.rbEnfermo.TabIndex = 58
		Me.rbEnfermo.TabStop = True
		Me.rbEnfermo.Text = "ENFERMO"
		Me.rbEnfermo.UseVisualStyleBackColor = True
		'
		'rbCongreso
		'
		Me.rbCongreso.AutoSize = True
		Me.rbCongreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbCongreso.Location = New System.Drawing.Point(119, 182)
		Me.rbCongreso.Name = "rbCongreso"
		Me.rbCongreso.Size = New System.Drawing.Size(94, 19)
		Me.rbCongreso.TabIndex = 57
		Me.rbCongreso.TabStop = True
		Me.rbCongreso.Text = "CONGRESO"
		Me.rbCongreso.UseVisualStyleBackColor = True
		'
		'rbFestivo
		'
		Me.rbFestivo.AutoSize = True
		Me.rbFestivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbFestivo.Location = New System.Drawing.Point(319, 88)
		Me.rbFestivo.Name = "rbFestivo"
		Me.rbFestivo.Size = New System.Drawing.Size(74, 19)
		Me.rbFestivo.TabIndex = 56
		Me.rbFestivo.TabStop = True
		Me.rbFestivo.Text = "FESTIVO"
		Me.rbFestivo.UseVisualStyleBackColor = True
		'
		'rbComer
		'
		Me.rbComer.AutoSize = True
		Me.rbComer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbComer.Location = New System.Drawing.Point(224, 86)
		Me.rbComer.Name = "rbComer"
		Me.rbComer.Size = New System.Drawing.Size(70, 19)
		Me.rbComer.TabIndex = 55
		Me.rbComer.TabStop = True
		Me.rbComer.Text = "COMER"
		Me.rbComer.UseVisualStyleBackColor = True
		'
		'rbNoCitar
		'
		Me.rbNoCitar.AutoSize = True
		Me.rbNoCitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbNoCitar.Location = New System.Drawing.Point(119, 86)
		Me.rbNoCitar.Name = "rbNoCitar"
		Me.rbNoCitar.Size = New System.Drawing.Size(80, 19)
		Me.rbNoCitar.TabIndex = 54
		Me.rbNoCitar.TabStop = True
		Me.rbNoCitar.Text = "NO CITAR"
		Me.rbNoCitar.UseVisualStyleBackColor = True
		'
		'PicLogoMarcarComo
		'
		Me.PicLogoMarcarComo.BackColor = System.Drawing.Color.SteelBlue
		Me.PicLogoMarcarComo.Image = CType(resources.GetObject("PicLogoMarcarComo.Image"), System.Drawing.Image)
		Me.PicLogoMarcarComo.Location = New System.Drawing.Point(0, 0)
		Me.PicLogoMarcarComo.Name = "PicLogoMarcarComo"
		Me.PicLogoMarcarComo.Size = New System.Drawing.Size(22, 23)
		Me.PicLogoMarcarComo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.PicLogoMarcarComo.TabIndex = 53
		Me.PicLogoMarcarComo.TabStop = False
		'
		'LabMarcarComo
		'
		Me.LabMarcarComo.Location = New System.Drawing.Point(6, 57)
		Me.LabMarcarComo.Name = "LabMarcarComo"
		Me.LabMarcarComo.Size = New System.Drawing.Size(107, 16)
		Me.LabMarcarComo.TabIndex = 52
		Me.LabMarcarComo.Text = "Marcar como"
		Me.LabMarcarComo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabMarcarComoTitulo
		'
		Me.LabMarcarComoTitulo.BackColor = System.Drawing.Color.SteelBlue
		Me.LabMarcarComoTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabMarcarComoTitulo.ForeColor = System.Drawing.Color.White
		Me.LabMarcarComoTitulo.Location = New System.Drawing.Point(17, 0)
		Me.LabMarcarComoTitulo.Name = "LabMarcarComoTitulo"
		Me.LabMarcarComoTitulo.Size = New System.Drawing.Size(467, 23)
		Me.LabMarcarComoTitulo.TabIndex = 51
		Me.LabMarcarComoTitulo.Text = " Marcar como..."
		Me.LabMarcarComoTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'BtnMarcarTodoMotivo
		'
		Me.BtnMarcarTodoMotivo.Image = CType(resources.GetObject("BtnMarcarTodoMotivo.Image"), System.Drawing.Image)
		Me.BtnMarcarTodoMotivo.Location = New System.Drawing.Point(375, 143)
		Me.BtnMarcarTodoMotivo.Name = "BtnMarcarTodoMotivo"
		Me.BtnMarcarTodoMotivo.Size = New System.Drawing.Size(28, 28)
		Me.BtnMarcarTodoMotivo.TabIndex = 50
		Me.BtnMarcarTodoMotivo.UseVisualStyleBackColor = True
		'
		'LabMotivo
		'
		Me.LabMotivo.Location = New System.Drawing.Point(3, 149)
		Me.LabMotivo.Name = "LabMotivo"
		Me.LabMotivo.Size = New System.Drawing.Size(110, 16)
		Me.LabMotivo.TabIndex = 49
		Me.LabMotivo.Text = "Motivo"
		Me.LabMotivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TexMarcarComoMotivo
		'
		Me.TexMarcarComoMotivo.Location = New System.Drawing.Point(119, 146)
		Me.TexMarcarComoMotivo.MaxLength = 25
		Me.TexMarcarComoMotivo.Name = "TexMarcarComoMotivo"
		Me.TexMarcarComoMotivo.Size = New System.Drawing.Size(250, 22)
		Me.TexMarcarComoMotivo.TabIndex = 1
		'
		'BtnMarcarComo
		'
		Me.BtnMarcarComo.Image = CType(resources.GetObject("BtnMarcarComo.Image"), System.Drawing.Image)
		Me.BtnMarcarComo.Location = New System.Drawing.Point(409, 51)
		Me.BtnMarcarComo.Name = "BtnMarcarComo"
		Me.BtnMarcarComo.Size = New System.Drawing.Size(28, 28)
		Me.BtnMarcarComo.TabIndex = 47
		Me.BtnMarcarComo.UseVisualStyleBackColor = True
		'
		'BtnCancelarMarcarComo
		'
		Me.BtnCancelarMarcarComo.Image = CType(resources.GetObject("BtnCancelarMarcarComo.Image"), System.Drawing.Image)
		Me.BtnCancelarMarcarComo.Location = New System.Drawing.Point(262, 238)
		Me.BtnCancelarMarcarComo.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnCancelarMarcarComo.Name = "BtnCancelarMarcarComo"
		Me.BtnCancelarMarcarComo.Size = New System.Drawing.Size(100, 42)
		Me.BtnCancelarMarcarComo.TabIndex = 3
		Me.BtnCancelarMarcarComo.TabStop = False
		Me.BtnCancelarMarcarComo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnCancelarMarcarComo.UseVisualStyleBackColor = True
		'
		'BtnAceptarMarcarComo
		'
		Me.BtnAceptarMarcarComo.Image = CType(resources.GetObject("BtnAceptarMarcarComo.Image"), System.Drawing.Image)
		Me.BtnAceptarMarcarComo.Location = New System.Drawing.Point(370, 238)
		Me.BtnAceptarMarcarComo.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnAceptarMarcarComo.Name = "BtnAceptarMarcarComo"
		Me.BtnAceptarMarcarComo.Size = New System.Drawing.Size(100, 42)
		Me.BtnAceptarMarcarComo.TabIndex = 2
		Me.BtnAceptarMarcarComo.TabStop = False
		Me.BtnAceptarMarcarComo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnAceptarMarcarComo.UseVisualStyleBackColor = True
		'
		'TexMarcarComo
		'
		Me.TexMarcarComo.Location = New System.Drawing.Point(119, 54)
		Me.TexMarcarComo.Name = "TexMarcarComo"
		Me.TexMarcarComo.Size = New System.Drawing.Size(284, 22)
		Me.TexMarcarComo.TabIndex = 0
		'
		'ContextMenuCitarMulti
		'
		Me.ContextMenuCitarMulti.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenCitarMulti, Me.MenBorrarMulti, Me.MenMarcarComoMulti})
		Me.ContextMenuCitarMulti.Name = "ContextMenuStrip2"
		Me.ContextMenuCitarMulti.Size = New System.Drawing.Size(155, 70)
		'
		'MenCitarMulti
		'
		Me.MenCitarMulti.Image = CType(resources.GetObject("MenCitarMulti.Image"), System.Drawing.Image)
		Me.MenCitarMulti.Name = "MenCitarMulti"
		Me.MenCitarMulti.Size = New System.Drawing.Size(154, 22)
		Me.MenCitarMulti.Text = "Citar..."
		'
		'MenBorrarMulti
		'
		Me.MenBorrarMulti.Image = CType(resources.GetObject("MenBorrarMulti.Image"), System.Drawing.Image)
		Me.MenBorrarMulti.Name = "MenBorrarMulti"
		Me.MenBorrarMulti.Size = New System.Drawing.Size(154, 22)
		Me.MenBorrarMulti.Text = "Borrar..."
		'
		'MenMarcarComoMulti
		'
		Me.MenMarcarComoMulti.Image = CType(resources.GetObject("MenMarcarComoMulti.Image"), System.Drawing.Image)
		Me.MenMarcarComoMulti.Name = "MenMarcarComoMulti"
		Me.MenMarcarComoMulti.Size = New System.Drawing.Size(154, 22)
		Me.MenMarcarComoMulti.Text = "Marcar como..."
		'
		'ContextMenuCitarUno
		'
		Me.ContextMenuCitarUno.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenCitarUno, Me.MenBorrarUno, Me.MenMarcarUno, Me.ToolStripSeparator4, Me.MenPegarCitaUno})
		Me.ContextMenuCitarUno.Name = "ContextMenuStrip2"
		Me.ContextMenuCitarUno.Size = New System.Drawing.Size(146, 98)
		'
		'MenCitarUno
		'
		Me.MenCitarUno.Image = CType(resources.GetObject("MenCitarUno.Image"), System.Drawing.Image)
		Me.MenCitarUno.Name = "MenCitarUno"
		Me.MenCitarUno.Size = New System.Drawing.Size(145, 22)
		Me.MenCitarUno.Text = "Citar"
		'
		'MenBorrarUno
		'
		Me.MenBorrarUno.Image = CType(resources.GetObject("MenBorrarUno.Image"), System.Drawing.Image)
		Me.MenBorrarUno.Name = "MenBorrarUno"
		Me.MenBorrarUno.Size = New System.Drawing.Size(145, 22)
		Me.MenBorrarUno.Text = "Borrar"
		'
		'MenMarcarUno
		'
		Me.MenMarcarUno.Image = CType(resources.GetObject("MenMarcarUno.Image"), System.Drawing.Image)
		Me.MenMarcarUno.Name = "MenMarcarUno"
		Me.MenMarcarUno.Size = New System.Drawing.Size(145, 22)
		Me.MenMarcarUno.Text = "Marcar como"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(142, 6)
		'
		'MenPegarCitaUno
		'
		Me.MenPegarCitaUno.Image = CType(resources.GetObject("MenPegarCitaUno.Image"), System.Drawing.Image)
		Me.MenPegarCitaUno.Name = "MenPegarCitaUno"
		Me.MenPegarCitaUno.Size = New System.Drawing.Size(145, 22)
		Me.MenPegarCitaUno.Text = "Pegar Cita"
		'
		'CheVerTodo
		'
		Me.CheVerTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CheVerTodo.AutoSize = True
		Me.CheVerTodo.Location = New System.Drawing.Point(1129, 241)
		Me.CheVerTodo.Name = "CheVerTodo"
		Me.CheVerTodo.Size = New System.Drawing.Size(15, 14)
		Me.CheVerTodo.TabIndex = 50
		Me.CheVerTodo.UseVisualStyleBackColor = True
		Me.CheVerTodo.Visible = False
		'
		'PanFacturado
		'
		Me.PanFacturado.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.PanFacturado.Controls.Add(Me.LabBrinoLix)
		Me.PanFacturado.Controls.Add(Me.BtnCerrarFacturado)
		Me.PanFacturado.Location = New System.Drawing.Point(274, 7)
		Me.PanFacturado.Name = "PanFacturado"
		Me.PanFacturado.Size = New System.Drawing.Size(571, 140)
		Me.PanFacturado.TabIndex = 52
		Me.PanFacturado.Visible = False
		'
		'LabBrinoLix
		'
		Me.LabBrinoLix.AutoSize = True
		Me.LabBrinoLix.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabBrinoLix.Location = New System.Drawing.Point(65, 37)
		Me.LabBrinoLix.Name = "LabBrinoLix"
		Me.LabBrinoLix.Size = New System.Drawing.Size(432, 20)
		Me.LabBrinoLix.TabIndex = 4
		Me.LabBrinoLix.Text = "NorbeBex ha sido lanzado. Pulse botón Aceptar"
		'
		'BtnCerrarFacturado
		'
		Me.BtnCerrarFacturado.BackColor = System.Drawing.SystemColors.Control
		Me.BtnCerrarFacturado.Image = CType(resources.GetObject("BtnCerrarFacturado.Image"), System.Drawing.Image)
		Me.BtnCerrarFacturado.Location = New System.Drawing.Point(236, 72)
		Me.BtnCerrarFacturado.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnCerrarFacturado.Name = "BtnCerrarFacturado"
		Me.BtnCerrarFacturado.Size = New System.Drawing.Size(100, 42)
		Me.BtnCerrarFacturado.TabIndex = 3
		Me.BtnCerrarFacturado.TabStop = False
		Me.BtnCerrarFacturado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.BtnCerrarFacturado.UseVisualStyleBackColor = False
		'
		'DGVsms
		'
		Me.DGVsms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DGVsms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombreSMS, Me.movilSMS, Me.mensajeSMS})
		Me.DGVsms.Location = New System.Drawing.Point(26, 321)
		Me.DGVsms.Name = "DGVsms"
		Me.DGVsms.Size = New System.Drawing.Size(376, 150)
		Me.DGVsms.TabIndex = 54
		Me.DGVsms.Visible = False
		'
		'nombreSMS
		'
		Me.nombreSMS.HeaderText = "Nombre"
		Me.nombreSMS.Name = "nombreSMS"
		'
		'movilSMS
		'
		Me.movilSMS.HeaderText = "Movil"
		Me.movilSMS.Name = "movilSMS"
		'
		'mensajeSMS
		'
		Me.mensajeSMS.HeaderText = "Mensaje"
		Me.mensajeSMS.Name = "mensajeSMS"
		'
		'FrmAgenda
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1156, 566)
		Me.Controls.Add(Me.BtnSMS)
		Me.Controls.Add(Me.DGVsms)
		Me.Controls.Add(Me.PanFacturado)
		Me.Controls.Add(Me.BtnVisitas)
		Me.Controls.Add(Me.CheVerTodo)
		Me.Controls.Add(Me.BtnDiaHoy)
		Me.Controls.Add(Me.BtnImprimir)
		Me.Controls.Add(Me.BtnVerPP)
		Me.Controls.Add(Me.PanMarcarComo)
		Me.Controls.Add(Me.BtnRefrescar)
		Me.Controls.Add(Me.BtnPaciente)
		Me.Controls.Add(Me.PanUnMomento)
		Me.Controls.Add(Me.PanRepetidos)
		Me.Controls.Add(Me.BtnBuscarPaciente)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.LabBuscar)
		Me.Controls.Add(Me.BtnFranja3)
		Me.Controls.Add(Me.BtnFranja2)
		Me.Controls.Add(Me.BtnFranja1)
		Me.Controls.Add(Me.LisSubAgendas)
		Me.Controls.Add(Me.BtnAlmanaque)
		Me.Controls.Add(Me.LisDisponibles)
		Me.Controls.Add(Me.LabHoy)
		Me.Controls.Add(Me.LabAgendas)
		Me.Controls.Add(Me.LabeHuecosLibres)
		Me.Controls.Add(Me.BtnProximoPaciente)
		Me.Controls.Add(Me.LabEsperando)
		Me.Controls.Add(Me.LabOcupadas)
		Me.Controls.Add(Me.LabLibres)
		Me.Controls.Add(Me.BtnDiaMas)
		Me.Controls.Add(Me.LabFecha)
		Me.Controls.Add(Me.DGV)
		Me.Controls.Add(Me.BtnDiaMenos)
		Me.Controls.Add(Me.LabHanLLegado)
		Me.Controls.Add(Me.LabHuecosLibres)
		Me.Controls.Add(Me.LabHuecosOcupados)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.Name = "FrmAgenda"
		Me.Text = "Agenda de citas."
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuYaCitado.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.PanRepetidos.ResumeLayout(False)
		Me.PanRepetidos.PerformLayout()
		CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanUnMomento.ResumeLayout(False)
		Me.PanUnMomento.PerformLayout()
		Me.PanMarcarComo.ResumeLayout(False)
		Me.PanMarcarComo.PerformLayout()
		CType(Me.PicLogoMarcarComo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuCitarMulti.ResumeLayout(False)
		Me.ContextMenuCitarUno.ResumeLayout(False)
		Me.PanFacturado.ResumeLayout(False)
		Me.PanFacturado.PerformLayout()
		CType(Me.DGVsms, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

    End Sub
End Class
