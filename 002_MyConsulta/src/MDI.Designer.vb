Partial Class MDI
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenAgendas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenListaEspera = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenPaciente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenMedicamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenRecetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenMensajeria = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadenaDeConexiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraciónVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionDeAgendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivaciónDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenRenumeraNHistoriaClinica = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarCitasAgendaAntiguasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTécnicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneradorDeEspecialidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PacientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgendaCitasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.PacientesDuplicadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButtonAgenda = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripButtonListaEspera = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnPaciente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonMedicinaGeneral = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparatorMedicinaG = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPsiquiatria = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparatorPsiquiatria = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonEcografia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparatorEcografia = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonRadiografia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnMedicamentos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnRecetas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAsociados = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonInformePsiquiatria = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabMedico = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelNombreCorto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabDias = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer400 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PanLeft = New System.Windows.Forms.Panel()
        Me.BtnAgenda0 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanOculto = New System.Windows.Forms.Panel()
        Me.PictureBox0 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.PanLeft.SuspendLayout()
        Me.PanOculto.SuspendLayout()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.EditMenu, Me.MenHerramientas, Me.ListadosToolStripMenuItem, Me.WindowsMenu, Me.HelpMenu, Me.PacientesDuplicadosToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(945, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenAgendas, Me.MenListaEspera, Me.ToolStripSeparator2, Me.MenBuscar, Me.MenPaciente, Me.ToolStripSeparator3, Me.MenMedicamentos, Me.MenRecetas, Me.ToolStripSeparator4, Me.MenMensajeria})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem.Text = "&Menu"
        '
        'MenAgendas
        '
        Me.MenAgendas.Name = "MenAgendas"
        Me.MenAgendas.Size = New System.Drawing.Size(178, 22)
        Me.MenAgendas.Text = "Agendas"
        Me.MenAgendas.Visible = False
        '
        'MenListaEspera
        '
        Me.MenListaEspera.Name = "MenListaEspera"
        Me.MenListaEspera.Size = New System.Drawing.Size(178, 22)
        Me.MenListaEspera.Text = "Lista Espera"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        '
        'MenBuscar
        '
        Me.MenBuscar.Name = "MenBuscar"
        Me.MenBuscar.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.MenBuscar.Size = New System.Drawing.Size(178, 22)
        Me.MenBuscar.Text = "Buscar"
        '
        'MenPaciente
        '
        Me.MenPaciente.Name = "MenPaciente"
        Me.MenPaciente.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.MenPaciente.Size = New System.Drawing.Size(178, 22)
        Me.MenPaciente.Text = "Paciente"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'MenMedicamentos
        '
        Me.MenMedicamentos.Name = "MenMedicamentos"
        Me.MenMedicamentos.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenMedicamentos.Size = New System.Drawing.Size(178, 22)
        Me.MenMedicamentos.Text = "Medicamentos"
        '
        'MenRecetas
        '
        Me.MenRecetas.Name = "MenRecetas"
        Me.MenRecetas.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MenRecetas.Size = New System.Drawing.Size(178, 22)
        Me.MenRecetas.Text = "Recetas"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(175, 6)
        '
        'MenMensajeria
        '
        Me.MenMensajeria.Name = "MenMensajeria"
        Me.MenMensajeria.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MenMensajeria.Size = New System.Drawing.Size(178, 22)
        Me.MenMensajeria.Text = "Mensajería"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(49, 20)
        Me.EditMenu.Text = "&Editar"
        Me.EditMenu.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.UndoToolStripMenuItem.Text = "&Deshacer"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RedoToolStripMenuItem.Text = "&Rehacer"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(201, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CutToolStripMenuItem.Text = "Cor&tar"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CopyToolStripMenuItem.Text = "&Copiar"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PasteToolStripMenuItem.Text = "&Pegar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(201, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SelectAllToolStripMenuItem.Text = "Seleccionar &todo"
        '
        'MenHerramientas
        '
        Me.MenHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguracionLocalToolStripMenuItem, Me.MenSAT, Me.GeneradorDeEspecialidadesToolStripMenuItem})
        Me.MenHerramientas.Name = "MenHerramientas"
        Me.MenHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.MenHerramientas.Text = "&Herramientas"
        '
        'ConfiguracionLocalToolStripMenuItem
        '
        Me.ConfiguracionLocalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadenaDeConexiónToolStripMenuItem, Me.ConfiguraciónVerticalToolStripMenuItem, Me.ConfiguracionHorizontalToolStripMenuItem, Me.UsuariosToolStripMenuItem, Me.ConfiguracionDeAgendasToolStripMenuItem, Me.ColorToolStripMenuItem, Me.ActivaciónDelProgramaToolStripMenuItem})
        Me.ConfiguracionLocalToolStripMenuItem.Name = "ConfiguracionLocalToolStripMenuItem"
        Me.ConfiguracionLocalToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ConfiguracionLocalToolStripMenuItem.Text = "Configuración"
        '
        'CadenaDeConexiónToolStripMenuItem
        '
        Me.CadenaDeConexiónToolStripMenuItem.Name = "CadenaDeConexiónToolStripMenuItem"
        Me.CadenaDeConexiónToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.CadenaDeConexiónToolStripMenuItem.Text = "Ruta a la base de datos y usuario por defecto"
        '
        'ConfiguraciónVerticalToolStripMenuItem
        '
        Me.ConfiguraciónVerticalToolStripMenuItem.Name = "ConfiguraciónVerticalToolStripMenuItem"
        Me.ConfiguraciónVerticalToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ConfiguraciónVerticalToolStripMenuItem.Text = "Configuración Vertical (valores comunes)"
        '
        'ConfiguracionHorizontalToolStripMenuItem
        '
        Me.ConfiguracionHorizontalToolStripMenuItem.Name = "ConfiguracionHorizontalToolStripMenuItem"
        Me.ConfiguracionHorizontalToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ConfiguracionHorizontalToolStripMenuItem.Text = "Configuración múltiples PCs"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.UsuariosToolStripMenuItem.Text = "Usuarios"
        '
        'ConfiguracionDeAgendasToolStripMenuItem
        '
        Me.ConfiguracionDeAgendasToolStripMenuItem.Name = "ConfiguracionDeAgendasToolStripMenuItem"
        Me.ConfiguracionDeAgendasToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ConfiguracionDeAgendasToolStripMenuItem.Text = "Configuración de Agendas"
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'ActivaciónDelProgramaToolStripMenuItem
        '
        Me.ActivaciónDelProgramaToolStripMenuItem.Name = "ActivaciónDelProgramaToolStripMenuItem"
        Me.ActivaciónDelProgramaToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ActivaciónDelProgramaToolStripMenuItem.Text = "Activación del programa"
        '
        'MenSAT
        '
        Me.MenSAT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenRenumeraNHistoriaClinica, Me.BorrarCitasAgendaAntiguasToolStripMenuItem, Me.BorrarBaseDeDatosToolStripMenuItem, Me.PanelTécnicoToolStripMenuItem})
        Me.MenSAT.Name = "MenSAT"
        Me.MenSAT.Size = New System.Drawing.Size(224, 22)
        Me.MenSAT.Text = "Acciones"
        '
        'MenRenumeraNHistoriaClinica
        '
        Me.MenRenumeraNHistoriaClinica.Name = "MenRenumeraNHistoriaClinica"
        Me.MenRenumeraNHistoriaClinica.Size = New System.Drawing.Size(228, 22)
        Me.MenRenumeraNHistoriaClinica.Text = "Renumera Nº Historia Clinica"
        '
        'BorrarCitasAgendaAntiguasToolStripMenuItem
        '
        Me.BorrarCitasAgendaAntiguasToolStripMenuItem.Name = "BorrarCitasAgendaAntiguasToolStripMenuItem"
        Me.BorrarCitasAgendaAntiguasToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.BorrarCitasAgendaAntiguasToolStripMenuItem.Text = "Borrar citas agenda antiguas"
        '
        'BorrarBaseDeDatosToolStripMenuItem
        '
        Me.BorrarBaseDeDatosToolStripMenuItem.Name = "BorrarBaseDeDatosToolStripMenuItem"
        Me.BorrarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.BorrarBaseDeDatosToolStripMenuItem.Text = "Borrar Base de Datos"
        '
        'PanelTécnicoToolStripMenuItem
        '
        Me.PanelTécnicoToolStripMenuItem.Name = "PanelTécnicoToolStripMenuItem"
        Me.PanelTécnicoToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PanelTécnicoToolStripMenuItem.Text = "Panel técnico"
        '
        'GeneradorDeEspecialidadesToolStripMenuItem
        '
        Me.GeneradorDeEspecialidadesToolStripMenuItem.Name = "GeneradorDeEspecialidadesToolStripMenuItem"
        Me.GeneradorDeEspecialidadesToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.GeneradorDeEspecialidadesToolStripMenuItem.Text = "Generador de Especialidades"
        '
        'ListadosToolStripMenuItem
        '
        Me.ListadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PacientesToolStripMenuItem, Me.AgendaCitasToolStripMenuItem})
        Me.ListadosToolStripMenuItem.Name = "ListadosToolStripMenuItem"
        Me.ListadosToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ListadosToolStripMenuItem.Text = "Listados"
        '
        'PacientesToolStripMenuItem
        '
        Me.PacientesToolStripMenuItem.Name = "PacientesToolStripMenuItem"
        Me.PacientesToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.PacientesToolStripMenuItem.Text = "Pacientes"
        '
        'AgendaCitasToolStripMenuItem
        '
        Me.AgendaCitasToolStripMenuItem.Name = "AgendaCitasToolStripMenuItem"
        Me.AgendaCitasToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.AgendaCitasToolStripMenuItem.Text = "Citas"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(67, 20)
        Me.WindowsMenu.Text = "&Ventanas"
        Me.WindowsMenu.Visible = False
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascada"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Mosaico &vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Mosaico &horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&errar todo"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Organizar iconos"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualUsuarioToolStripMenuItem, Me.ToolStripSeparator8, Me.MenAcercaDe})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(53, 20)
        Me.HelpMenu.Text = "Ay&uda"
        '
        'ManualUsuarioToolStripMenuItem
        '
        Me.ManualUsuarioToolStripMenuItem.Name = "ManualUsuarioToolStripMenuItem"
        Me.ManualUsuarioToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ManualUsuarioToolStripMenuItem.Text = "Manual usuario"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(153, 6)
        '
        'MenAcercaDe
        '
        Me.MenAcercaDe.Name = "MenAcercaDe"
        Me.MenAcercaDe.Size = New System.Drawing.Size(156, 22)
        Me.MenAcercaDe.Text = "&Acerca de..."
        '
        'PacientesDuplicadosToolStripMenuItem
        '
        Me.PacientesDuplicadosToolStripMenuItem.Name = "PacientesDuplicadosToolStripMenuItem"
        Me.PacientesDuplicadosToolStripMenuItem.Size = New System.Drawing.Size(131, 20)
        Me.PacientesDuplicadosToolStripMenuItem.Text = "Pacientes Duplicados"
        Me.PacientesDuplicadosToolStripMenuItem.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButtonAgenda, Me.ToolStripButtonListaEspera, Me.ToolStripSeparator9, Me.ToolStripButtonBuscar, Me.ToolStripBtnPaciente, Me.ToolStripSeparator11, Me.ToolStripButtonMedicinaGeneral, Me.ToolStripSeparatorMedicinaG, Me.ToolStripButtonPsiquiatria, Me.ToolStripSeparatorPsiquiatria, Me.ToolStripButtonEcografia, Me.ToolStripSeparatorEcografia, Me.ToolStripButtonRadiografia, Me.ToolStripSeparator14, Me.ToolStripBtnMedicamentos, Me.ToolStripBtnRecetas, Me.ToolStripSeparator10, Me.ToolStripButton5, Me.ToolStripButtonAsociados, Me.ToolStripSeparator17, Me.ToolStripButtonInformePsiquiatria})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(945, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripDropDownButtonAgenda
        '
        Me.ToolStripDropDownButtonAgenda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButtonAgenda.Image = My.Resources.Resources.AgendaVista
        Me.ToolStripDropDownButtonAgenda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonAgenda.Name = "ToolStripDropDownButtonAgenda"
        Me.ToolStripDropDownButtonAgenda.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButtonAgenda.Text = "Agenda de Citas. Todas"
        '
        'ToolStripButtonListaEspera
        '
        Me.ToolStripButtonListaEspera.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonListaEspera.Image = CType(resources.GetObject("ToolStripButtonListaEspera.Image"), System.Drawing.Image)
        Me.ToolStripButtonListaEspera.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonListaEspera.Name = "ToolStripButtonListaEspera"
        Me.ToolStripButtonListaEspera.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonListaEspera.ToolTipText = "Lista de Espera"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonBuscar
        '
        Me.ToolStripButtonBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBuscar.Image = CType(resources.GetObject("ToolStripButtonBuscar.Image"), System.Drawing.Image)
        Me.ToolStripButtonBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBuscar.Name = "ToolStripButtonBuscar"
        Me.ToolStripButtonBuscar.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonBuscar.Text = "Buscar Pacientes. F7"
        '
        'ToolStripBtnPaciente
        '
        Me.ToolStripBtnPaciente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnPaciente.Image = CType(resources.GetObject("ToolStripBtnPaciente.Image"), System.Drawing.Image)
        Me.ToolStripBtnPaciente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnPaciente.Name = "ToolStripBtnPaciente"
        Me.ToolStripBtnPaciente.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnPaciente.Text = "Ventana del Paciente.  F11"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonMedicinaGeneral
        '
        Me.ToolStripButtonMedicinaGeneral.Image = CType(resources.GetObject("ToolStripButtonMedicinaGeneral.Image"), System.Drawing.Image)
        Me.ToolStripButtonMedicinaGeneral.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMedicinaGeneral.Name = "ToolStripButtonMedicinaGeneral"
        Me.ToolStripButtonMedicinaGeneral.Size = New System.Drawing.Size(90, 22)
        Me.ToolStripButtonMedicinaGeneral.Text = "Medicina G."
        Me.ToolStripButtonMedicinaGeneral.ToolTipText = "Medicina General"
        '
        'ToolStripSeparatorMedicinaG
        '
        Me.ToolStripSeparatorMedicinaG.Name = "ToolStripSeparatorMedicinaG"
        Me.ToolStripSeparatorMedicinaG.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonPsiquiatria
        '
        Me.ToolStripButtonPsiquiatria.Image = CType(resources.GetObject("ToolStripButtonPsiquiatria.Image"), System.Drawing.Image)
        Me.ToolStripButtonPsiquiatria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPsiquiatria.Name = "ToolStripButtonPsiquiatria"
        Me.ToolStripButtonPsiquiatria.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripButtonPsiquiatria.Text = "Psiquiatría"
        '
        'ToolStripSeparatorPsiquiatria
        '
        Me.ToolStripSeparatorPsiquiatria.Name = "ToolStripSeparatorPsiquiatria"
        Me.ToolStripSeparatorPsiquiatria.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonEcografia
        '
        Me.ToolStripButtonEcografia.Image = CType(resources.GetObject("ToolStripButtonEcografia.Image"), System.Drawing.Image)
        Me.ToolStripButtonEcografia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonEcografia.Name = "ToolStripButtonEcografia"
        Me.ToolStripButtonEcografia.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripButtonEcografia.Text = "Ecografía"
        '
        'ToolStripSeparatorEcografia
        '
        Me.ToolStripSeparatorEcografia.Name = "ToolStripSeparatorEcografia"
        Me.ToolStripSeparatorEcografia.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonRadiografia
        '
        Me.ToolStripButtonRadiografia.Image = CType(resources.GetObject("ToolStripButtonRadiografia.Image"), System.Drawing.Image)
        Me.ToolStripButtonRadiografia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRadiografia.Name = "ToolStripButtonRadiografia"
        Me.ToolStripButtonRadiografia.Size = New System.Drawing.Size(83, 22)
        Me.ToolStripButtonRadiografia.Text = "Radiología"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtnMedicamentos
        '
        Me.ToolStripBtnMedicamentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnMedicamentos.Image = CType(resources.GetObject("ToolStripBtnMedicamentos.Image"), System.Drawing.Image)
        Me.ToolStripBtnMedicamentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnMedicamentos.Name = "ToolStripBtnMedicamentos"
        Me.ToolStripBtnMedicamentos.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnMedicamentos.Text = "Medicamentos"
        '
        'ToolStripBtnRecetas
        '
        Me.ToolStripBtnRecetas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnRecetas.Image = CType(resources.GetObject("ToolStripBtnRecetas.Image"), System.Drawing.Image)
        Me.ToolStripBtnRecetas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnRecetas.Name = "ToolStripBtnRecetas"
        Me.ToolStripBtnRecetas.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnRecetas.Text = "Recetar / Imprimir receta.  F8"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripButton5.Text = "Web"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripButtonAsociados
        '
        Me.ToolStripButtonAsociados.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAsociados.Image = CType(resources.GetObject("ToolStripButtonAsociados.Image"), System.Drawing.Image)
        Me.ToolStripButtonAsociados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAsociados.Name = "ToolStripButtonAsociados"
        Me.ToolStripButtonAsociados.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonAsociados.Text = "Documentos asociados al paciente (Todos)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonInformePsiquiatria
        '
        Me.ToolStripButtonInformePsiquiatria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonInformePsiquiatria.Image = CType(resources.GetObject("ToolStripButtonInformePsiquiatria.Image"), System.Drawing.Image)
        Me.ToolStripButtonInformePsiquiatria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonInformePsiquiatria.Name = "ToolStripButtonInformePsiquiatria"
        Me.ToolStripButtonInformePsiquiatria.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonInformePsiquiatria.Text = "Informes"
        Me.ToolStripButtonInformePsiquiatria.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabMedico, Me.ToolStripStatusLabelNombreCorto, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabDias})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 423)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(945, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabMedico
        '
        Me.ToolStripStatusLabMedico.Name = "ToolStripStatusLabMedico"
        Me.ToolStripStatusLabMedico.Size = New System.Drawing.Size(52, 17)
        Me.ToolStripStatusLabMedico.Text = "MEDICO"
        '
        'ToolStripStatusLabelNombreCorto
        '
        Me.ToolStripStatusLabelNombreCorto.Name = "ToolStripStatusLabelNombreCorto"
        Me.ToolStripStatusLabelNombreCorto.Size = New System.Drawing.Size(99, 17)
        Me.ToolStripStatusLabelNombreCorto.Text = "NOMBRE CORTO"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripStatusLabel1.Text = "    "
        '
        'ToolStripStatusLabDias
        '
        Me.ToolStripStatusLabDias.Name = "ToolStripStatusLabDias"
        Me.ToolStripStatusLabDias.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabDias.Text = "dias"
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'Timer400
        '
        Me.Timer400.Interval = 500
        '
        'PanLeft
        '
        Me.PanLeft.BackColor = System.Drawing.Color.Gray
        Me.PanLeft.Controls.Add(Me.BtnAgenda0)
        Me.PanLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanLeft.Location = New System.Drawing.Point(0, 49)
        Me.PanLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.PanLeft.Name = "PanLeft"
        Me.PanLeft.Size = New System.Drawing.Size(128, 374)
        Me.PanLeft.TabIndex = 9
        '
        'BtnAgenda0
        '
        Me.BtnAgenda0.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnAgenda0.Image = CType(resources.GetObject("BtnAgenda0.Image"), System.Drawing.Image)
        Me.BtnAgenda0.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnAgenda0.Location = New System.Drawing.Point(3, 3)
        Me.BtnAgenda0.Name = "BtnAgenda0"
        Me.BtnAgenda0.Size = New System.Drawing.Size(122, 43)
        Me.BtnAgenda0.TabIndex = 0
        Me.BtnAgenda0.Text = "Agenda"
        Me.BtnAgenda0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAgenda0.UseVisualStyleBackColor = False
        Me.BtnAgenda0.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(503, 88)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PanOculto
        '
        Me.PanOculto.Controls.Add(Me.PictureBox0)
        Me.PanOculto.Controls.Add(Me.PictureBox9)
        Me.PanOculto.Controls.Add(Me.PictureBox8)
        Me.PanOculto.Controls.Add(Me.PictureBox7)
        Me.PanOculto.Controls.Add(Me.PictureBox6)
        Me.PanOculto.Controls.Add(Me.PictureBox5)
        Me.PanOculto.Controls.Add(Me.PictureBox4)
        Me.PanOculto.Controls.Add(Me.PictureBox3)
        Me.PanOculto.Controls.Add(Me.PictureBox2)
        Me.PanOculto.Controls.Add(Me.PictureBox1)
        Me.PanOculto.Location = New System.Drawing.Point(521, 198)
        Me.PanOculto.Name = "PanOculto"
        Me.PanOculto.Size = New System.Drawing.Size(327, 100)
        Me.PanOculto.TabIndex = 15
        Me.PanOculto.Visible = False
        '
        'PictureBox0
        '
        Me.PictureBox0.Image = CType(resources.GetObject("PictureBox0.Image"), System.Drawing.Image)
        Me.PictureBox0.Location = New System.Drawing.Point(155, 42)
        Me.PictureBox0.Name = "PictureBox0"
        Me.PictureBox0.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox0.TabIndex = 9
        Me.PictureBox0.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(267, 19)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 8
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(245, 19)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 7
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(207, 19)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(155, 20)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(128, 19)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(106, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(75, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(41, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(179, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(141, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(945, 445)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PanOculto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanLeft)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MDI"
        Me.Text = "MyConsulta"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.PanLeft.ResumeLayout(False)
        Me.PanOculto.ResumeLayout(False)
        Me.PanOculto.PerformLayout()
        CType(Me.PictureBox0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
