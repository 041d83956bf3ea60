Partial Class FrmPsiquiatria_Consulta
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPsiquiatria_Consulta))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DTPfechaC = New System.Windows.Forms.DateTimePicker
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.LabPaciente = New System.Windows.Forms.Label
        Me.LabAlertas = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnRecetas = New System.Windows.Forms.Button
        Me.BtnHoyTratamiento = New System.Windows.Forms.Button
        Me.BtnListaTratamiento = New System.Windows.Forms.Button
        Me.BtnListaDiagnostico = New System.Windows.Forms.Button
        Me.BtnHoyDiagnostico = New System.Windows.Forms.Button
        Me.BtnAmpliaDiagnostico = New System.Windows.Forms.Button
        Me.BtnHoyMotivo_Consulta = New System.Windows.Forms.Button
        Me.BtnListaMotivo_Consulta = New System.Windows.Forms.Button
        Me.BtnAmpliarMotivo_Consulta = New System.Windows.Forms.Button
        Me.BtnFotosDoble = New System.Windows.Forms.Button
        Me.BtnFotos = New System.Windows.Forms.Button
        Me.BtnHoyExploracion = New System.Windows.Forms.Button
        Me.BtnListaExploracion = New System.Windows.Forms.Button
        Me.BtnApliarExploracion = New System.Windows.Forms.Button
        Me.BtnHoyPruebas_Complementarias = New System.Windows.Forms.Button
        Me.BtnListaPruebas_Complementarias = New System.Windows.Forms.Button
        Me.BtnAmpliarPruebas_Complementarias = New System.Windows.Forms.Button
        Me.BtnHoyJuicio_clinico = New System.Windows.Forms.Button
        Me.BtnListaJuicio_clinico = New System.Windows.Forms.Button
        Me.BtnAmpliarJuicio_clinico = New System.Windows.Forms.Button
        Me.BtnHoyPlan_Terapeutico = New System.Windows.Forms.Button
        Me.BtnListaPlan_Terapeutico = New System.Windows.Forms.Button
        Me.BtnAmpliarPlan_Terapeutico = New System.Windows.Forms.Button
        Me.BtnAmpliarTratamiento = New System.Windows.Forms.Button
        Me.BtnAntecedentes = New System.Windows.Forms.Button
        Me.BtnEvolucion = New System.Windows.Forms.Button
        Me.BtnInforme = New System.Windows.Forms.Button
        Me.BtnAsociados = New System.Windows.Forms.Button
        Me.BtnAsociadosTodos = New System.Windows.Forms.Button
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.PanTratamiento = New System.Windows.Forms.Panel
        Me.TexTratamiento_Farmacologico = New System.Windows.Forms.TextBox
        Me.LabTratamiento = New System.Windows.Forms.Label
        Me.PanMotivo_Consulta = New System.Windows.Forms.Panel
        Me.TexMotivo_Consulta = New System.Windows.Forms.TextBox
        Me.LabMotivo_Consulta = New System.Windows.Forms.Label
        Me.PanDiagnostico = New System.Windows.Forms.Panel
        Me.TexDiagnostico = New System.Windows.Forms.TextBox
        Me.LabDiagnostico = New System.Windows.Forms.Label
        Me.PanExploracion = New System.Windows.Forms.Panel
        Me.TexExploracion_PsicoPatologica = New System.Windows.Forms.TextBox
        Me.LabExploracion = New System.Windows.Forms.Label
        Me.PanPruebas_Complementarias = New System.Windows.Forms.Panel
        Me.TexPruebas_Complementarias = New System.Windows.Forms.TextBox
        Me.LabPruebas_Complementarias = New System.Windows.Forms.Label
        Me.PanJuicio_clinico = New System.Windows.Forms.Panel
        Me.TexJuicio_clinico = New System.Windows.Forms.TextBox
        Me.LabJuicio_clinico = New System.Windows.Forms.Label
        Me.PanPlan_Terapeutico = New System.Windows.Forms.Panel
        Me.TexPlan_Terapeutico = New System.Windows.Forms.TextBox
        Me.LabPlan_Terapeutico = New System.Windows.Forms.Label
        Me.PanMovil = New System.Windows.Forms.Panel
        Me.DGVevo = New System.Windows.Forms.DataGridView
        Me.PanTratamiento.SuspendLayout()
        Me.PanMotivo_Consulta.SuspendLayout()
        Me.PanDiagnostico.SuspendLayout()
        Me.PanExploracion.SuspendLayout()
        Me.PanPruebas_Complementarias.SuspendLayout()
        Me.PanJuicio_clinico.SuspendLayout()
        Me.PanPlan_Terapeutico.SuspendLayout()
        Me.PanMovil.SuspendLayout()
        CType(Me.DGVevo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DTPfechaC
        '
        Me.DTPfechaC.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfechaC.Location = New System.Drawing.Point(12, 12)
        Me.DTPfechaC.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DTPfechaC.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DTPfechaC.Name = "DTPfechaC"
        Me.DTPfechaC.Size = New System.Drawing.Size(93, 22)
        Me.DTPfechaC.TabIndex = 0
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(712, 255)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 31
        Me.MonthCalendar1.Visible = False
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPaciente.ForeColor = System.Drawing.Color.Black
        Me.LabPaciente.Location = New System.Drawing.Point(114, 13)
        Me.LabPaciente.Name = "LabPaciente"
        Me.LabPaciente.Size = New System.Drawing.Size(79, 20)
        Me.LabPaciente.TabIndex = 34
        Me.LabPaciente.Text = "Paciente"
        '
        'LabAlertas
        '
        Me.LabAlertas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAlertas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAlertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAlertas.ForeColor = System.Drawing.Color.Red
        Me.LabAlertas.Location = New System.Drawing.Point(463, 13)
        Me.LabAlertas.Name = "LabAlertas"
        Me.LabAlertas.Size = New System.Drawing.Size(379, 20)
        Me.LabAlertas.TabIndex = 35
        Me.LabAlertas.Text = "Alertas"
        Me.LabAlertas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnRecetas
        '
        Me.BtnRecetas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecetas.BackColor = System.Drawing.Color.Transparent
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.Location = New System.Drawing.Point(228, 53)
        Me.BtnRecetas.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(26, 26)
        Me.BtnRecetas.TabIndex = 40
        Me.BtnRecetas.TabStop = False
        Me.BtnRecetas.Text = "Recetas"
        Me.ToolTip1.SetToolTip(Me.BtnRecetas, "Recetar... Tecla F8.")
        Me.BtnRecetas.UseVisualStyleBackColor = False
        '
        'BtnHoyTratamiento
        '
        Me.BtnHoyTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnHoyTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyTratamiento.Image = CType(resources.GetObject("BtnHoyTratamiento.Image"), System.Drawing.Image)
        Me.BtnHoyTratamiento.Location = New System.Drawing.Point(228, 27)
        Me.BtnHoyTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyTratamiento.Name = "BtnHoyTratamiento"
        Me.BtnHoyTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyTratamiento.TabIndex = 26
        Me.BtnHoyTratamiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyTratamiento, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyTratamiento.UseVisualStyleBackColor = False
        '
        'BtnListaTratamiento
        '
        Me.BtnListaTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnListaTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaTratamiento.Image = CType(resources.GetObject("BtnListaTratamiento.Image"), System.Drawing.Image)
        Me.BtnListaTratamiento.Location = New System.Drawing.Point(228, 0)
        Me.BtnListaTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaTratamiento.Name = "BtnListaTratamiento"
        Me.BtnListaTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaTratamiento.TabIndex = 30
        Me.BtnListaTratamiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaTratamiento, "Opciones predefinidas. Tecla F1")
        Me.BtnListaTratamiento.UseVisualStyleBackColor = False
        '
        'BtnListaDiagnostico
        '
        Me.BtnListaDiagnostico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaDiagnostico.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaDiagnostico.FlatAppearance.BorderSize = 0
        Me.BtnListaDiagnostico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaDiagnostico.Image = CType(resources.GetObject("BtnListaDiagnostico.Image"), System.Drawing.Image)
        Me.BtnListaDiagnostico.Location = New System.Drawing.Point(142, 0)
        Me.BtnListaDiagnostico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaDiagnostico.Name = "BtnListaDiagnostico"
        Me.BtnListaDiagnostico.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaDiagnostico.TabIndex = 37
        Me.BtnListaDiagnostico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaDiagnostico, "Opciones predefinidas. Tecla F1")
        Me.BtnListaDiagnostico.UseVisualStyleBackColor = False
        '
        'BtnHoyDiagnostico
        '
        Me.BtnHoyDiagnostico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyDiagnostico.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyDiagnostico.FlatAppearance.BorderSize = 0
        Me.BtnHoyDiagnostico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyDiagnostico.Image = CType(resources.GetObject("BtnHoyDiagnostico.Image"), System.Drawing.Image)
        Me.BtnHoyDiagnostico.Location = New System.Drawing.Point(142, 27)
        Me.BtnHoyDiagnostico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyDiagnostico.Name = "BtnHoyDiagnostico"
        Me.BtnHoyDiagnostico.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyDiagnostico.TabIndex = 32
        Me.BtnHoyDiagnostico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyDiagnostico, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyDiagnostico.UseVisualStyleBackColor = False
        '
        'BtnAmpliaDiagnostico
        '
        Me.BtnAmpliaDiagnostico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliaDiagnostico.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliaDiagnostico.FlatAppearance.BorderSize = 0
        Me.BtnAmpliaDiagnostico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliaDiagnostico.Image = CType(resources.GetObject("BtnAmpliaDiagnostico.Image"), System.Drawing.Image)
        Me.BtnAmpliaDiagnostico.Location = New System.Drawing.Point(142, 53)
        Me.BtnAmpliaDiagnostico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliaDiagnostico.Name = "BtnAmpliaDiagnostico"
        Me.BtnAmpliaDiagnostico.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliaDiagnostico.TabIndex = 49
        Me.BtnAmpliaDiagnostico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliaDiagnostico, "Ampliar verticalmente.")
        Me.BtnAmpliaDiagnostico.UseVisualStyleBackColor = False
        '
        'BtnHoyMotivo_Consulta
        '
        Me.BtnHoyMotivo_Consulta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyMotivo_Consulta.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyMotivo_Consulta.FlatAppearance.BorderSize = 0
        Me.BtnHoyMotivo_Consulta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyMotivo_Consulta.Image = CType(resources.GetObject("BtnHoyMotivo_Consulta.Image"), System.Drawing.Image)
        Me.BtnHoyMotivo_Consulta.Location = New System.Drawing.Point(166, 27)
        Me.BtnHoyMotivo_Consulta.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyMotivo_Consulta.Name = "BtnHoyMotivo_Consulta"
        Me.BtnHoyMotivo_Consulta.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyMotivo_Consulta.TabIndex = 36
        Me.BtnHoyMotivo_Consulta.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyMotivo_Consulta, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyMotivo_Consulta.UseVisualStyleBackColor = False
        '
        'BtnListaMotivo_Consulta
        '
        Me.BtnListaMotivo_Consulta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaMotivo_Consulta.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaMotivo_Consulta.FlatAppearance.BorderSize = 0
        Me.BtnListaMotivo_Consulta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaMotivo_Consulta.Image = CType(resources.GetObject("BtnListaMotivo_Consulta.Image"), System.Drawing.Image)
        Me.BtnListaMotivo_Consulta.Location = New System.Drawing.Point(166, 0)
        Me.BtnListaMotivo_Consulta.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaMotivo_Consulta.Name = "BtnListaMotivo_Consulta"
        Me.BtnListaMotivo_Consulta.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaMotivo_Consulta.TabIndex = 38
        Me.BtnListaMotivo_Consulta.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaMotivo_Consulta, "Opciones predefinidas. Tecla F1")
        Me.BtnListaMotivo_Consulta.UseVisualStyleBackColor = False
        '
        'BtnAmpliarMotivo_Consulta
        '
        Me.BtnAmpliarMotivo_Consulta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarMotivo_Consulta.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarMotivo_Consulta.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarMotivo_Consulta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarMotivo_Consulta.Image = CType(resources.GetObject("BtnAmpliarMotivo_Consulta.Image"), System.Drawing.Image)
        Me.BtnAmpliarMotivo_Consulta.Location = New System.Drawing.Point(166, 53)
        Me.BtnAmpliarMotivo_Consulta.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarMotivo_Consulta.Name = "BtnAmpliarMotivo_Consulta"
        Me.BtnAmpliarMotivo_Consulta.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarMotivo_Consulta.TabIndex = 48
        Me.BtnAmpliarMotivo_Consulta.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliarMotivo_Consulta, "Ampliar verticalmente.")
        Me.BtnAmpliarMotivo_Consulta.UseVisualStyleBackColor = False
        '
        'BtnFotosDoble
        '
        Me.BtnFotosDoble.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotosDoble.FlatAppearance.BorderSize = 0
        Me.BtnFotosDoble.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotosDoble.Image = CType(resources.GetObject("BtnFotosDoble.Image"), System.Drawing.Image)
        Me.BtnFotosDoble.Location = New System.Drawing.Point(849, 257)
        Me.BtnFotosDoble.Name = "BtnFotosDoble"
        Me.BtnFotosDoble.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotosDoble.TabIndex = 56
        Me.BtnFotosDoble.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnFotosDoble, "Visor Doble Fotos")
        Me.BtnFotosDoble.UseVisualStyleBackColor = False
        Me.BtnFotosDoble.Visible = False
        '
        'BtnFotos
        '
        Me.BtnFotos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotos.FlatAppearance.BorderSize = 0
        Me.BtnFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotos.Image = CType(resources.GetObject("BtnFotos.Image"), System.Drawing.Image)
        Me.BtnFotos.Location = New System.Drawing.Point(849, 219)
        Me.BtnFotos.Name = "BtnFotos"
        Me.BtnFotos.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotos.TabIndex = 55
        Me.BtnFotos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnFotos, "Acceso a fotos")
        Me.BtnFotos.UseVisualStyleBackColor = False
        Me.BtnFotos.Visible = False
        '
        'BtnHoyExploracion
        '
        Me.BtnHoyExploracion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyExploracion.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyExploracion.FlatAppearance.BorderSize = 0
        Me.BtnHoyExploracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyExploracion.Image = CType(resources.GetObject("BtnHoyExploracion.Image"), System.Drawing.Image)
        Me.BtnHoyExploracion.Location = New System.Drawing.Point(131, 27)
        Me.BtnHoyExploracion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyExploracion.Name = "BtnHoyExploracion"
        Me.BtnHoyExploracion.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyExploracion.TabIndex = 36
        Me.BtnHoyExploracion.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyExploracion, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyExploracion.UseVisualStyleBackColor = False
        '
        'BtnListaExploracion
        '
        Me.BtnListaExploracion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaExploracion.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaExploracion.FlatAppearance.BorderSize = 0
        Me.BtnListaExploracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaExploracion.Image = CType(resources.GetObject("BtnListaExploracion.Image"), System.Drawing.Image)
        Me.BtnListaExploracion.Location = New System.Drawing.Point(131, 0)
        Me.BtnListaExploracion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaExploracion.Name = "BtnListaExploracion"
        Me.BtnListaExploracion.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaExploracion.TabIndex = 38
        Me.BtnListaExploracion.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaExploracion, "Opciones predefinidas. Tecla F1")
        Me.BtnListaExploracion.UseVisualStyleBackColor = False
        '
        'BtnApliarExploracion
        '
        Me.BtnApliarExploracion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnApliarExploracion.BackColor = System.Drawing.Color.Transparent
        Me.BtnApliarExploracion.FlatAppearance.BorderSize = 0
        Me.BtnApliarExploracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApliarExploracion.Image = CType(resources.GetObject("BtnApliarExploracion.Image"), System.Drawing.Image)
        Me.BtnApliarExploracion.Location = New System.Drawing.Point(131, 53)
        Me.BtnApliarExploracion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnApliarExploracion.Name = "BtnApliarExploracion"
        Me.BtnApliarExploracion.Size = New System.Drawing.Size(26, 26)
        Me.BtnApliarExploracion.TabIndex = 48
        Me.BtnApliarExploracion.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnApliarExploracion, "Ampliar verticalmente.")
        Me.BtnApliarExploracion.UseVisualStyleBackColor = False
        '
        'BtnHoyPruebas_Complementarias
        '
        Me.BtnHoyPruebas_Complementarias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyPruebas_Complementarias.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyPruebas_Complementarias.FlatAppearance.BorderSize = 0
        Me.BtnHoyPruebas_Complementarias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyPruebas_Complementarias.Image = CType(resources.GetObject("BtnHoyPruebas_Complementarias.Image"), System.Drawing.Image)
        Me.BtnHoyPruebas_Complementarias.Location = New System.Drawing.Point(178, 27)
        Me.BtnHoyPruebas_Complementarias.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyPruebas_Complementarias.Name = "BtnHoyPruebas_Complementarias"
        Me.BtnHoyPruebas_Complementarias.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyPruebas_Complementarias.TabIndex = 36
        Me.BtnHoyPruebas_Complementarias.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyPruebas_Complementarias, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyPruebas_Complementarias.UseVisualStyleBackColor = False
        '
        'BtnListaPruebas_Complementarias
        '
        Me.BtnListaPruebas_Complementarias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaPruebas_Complementarias.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaPruebas_Complementarias.FlatAppearance.BorderSize = 0
        Me.BtnListaPruebas_Complementarias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaPruebas_Complementarias.Image = CType(resources.GetObject("BtnListaPruebas_Complementarias.Image"), System.Drawing.Image)
        Me.BtnListaPruebas_Complementarias.Location = New System.Drawing.Point(178, 0)
        Me.BtnListaPruebas_Complementarias.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaPruebas_Complementarias.Name = "BtnListaPruebas_Complementarias"
        Me.BtnListaPruebas_Complementarias.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaPruebas_Complementarias.TabIndex = 38
        Me.BtnListaPruebas_Complementarias.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaPruebas_Complementarias, "Opciones predefinidas. Tecla F1")
        Me.BtnListaPruebas_Complementarias.UseVisualStyleBackColor = False
        '
        'BtnAmpliarPruebas_Complementarias
        '
        Me.BtnAmpliarPruebas_Complementarias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarPruebas_Complementarias.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarPruebas_Complementarias.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarPruebas_Complementarias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarPruebas_Complementarias.Image = CType(resources.GetObject("BtnAmpliarPruebas_Complementarias.Image"), System.Drawing.Image)
        Me.BtnAmpliarPruebas_Complementarias.Location = New System.Drawing.Point(178, 53)
        Me.BtnAmpliarPruebas_Complementarias.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarPruebas_Complementarias.Name = "BtnAmpliarPruebas_Complementarias"
        Me.BtnAmpliarPruebas_Complementarias.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarPruebas_Complementarias.TabIndex = 48
        Me.BtnAmpliarPruebas_Complementarias.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliarPruebas_Complementarias, "Ampliar verticalmente.")
        Me.BtnAmpliarPruebas_Complementarias.UseVisualStyleBackColor = False
        '
        'BtnHoyJuicio_clinico
        '
        Me.BtnHoyJuicio_clinico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyJuicio_clinico.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyJuicio_clinico.FlatAppearance.BorderSize = 0
        Me.BtnHoyJuicio_clinico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyJuicio_clinico.Image = CType(resources.GetObject("BtnHoyJuicio_clinico.Image"), System.Drawing.Image)
        Me.BtnHoyJuicio_clinico.Location = New System.Drawing.Point(142, 27)
        Me.BtnHoyJuicio_clinico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyJuicio_clinico.Name = "BtnHoyJuicio_clinico"
        Me.BtnHoyJuicio_clinico.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyJuicio_clinico.TabIndex = 36
        Me.BtnHoyJuicio_clinico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyJuicio_clinico, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyJuicio_clinico.UseVisualStyleBackColor = False
        '
        'BtnListaJuicio_clinico
        '
        Me.BtnListaJuicio_clinico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaJuicio_clinico.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaJuicio_clinico.FlatAppearance.BorderSize = 0
        Me.BtnListaJuicio_clinico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaJuicio_clinico.Image = CType(resources.GetObject("BtnListaJuicio_clinico.Image"), System.Drawing.Image)
        Me.BtnListaJuicio_clinico.Location = New System.Drawing.Point(142, 0)
        Me.BtnListaJuicio_clinico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaJuicio_clinico.Name = "BtnListaJuicio_clinico"
        Me.BtnListaJuicio_clinico.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaJuicio_clinico.TabIndex = 38
        Me.BtnListaJuicio_clinico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaJuicio_clinico, "Opciones predefinidas. Tecla F1")
        Me.BtnListaJuicio_clinico.UseVisualStyleBackColor = False
        '
        'BtnAmpliarJuicio_clinico
        '
        Me.BtnAmpliarJuicio_clinico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarJuicio_clinico.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarJuicio_clinico.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarJuicio_clinico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarJuicio_clinico.Image = CType(resources.GetObject("BtnAmpliarJuicio_clinico.Image"), System.Drawing.Image)
        Me.BtnAmpliarJuicio_clinico.Location = New System.Drawing.Point(142, 53)
        Me.BtnAmpliarJuicio_clinico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarJuicio_clinico.Name = "BtnAmpliarJuicio_clinico"
        Me.BtnAmpliarJuicio_clinico.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarJuicio_clinico.TabIndex = 48
        Me.BtnAmpliarJuicio_clinico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliarJuicio_clinico, "Ampliar verticalmente.")
        Me.BtnAmpliarJuicio_clinico.UseVisualStyleBackColor = False
        '
        'BtnHoyPlan_Terapeutico
        '
        Me.BtnHoyPlan_Terapeutico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyPlan_Terapeutico.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyPlan_Terapeutico.FlatAppearance.BorderSize = 0
        Me.BtnHoyPlan_Terapeutico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyPlan_Terapeutico.Image = CType(resources.GetObject("BtnHoyPlan_Terapeutico.Image"), System.Drawing.Image)
        Me.BtnHoyPlan_Terapeutico.Location = New System.Drawing.Point(152, 27)
        Me.BtnHoyPlan_Terapeutico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyPlan_Terapeutico.Name = "BtnHoyPlan_Terapeutico"
        Me.BtnHoyPlan_Terapeutico.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyPlan_Terapeutico.TabIndex = 36
        Me.BtnHoyPlan_Terapeutico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyPlan_Terapeutico, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyPlan_Terapeutico.UseVisualStyleBackColor = False
        '
        'BtnListaPlan_Terapeutico
        '
        Me.BtnListaPlan_Terapeutico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaPlan_Terapeutico.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaPlan_Terapeutico.FlatAppearance.BorderSize = 0
        Me.BtnListaPlan_Terapeutico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaPlan_Terapeutico.Image = CType(resources.GetObject("BtnListaPlan_Terapeutico.Image"), System.Drawing.Image)
        Me.BtnListaPlan_Terapeutico.Location = New System.Drawing.Point(152, 0)
        Me.BtnListaPlan_Terapeutico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaPlan_Terapeutico.Name = "BtnListaPlan_Terapeutico"
        Me.BtnListaPlan_Terapeutico.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaPlan_Terapeutico.TabIndex = 38
        Me.BtnListaPlan_Terapeutico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaPlan_Terapeutico, "Opciones predefinidas. Tecla F1")
        Me.BtnListaPlan_Terapeutico.UseVisualStyleBackColor = False
        '
        'BtnAmpliarPlan_Terapeutico
        '
        Me.BtnAmpliarPlan_Terapeutico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarPlan_Terapeutico.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarPlan_Terapeutico.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarPlan_Terapeutico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarPlan_Terapeutico.Image = CType(resources.GetObject("BtnAmpliarPlan_Terapeutico.Image"), System.Drawing.Image)
        Me.BtnAmpliarPlan_Terapeutico.Location = New System.Drawing.Point(152, 53)
        Me.BtnAmpliarPlan_Terapeutico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarPlan_Terapeutico.Name = "BtnAmpliarPlan_Terapeutico"
        Me.BtnAmpliarPlan_Terapeutico.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarPlan_Terapeutico.TabIndex = 48
        Me.BtnAmpliarPlan_Terapeutico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliarPlan_Terapeutico, "Ampliar verticalmente.")
        Me.BtnAmpliarPlan_Terapeutico.UseVisualStyleBackColor = False
        '
        'BtnAmpliarTratamiento
        '
        Me.BtnAmpliarTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarTratamiento.Image = CType(resources.GetObject("BtnAmpliarTratamiento.Image"), System.Drawing.Image)
        Me.BtnAmpliarTratamiento.Location = New System.Drawing.Point(228, 82)
        Me.BtnAmpliarTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarTratamiento.Name = "BtnAmpliarTratamiento"
        Me.BtnAmpliarTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarTratamiento.TabIndex = 51
        Me.BtnAmpliarTratamiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliarTratamiento, "Ampliar verticalmente.")
        Me.BtnAmpliarTratamiento.UseVisualStyleBackColor = False
        '
        'BtnAntecedentes
        '
        Me.BtnAntecedentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAntecedentes.FlatAppearance.BorderSize = 0
        Me.BtnAntecedentes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAntecedentes.Image = CType(resources.GetObject("BtnAntecedentes.Image"), System.Drawing.Image)
        Me.BtnAntecedentes.Location = New System.Drawing.Point(849, 10)
        Me.BtnAntecedentes.Name = "BtnAntecedentes"
        Me.BtnAntecedentes.Size = New System.Drawing.Size(26, 26)
        Me.BtnAntecedentes.TabIndex = 41
        Me.BtnAntecedentes.TabStop = False
        Me.BtnAntecedentes.Text = " "
        Me.ToolTip1.SetToolTip(Me.BtnAntecedentes, "Antecedentes del paciente")
        Me.BtnAntecedentes.UseCompatibleTextRendering = True
        Me.BtnAntecedentes.UseVisualStyleBackColor = False
        '
        'BtnEvolucion
        '
        Me.BtnEvolucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEvolucion.FlatAppearance.BorderSize = 0
        Me.BtnEvolucion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEvolucion.Image = CType(resources.GetObject("BtnEvolucion.Image"), System.Drawing.Image)
        Me.BtnEvolucion.Location = New System.Drawing.Point(849, 46)
        Me.BtnEvolucion.Name = "BtnEvolucion"
        Me.BtnEvolucion.Size = New System.Drawing.Size(26, 26)
        Me.BtnEvolucion.TabIndex = 62
        Me.BtnEvolucion.TabStop = False
        Me.BtnEvolucion.Text = " "
        Me.ToolTip1.SetToolTip(Me.BtnEvolucion, "Evolución de paciente")
        Me.BtnEvolucion.UseVisualStyleBackColor = False
        '
        'BtnInforme
        '
        Me.BtnInforme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInforme.FlatAppearance.BorderSize = 0
        Me.BtnInforme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInforme.Image = CType(resources.GetObject("BtnInforme.Image"), System.Drawing.Image)
        Me.BtnInforme.Location = New System.Drawing.Point(849, 82)
        Me.BtnInforme.Name = "BtnInforme"
        Me.BtnInforme.Size = New System.Drawing.Size(26, 26)
        Me.BtnInforme.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.BtnInforme, "Informes")
        Me.BtnInforme.UseVisualStyleBackColor = True
        '
        'BtnAsociados
        '
        Me.BtnAsociados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociados.FlatAppearance.BorderSize = 0
        Me.BtnAsociados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociados.Image = CType(resources.GetObject("BtnAsociados.Image"), System.Drawing.Image)
        Me.BtnAsociados.Location = New System.Drawing.Point(849, 118)
        Me.BtnAsociados.Name = "BtnAsociados"
        Me.BtnAsociados.Size = New System.Drawing.Size(26, 26)
        Me.BtnAsociados.TabIndex = 64
        Me.BtnAsociados.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAsociados, "Archivos asociados a este proceso")
        Me.BtnAsociados.UseVisualStyleBackColor = False
        '
        'BtnAsociadosTodos
        '
        Me.BtnAsociadosTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociadosTodos.FlatAppearance.BorderSize = 0
        Me.BtnAsociadosTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociadosTodos.Image = CType(resources.GetObject("BtnAsociadosTodos.Image"), System.Drawing.Image)
        Me.BtnAsociadosTodos.Location = New System.Drawing.Point(849, 154)
        Me.BtnAsociadosTodos.Name = "BtnAsociadosTodos"
        Me.BtnAsociadosTodos.Size = New System.Drawing.Size(26, 26)
        Me.BtnAsociadosTodos.TabIndex = 65
        Me.BtnAsociadosTodos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAsociadosTodos, "Archivos asociados (todos los procesos)")
        Me.BtnAsociadosTodos.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(849, 436)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(26, 26)
        Me.BtnBorrar.TabIndex = 66
        Me.BtnBorrar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnBorrar, "Borrar el proceso actual")
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'PanTratamiento
        '
        Me.PanTratamiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanTratamiento.Controls.Add(Me.BtnAmpliarTratamiento)
        Me.PanTratamiento.Controls.Add(Me.TexTratamiento_Farmacologico)
        Me.PanTratamiento.Controls.Add(Me.LabTratamiento)
        Me.PanTratamiento.Controls.Add(Me.BtnRecetas)
        Me.PanTratamiento.Controls.Add(Me.BtnHoyTratamiento)
        Me.PanTratamiento.Controls.Add(Me.BtnListaTratamiento)
        Me.PanTratamiento.Location = New System.Drawing.Point(477, 107)
        Me.PanTratamiento.Name = "PanTratamiento"
        Me.PanTratamiento.Size = New System.Drawing.Size(256, 184)
        Me.PanTratamiento.TabIndex = 7
        '
        'TexTratamiento_Farmacologico
        '
        Me.TexTratamiento_Farmacologico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexTratamiento_Farmacologico.BackColor = System.Drawing.Color.White
        Me.TexTratamiento_Farmacologico.Location = New System.Drawing.Point(2, 19)
        Me.TexTratamiento_Farmacologico.Multiline = True
        Me.TexTratamiento_Farmacologico.Name = "TexTratamiento_Farmacologico"
        Me.TexTratamiento_Farmacologico.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexTratamiento_Farmacologico.Size = New System.Drawing.Size(221, 163)
        Me.TexTratamiento_Farmacologico.TabIndex = 0
        Me.TexTratamiento_Farmacologico.Tag = "Tratamiento Farmacológico"
        '
        'LabTratamiento
        '
        Me.LabTratamiento.AutoSize = True
        Me.LabTratamiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabTratamiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTratamiento.ForeColor = System.Drawing.Color.White
        Me.LabTratamiento.Location = New System.Drawing.Point(2, 0)
        Me.LabTratamiento.Name = "LabTratamiento"
        Me.LabTratamiento.Size = New System.Drawing.Size(199, 16)
        Me.LabTratamiento.TabIndex = 7
        Me.LabTratamiento.Text = "Tratamiento Farmacológico"
        '
        'PanMotivo_Consulta
        '
        Me.PanMotivo_Consulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanMotivo_Consulta.Controls.Add(Me.BtnHoyMotivo_Consulta)
        Me.PanMotivo_Consulta.Controls.Add(Me.TexMotivo_Consulta)
        Me.PanMotivo_Consulta.Controls.Add(Me.BtnListaMotivo_Consulta)
        Me.PanMotivo_Consulta.Controls.Add(Me.BtnAmpliarMotivo_Consulta)
        Me.PanMotivo_Consulta.Controls.Add(Me.LabMotivo_Consulta)
        Me.PanMotivo_Consulta.Location = New System.Drawing.Point(15, 6)
        Me.PanMotivo_Consulta.Name = "PanMotivo_Consulta"
        Me.PanMotivo_Consulta.Size = New System.Drawing.Size(194, 91)
        Me.PanMotivo_Consulta.TabIndex = 1
        '
        'TexMotivo_Consulta
        '
        Me.TexMotivo_Consulta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexMotivo_Consulta.BackColor = System.Drawing.Color.White
        Me.TexMotivo_Consulta.Location = New System.Drawing.Point(2, 19)
        Me.TexMotivo_Consulta.Multiline = True
        Me.TexMotivo_Consulta.Name = "TexMotivo_Consulta"
        Me.TexMotivo_Consulta.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexMotivo_Consulta.Size = New System.Drawing.Size(159, 70)
        Me.TexMotivo_Consulta.TabIndex = 0
        Me.TexMotivo_Consulta.Tag = "Motivo de Consulta"
        '
        'LabMotivo_Consulta
        '
        Me.LabMotivo_Consulta.AutoSize = True
        Me.LabMotivo_Consulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabMotivo_Consulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMotivo_Consulta.ForeColor = System.Drawing.Color.White
        Me.LabMotivo_Consulta.Location = New System.Drawing.Point(2, 0)
        Me.LabMotivo_Consulta.Name = "LabMotivo_Consulta"
        Me.LabMotivo_Consulta.Size = New System.Drawing.Size(116, 16)
        Me.LabMotivo_Consulta.TabIndex = 5
        Me.LabMotivo_Consulta.Text = "Motivo consulta"
        '
        'PanDiagnostico
        '
        Me.PanDiagnostico.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanDiagnostico.Controls.Add(Me.TexDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.LabDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnListaDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnHoyDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnAmpliaDiagnostico)
        Me.PanDiagnostico.Location = New System.Drawing.Point(215, 6)
        Me.PanDiagnostico.Name = "PanDiagnostico"
        Me.PanDiagnostico.Size = New System.Drawing.Size(170, 93)
        Me.PanDiagnostico.TabIndex = 5
        '
        'TexDiagnostico
        '
        Me.TexDiagnostico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexDiagnostico.BackColor = System.Drawing.Color.White
        Me.TexDiagnostico.Location = New System.Drawing.Point(2, 19)
        Me.TexDiagnostico.Multiline = True
        Me.TexDiagnostico.Name = "TexDiagnostico"
        Me.TexDiagnostico.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexDiagnostico.Size = New System.Drawing.Size(135, 72)
        Me.TexDiagnostico.TabIndex = 0
        Me.TexDiagnostico.Tag = "Diagnóstico"
        '
        'LabDiagnostico
        '
        Me.LabDiagnostico.AutoSize = True
        Me.LabDiagnostico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDiagnostico.ForeColor = System.Drawing.Color.White
        Me.LabDiagnostico.Location = New System.Drawing.Point(2, 0)
        Me.LabDiagnostico.Name = "LabDiagnostico"
        Me.LabDiagnostico.Size = New System.Drawing.Size(91, 16)
        Me.LabDiagnostico.TabIndex = 6
        Me.LabDiagnostico.Text = "Diagnóstico"
        '
        'PanExploracion
        '
        Me.PanExploracion.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanExploracion.Controls.Add(Me.BtnHoyExploracion)
        Me.PanExploracion.Controls.Add(Me.TexExploracion_PsicoPatologica)
        Me.PanExploracion.Controls.Add(Me.BtnListaExploracion)
        Me.PanExploracion.Controls.Add(Me.BtnApliarExploracion)
        Me.PanExploracion.Controls.Add(Me.LabExploracion)
        Me.PanExploracion.Location = New System.Drawing.Point(12, 199)
        Me.PanExploracion.Name = "PanExploracion"
        Me.PanExploracion.Size = New System.Drawing.Size(159, 94)
        Me.PanExploracion.TabIndex = 2
        '
        'TexExploracion_PsicoPatologica
        '
        Me.TexExploracion_PsicoPatologica.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexExploracion_PsicoPatologica.BackColor = System.Drawing.Color.White
        Me.TexExploracion_PsicoPatologica.Location = New System.Drawing.Point(2, 19)
        Me.TexExploracion_PsicoPatologica.Multiline = True
        Me.TexExploracion_PsicoPatologica.Name = "TexExploracion_PsicoPatologica"
        Me.TexExploracion_PsicoPatologica.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexExploracion_PsicoPatologica.Size = New System.Drawing.Size(124, 73)
        Me.TexExploracion_PsicoPatologica.TabIndex = 0
        Me.TexExploracion_PsicoPatologica.Tag = "Exploración Psicopatológica"
        '
        'LabExploracion
        '
        Me.LabExploracion.AutoSize = True
        Me.LabExploracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabExploracion.ForeColor = System.Drawing.Color.White
        Me.LabExploracion.Location = New System.Drawing.Point(2, 0)
        Me.LabExploracion.Name = "LabExploracion"
        Me.LabExploracion.Size = New System.Drawing.Size(90, 16)
        Me.LabExploracion.TabIndex = 5
        Me.LabExploracion.Text = "Exploración"
        '
        'PanPruebas_Complementarias
        '
        Me.PanPruebas_Complementarias.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanPruebas_Complementarias.Controls.Add(Me.BtnHoyPruebas_Complementarias)
        Me.PanPruebas_Complementarias.Controls.Add(Me.TexPruebas_Complementarias)
        Me.PanPruebas_Complementarias.Controls.Add(Me.BtnListaPruebas_Complementarias)
        Me.PanPruebas_Complementarias.Controls.Add(Me.BtnAmpliarPruebas_Complementarias)
        Me.PanPruebas_Complementarias.Controls.Add(Me.LabPruebas_Complementarias)
        Me.PanPruebas_Complementarias.Location = New System.Drawing.Point(212, 105)
        Me.PanPruebas_Complementarias.Name = "PanPruebas_Complementarias"
        Me.PanPruebas_Complementarias.Size = New System.Drawing.Size(206, 92)
        Me.PanPruebas_Complementarias.TabIndex = 3
        '
        'TexPruebas_Complementarias
        '
        Me.TexPruebas_Complementarias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexPruebas_Complementarias.BackColor = System.Drawing.Color.White
        Me.TexPruebas_Complementarias.Location = New System.Drawing.Point(2, 19)
        Me.TexPruebas_Complementarias.Multiline = True
        Me.TexPruebas_Complementarias.Name = "TexPruebas_Complementarias"
        Me.TexPruebas_Complementarias.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexPruebas_Complementarias.Size = New System.Drawing.Size(171, 71)
        Me.TexPruebas_Complementarias.TabIndex = 0
        Me.TexPruebas_Complementarias.Tag = "Pruebas Complementarias"
        '
        'LabPruebas_Complementarias
        '
        Me.LabPruebas_Complementarias.AutoSize = True
        Me.LabPruebas_Complementarias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPruebas_Complementarias.ForeColor = System.Drawing.Color.White
        Me.LabPruebas_Complementarias.Location = New System.Drawing.Point(2, 0)
        Me.LabPruebas_Complementarias.Name = "LabPruebas_Complementarias"
        Me.LabPruebas_Complementarias.Size = New System.Drawing.Size(191, 16)
        Me.LabPruebas_Complementarias.TabIndex = 5
        Me.LabPruebas_Complementarias.Text = "Pruebas Complementarias"
        '
        'PanJuicio_clinico
        '
        Me.PanJuicio_clinico.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanJuicio_clinico.Controls.Add(Me.BtnHoyJuicio_clinico)
        Me.PanJuicio_clinico.Controls.Add(Me.TexJuicio_clinico)
        Me.PanJuicio_clinico.Controls.Add(Me.BtnListaJuicio_clinico)
        Me.PanJuicio_clinico.Controls.Add(Me.BtnAmpliarJuicio_clinico)
        Me.PanJuicio_clinico.Controls.Add(Me.LabJuicio_clinico)
        Me.PanJuicio_clinico.Location = New System.Drawing.Point(195, 201)
        Me.PanJuicio_clinico.Name = "PanJuicio_clinico"
        Me.PanJuicio_clinico.Size = New System.Drawing.Size(170, 94)
        Me.PanJuicio_clinico.TabIndex = 4
        '
        'TexJuicio_clinico
        '
        Me.TexJuicio_clinico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexJuicio_clinico.BackColor = System.Drawing.Color.White
        Me.TexJuicio_clinico.Location = New System.Drawing.Point(2, 19)
        Me.TexJuicio_clinico.Multiline = True
        Me.TexJuicio_clinico.Name = "TexJuicio_clinico"
        Me.TexJuicio_clinico.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexJuicio_clinico.Size = New System.Drawing.Size(135, 73)
        Me.TexJuicio_clinico.TabIndex = 0
        Me.TexJuicio_clinico.Tag = "Juicio Clínico"
        '
        'LabJuicio_clinico
        '
        Me.LabJuicio_clinico.AutoSize = True
        Me.LabJuicio_clinico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabJuicio_clinico.ForeColor = System.Drawing.Color.White
        Me.LabJuicio_clinico.Location = New System.Drawing.Point(2, 0)
        Me.LabJuicio_clinico.Name = "LabJuicio_clinico"
        Me.LabJuicio_clinico.Size = New System.Drawing.Size(100, 16)
        Me.LabJuicio_clinico.TabIndex = 5
        Me.LabJuicio_clinico.Text = "Juicio Clínico"
        '
        'PanPlan_Terapeutico
        '
        Me.PanPlan_Terapeutico.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanPlan_Terapeutico.Controls.Add(Me.BtnHoyPlan_Terapeutico)
        Me.PanPlan_Terapeutico.Controls.Add(Me.TexPlan_Terapeutico)
        Me.PanPlan_Terapeutico.Controls.Add(Me.BtnListaPlan_Terapeutico)
        Me.PanPlan_Terapeutico.Controls.Add(Me.BtnAmpliarPlan_Terapeutico)
        Me.PanPlan_Terapeutico.Controls.Add(Me.LabPlan_Terapeutico)
        Me.PanPlan_Terapeutico.Location = New System.Drawing.Point(423, 6)
        Me.PanPlan_Terapeutico.Name = "PanPlan_Terapeutico"
        Me.PanPlan_Terapeutico.Size = New System.Drawing.Size(180, 94)
        Me.PanPlan_Terapeutico.TabIndex = 6
        '
        'TexPlan_Terapeutico
        '
        Me.TexPlan_Terapeutico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexPlan_Terapeutico.BackColor = System.Drawing.Color.White
        Me.TexPlan_Terapeutico.Location = New System.Drawing.Point(2, 19)
        Me.TexPlan_Terapeutico.Multiline = True
        Me.TexPlan_Terapeutico.Name = "TexPlan_Terapeutico"
        Me.TexPlan_Terapeutico.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexPlan_Terapeutico.Size = New System.Drawing.Size(145, 73)
        Me.TexPlan_Terapeutico.TabIndex = 0
        Me.TexPlan_Terapeutico.Tag = "Plan Terapéutico"
        '
        'LabPlan_Terapeutico
        '
        Me.LabPlan_Terapeutico.AutoSize = True
        Me.LabPlan_Terapeutico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPlan_Terapeutico.ForeColor = System.Drawing.Color.White
        Me.LabPlan_Terapeutico.Location = New System.Drawing.Point(2, 0)
        Me.LabPlan_Terapeutico.Name = "LabPlan_Terapeutico"
        Me.LabPlan_Terapeutico.Size = New System.Drawing.Size(127, 16)
        Me.LabPlan_Terapeutico.TabIndex = 5
        Me.LabPlan_Terapeutico.Text = "Plan Terapéutico"
        '
        'PanMovil
        '
        Me.PanMovil.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMovil.BackColor = System.Drawing.Color.LimeGreen
        Me.PanMovil.Controls.Add(Me.DGVevo)
        Me.PanMovil.Controls.Add(Me.PanMotivo_Consulta)
        Me.PanMovil.Controls.Add(Me.PanPlan_Terapeutico)
        Me.PanMovil.Controls.Add(Me.PanDiagnostico)
        Me.PanMovil.Controls.Add(Me.PanJuicio_clinico)
        Me.PanMovil.Controls.Add(Me.PanTratamiento)
        Me.PanMovil.Controls.Add(Me.PanExploracion)
        Me.PanMovil.Controls.Add(Me.PanPruebas_Complementarias)
        Me.PanMovil.Controls.Add(Me.MonthCalendar1)
        Me.PanMovil.Location = New System.Drawing.Point(1, 41)
        Me.PanMovil.Name = "PanMovil"
        Me.PanMovil.Size = New System.Drawing.Size(842, 388)
        Me.PanMovil.TabIndex = 61
        '
        'DGVevo
        '
        Me.DGVevo.AllowUserToAddRows = False
        Me.DGVevo.AllowUserToDeleteRows = False
        Me.DGVevo.AllowUserToOrderColumns = True
        Me.DGVevo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVevo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVevo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVevo.ColumnHeadersHeight = 24
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVevo.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVevo.EnableHeadersVisualStyles = False
        Me.DGVevo.Location = New System.Drawing.Point(20, 301)
        Me.DGVevo.Name = "DGVevo"
        Me.DGVevo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVevo.Size = New System.Drawing.Size(789, 72)
        Me.DGVevo.TabIndex = 61
        '
        'FrmPsiquiatria_Consulta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGreen
        Me.ClientSize = New System.Drawing.Size(882, 474)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.BtnAsociadosTodos)
        Me.Controls.Add(Me.BtnAsociados)
        Me.Controls.Add(Me.BtnInforme)
        Me.Controls.Add(Me.BtnEvolucion)
        Me.Controls.Add(Me.PanMovil)
        Me.Controls.Add(Me.BtnFotosDoble)
        Me.Controls.Add(Me.BtnFotos)
        Me.Controls.Add(Me.BtnAntecedentes)
        Me.Controls.Add(Me.LabPaciente)
        Me.Controls.Add(Me.LabAlertas)
        Me.Controls.Add(Me.DTPfechaC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPsiquiatria_Consulta"
        Me.Text = "Consulta de psiquiatría"
        Me.PanTratamiento.ResumeLayout(False)
        Me.PanTratamiento.PerformLayout()
        Me.PanMotivo_Consulta.ResumeLayout(False)
        Me.PanMotivo_Consulta.PerformLayout()
        Me.PanDiagnostico.ResumeLayout(False)
        Me.PanDiagnostico.PerformLayout()
        Me.PanExploracion.ResumeLayout(False)
        Me.PanExploracion.PerformLayout()
        Me.PanPruebas_Complementarias.ResumeLayout(False)
        Me.PanPruebas_Complementarias.PerformLayout()
        Me.PanJuicio_clinico.ResumeLayout(False)
        Me.PanJuicio_clinico.PerformLayout()
        Me.PanPlan_Terapeutico.ResumeLayout(False)
        Me.PanPlan_Terapeutico.PerformLayout()
        Me.PanMovil.ResumeLayout(False)
        CType(Me.DGVevo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
