<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisita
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVisita))
        Me.DTPfechaC = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.LabPaciente = New System.Windows.Forms.Label()
        Me.LabAlertas = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnRecetas = New System.Windows.Forms.Button()
        Me.BtnHoyTratamiento = New System.Windows.Forms.Button()
        Me.BtnListaTratamiento = New System.Windows.Forms.Button()
        Me.BtnAmpliaTratamiento = New System.Windows.Forms.Button()
        Me.BtnListaDiagnostico = New System.Windows.Forms.Button()
        Me.BtnHoyDiagnostico = New System.Windows.Forms.Button()
        Me.BtnAmpliaDiagnostico = New System.Windows.Forms.Button()
        Me.BtnHoyReconocimiento = New System.Windows.Forms.Button()
        Me.BtnListaReconocimiento = New System.Windows.Forms.Button()
        Me.BtnAmpliaReconocimiento = New System.Windows.Forms.Button()
        Me.BtnFotosDoble = New System.Windows.Forms.Button()
        Me.BtnFotos = New System.Windows.Forms.Button()
        Me.PanTratamiento = New System.Windows.Forms.Panel()
        Me.TexTratamiento = New System.Windows.Forms.TextBox()
        Me.LabTratamiento = New System.Windows.Forms.Label()
        Me.PanReconocimiento = New System.Windows.Forms.Panel()
        Me.TexReconocimiento = New System.Windows.Forms.TextBox()
        Me.LabReconocimiento = New System.Windows.Forms.Label()
        Me.PanDiagnostico = New System.Windows.Forms.Panel()
        Me.TexDiagnostico = New System.Windows.Forms.TextBox()
        Me.LabDiagnostico = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.PanTratamiento.SuspendLayout()
        Me.PanReconocimiento.SuspendLayout()
        Me.PanDiagnostico.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTPfechaC
        '
        Me.DTPfechaC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DTPfechaC.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfechaC.Location = New System.Drawing.Point(733, 36)
        Me.DTPfechaC.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DTPfechaC.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DTPfechaC.Name = "DTPfechaC"
        Me.DTPfechaC.Size = New System.Drawing.Size(93, 22)
        Me.DTPfechaC.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(609, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 16)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Fecha de consulta"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(434, 527)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 31
        Me.MonthCalendar1.Visible = False
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPaciente.ForeColor = System.Drawing.Color.Navy
        Me.LabPaciente.Location = New System.Drawing.Point(12, 9)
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
        Me.LabAlertas.ForeColor = System.Drawing.Color.White
        Me.LabAlertas.Location = New System.Drawing.Point(450, 9)
        Me.LabAlertas.Name = "LabAlertas"
        Me.LabAlertas.Size = New System.Drawing.Size(332, 20)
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
        Me.BtnRecetas.Location = New System.Drawing.Point(792, 62)
        Me.BtnRecetas.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(26, 26)
        Me.BtnRecetas.TabIndex = 40
        Me.BtnRecetas.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnRecetas, "Recetar... Tecla F8.")
        Me.BtnRecetas.UseVisualStyleBackColor = False
        '
        'BtnHoyTratamiento
        '
        Me.BtnHoyTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnHoyTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyTratamiento.Image = My.Resources.Resources.AlmanaqueVista
        Me.BtnHoyTratamiento.Location = New System.Drawing.Point(791, 32)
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
        Me.BtnListaTratamiento.Image = My.Resources.Resources.listaBlanca1
        Me.BtnListaTratamiento.Location = New System.Drawing.Point(791, 2)
        Me.BtnListaTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaTratamiento.Name = "BtnListaTratamiento"
        Me.BtnListaTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaTratamiento.TabIndex = 30
        Me.BtnListaTratamiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaTratamiento, "Opciones predefinidas. Tecla F1")
        Me.BtnListaTratamiento.UseVisualStyleBackColor = False
        '
        'BtnAmpliaTratamiento
        '
        Me.BtnAmpliaTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliaTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliaTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnAmpliaTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliaTratamiento.Image = CType(resources.GetObject("BtnAmpliaTratamiento.Image"), System.Drawing.Image)
        Me.BtnAmpliaTratamiento.Location = New System.Drawing.Point(791, 92)
        Me.BtnAmpliaTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliaTratamiento.Name = "BtnAmpliaTratamiento"
        Me.BtnAmpliaTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliaTratamiento.TabIndex = 50
        Me.BtnAmpliaTratamiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliaTratamiento, "Ampliar verticalmente. Tecla F4.")
        Me.BtnAmpliaTratamiento.UseVisualStyleBackColor = False
        '
        'BtnListaDiagnostico
        '
        Me.BtnListaDiagnostico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaDiagnostico.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaDiagnostico.FlatAppearance.BorderSize = 0
        Me.BtnListaDiagnostico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaDiagnostico.Image = My.Resources.Resources.listaBlanca1
        Me.BtnListaDiagnostico.Location = New System.Drawing.Point(792, 2)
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
        Me.BtnHoyDiagnostico.Location = New System.Drawing.Point(792, 29)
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
        Me.BtnAmpliaDiagnostico.Location = New System.Drawing.Point(792, 56)
        Me.BtnAmpliaDiagnostico.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliaDiagnostico.Name = "BtnAmpliaDiagnostico"
        Me.BtnAmpliaDiagnostico.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliaDiagnostico.TabIndex = 49
        Me.BtnAmpliaDiagnostico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliaDiagnostico, "Ampliar verticalmente. Tecla F4.")
        Me.BtnAmpliaDiagnostico.UseVisualStyleBackColor = False
        '
        'BtnHoyReconocimiento
        '
        Me.BtnHoyReconocimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoyReconocimiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnHoyReconocimiento.FlatAppearance.BorderSize = 0
        Me.BtnHoyReconocimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoyReconocimiento.Image = My.Resources.Resources.AlmanaqueVista
        Me.BtnHoyReconocimiento.Location = New System.Drawing.Point(791, 33)
        Me.BtnHoyReconocimiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnHoyReconocimiento.Name = "BtnHoyReconocimiento"
        Me.BtnHoyReconocimiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoyReconocimiento.TabIndex = 36
        Me.BtnHoyReconocimiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnHoyReconocimiento, "Inserta la fecha de hoy.  Tecla F2 ")
        Me.BtnHoyReconocimiento.UseVisualStyleBackColor = False
        '
        'BtnListaReconocimiento
        '
        Me.BtnListaReconocimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaReconocimiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaReconocimiento.FlatAppearance.BorderSize = 0
        Me.BtnListaReconocimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaReconocimiento.Image = My.Resources.Resources.listaBlanca1
        Me.BtnListaReconocimiento.Location = New System.Drawing.Point(791, 3)
        Me.BtnListaReconocimiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaReconocimiento.Name = "BtnListaReconocimiento"
        Me.BtnListaReconocimiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaReconocimiento.TabIndex = 38
        Me.BtnListaReconocimiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnListaReconocimiento, "Opciones predefinidas. Tecla F1")
        Me.BtnListaReconocimiento.UseVisualStyleBackColor = False
        '
        'BtnAmpliaReconocimiento
        '
        Me.BtnAmpliaReconocimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAmpliaReconocimiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnAmpliaReconocimiento.FlatAppearance.BorderSize = 0
        Me.BtnAmpliaReconocimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAmpliaReconocimiento.Image = CType(resources.GetObject("BtnAmpliaReconocimiento.Image"), System.Drawing.Image)
        Me.BtnAmpliaReconocimiento.Location = New System.Drawing.Point(792, 63)
        Me.BtnAmpliaReconocimiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAmpliaReconocimiento.Name = "BtnAmpliaReconocimiento"
        Me.BtnAmpliaReconocimiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnAmpliaReconocimiento.TabIndex = 48
        Me.BtnAmpliaReconocimiento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnAmpliaReconocimiento, "Ampliar verticalmente. Tecla F4.")
        Me.BtnAmpliaReconocimiento.UseVisualStyleBackColor = False
        '
        'BtnFotosDoble
        '
        Me.BtnFotosDoble.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFotosDoble.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnFotosDoble.FlatAppearance.BorderSize = 0
        Me.BtnFotosDoble.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotosDoble.Image = CType(resources.GetObject("BtnFotosDoble.Image"), System.Drawing.Image)
        Me.BtnFotosDoble.Location = New System.Drawing.Point(47, 35)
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
        Me.BtnFotos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnFotos.FlatAppearance.BorderSize = 0
        Me.BtnFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFotos.Image = CType(resources.GetObject("BtnFotos.Image"), System.Drawing.Image)
        Me.BtnFotos.Location = New System.Drawing.Point(14, 35)
        Me.BtnFotos.Name = "BtnFotos"
        Me.BtnFotos.Size = New System.Drawing.Size(26, 26)
        Me.BtnFotos.TabIndex = 55
        Me.BtnFotos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnFotos, "Acceso a fotos")
        Me.BtnFotos.UseVisualStyleBackColor = False
        Me.BtnFotos.Visible = False
        '
        'PanTratamiento
        '
        Me.PanTratamiento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanTratamiento.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanTratamiento.Controls.Add(Me.TexTratamiento)
        Me.PanTratamiento.Controls.Add(Me.LabTratamiento)
        Me.PanTratamiento.Controls.Add(Me.BtnRecetas)
        Me.PanTratamiento.Controls.Add(Me.BtnHoyTratamiento)
        Me.PanTratamiento.Controls.Add(Me.BtnListaTratamiento)
        Me.PanTratamiento.Controls.Add(Me.BtnAmpliaTratamiento)
        Me.PanTratamiento.Location = New System.Drawing.Point(6, 479)
        Me.PanTratamiento.Name = "PanTratamiento"
        Me.PanTratamiento.Size = New System.Drawing.Size(820, 129)
        Me.PanTratamiento.TabIndex = 44
        '
        'TexTratamiento
        '
        Me.TexTratamiento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexTratamiento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TexTratamiento.Location = New System.Drawing.Point(2, 19)
        Me.TexTratamiento.Multiline = True
        Me.TexTratamiento.Name = "TexTratamiento"
        Me.TexTratamiento.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexTratamiento.Size = New System.Drawing.Size(789, 108)
        Me.TexTratamiento.TabIndex = 0
        Me.TexTratamiento.Tag = "Tratamiento"
        '
        'LabTratamiento
        '
        Me.LabTratamiento.BackColor = System.Drawing.Color.LightSlateGray
        Me.LabTratamiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTratamiento.ForeColor = System.Drawing.Color.White
        Me.LabTratamiento.Location = New System.Drawing.Point(2, 0)
        Me.LabTratamiento.Name = "LabTratamiento"
        Me.LabTratamiento.Size = New System.Drawing.Size(146, 19)
        Me.LabTratamiento.TabIndex = 7
        Me.LabTratamiento.Text = "Tratamiento"
        '
        'PanReconocimiento
        '
        Me.PanReconocimiento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanReconocimiento.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanReconocimiento.Controls.Add(Me.BtnHoyReconocimiento)
        Me.PanReconocimiento.Controls.Add(Me.TexReconocimiento)
        Me.PanReconocimiento.Controls.Add(Me.BtnListaReconocimiento)
        Me.PanReconocimiento.Controls.Add(Me.BtnAmpliaReconocimiento)
        Me.PanReconocimiento.Controls.Add(Me.LabReconocimiento)
        Me.PanReconocimiento.Location = New System.Drawing.Point(6, 64)
        Me.PanReconocimiento.Name = "PanReconocimiento"
        Me.PanReconocimiento.Size = New System.Drawing.Size(820, 290)
        Me.PanReconocimiento.TabIndex = 42
        '
        'TexReconocimiento
        '
        Me.TexReconocimiento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexReconocimiento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TexReconocimiento.Location = New System.Drawing.Point(2, 19)
        Me.TexReconocimiento.Multiline = True
        Me.TexReconocimiento.Name = "TexReconocimiento"
        Me.TexReconocimiento.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexReconocimiento.Size = New System.Drawing.Size(789, 269)
        Me.TexReconocimiento.TabIndex = 0
        Me.TexReconocimiento.Tag = "Reconocimiento"
        '
        'LabReconocimiento
        '
        Me.LabReconocimiento.BackColor = System.Drawing.Color.LightSlateGray
        Me.LabReconocimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabReconocimiento.ForeColor = System.Drawing.Color.White
        Me.LabReconocimiento.Location = New System.Drawing.Point(2, 0)
        Me.LabReconocimiento.Name = "LabReconocimiento"
        Me.LabReconocimiento.Size = New System.Drawing.Size(271, 19)
        Me.LabReconocimiento.TabIndex = 5
        Me.LabReconocimiento.Text = "Motivo consulta / Reconocimiento"
        '
        'PanDiagnostico
        '
        Me.PanDiagnostico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanDiagnostico.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanDiagnostico.Controls.Add(Me.TexDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.LabDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnListaDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnHoyDiagnostico)
        Me.PanDiagnostico.Controls.Add(Me.BtnAmpliaDiagnostico)
        Me.PanDiagnostico.Location = New System.Drawing.Point(6, 360)
        Me.PanDiagnostico.Name = "PanDiagnostico"
        Me.PanDiagnostico.Size = New System.Drawing.Size(820, 113)
        Me.PanDiagnostico.TabIndex = 43
        '
        'TexDiagnostico
        '
        Me.TexDiagnostico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexDiagnostico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TexDiagnostico.Location = New System.Drawing.Point(2, 19)
        Me.TexDiagnostico.Multiline = True
        Me.TexDiagnostico.Name = "TexDiagnostico"
        Me.TexDiagnostico.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexDiagnostico.Size = New System.Drawing.Size(789, 92)
        Me.TexDiagnostico.TabIndex = 0
        Me.TexDiagnostico.Tag = "Diagnóstico"
        '
        'LabDiagnostico
        '
        Me.LabDiagnostico.BackColor = System.Drawing.Color.LightSlateGray
        Me.LabDiagnostico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDiagnostico.ForeColor = System.Drawing.Color.White
        Me.LabDiagnostico.Location = New System.Drawing.Point(2, 0)
        Me.LabDiagnostico.Name = "LabDiagnostico"
        Me.LabDiagnostico.Size = New System.Drawing.Size(146, 19)
        Me.LabDiagnostico.TabIndex = 6
        Me.LabDiagnostico.Text = "Diagnóstico"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(788, 0)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(42, 34)
        Me.BtnCerrar.TabIndex = 62
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'FrmVisita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(832, 608)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnFotosDoble)
        Me.Controls.Add(Me.BtnFotos)
        Me.Controls.Add(Me.LabPaciente)
        Me.Controls.Add(Me.LabAlertas)
        Me.Controls.Add(Me.DTPfechaC)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PanTratamiento)
        Me.Controls.Add(Me.PanDiagnostico)
        Me.Controls.Add(Me.PanReconocimiento)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(832, 607)
        Me.Name = "FrmVisita"
        Me.Text = "Consulta"
        Me.PanTratamiento.ResumeLayout(False)
        Me.PanTratamiento.PerformLayout()
        Me.PanReconocimiento.ResumeLayout(False)
        Me.PanReconocimiento.PerformLayout()
        Me.PanDiagnostico.ResumeLayout(False)
        Me.PanDiagnostico.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DTPfechaC As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents LabPaciente As System.Windows.Forms.Label
    Friend WithEvents LabAlertas As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanTratamiento As System.Windows.Forms.Panel
    Friend WithEvents TexTratamiento As System.Windows.Forms.TextBox
    Friend WithEvents LabTratamiento As System.Windows.Forms.Label
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents BtnHoyTratamiento As System.Windows.Forms.Button
    Friend WithEvents BtnListaTratamiento As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliaTratamiento As System.Windows.Forms.Button
    Friend WithEvents PanReconocimiento As System.Windows.Forms.Panel
    Friend WithEvents LabReconocimiento As System.Windows.Forms.Label
    Friend WithEvents TexReconocimiento As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaReconocimiento As System.Windows.Forms.Button
    Friend WithEvents BtnHoyReconocimiento As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliaReconocimiento As System.Windows.Forms.Button
    Friend WithEvents PanDiagnostico As System.Windows.Forms.Panel
    Friend WithEvents TexDiagnostico As System.Windows.Forms.TextBox
    Friend WithEvents LabDiagnostico As System.Windows.Forms.Label
    Friend WithEvents BtnListaDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnHoyDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliaDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnFotosDoble As System.Windows.Forms.Button
    Friend WithEvents BtnFotos As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
