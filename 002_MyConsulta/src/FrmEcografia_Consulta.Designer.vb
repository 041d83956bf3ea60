<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEcografia_Consulta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEcografia_Consulta))
        Me.BtnFotosDoble = New System.Windows.Forms.Button
        Me.BtnFotos = New System.Windows.Forms.Button
        Me.BtnAntecedentes = New System.Windows.Forms.Button
        Me.LabPaciente = New System.Windows.Forms.Label
        Me.LabAlertas = New System.Windows.Forms.Label
        Me.DTPfechaC = New System.Windows.Forms.DateTimePicker
        Me.PanMovil = New System.Windows.Forms.Panel
        Me.PanMotivo_Consulta = New System.Windows.Forms.Panel
        Me.BtnHoyMotivo_Consulta = New System.Windows.Forms.Button
        Me.TexMotivo_Consulta = New System.Windows.Forms.TextBox
        Me.BtnListaMotivo_Consulta = New System.Windows.Forms.Button
        Me.BtnAmpliarMotivo_Consulta = New System.Windows.Forms.Button
        Me.LabMotivo_Consulta = New System.Windows.Forms.Label
        Me.PanConclusion = New System.Windows.Forms.Panel
        Me.BtnHoyConclusion = New System.Windows.Forms.Button
        Me.TexConclusion = New System.Windows.Forms.TextBox
        Me.BtnListaConclusion = New System.Windows.Forms.Button
        Me.BtnAmpliarConclusion = New System.Windows.Forms.Button
        Me.LabConclusion = New System.Windows.Forms.Label
        Me.PanExploracion = New System.Windows.Forms.Panel
        Me.BtnHoyExploracion = New System.Windows.Forms.Button
        Me.TexExploracion = New System.Windows.Forms.TextBox
        Me.BtnListaExploracion = New System.Windows.Forms.Button
        Me.BtnApliarExploracion = New System.Windows.Forms.Button
        Me.LabExploracion = New System.Windows.Forms.Label
        Me.LabMedico = New System.Windows.Forms.Label
        Me.BtnInforme = New System.Windows.Forms.Button
        Me.BtnAsociadosTodos = New System.Windows.Forms.Button
        Me.BtnAsociados = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanMovil.SuspendLayout()
        Me.PanMotivo_Consulta.SuspendLayout()
        Me.PanConclusion.SuspendLayout()
        Me.PanExploracion.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnFotosDoble
        '
        Me.BtnFotosDoble.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotosDoble.FlatAppearance.BorderSize = 0
        Me.BtnFotosDoble.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotosDoble.Image = CType(resources.GetObject("BtnFotosDoble.Image"), System.Drawing.Image)
        Me.BtnFotosDoble.Location = New System.Drawing.Point(818, 185)
        Me.BtnFotosDoble.Name = "BtnFotosDoble"
        Me.BtnFotosDoble.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotosDoble.TabIndex = 62
        Me.BtnFotosDoble.TabStop = False
        Me.BtnFotosDoble.UseVisualStyleBackColor = False
        Me.BtnFotosDoble.Visible = False
        '
        'BtnFotos
        '
        Me.BtnFotos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotos.FlatAppearance.BorderSize = 0
        Me.BtnFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotos.Image = CType(resources.GetObject("BtnFotos.Image"), System.Drawing.Image)
        Me.BtnFotos.Location = New System.Drawing.Point(818, 150)
        Me.BtnFotos.Name = "BtnFotos"
        Me.BtnFotos.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotos.TabIndex = 61
        Me.BtnFotos.TabStop = False
        Me.BtnFotos.UseVisualStyleBackColor = False
        Me.BtnFotos.Visible = False
        '
        'BtnAntecedentes
        '
        Me.BtnAntecedentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAntecedentes.FlatAppearance.BorderSize = 0
        Me.BtnAntecedentes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAntecedentes.Image = CType(resources.GetObject("BtnAntecedentes.Image"), System.Drawing.Image)
        Me.BtnAntecedentes.Location = New System.Drawing.Point(818, 10)
        Me.BtnAntecedentes.Name = "BtnAntecedentes"
        Me.BtnAntecedentes.Size = New System.Drawing.Size(26, 26)
        Me.BtnAntecedentes.TabIndex = 60
        Me.BtnAntecedentes.TabStop = False
        Me.BtnAntecedentes.Text = " "
        Me.BtnAntecedentes.UseCompatibleTextRendering = True
        Me.BtnAntecedentes.UseVisualStyleBackColor = False
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPaciente.ForeColor = System.Drawing.Color.Black
        Me.LabPaciente.Location = New System.Drawing.Point(109, 13)
        Me.LabPaciente.Name = "LabPaciente"
        Me.LabPaciente.Size = New System.Drawing.Size(79, 20)
        Me.LabPaciente.TabIndex = 58
        Me.LabPaciente.Text = "Paciente"
        '
        'LabAlertas
        '
        Me.LabAlertas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAlertas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAlertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAlertas.ForeColor = System.Drawing.Color.Red
        Me.LabAlertas.Location = New System.Drawing.Point(430, 13)
        Me.LabAlertas.Name = "LabAlertas"
        Me.LabAlertas.Size = New System.Drawing.Size(379, 20)
        Me.LabAlertas.TabIndex = 59
        Me.LabAlertas.Text = "Alertas"
        Me.LabAlertas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DTPfechaC
        '
        Me.DTPfechaC.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfechaC.Location = New System.Drawing.Point(12, 12)
        Me.DTPfechaC.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DTPfechaC.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DTPfechaC.Name = "DTPfechaC"
        Me.DTPfechaC.Size = New System.Drawing.Size(93, 22)
        Me.DTPfechaC.TabIndex = 57
        '
        'PanMovil
        '
        Me.PanMovil.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMovil.BackColor = System.Drawing.Color.Silver
        Me.PanMovil.Controls.Add(Me.PanMotivo_Consulta)
        Me.PanMovil.Controls.Add(Me.PanConclusion)
        Me.PanMovil.Controls.Add(Me.PanExploracion)
        Me.PanMovil.Location = New System.Drawing.Point(5, 90)
        Me.PanMovil.Name = "PanMovil"
        Me.PanMovil.Size = New System.Drawing.Size(456, 388)
        Me.PanMovil.TabIndex = 63
        '
        'PanMotivo_Consulta
        '
        Me.PanMotivo_Consulta.BackColor = System.Drawing.Color.DimGray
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
        Me.BtnHoyMotivo_Consulta.UseVisualStyleBackColor = False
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
        Me.BtnAmpliarMotivo_Consulta.UseVisualStyleBackColor = False
        '
        'LabMotivo_Consulta
        '
        Me.LabMotivo_Consulta.AutoSize = True
        Me.LabMotivo_Consulta.BackColor = System.Drawing.Color.DimGray
        Me.LabMotivo_Consulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMotivo_Consulta.ForeColor = System.Drawing.Color.White
        Me.LabMotivo_Consulta.Location = New System.Drawing.Point(2, 0)
        Me.LabMotivo_Consulta.Name = "LabMotivo_Consulta"
        Me.LabMotivo_Consulta.Size = New System.Drawing.Size(116, 16)
        Me.LabMotivo_Consulta.TabIndex = 5
        Me.LabMotivo_Consulta.Text = "Motivo consulta"
        '
        'PanConclusion
        '
        Me.PanConclusion.BackColor = System.Drawing.Color.DimGray
        Me.PanConclusion.Controls.Add(Me.BtnHoyConclusion)
        Me.PanConclusion.Controls.Add(Me.TexConclusion)
        Me.PanConclusion.Controls.Add(Me.BtnListaConclusion)
        Me.PanConclusion.Controls.Add(Me.BtnAmpliarConclusion)
        Me.PanConclusion.Controls.Add(Me.LabConclusion)
        Me.PanConclusion.Location = New System.Drawing.Point(195, 201)
        Me.PanConclusion.Name = "PanConclusion"
        Me.PanConclusion.Size = New System.Drawing.Size(170, 94)
        Me.PanConclusion.TabIndex = 4
        '
        'BtnHoyConclusion
        '
        Me.BtnHoyConclusion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyConclusion.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyConclusion.FlatAppearance.BorderSize = 0
        Me.BtnHoyConclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyConclusion.Image = CType(resources.GetObject("BtnHoyConclusion.Image"), System.Drawing.Image)
        Me.BtnHoyConclusion.Location = New System.Drawing.Point(142, 27)
        Me.BtnHoyConclusion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyConclusion.Name = "BtnHoyConclusion"
        Me.BtnHoyConclusion.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyConclusion.TabIndex = 36
        Me.BtnHoyConclusion.TabStop = False
        Me.BtnHoyConclusion.UseVisualStyleBackColor = False
        '
        'TexConclusion
        '
        Me.TexConclusion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexConclusion.BackColor = System.Drawing.Color.White
        Me.TexConclusion.Location = New System.Drawing.Point(2, 19)
        Me.TexConclusion.Multiline = True
        Me.TexConclusion.Name = "TexConclusion"
        Me.TexConclusion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexConclusion.Size = New System.Drawing.Size(135, 73)
        Me.TexConclusion.TabIndex = 0
        Me.TexConclusion.Tag = "Juicio Clínico"
        '
        'BtnListaConclusion
        '
        Me.BtnListaConclusion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaConclusion.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaConclusion.FlatAppearance.BorderSize = 0
        Me.BtnListaConclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaConclusion.Image = CType(resources.GetObject("BtnListaConclusion.Image"), System.Drawing.Image)
        Me.BtnListaConclusion.Location = New System.Drawing.Point(142, 0)
        Me.BtnListaConclusion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaConclusion.Name = "BtnListaConclusion"
        Me.BtnListaConclusion.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaConclusion.TabIndex = 38
        Me.BtnListaConclusion.TabStop = False
        Me.BtnListaConclusion.UseVisualStyleBackColor = False
        '
        'BtnAmpliarConclusion
        '
        Me.BtnAmpliarConclusion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliarConclusion.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliarConclusion.FlatAppearance.BorderSize = 0
        Me.BtnAmpliarConclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliarConclusion.Image = CType(resources.GetObject("BtnAmpliarConclusion.Image"), System.Drawing.Image)
        Me.BtnAmpliarConclusion.Location = New System.Drawing.Point(142, 53)
        Me.BtnAmpliarConclusion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliarConclusion.Name = "BtnAmpliarConclusion"
        Me.BtnAmpliarConclusion.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliarConclusion.TabIndex = 48
        Me.BtnAmpliarConclusion.TabStop = False
        Me.BtnAmpliarConclusion.UseVisualStyleBackColor = False
        '
        'LabConclusion
        '
        Me.LabConclusion.AutoSize = True
        Me.LabConclusion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabConclusion.ForeColor = System.Drawing.Color.White
        Me.LabConclusion.Location = New System.Drawing.Point(2, 0)
        Me.LabConclusion.Name = "LabConclusion"
        Me.LabConclusion.Size = New System.Drawing.Size(84, 16)
        Me.LabConclusion.TabIndex = 5
        Me.LabConclusion.Text = "Conclusión"
        '
        'PanExploracion
        '
        Me.PanExploracion.BackColor = System.Drawing.Color.DimGray
        Me.PanExploracion.Controls.Add(Me.BtnHoyExploracion)
        Me.PanExploracion.Controls.Add(Me.TexExploracion)
        Me.PanExploracion.Controls.Add(Me.BtnListaExploracion)
        Me.PanExploracion.Controls.Add(Me.BtnApliarExploracion)
        Me.PanExploracion.Controls.Add(Me.LabExploracion)
        Me.PanExploracion.Location = New System.Drawing.Point(12, 199)
        Me.PanExploracion.Name = "PanExploracion"
        Me.PanExploracion.Size = New System.Drawing.Size(159, 94)
        Me.PanExploracion.TabIndex = 2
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
        Me.BtnHoyExploracion.UseVisualStyleBackColor = False
        '
        'TexExploracion
        '
        Me.TexExploracion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexExploracion.BackColor = System.Drawing.Color.White
        Me.TexExploracion.Location = New System.Drawing.Point(2, 19)
        Me.TexExploracion.Multiline = True
        Me.TexExploracion.Name = "TexExploracion"
        Me.TexExploracion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexExploracion.Size = New System.Drawing.Size(124, 73)
        Me.TexExploracion.TabIndex = 0
        Me.TexExploracion.Tag = "Exploración"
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
        Me.BtnApliarExploracion.UseVisualStyleBackColor = False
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
        'LabMedico
        '
        Me.LabMedico.AutoSize = True
        Me.LabMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMedico.ForeColor = System.Drawing.Color.Black
        Me.LabMedico.Location = New System.Drawing.Point(327, 12)
        Me.LabMedico.Name = "LabMedico"
        Me.LabMedico.Size = New System.Drawing.Size(66, 20)
        Me.LabMedico.TabIndex = 64
        Me.LabMedico.Text = "Medico"
        Me.LabMedico.Visible = False
        '
        'BtnInforme
        '
        Me.BtnInforme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInforme.FlatAppearance.BorderSize = 0
        Me.BtnInforme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnInforme.Image = CType(resources.GetObject("BtnInforme.Image"), System.Drawing.Image)
        Me.BtnInforme.Location = New System.Drawing.Point(818, 45)
        Me.BtnInforme.Name = "BtnInforme"
        Me.BtnInforme.Size = New System.Drawing.Size(26, 26)
        Me.BtnInforme.TabIndex = 65
        Me.BtnInforme.UseVisualStyleBackColor = True
        '
        'BtnAsociadosTodos
        '
        Me.BtnAsociadosTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociadosTodos.FlatAppearance.BorderSize = 0
        Me.BtnAsociadosTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociadosTodos.Image = CType(resources.GetObject("BtnAsociadosTodos.Image"), System.Drawing.Image)
        Me.BtnAsociadosTodos.Location = New System.Drawing.Point(818, 115)
        Me.BtnAsociadosTodos.Name = "BtnAsociadosTodos"
        Me.BtnAsociadosTodos.Size = New System.Drawing.Size(26, 26)
        Me.BtnAsociadosTodos.TabIndex = 67
        Me.BtnAsociadosTodos.TabStop = False
        Me.BtnAsociadosTodos.UseVisualStyleBackColor = False
        '
        'BtnAsociados
        '
        Me.BtnAsociados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociados.FlatAppearance.BorderSize = 0
        Me.BtnAsociados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociados.Image = CType(resources.GetObject("BtnAsociados.Image"), System.Drawing.Image)
        Me.BtnAsociados.Location = New System.Drawing.Point(818, 80)
        Me.BtnAsociados.Name = "BtnAsociados"
        Me.BtnAsociados.Size = New System.Drawing.Size(26, 26)
        Me.BtnAsociados.TabIndex = 66
        Me.BtnAsociados.TabStop = False
        Me.BtnAsociados.UseVisualStyleBackColor = False
        '
        'FrmEcografia_Consulta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 569)
        Me.Controls.Add(Me.BtnAsociadosTodos)
        Me.Controls.Add(Me.BtnAsociados)
        Me.Controls.Add(Me.BtnInforme)
        Me.Controls.Add(Me.LabMedico)
        Me.Controls.Add(Me.PanMovil)
        Me.Controls.Add(Me.BtnFotosDoble)
        Me.Controls.Add(Me.BtnFotos)
        Me.Controls.Add(Me.BtnAntecedentes)
        Me.Controls.Add(Me.LabPaciente)
        Me.Controls.Add(Me.LabAlertas)
        Me.Controls.Add(Me.DTPfechaC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmEcografia_Consulta"
        Me.Text = "Consulta de Ecografía"
        Me.PanMovil.ResumeLayout(False)
        Me.PanMotivo_Consulta.ResumeLayout(False)
        Me.PanMotivo_Consulta.PerformLayout()
        Me.PanConclusion.ResumeLayout(False)
        Me.PanConclusion.PerformLayout()
        Me.PanExploracion.ResumeLayout(False)
        Me.PanExploracion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnFotosDoble As System.Windows.Forms.Button
    Friend WithEvents BtnFotos As System.Windows.Forms.Button
    Friend WithEvents BtnAntecedentes As System.Windows.Forms.Button
    Friend WithEvents LabPaciente As System.Windows.Forms.Label
    Friend WithEvents LabAlertas As System.Windows.Forms.Label
    Friend WithEvents DTPfechaC As System.Windows.Forms.DateTimePicker
    Friend WithEvents PanMovil As System.Windows.Forms.Panel
    Friend WithEvents PanMotivo_Consulta As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents TexMotivo_Consulta As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents LabMotivo_Consulta As System.Windows.Forms.Label
    Friend WithEvents PanConclusion As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyConclusion As System.Windows.Forms.Button
    Friend WithEvents TexConclusion As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaConclusion As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarConclusion As System.Windows.Forms.Button
    Friend WithEvents LabConclusion As System.Windows.Forms.Label
    Friend WithEvents PanExploracion As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyExploracion As System.Windows.Forms.Button
    Friend WithEvents TexExploracion As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaExploracion As System.Windows.Forms.Button
    Friend WithEvents BtnApliarExploracion As System.Windows.Forms.Button
    Friend WithEvents LabExploracion As System.Windows.Forms.Label
    Friend WithEvents LabMedico As System.Windows.Forms.Label
    Friend WithEvents BtnInforme As System.Windows.Forms.Button
    Friend WithEvents BtnAsociadosTodos As System.Windows.Forms.Button
    Friend WithEvents BtnAsociados As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
