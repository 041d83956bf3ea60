Partial Class FrmOdon
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOdon))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PicO = New System.Windows.Forms.PictureBox
        Me.PanGrupos = New System.Windows.Forms.Panel
        Me.PanTitulos = New System.Windows.Forms.Panel
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.LabTitulo = New System.Windows.Forms.Label
        Me.TexBuscar = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanCuad = New System.Windows.Forms.Panel
        Me.LabTttuloCuad = New System.Windows.Forms.Label
        Me.CheCuad3 = New System.Windows.Forms.CheckBox
        Me.CheCuad4 = New System.Windows.Forms.CheckBox
        Me.CheCuad2 = New System.Windows.Forms.CheckBox
        Me.CheCuad1 = New System.Windows.Forms.CheckBox
        Me.BtnAceptarCuad = New System.Windows.Forms.Button
        Me.BtnCancelarCuad = New System.Windows.Forms.Button
        Me.PicCuadrantes = New System.Windows.Forms.PictureBox
        Me.PanSubGrupos = New System.Windows.Forms.Panel
        Me.BtnPresupuestar = New System.Windows.Forms.Button
        Me.CheFase4 = New System.Windows.Forms.CheckBox
        Me.CheFase3 = New System.Windows.Forms.CheckBox
        Me.CheFase2 = New System.Windows.Forms.CheckBox
        Me.CheFase1 = New System.Windows.Forms.CheckBox
        Me.PicD3X = New System.Windows.Forms.PictureBox
        Me.PanDiente3X = New System.Windows.Forms.Panel
        Me.LabNumPieza = New System.Windows.Forms.Label
        Me.BtnAceptarPic3X = New System.Windows.Forms.Button
        Me.BtnCerrarPic3X = New System.Windows.Forms.Button
        Me.PicD3Xcolor = New System.Windows.Forms.PictureBox
        Me.LabMsg = New System.Windows.Forms.Label
        Me.Timer2Sgs = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btnsalvar = New System.Windows.Forms.Button
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.BtnFacturar = New System.Windows.Forms.Button
        Me.CheFaseTodas = New System.Windows.Forms.CheckBox
        Me.CheInfantil = New System.Windows.Forms.CheckBox
        Me.BtnRecetas = New System.Windows.Forms.Button
        Me.BtnBorrarBis = New System.Windows.Forms.Button
        Me.ContextMenuStripX1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AusenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImplanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.EliminarTodosLosTratamientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LabTratamientoBis = New System.Windows.Forms.Label
        Me.PanDGV = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabCP = New System.Windows.Forms.Label
        Me.TexNombre = New System.Windows.Forms.TextBox
        Me.PanCambioFaseDGV = New System.Windows.Forms.Panel
        Me.BtnCambioF4 = New System.Windows.Forms.Button
        Me.BtnCambioF3 = New System.Windows.Forms.Button
        Me.BtnCambioF2 = New System.Windows.Forms.Button
        Me.BtnCambioF1 = New System.Windows.Forms.Button
        Me.BBtnCambioFcancelar = New System.Windows.Forms.Button
        Me.Timer400 = New System.Windows.Forms.Timer(Me.components)
        Me.PicDiente2X = New System.Windows.Forms.PictureBox
        Me.BtnFase4 = New System.Windows.Forms.Button
        Me.BtnFase3 = New System.Windows.Forms.Button
        Me.BtnFase2 = New System.Windows.Forms.Button
        Me.BtnFase1 = New System.Windows.Forms.Button
        Me.PanCambioFase = New System.Windows.Forms.Panel
        Me.panBoca = New System.Windows.Forms.Panel
        Me.PicOinfantil = New System.Windows.Forms.PictureBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.ChePRE = New System.Windows.Forms.CheckBox
        Me.CheFAC = New System.Windows.Forms.CheckBox
        Me.PanUpDn = New System.Windows.Forms.Panel
        Me.BtnCancelarUpDn = New System.Windows.Forms.Button
        Me.BtnDn = New System.Windows.Forms.Button
        Me.BtnUp = New System.Windows.Forms.Button
        Me.CmbPieza = New System.Windows.Forms.ComboBox
        Me.BtnExplotacion = New System.Windows.Forms.Button
        CType(Me.PicO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanGrupos.SuspendLayout()
        Me.PanTitulos.SuspendLayout()
        Me.PanCuad.SuspendLayout()
        CType(Me.PicCuadrantes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicD3X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanDiente3X.SuspendLayout()
        CType(Me.PicD3Xcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripX1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanDGV.SuspendLayout()
        Me.PanCambioFaseDGV.SuspendLayout()
        CType(Me.PicDiente2X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanCambioFase.SuspendLayout()
        CType(Me.PicOinfantil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUpDn.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicO
        '
        Me.PicO.BackColor = System.Drawing.Color.White
        Me.PicO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicO.Image = CType(resources.GetObject("PicO.Image"), System.Drawing.Image)
        Me.PicO.Location = New System.Drawing.Point(0, 152)
        Me.PicO.Name = "PicO"
        Me.PicO.Size = New System.Drawing.Size(1074, 390)
        Me.PicO.TabIndex = 1
        Me.PicO.TabStop = False
        '
        'PanGrupos
        '
        Me.PanGrupos.BackColor = System.Drawing.Color.Plum
        Me.PanGrupos.Controls.Add(Me.PanTitulos)
        Me.PanGrupos.Controls.Add(Me.TexBuscar)
        Me.PanGrupos.Controls.Add(Me.Label4)
        Me.PanGrupos.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanGrupos.Location = New System.Drawing.Point(0, 0)
        Me.PanGrupos.Name = "PanGrupos"
        Me.PanGrupos.Size = New System.Drawing.Size(1020, 86)
        Me.PanGrupos.TabIndex = 3
        '
        'PanTitulos
        '
        Me.PanTitulos.BackColor = System.Drawing.Color.MediumOrchid
        Me.PanTitulos.Controls.Add(Me.BtnCerrar)
        Me.PanTitulos.Controls.Add(Me.LabTitulo)
        Me.PanTitulos.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTitulos.Location = New System.Drawing.Point(0, 0)
        Me.PanTitulos.Name = "PanTitulos"
        Me.PanTitulos.Size = New System.Drawing.Size(1020, 32)
        Me.PanTitulos.TabIndex = 72
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.Color.MediumOrchid
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(980, 0)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(32, 32)
        Me.BtnCerrar.TabIndex = 53
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'LabTitulo
        '
        Me.LabTitulo.AutoSize = True
        Me.LabTitulo.BackColor = System.Drawing.Color.MediumOrchid
        Me.LabTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitulo.ForeColor = System.Drawing.Color.White
        Me.LabTitulo.Location = New System.Drawing.Point(5, 5)
        Me.LabTitulo.Name = "LabTitulo"
        Me.LabTitulo.Size = New System.Drawing.Size(71, 20)
        Me.LabTitulo.TabIndex = 52
        Me.LabTitulo.Text = "TITULO"
        Me.LabTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TexBuscar
        '
        Me.TexBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexBuscar.Location = New System.Drawing.Point(947, 61)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(70, 22)
        Me.TexBuscar.TabIndex = 50
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(947, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Buscar.."
        '
        'PanCuad
        '
        Me.PanCuad.BackColor = System.Drawing.Color.Gray
        Me.PanCuad.Controls.Add(Me.LabTttuloCuad)
        Me.PanCuad.Controls.Add(Me.CheCuad3)
        Me.PanCuad.Controls.Add(Me.CheCuad4)
        Me.PanCuad.Controls.Add(Me.CheCuad2)
        Me.PanCuad.Controls.Add(Me.CheCuad1)
        Me.PanCuad.Controls.Add(Me.BtnAceptarCuad)
        Me.PanCuad.Controls.Add(Me.BtnCancelarCuad)
        Me.PanCuad.Controls.Add(Me.PicCuadrantes)
        Me.PanCuad.Location = New System.Drawing.Point(156, 176)
        Me.PanCuad.Name = "PanCuad"
        Me.PanCuad.Size = New System.Drawing.Size(296, 231)
        Me.PanCuad.TabIndex = 71
        Me.PanCuad.Visible = False
        '
        'LabTttuloCuad
        '
        Me.LabTttuloCuad.AutoSize = True
        Me.LabTttuloCuad.BackColor = System.Drawing.Color.Gray
        Me.LabTttuloCuad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTttuloCuad.ForeColor = System.Drawing.Color.White
        Me.LabTttuloCuad.Location = New System.Drawing.Point(12, 9)
        Me.LabTttuloCuad.Name = "LabTttuloCuad"
        Me.LabTttuloCuad.Size = New System.Drawing.Size(153, 20)
        Me.LabTttuloCuad.TabIndex = 77
        Me.LabTttuloCuad.Text = "¿TRATAMIENTO?"
        Me.LabTttuloCuad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheCuad3
        '
        Me.CheCuad3.BackColor = System.Drawing.Color.White
        Me.CheCuad3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheCuad3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheCuad3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheCuad3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheCuad3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheCuad3.Location = New System.Drawing.Point(152, 122)
        Me.CheCuad3.Name = "CheCuad3"
        Me.CheCuad3.Size = New System.Drawing.Size(86, 32)
        Me.CheCuad3.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.CheCuad3, "Ocultar / Mostrar fase 1")
        Me.CheCuad3.UseVisualStyleBackColor = False
        '
        'CheCuad4
        '
        Me.CheCuad4.BackColor = System.Drawing.Color.White
        Me.CheCuad4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheCuad4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheCuad4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheCuad4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheCuad4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheCuad4.Location = New System.Drawing.Point(56, 122)
        Me.CheCuad4.Name = "CheCuad4"
        Me.CheCuad4.Size = New System.Drawing.Size(86, 32)
        Me.CheCuad4.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.CheCuad4, "Ocultar / Mostrar fase 1")
        Me.CheCuad4.UseVisualStyleBackColor = False
        '
        'CheCuad2
        '
        Me.CheCuad2.BackColor = System.Drawing.Color.White
        Me.CheCuad2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheCuad2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheCuad2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheCuad2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheCuad2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheCuad2.Location = New System.Drawing.Point(152, 61)
        Me.CheCuad2.Name = "CheCuad2"
        Me.CheCuad2.Size = New System.Drawing.Size(86, 32)
        Me.CheCuad2.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.CheCuad2, "Ocultar / Mostrar fase 1")
        Me.CheCuad2.UseVisualStyleBackColor = False
        '
        'CheCuad1
        '
        Me.CheCuad1.BackColor = System.Drawing.Color.White
        Me.CheCuad1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheCuad1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheCuad1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheCuad1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheCuad1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheCuad1.Location = New System.Drawing.Point(56, 61)
        Me.CheCuad1.Name = "CheCuad1"
        Me.CheCuad1.Size = New System.Drawing.Size(86, 32)
        Me.CheCuad1.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.CheCuad1, "Ocultar / Mostrar fase 1")
        Me.CheCuad1.UseVisualStyleBackColor = False
        '
        'BtnAceptarCuad
        '
        Me.BtnAceptarCuad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarCuad.FlatAppearance.BorderSize = 0
        Me.BtnAceptarCuad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarCuad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarCuad.ForeColor = System.Drawing.Color.Maroon
        Me.BtnAceptarCuad.Image = CType(resources.GetObject("BtnAceptarCuad.Image"), System.Drawing.Image)
        Me.BtnAceptarCuad.Location = New System.Drawing.Point(208, 182)
        Me.BtnAceptarCuad.Name = "BtnAceptarCuad"
        Me.BtnAceptarCuad.Size = New System.Drawing.Size(75, 36)
        Me.BtnAceptarCuad.TabIndex = 72
        Me.BtnAceptarCuad.TabStop = False
        Me.BtnAceptarCuad.UseVisualStyleBackColor = False
        '
        'BtnCancelarCuad
        '
        Me.BtnCancelarCuad.FlatAppearance.BorderSize = 0
        Me.BtnCancelarCuad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarCuad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarCuad.ForeColor = System.Drawing.Color.Maroon
        Me.BtnCancelarCuad.Image = CType(resources.GetObject("BtnCancelarCuad.Image"), System.Drawing.Image)
        Me.BtnCancelarCuad.Location = New System.Drawing.Point(13, 182)
        Me.BtnCancelarCuad.Name = "BtnCancelarCuad"
        Me.BtnCancelarCuad.Size = New System.Drawing.Size(75, 36)
        Me.BtnCancelarCuad.TabIndex = 71
        Me.BtnCancelarCuad.TabStop = False
        Me.BtnCancelarCuad.UseVisualStyleBackColor = False
        '
        'PicCuadrantes
        '
        Me.PicCuadrantes.BackColor = System.Drawing.Color.White
        Me.PicCuadrantes.Image = CType(resources.GetObject("PicCuadrantes.Image"), System.Drawing.Image)
        Me.PicCuadrantes.Location = New System.Drawing.Point(53, 56)
        Me.PicCuadrantes.Name = "PicCuadrantes"
        Me.PicCuadrantes.Size = New System.Drawing.Size(187, 108)
        Me.PicCuadrantes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicCuadrantes.TabIndex = 70
        Me.PicCuadrantes.TabStop = False
        '
        'PanSubGrupos
        '
        Me.PanSubGrupos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanSubGrupos.Location = New System.Drawing.Point(26, 264)
        Me.PanSubGrupos.Name = "PanSubGrupos"
        Me.PanSubGrupos.Size = New System.Drawing.Size(240, 50)
        Me.PanSubGrupos.TabIndex = 4
        Me.PanSubGrupos.Visible = False
        '
        'BtnPresupuestar
        '
        Me.BtnPresupuestar.FlatAppearance.BorderSize = 0
        Me.BtnPresupuestar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPresupuestar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPresupuestar.ForeColor = System.Drawing.Color.White
        Me.BtnPresupuestar.Location = New System.Drawing.Point(192, 4)
        Me.BtnPresupuestar.Name = "BtnPresupuestar"
        Me.BtnPresupuestar.Size = New System.Drawing.Size(40, 40)
        Me.BtnPresupuestar.TabIndex = 55
        Me.BtnPresupuestar.Text = "P"
        Me.ToolTip1.SetToolTip(Me.BtnPresupuestar, "Presupuestar lo Seleccionado")
        Me.BtnPresupuestar.UseVisualStyleBackColor = True
        '
        'CheFase4
        '
        Me.CheFase4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheFase4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.CheFase4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFase4.Checked = True
        Me.CheFase4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFase4.FlatAppearance.BorderSize = 0
        Me.CheFase4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheFase4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheFase4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheFase4.Location = New System.Drawing.Point(977, 6)
        Me.CheFase4.Name = "CheFase4"
        Me.CheFase4.Size = New System.Drawing.Size(32, 32)
        Me.CheFase4.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.CheFase4, "Ocultar / Mostrar fase 4")
        Me.CheFase4.UseVisualStyleBackColor = False
        '
        'CheFase3
        '
        Me.CheFase3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheFase3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheFase3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFase3.Checked = True
        Me.CheFase3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFase3.FlatAppearance.BorderSize = 2
        Me.CheFase3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheFase3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheFase3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheFase3.Location = New System.Drawing.Point(932, 6)
        Me.CheFase3.Name = "CheFase3"
        Me.CheFase3.Size = New System.Drawing.Size(32, 32)
        Me.CheFase3.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.CheFase3, "Ocultar / Mostrar fase 3")
        Me.CheFase3.UseVisualStyleBackColor = False
        '
        'CheFase2
        '
        Me.CheFase2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheFase2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheFase2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFase2.Checked = True
        Me.CheFase2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFase2.FlatAppearance.BorderSize = 2
        Me.CheFase2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheFase2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheFase2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheFase2.Location = New System.Drawing.Point(887, 6)
        Me.CheFase2.Name = "CheFase2"
        Me.CheFase2.Size = New System.Drawing.Size(32, 32)
        Me.CheFase2.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.CheFase2, "Ocultar / Mostrar fase 2")
        Me.CheFase2.UseVisualStyleBackColor = False
        '
        'CheFase1
        '
        Me.CheFase1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheFase1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheFase1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFase1.Checked = True
        Me.CheFase1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFase1.FlatAppearance.BorderSize = 2
        Me.CheFase1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheFase1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheFase1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheFase1.Location = New System.Drawing.Point(842, 6)
        Me.CheFase1.Name = "CheFase1"
        Me.CheFase1.Size = New System.Drawing.Size(32, 32)
        Me.CheFase1.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.CheFase1, "Ocultar / Mostrar fase 1")
        Me.CheFase1.UseVisualStyleBackColor = False
        '
        'PicD3X
        '
        Me.PicD3X.BackColor = System.Drawing.Color.White
        Me.PicD3X.Location = New System.Drawing.Point(10, 34)
        Me.PicD3X.Name = "PicD3X"
        Me.PicD3X.Size = New System.Drawing.Size(168, 330)
        Me.PicD3X.TabIndex = 24
        Me.PicD3X.TabStop = False
        '
        'PanDiente3X
        '
        Me.PanDiente3X.BackColor = System.Drawing.Color.Gray
        Me.PanDiente3X.Controls.Add(Me.PicD3X)
        Me.PanDiente3X.Controls.Add(Me.LabNumPieza)
        Me.PanDiente3X.Controls.Add(Me.BtnAceptarPic3X)
        Me.PanDiente3X.Controls.Add(Me.BtnCerrarPic3X)
        Me.PanDiente3X.Location = New System.Drawing.Point(738, 198)
        Me.PanDiente3X.Name = "PanDiente3X"
        Me.PanDiente3X.Size = New System.Drawing.Size(188, 416)
        Me.PanDiente3X.TabIndex = 25
        Me.PanDiente3X.Visible = False
        '
        'LabNumPieza
        '
        Me.LabNumPieza.AutoSize = True
        Me.LabNumPieza.BackColor = System.Drawing.Color.Transparent
        Me.LabNumPieza.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNumPieza.ForeColor = System.Drawing.Color.Pink
        Me.LabNumPieza.Location = New System.Drawing.Point(10, 4)
        Me.LabNumPieza.Name = "LabNumPieza"
        Me.LabNumPieza.Size = New System.Drawing.Size(38, 25)
        Me.LabNumPieza.TabIndex = 34
        Me.LabNumPieza.Text = "00"
        '
        'BtnAceptarPic3X
        '
        Me.BtnAceptarPic3X.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarPic3X.FlatAppearance.BorderSize = 0
        Me.BtnAceptarPic3X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarPic3X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarPic3X.ForeColor = System.Drawing.Color.Maroon
        Me.BtnAceptarPic3X.Image = CType(resources.GetObject("BtnAceptarPic3X.Image"), System.Drawing.Image)
        Me.BtnAceptarPic3X.Location = New System.Drawing.Point(130, 370)
        Me.BtnAceptarPic3X.Name = "BtnAceptarPic3X"
        Me.BtnAceptarPic3X.Size = New System.Drawing.Size(48, 36)
        Me.BtnAceptarPic3X.TabIndex = 28
        Me.BtnAceptarPic3X.TabStop = False
        Me.BtnAceptarPic3X.UseVisualStyleBackColor = False
        '
        'BtnCerrarPic3X
        '
        Me.BtnCerrarPic3X.FlatAppearance.BorderSize = 0
        Me.BtnCerrarPic3X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrarPic3X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrarPic3X.ForeColor = System.Drawing.Color.Maroon
        Me.BtnCerrarPic3X.Image = CType(resources.GetObject("BtnCerrarPic3X.Image"), System.Drawing.Image)
        Me.BtnCerrarPic3X.Location = New System.Drawing.Point(15, 370)
        Me.BtnCerrarPic3X.Name = "BtnCerrarPic3X"
        Me.BtnCerrarPic3X.Size = New System.Drawing.Size(48, 36)
        Me.BtnCerrarPic3X.TabIndex = 27
        Me.BtnCerrarPic3X.TabStop = False
        Me.BtnCerrarPic3X.UseVisualStyleBackColor = False
        '
        'PicD3Xcolor
        '
        Me.PicD3Xcolor.BackColor = System.Drawing.Color.Magenta
        Me.PicD3Xcolor.Location = New System.Drawing.Point(848, 384)
        Me.PicD3Xcolor.Name = "PicD3Xcolor"
        Me.PicD3Xcolor.Size = New System.Drawing.Size(168, 330)
        Me.PicD3Xcolor.TabIndex = 26
        Me.PicD3Xcolor.TabStop = False
        Me.PicD3Xcolor.Visible = False
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabMsg.Location = New System.Drawing.Point(928, 148)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(67, 16)
        Me.LabMsg.TabIndex = 27
        Me.LabMsg.Text = "Mensaje"
        '
        'Timer2Sgs
        '
        Me.Timer2Sgs.Interval = 2000
        '
        'Btnsalvar
        '
        Me.Btnsalvar.Enabled = False
        Me.Btnsalvar.FlatAppearance.BorderSize = 0
        Me.Btnsalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnsalvar.Image = CType(resources.GetObject("Btnsalvar.Image"), System.Drawing.Image)
        Me.Btnsalvar.Location = New System.Drawing.Point(71, 4)
        Me.Btnsalvar.Name = "Btnsalvar"
        Me.Btnsalvar.Size = New System.Drawing.Size(40, 40)
        Me.Btnsalvar.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.Btnsalvar, "Salvar los cambios")
        Me.Btnsalvar.UseVisualStyleBackColor = True
        Me.Btnsalvar.Visible = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(13, 4)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(40, 40)
        Me.BtnBorrar.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.BtnBorrar, "Borrar la fila seleccionada")
        Me.BtnBorrar.UseVisualStyleBackColor = True
        '
        'BtnFacturar
        '
        Me.BtnFacturar.FlatAppearance.BorderSize = 0
        Me.BtnFacturar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFacturar.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFacturar.ForeColor = System.Drawing.Color.White
        Me.BtnFacturar.Location = New System.Drawing.Point(251, 4)
        Me.BtnFacturar.Name = "BtnFacturar"
        Me.BtnFacturar.Size = New System.Drawing.Size(40, 40)
        Me.BtnFacturar.TabIndex = 59
        Me.BtnFacturar.Text = "F"
        Me.ToolTip1.SetToolTip(Me.BtnFacturar, "Facturar lo seleccionado ")
        Me.BtnFacturar.UseVisualStyleBackColor = True
        '
        'CheFaseTodas
        '
        Me.CheFaseTodas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheFaseTodas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheFaseTodas.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFaseTodas.Checked = True
        Me.CheFaseTodas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFaseTodas.FlatAppearance.BorderSize = 2
        Me.CheFaseTodas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheFaseTodas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheFaseTodas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheFaseTodas.Location = New System.Drawing.Point(796, 6)
        Me.CheFaseTodas.Name = "CheFaseTodas"
        Me.CheFaseTodas.Size = New System.Drawing.Size(32, 32)
        Me.CheFaseTodas.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.CheFaseTodas, "Ocultar / Mostrar fase 1")
        Me.CheFaseTodas.UseVisualStyleBackColor = False
        '
        'CheInfantil
        '
        Me.CheInfantil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheInfantil.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheInfantil.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CheInfantil.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheInfantil.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheInfantil.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.CheInfantil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheInfantil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheInfantil.Location = New System.Drawing.Point(647, 5)
        Me.CheInfantil.Name = "CheInfantil"
        Me.CheInfantil.Size = New System.Drawing.Size(79, 32)
        Me.CheInfantil.TabIndex = 68
        Me.CheInfantil.Text = "Infantil"
        Me.CheInfantil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.CheInfantil, "Ocultar / Mostrar fase 1")
        Me.CheInfantil.UseVisualStyleBackColor = False
        '
        'BtnRecetas
        '
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecetas.ForeColor = System.Drawing.Color.White
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.Location = New System.Drawing.Point(746, 4)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(40, 40)
        Me.BtnRecetas.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.BtnRecetas, "Recetas")
        Me.BtnRecetas.UseVisualStyleBackColor = True
        '
        'BtnBorrarBis
        '
        Me.BtnBorrarBis.FlatAppearance.BorderSize = 0
        Me.BtnBorrarBis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarBis.Image = CType(resources.GetObject("BtnBorrarBis.Image"), System.Drawing.Image)
        Me.BtnBorrarBis.Location = New System.Drawing.Point(68, 27)
        Me.BtnBorrarBis.Name = "BtnBorrarBis"
        Me.BtnBorrarBis.Size = New System.Drawing.Size(40, 40)
        Me.BtnBorrarBis.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.BtnBorrarBis, "Borrar la fila seleccionada")
        Me.BtnBorrarBis.UseVisualStyleBackColor = True
        '
        'ContextMenuStripX1
        '
        Me.ContextMenuStripX1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusenteToolStripMenuItem, Me.ImplanteToolStripMenuItem, Me.ToolStripSeparator1, Me.EliminarTodosLosTratamientosToolStripMenuItem})
        Me.ContextMenuStripX1.Name = "ContextMenuStripX1"
        Me.ContextMenuStripX1.Size = New System.Drawing.Size(242, 76)
        '
        'AusenteToolStripMenuItem
        '
        Me.AusenteToolStripMenuItem.Name = "AusenteToolStripMenuItem"
        Me.AusenteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.AusenteToolStripMenuItem.Text = "Ausente"
        '
        'ImplanteToolStripMenuItem
        '
        Me.ImplanteToolStripMenuItem.Name = "ImplanteToolStripMenuItem"
        Me.ImplanteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ImplanteToolStripMenuItem.Text = "Implante"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'EliminarTodosLosTratamientosToolStripMenuItem
        '
        Me.EliminarTodosLosTratamientosToolStripMenuItem.Name = "EliminarTodosLosTratamientosToolStripMenuItem"
        Me.EliminarTodosLosTratamientosToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EliminarTodosLosTratamientosToolStripMenuItem.Text = "Eliminar Todos los tratamientos"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeColumns = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.Color.MediumOrchid
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Orchid
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(0, 467)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightPink
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.RowHeadersWidth = 35
        Me.DGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV.Size = New System.Drawing.Size(409, 272)
        Me.DGV.TabIndex = 53
        '
        'LabTratamientoBis
        '
        Me.LabTratamientoBis.AutoSize = True
        Me.LabTratamientoBis.BackColor = System.Drawing.Color.White
        Me.LabTratamientoBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTratamientoBis.ForeColor = System.Drawing.Color.Black
        Me.LabTratamientoBis.Location = New System.Drawing.Point(204, 14)
        Me.LabTratamientoBis.Name = "LabTratamientoBis"
        Me.LabTratamientoBis.Size = New System.Drawing.Size(153, 20)
        Me.LabTratamientoBis.TabIndex = 54
        Me.LabTratamientoBis.Text = "¿TRATAMIENTO?"
        Me.LabTratamientoBis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanDGV
        '
        Me.PanDGV.BackColor = System.Drawing.Color.Plum
        Me.PanDGV.Controls.Add(Me.BtnExplotacion)
        Me.PanDGV.Controls.Add(Me.BtnRecetas)
        Me.PanDGV.Controls.Add(Me.Label2)
        Me.PanDGV.Controls.Add(Me.LabCP)
        Me.PanDGV.Controls.Add(Me.TexNombre)
        Me.PanDGV.Controls.Add(Me.BtnFacturar)
        Me.PanDGV.Controls.Add(Me.BtnPresupuestar)
        Me.PanDGV.Controls.Add(Me.Btnsalvar)
        Me.PanDGV.Controls.Add(Me.BtnBorrar)
        Me.PanDGV.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanDGV.Location = New System.Drawing.Point(0, 732)
        Me.PanDGV.Name = "PanDGV"
        Me.PanDGV.Size = New System.Drawing.Size(1020, 48)
        Me.PanDGV.TabIndex = 59
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(304, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Otro odontograma"
        '
        'LabCP
        '
        Me.LabCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCP.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabCP.Location = New System.Drawing.Point(653, 13)
        Me.LabCP.Name = "LabCP"
        Me.LabCP.Size = New System.Drawing.Size(46, 22)
        Me.LabCP.TabIndex = 83
        Me.LabCP.Text = "0"
        Me.LabCP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabCP.Visible = False
        '
        'TexNombre
        '
        Me.TexNombre.BackColor = System.Drawing.Color.White
        Me.TexNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexNombre.Location = New System.Drawing.Point(427, 13)
        Me.TexNombre.MaxLength = 50
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(220, 22)
        Me.TexNombre.TabIndex = 82
        Me.TexNombre.Tag = "0"
        '
        'PanCambioFaseDGV
        '
        Me.PanCambioFaseDGV.BackColor = System.Drawing.Color.Gray
        Me.PanCambioFaseDGV.Controls.Add(Me.BtnCambioF4)
        Me.PanCambioFaseDGV.Controls.Add(Me.BtnCambioF3)
        Me.PanCambioFaseDGV.Controls.Add(Me.BtnCambioF2)
        Me.PanCambioFaseDGV.Controls.Add(Me.BtnCambioF1)
        Me.PanCambioFaseDGV.Controls.Add(Me.BBtnCambioFcancelar)
        Me.PanCambioFaseDGV.Location = New System.Drawing.Point(251, 568)
        Me.PanCambioFaseDGV.Name = "PanCambioFaseDGV"
        Me.PanCambioFaseDGV.Size = New System.Drawing.Size(260, 50)
        Me.PanCambioFaseDGV.TabIndex = 61
        Me.PanCambioFaseDGV.Visible = False
        '
        'BtnCambioF4
        '
        Me.BtnCambioF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.BtnCambioF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioF4.ForeColor = System.Drawing.Color.White
        Me.BtnCambioF4.Location = New System.Drawing.Point(141, 4)
        Me.BtnCambioF4.Name = "BtnCambioF4"
        Me.BtnCambioF4.Size = New System.Drawing.Size(42, 42)
        Me.BtnCambioF4.TabIndex = 33
        Me.BtnCambioF4.TabStop = False
        Me.BtnCambioF4.Tag = "4"
        Me.BtnCambioF4.Text = "4"
        Me.BtnCambioF4.UseVisualStyleBackColor = False
        '
        'BtnCambioF3
        '
        Me.BtnCambioF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnCambioF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioF3.ForeColor = System.Drawing.Color.White
        Me.BtnCambioF3.Location = New System.Drawing.Point(93, 4)
        Me.BtnCambioF3.Name = "BtnCambioF3"
        Me.BtnCambioF3.Size = New System.Drawing.Size(42, 42)
        Me.BtnCambioF3.TabIndex = 32
        Me.BtnCambioF3.TabStop = False
        Me.BtnCambioF3.Tag = "3"
        Me.BtnCambioF3.Text = "3"
        Me.BtnCambioF3.UseVisualStyleBackColor = False
        '
        'BtnCambioF2
        '
        Me.BtnCambioF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnCambioF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioF2.ForeColor = System.Drawing.Color.White
        Me.BtnCambioF2.Location = New System.Drawing.Point(48, 4)
        Me.BtnCambioF2.Name = "BtnCambioF2"
        Me.BtnCambioF2.Size = New System.Drawing.Size(42, 42)
        Me.BtnCambioF2.TabIndex = 31
        Me.BtnCambioF2.TabStop = False
        Me.BtnCambioF2.Tag = "2"
        Me.BtnCambioF2.Text = "2"
        Me.BtnCambioF2.UseVisualStyleBackColor = False
        '
        'BtnCambioF1
        '
        Me.BtnCambioF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnCambioF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCambioF1.ForeColor = System.Drawing.Color.White
        Me.BtnCambioF1.Location = New System.Drawing.Point(3, 4)
        Me.BtnCambioF1.Name = "BtnCambioF1"
        Me.BtnCambioF1.Size = New System.Drawing.Size(42, 42)
        Me.BtnCambioF1.TabIndex = 30
        Me.BtnCambioF1.TabStop = False
        Me.BtnCambioF1.Tag = "1"
        Me.BtnCambioF1.Text = "1"
        Me.BtnCambioF1.UseVisualStyleBackColor = False
        '
        'BBtnCambioFcancelar
        '
        Me.BBtnCambioFcancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BBtnCambioFcancelar.FlatAppearance.BorderSize = 0
        Me.BBtnCambioFcancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BBtnCambioFcancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BBtnCambioFcancelar.ForeColor = System.Drawing.Color.Maroon
        Me.BBtnCambioFcancelar.Image = CType(resources.GetObject("BBtnCambioFcancelar.Image"), System.Drawing.Image)
        Me.BBtnCambioFcancelar.Location = New System.Drawing.Point(204, 7)
        Me.BBtnCambioFcancelar.Name = "BBtnCambioFcancelar"
        Me.BBtnCambioFcancelar.Size = New System.Drawing.Size(48, 36)
        Me.BBtnCambioFcancelar.TabIndex = 28
        Me.BBtnCambioFcancelar.TabStop = False
        Me.BBtnCambioFcancelar.UseVisualStyleBackColor = False
        '
        'Timer400
        '
        Me.Timer400.Interval = 400
        '
        'PicDiente2X
        '
        Me.PicDiente2X.BackColor = System.Drawing.Color.White
        Me.PicDiente2X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicDiente2X.Location = New System.Drawing.Point(344, 237)
        Me.PicDiente2X.Name = "PicDiente2X"
        Me.PicDiente2X.Size = New System.Drawing.Size(110, 189)
        Me.PicDiente2X.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDiente2X.TabIndex = 62
        Me.PicDiente2X.TabStop = False
        Me.PicDiente2X.Visible = False
        '
        'BtnFase4
        '
        Me.BtnFase4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.BtnFase4.FlatAppearance.BorderSize = 0
        Me.BtnFase4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFase4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFase4.ForeColor = System.Drawing.Color.White
        Me.BtnFase4.Location = New System.Drawing.Point(156, 3)
        Me.BtnFase4.Name = "BtnFase4"
        Me.BtnFase4.Size = New System.Drawing.Size(42, 42)
        Me.BtnFase4.TabIndex = 66
        Me.BtnFase4.TabStop = False
        Me.BtnFase4.Tag = "4"
        Me.BtnFase4.Text = "4"
        Me.BtnFase4.UseVisualStyleBackColor = False
        '
        'BtnFase3
        '
        Me.BtnFase3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnFase3.FlatAppearance.BorderSize = 0
        Me.BtnFase3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFase3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFase3.ForeColor = System.Drawing.Color.White
        Me.BtnFase3.Location = New System.Drawing.Point(108, 3)
        Me.BtnFase3.Name = "BtnFase3"
        Me.BtnFase3.Size = New System.Drawing.Size(42, 42)
        Me.BtnFase3.TabIndex = 65
        Me.BtnFase3.TabStop = False
        Me.BtnFase3.Tag = "3"
        Me.BtnFase3.Text = "3"
        Me.BtnFase3.UseVisualStyleBackColor = False
        '
        'BtnFase2
        '
        Me.BtnFase2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnFase2.FlatAppearance.BorderSize = 0
        Me.BtnFase2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFase2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFase2.ForeColor = System.Drawing.Color.White
        Me.BtnFase2.Location = New System.Drawing.Point(60, 3)
        Me.BtnFase2.Name = "BtnFase2"
        Me.BtnFase2.Size = New System.Drawing.Size(42, 42)
        Me.BtnFase2.TabIndex = 64
        Me.BtnFase2.TabStop = False
        Me.BtnFase2.Tag = "2"
        Me.BtnFase2.Text = "2"
        Me.BtnFase2.UseVisualStyleBackColor = False
        '
        'BtnFase1
        '
        Me.BtnFase1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnFase1.FlatAppearance.BorderSize = 0
        Me.BtnFase1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFase1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFase1.ForeColor = System.Drawing.Color.White
        Me.BtnFase1.Location = New System.Drawing.Point(12, 3)
        Me.BtnFase1.Name = "BtnFase1"
        Me.BtnFase1.Size = New System.Drawing.Size(42, 42)
        Me.BtnFase1.TabIndex = 63
        Me.BtnFase1.TabStop = False
        Me.BtnFase1.Tag = "1"
        Me.BtnFase1.Text = "1"
        Me.BtnFase1.UseVisualStyleBackColor = False
        '
        'PanCambioFase
        '
        Me.PanCambioFase.BackColor = System.Drawing.Color.White
        Me.PanCambioFase.Controls.Add(Me.CheInfantil)
        Me.PanCambioFase.Controls.Add(Me.CheFaseTodas)
        Me.PanCambioFase.Controls.Add(Me.BtnFase1)
        Me.PanCambioFase.Controls.Add(Me.CheFase4)
        Me.PanCambioFase.Controls.Add(Me.BtnFase4)
        Me.PanCambioFase.Controls.Add(Me.CheFase3)
        Me.PanCambioFase.Controls.Add(Me.CheFase2)
        Me.PanCambioFase.Controls.Add(Me.BtnFase2)
        Me.PanCambioFase.Controls.Add(Me.CheFase1)
        Me.PanCambioFase.Controls.Add(Me.BtnFase3)
        Me.PanCambioFase.Controls.Add(Me.LabTratamientoBis)
        Me.PanCambioFase.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanCambioFase.Location = New System.Drawing.Point(0, 86)
        Me.PanCambioFase.Name = "PanCambioFase"
        Me.PanCambioFase.Size = New System.Drawing.Size(1020, 46)
        Me.PanCambioFase.TabIndex = 67
        '
        'panBoca
        '
        Me.panBoca.BackColor = System.Drawing.Color.White
        Me.panBoca.Location = New System.Drawing.Point(26, 338)
        Me.panBoca.Name = "panBoca"
        Me.panBoca.Size = New System.Drawing.Size(528, 40)
        Me.panBoca.TabIndex = 68
        '
        'PicOinfantil
        '
        Me.PicOinfantil.BackColor = System.Drawing.Color.White
        Me.PicOinfantil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicOinfantil.Image = CType(resources.GetObject("PicOinfantil.Image"), System.Drawing.Image)
        Me.PicOinfantil.Location = New System.Drawing.Point(1002, 138)
        Me.PicOinfantil.Name = "PicOinfantil"
        Me.PicOinfantil.Size = New System.Drawing.Size(1074, 390)
        Me.PicOinfantil.TabIndex = 69
        Me.PicOinfantil.TabStop = False
        Me.PicOinfantil.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(590, 631)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(109, 22)
        Me.DateTimePicker1.TabIndex = 70
        Me.DateTimePicker1.Visible = False
        '
        'ChePRE
        '
        Me.ChePRE.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChePRE.Location = New System.Drawing.Point(434, 457)
        Me.ChePRE.Name = "ChePRE"
        Me.ChePRE.Size = New System.Drawing.Size(40, 20)
        Me.ChePRE.TabIndex = 71
        Me.ChePRE.UseVisualStyleBackColor = True
        '
        'CheFAC
        '
        Me.CheFAC.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheFAC.Location = New System.Drawing.Point(554, 459)
        Me.CheFAC.Name = "CheFAC"
        Me.CheFAC.Size = New System.Drawing.Size(40, 17)
        Me.CheFAC.TabIndex = 72
        Me.CheFAC.UseVisualStyleBackColor = True
        '
        'PanUpDn
        '
        Me.PanUpDn.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanUpDn.Controls.Add(Me.BtnBorrarBis)
        Me.PanUpDn.Controls.Add(Me.BtnCancelarUpDn)
        Me.PanUpDn.Controls.Add(Me.BtnDn)
        Me.PanUpDn.Controls.Add(Me.BtnUp)
        Me.PanUpDn.Location = New System.Drawing.Point(71, 604)
        Me.PanUpDn.Name = "PanUpDn"
        Me.PanUpDn.Size = New System.Drawing.Size(177, 94)
        Me.PanUpDn.TabIndex = 73
        Me.PanUpDn.Visible = False
        '
        'BtnCancelarUpDn
        '
        Me.BtnCancelarUpDn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarUpDn.FlatAppearance.BorderSize = 0
        Me.BtnCancelarUpDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarUpDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarUpDn.ForeColor = System.Drawing.Color.Maroon
        Me.BtnCancelarUpDn.Image = CType(resources.GetObject("BtnCancelarUpDn.Image"), System.Drawing.Image)
        Me.BtnCancelarUpDn.Location = New System.Drawing.Point(126, 55)
        Me.BtnCancelarUpDn.Name = "BtnCancelarUpDn"
        Me.BtnCancelarUpDn.Size = New System.Drawing.Size(48, 36)
        Me.BtnCancelarUpDn.TabIndex = 31
        Me.BtnCancelarUpDn.TabStop = False
        Me.BtnCancelarUpDn.UseVisualStyleBackColor = False
        '
        'BtnDn
        '
        Me.BtnDn.BackColor = System.Drawing.Color.Gray
        Me.BtnDn.FlatAppearance.BorderSize = 0
        Me.BtnDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDn.ForeColor = System.Drawing.Color.Maroon
        Me.BtnDn.Image = CType(resources.GetObject("BtnDn.Image"), System.Drawing.Image)
        Me.BtnDn.Location = New System.Drawing.Point(3, 55)
        Me.BtnDn.Name = "BtnDn"
        Me.BtnDn.Size = New System.Drawing.Size(48, 36)
        Me.BtnDn.TabIndex = 30
        Me.BtnDn.TabStop = False
        Me.BtnDn.UseVisualStyleBackColor = False
        '
        'BtnUp
        '
        Me.BtnUp.BackColor = System.Drawing.Color.Gray
        Me.BtnUp.FlatAppearance.BorderSize = 0
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUp.ForeColor = System.Drawing.Color.Maroon
        Me.BtnUp.Image = CType(resources.GetObject("BtnUp.Image"), System.Drawing.Image)
        Me.BtnUp.Location = New System.Drawing.Point(3, 3)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(48, 36)
        Me.BtnUp.TabIndex = 29
        Me.BtnUp.TabStop = False
        Me.BtnUp.UseVisualStyleBackColor = False
        '
        'CmbPieza
        '
        Me.CmbPieza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPieza.FormattingEnabled = True
        Me.CmbPieza.Location = New System.Drawing.Point(596, 582)
        Me.CmbPieza.Name = "CmbPieza"
        Me.CmbPieza.Size = New System.Drawing.Size(62, 24)
        Me.CmbPieza.TabIndex = 74
        Me.CmbPieza.Visible = False
        '
        'BtnExplotacion
        '
        Me.BtnExplotacion.FlatAppearance.BorderSize = 0
        Me.BtnExplotacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExplotacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExplotacion.ForeColor = System.Drawing.Color.White
        Me.BtnExplotacion.Image = CType(resources.GetObject("BtnExplotacion.Image"), System.Drawing.Image)
        Me.BtnExplotacion.Location = New System.Drawing.Point(796, 4)
        Me.BtnExplotacion.Name = "BtnExplotacion"
        Me.BtnExplotacion.Size = New System.Drawing.Size(40, 40)
        Me.BtnExplotacion.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.BtnExplotacion, "Explotación")
        Me.BtnExplotacion.UseVisualStyleBackColor = True
        '
        'FrmOdon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Plum
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(1020, 780)
        Me.Controls.Add(Me.CmbPieza)
        Me.Controls.Add(Me.PanUpDn)
        Me.Controls.Add(Me.PanCuad)
        Me.Controls.Add(Me.CheFAC)
        Me.Controls.Add(Me.ChePRE)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.PicOinfantil)
        Me.Controls.Add(Me.panBoca)
        Me.Controls.Add(Me.PanCambioFase)
        Me.Controls.Add(Me.PanDiente3X)
        Me.Controls.Add(Me.PicDiente2X)
        Me.Controls.Add(Me.PanCambioFaseDGV)
        Me.Controls.Add(Me.PanDGV)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.PicD3Xcolor)
        Me.Controls.Add(Me.PanSubGrupos)
        Me.Controls.Add(Me.PanGrupos)
        Me.Controls.Add(Me.PicO)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmOdon"
        Me.Text = "Odontograma"
        CType(Me.PicO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanGrupos.ResumeLayout(False)
        Me.PanGrupos.PerformLayout()
        Me.PanTitulos.ResumeLayout(False)
        Me.PanTitulos.PerformLayout()
        Me.PanCuad.ResumeLayout(False)
        Me.PanCuad.PerformLayout()
        CType(Me.PicCuadrantes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicD3X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanDiente3X.ResumeLayout(False)
        Me.PanDiente3X.PerformLayout()
        CType(Me.PicD3Xcolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripX1.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanDGV.ResumeLayout(False)
        Me.PanDGV.PerformLayout()
        Me.PanCambioFaseDGV.ResumeLayout(False)
        CType(Me.PicDiente2X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanCambioFase.ResumeLayout(False)
        Me.PanCambioFase.PerformLayout()
        CType(Me.PicOinfantil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanUpDn.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
