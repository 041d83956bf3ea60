<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDI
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
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
      Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
      Me.BtnBrinolix = New System.Windows.Forms.Button()
      Me.BtnListados = New System.Windows.Forms.Button()
      Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
      Me.TimerAlertas = New System.Windows.Forms.Timer(Me.components)
      Me.PanLeft = New System.Windows.Forms.Panel()
      Me.BtnVisitas = New System.Windows.Forms.Button()
      Me.BtnMensajeria = New System.Windows.Forms.Button()
      Me.BtnConfiguracion = New System.Windows.Forms.Button()
      Me.PicLogo = New System.Windows.Forms.PictureBox()
      Me.BtnCerrar = New System.Windows.Forms.Button()
      Me.BtnListaEspera = New System.Windows.Forms.Button()
      Me.BtnOdontograma = New System.Windows.Forms.Button()
      Me.BtnPacientes = New System.Windows.Forms.Button()
      Me.PanConfiguracion = New System.Windows.Forms.Panel()
      Me.BtnMedicamentos = New System.Windows.Forms.Button()
      Me.BtnFestivos = New System.Windows.Forms.Button()
      Me.BtnBorrarAgenda = New System.Windows.Forms.Button()
      Me.BrnConfiH = New System.Windows.Forms.Button()
      Me.BtnConfiV = New System.Windows.Forms.Button()
      Me.BtnCancelarConfiguracion = New System.Windows.Forms.Button()
      Me.BtnUsuarios = New System.Windows.Forms.Button()
      Me.BtnTratamientos = New System.Windows.Forms.Button()
      Me.Timer100ms = New System.Windows.Forms.Timer(Me.components)
      Me.PanListados = New System.Windows.Forms.Panel()
      Me.BtnCancelarListados = New System.Windows.Forms.Button()
      Me.BtnFase4sinFactura = New System.Windows.Forms.Button()
      Me.BtnASA = New System.Windows.Forms.Button()
      Me.Button1 = New System.Windows.Forms.Button()
      Me.LabUnMomento = New System.Windows.Forms.Label()
      Me.Button2 = New System.Windows.Forms.Button()
      Me.PanLeft.SuspendLayout()
      CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.PanConfiguracion.SuspendLayout()
      Me.PanListados.SuspendLayout()
      Me.SuspendLayout()
      '
      'BtnBrinolix
      '
      Me.BtnBrinolix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnBrinolix.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnBrinolix.FlatAppearance.BorderSize = 0
      Me.BtnBrinolix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnBrinolix.Image = CType(resources.GetObject("BtnBrinolix.Image"), System.Drawing.Image)
      Me.BtnBrinolix.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnBrinolix.Location = New System.Drawing.Point(4, 467)
      Me.BtnBrinolix.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnBrinolix.Name = "BtnBrinolix"
      Me.BtnBrinolix.Size = New System.Drawing.Size(164, 50)
      Me.BtnBrinolix.TabIndex = 15
      Me.BtnBrinolix.Text = "Crea Gestion©"
      Me.ToolTip.SetToolTip(Me.BtnBrinolix, "Programa de gestión económica")
      Me.BtnBrinolix.UseVisualStyleBackColor = False
      '
      'BtnListados
      '
      Me.BtnListados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnListados.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnListados.FlatAppearance.BorderSize = 0
      Me.BtnListados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnListados.Image = CType(resources.GetObject("BtnListados.Image"), System.Drawing.Image)
      Me.BtnListados.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnListados.Location = New System.Drawing.Point(4, 329)
      Me.BtnListados.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnListados.Name = "BtnListados"
      Me.BtnListados.Size = New System.Drawing.Size(164, 50)
      Me.BtnListados.TabIndex = 16
      Me.BtnListados.Text = "Listados"
      Me.ToolTip.SetToolTip(Me.BtnListados, "Programa de gestión económica")
      Me.BtnListados.UseVisualStyleBackColor = False
      '
      'Timer1
      '
      Me.Timer1.Interval = 5000
      '
      'TimerAlertas
      '
      Me.TimerAlertas.Interval = 400
      '
      'PanLeft
      '
      Me.PanLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.PanLeft.Controls.Add(Me.BtnListados)
      Me.PanLeft.Controls.Add(Me.BtnBrinolix)
      Me.PanLeft.Controls.Add(Me.BtnVisitas)
      Me.PanLeft.Controls.Add(Me.BtnMensajeria)
      Me.PanLeft.Controls.Add(Me.BtnConfiguracion)
      Me.PanLeft.Controls.Add(Me.PicLogo)
      Me.PanLeft.Controls.Add(Me.BtnCerrar)
      Me.PanLeft.Controls.Add(Me.BtnListaEspera)
      Me.PanLeft.Controls.Add(Me.BtnOdontograma)
      Me.PanLeft.Controls.Add(Me.BtnPacientes)
      Me.PanLeft.Dock = System.Windows.Forms.DockStyle.Left
      Me.PanLeft.Location = New System.Drawing.Point(0, 0)
      Me.PanLeft.Margin = New System.Windows.Forms.Padding(4)
      Me.PanLeft.Name = "PanLeft"
      Me.PanLeft.Size = New System.Drawing.Size(172, 709)
      Me.PanLeft.TabIndex = 9
      Me.PanLeft.Visible = False
      '
      'BtnVisitas
      '
      Me.BtnVisitas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnVisitas.BackColor = System.Drawing.Color.LightSteelBlue
      Me.BtnVisitas.FlatAppearance.BorderSize = 0
      Me.BtnVisitas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnVisitas.Image = CType(resources.GetObject("BtnVisitas.Image"), System.Drawing.Image)
      Me.BtnVisitas.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnVisitas.Location = New System.Drawing.Point(4, 409)
      Me.BtnVisitas.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnVisitas.Name = "BtnVisitas"
      Me.BtnVisitas.Size = New System.Drawing.Size(164, 50)
      Me.BtnVisitas.TabIndex = 14
      Me.BtnVisitas.Text = "Consultas"
      Me.BtnVisitas.UseVisualStyleBackColor = False
      Me.BtnVisitas.Visible = False
      '
      'BtnMensajeria
      '
      Me.BtnMensajeria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnMensajeria.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnMensajeria.FlatAppearance.BorderSize = 0
      Me.BtnMensajeria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnMensajeria.Image = CType(resources.GetObject("BtnMensajeria.Image"), System.Drawing.Image)
      Me.BtnMensajeria.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnMensajeria.Location = New System.Drawing.Point(4, 523)
      Me.BtnMensajeria.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnMensajeria.Name = "BtnMensajeria"
      Me.BtnMensajeria.Size = New System.Drawing.Size(164, 50)
      Me.BtnMensajeria.TabIndex = 13
      Me.BtnMensajeria.Text = "Mensajes"
      Me.BtnMensajeria.UseVisualStyleBackColor = False
      '
      'BtnConfiguracion
      '
      Me.BtnConfiguracion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnConfiguracion.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnConfiguracion.FlatAppearance.BorderSize = 0
      Me.BtnConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnConfiguracion.Image = CType(resources.GetObject("BtnConfiguracion.Image"), System.Drawing.Image)
      Me.BtnConfiguracion.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnConfiguracion.Location = New System.Drawing.Point(4, 581)
      Me.BtnConfiguracion.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnConfiguracion.Name = "BtnConfiguracion"
      Me.BtnConfiguracion.Size = New System.Drawing.Size(164, 50)
      Me.BtnConfiguracion.TabIndex = 12
      Me.BtnConfiguracion.Text = "Configuración"
      Me.BtnConfiguracion.UseVisualStyleBackColor = False
      '
      'PicLogo
      '
      Me.PicLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
      Me.PicLogo.Location = New System.Drawing.Point(4, 3)
      Me.PicLogo.Name = "PicLogo"
      Me.PicLogo.Size = New System.Drawing.Size(163, 43)
      Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.PicLogo.TabIndex = 11
      Me.PicLogo.TabStop = False
      '
      'BtnCerrar
      '
      Me.BtnCerrar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnCerrar.FlatAppearance.BorderSize = 0
      Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
      Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.BtnCerrar.Location = New System.Drawing.Point(4, 655)
      Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnCerrar.Name = "BtnCerrar"
      Me.BtnCerrar.Size = New System.Drawing.Size(164, 50)
      Me.BtnCerrar.TabIndex = 10
      Me.BtnCerrar.Text = "Cerrar"
      Me.BtnCerrar.UseVisualStyleBackColor = False
      '
      'BtnListaEspera
      '
      Me.BtnListaEspera.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnListaEspera.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
      Me.BtnListaEspera.FlatAppearance.BorderSize = 0
      Me.BtnListaEspera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnListaEspera.Image = CType(resources.GetObject("BtnListaEspera.Image"), System.Drawing.Image)
      Me.BtnListaEspera.ImageAlign = System.Drawing.ContentAlignment.TopRight
      Me.BtnListaEspera.Location = New System.Drawing.Point(4, 234)
      Me.BtnListaEspera.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnListaEspera.Name = "BtnListaEspera"
      Me.BtnListaEspera.Size = New System.Drawing.Size(164, 50)
      Me.BtnListaEspera.TabIndex = 2
      Me.BtnListaEspera.Text = "Lista de espera"
      Me.BtnListaEspera.UseVisualStyleBackColor = False
      Me.BtnListaEspera.Visible = False
      '
      'BtnOdontograma
      '
      Me.BtnOdontograma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnOdontograma.BackColor = System.Drawing.Color.White
      Me.BtnOdontograma.FlatAppearance.BorderSize = 0
      Me.BtnOdontograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnOdontograma.Image = CType(resources.GetObject("BtnOdontograma.Image"), System.Drawing.Image)
      Me.BtnOdontograma.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnOdontograma.Location = New System.Drawing.Point(4, 175)
      Me.BtnOdontograma.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnOdontograma.Name = "BtnOdontograma"
      Me.BtnOdontograma.Size = New System.Drawing.Size(164, 50)
      Me.BtnOdontograma.TabIndex = 1
      Me.BtnOdontograma.Text = "Odontograma"
      Me.BtnOdontograma.UseVisualStyleBackColor = False
      '
      'BtnPacientes
      '
      Me.BtnPacientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnPacientes.BackColor = System.Drawing.Color.Chocolate
      Me.BtnPacientes.FlatAppearance.BorderSize = 0
      Me.BtnPacientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnPacientes.Image = CType(resources.GetObject("BtnPacientes.Image"), System.Drawing.Image)
      Me.BtnPacientes.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnPacientes.Location = New System.Drawing.Point(4, 50)
      Me.BtnPacientes.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnPacientes.Name = "BtnPacientes"
      Me.BtnPacientes.Size = New System.Drawing.Size(164, 50)
      Me.BtnPacientes.TabIndex = 0
      Me.BtnPacientes.Text = "Pacientes"
      Me.BtnPacientes.UseVisualStyleBackColor = False
      '
      'PanConfiguracion
      '
      Me.PanConfiguracion.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.PanConfiguracion.Controls.Add(Me.BtnMedicamentos)
      Me.PanConfiguracion.Controls.Add(Me.BtnFestivos)
      Me.PanConfiguracion.Controls.Add(Me.BtnBorrarAgenda)
      Me.PanConfiguracion.Controls.Add(Me.BrnConfiH)
      Me.PanConfiguracion.Controls.Add(Me.BtnConfiV)
      Me.PanConfiguracion.Controls.Add(Me.BtnCancelarConfiguracion)
      Me.PanConfiguracion.Controls.Add(Me.BtnUsuarios)
      Me.PanConfiguracion.Controls.Add(Me.BtnTratamientos)
      Me.PanConfiguracion.Location = New System.Drawing.Point(352, 148)
      Me.PanConfiguracion.Name = "PanConfiguracion"
      Me.PanConfiguracion.Size = New System.Drawing.Size(172, 465)
      Me.PanConfiguracion.TabIndex = 13
      Me.PanConfiguracion.Visible = False
      '
      'BtnMedicamentos
      '
      Me.BtnMedicamentos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnMedicamentos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnMedicamentos.FlatAppearance.BorderSize = 0
      Me.BtnMedicamentos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnMedicamentos.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnMedicamentos.Location = New System.Drawing.Point(4, 352)
      Me.BtnMedicamentos.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnMedicamentos.Name = "BtnMedicamentos"
      Me.BtnMedicamentos.Size = New System.Drawing.Size(164, 50)
      Me.BtnMedicamentos.TabIndex = 20
      Me.BtnMedicamentos.Text = "Medicamentos"
      Me.BtnMedicamentos.UseVisualStyleBackColor = False
      '
      'BtnFestivos
      '
      Me.BtnFestivos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnFestivos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnFestivos.FlatAppearance.BorderSize = 0
      Me.BtnFestivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnFestivos.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnFestivos.Location = New System.Drawing.Point(4, 294)
      Me.BtnFestivos.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnFestivos.Name = "BtnFestivos"
      Me.BtnFestivos.Size = New System.Drawing.Size(164, 50)
      Me.BtnFestivos.TabIndex = 19
      Me.BtnFestivos.Text = "Festivos"
      Me.BtnFestivos.UseVisualStyleBackColor = False
      '
      'BtnBorrarAgenda
      '
      Me.BtnBorrarAgenda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnBorrarAgenda.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnBorrarAgenda.FlatAppearance.BorderSize = 0
      Me.BtnBorrarAgenda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnBorrarAgenda.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnBorrarAgenda.Location = New System.Drawing.Point(4, 236)
      Me.BtnBorrarAgenda.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnBorrarAgenda.Name = "BtnBorrarAgenda"
      Me.BtnBorrarAgenda.Size = New System.Drawing.Size(164, 50)
      Me.BtnBorrarAgenda.TabIndex = 18
      Me.BtnBorrarAgenda.Text = "Borrar Agenda"
      Me.BtnBorrarAgenda.UseVisualStyleBackColor = False
      '
      'BrnConfiH
      '
      Me.BrnConfiH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BrnConfiH.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BrnConfiH.FlatAppearance.BorderSize = 0
      Me.BrnConfiH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BrnConfiH.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BrnConfiH.Location = New System.Drawing.Point(4, 178)
      Me.BrnConfiH.Margin = New System.Windows.Forms.Padding(4)
      Me.BrnConfiH.Name = "BrnConfiH"
      Me.BrnConfiH.Size = New System.Drawing.Size(164, 50)
      Me.BrnConfiH.TabIndex = 17
      Me.BrnConfiH.Text = "Configuración Horizontal"
      Me.BrnConfiH.UseVisualStyleBackColor = False
      '
      'BtnConfiV
      '
      Me.BtnConfiV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnConfiV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnConfiV.FlatAppearance.BorderSize = 0
      Me.BtnConfiV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnConfiV.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnConfiV.Location = New System.Drawing.Point(4, 120)
      Me.BtnConfiV.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnConfiV.Name = "BtnConfiV"
      Me.BtnConfiV.Size = New System.Drawing.Size(164, 50)
      Me.BtnConfiV.TabIndex = 16
      Me.BtnConfiV.Text = "Configuración Vertical"
      Me.BtnConfiV.UseVisualStyleBackColor = False
      '
      'BtnCancelarConfiguracion
      '
      Me.BtnCancelarConfiguracion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnCancelarConfiguracion.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnCancelarConfiguracion.FlatAppearance.BorderSize = 0
      Me.BtnCancelarConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnCancelarConfiguracion.Image = CType(resources.GetObject("BtnCancelarConfiguracion.Image"), System.Drawing.Image)
      Me.BtnCancelarConfiguracion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.BtnCancelarConfiguracion.Location = New System.Drawing.Point(4, 411)
      Me.BtnCancelarConfiguracion.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnCancelarConfiguracion.Name = "BtnCancelarConfiguracion"
      Me.BtnCancelarConfiguracion.Size = New System.Drawing.Size(164, 50)
      Me.BtnCancelarConfiguracion.TabIndex = 15
      Me.BtnCancelarConfiguracion.Text = "Cancelar"
      Me.BtnCancelarConfiguracion.UseVisualStyleBackColor = False
      '
      'BtnUsuarios
      '
      Me.BtnUsuarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnUsuarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnUsuarios.FlatAppearance.BorderSize = 0
      Me.BtnUsuarios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnUsuarios.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnUsuarios.Location = New System.Drawing.Point(4, 62)
      Me.BtnUsuarios.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnUsuarios.Name = "BtnUsuarios"
      Me.BtnUsuarios.Size = New System.Drawing.Size(164, 50)
      Me.BtnUsuarios.TabIndex = 14
      Me.BtnUsuarios.Text = "Usuarios"
      Me.BtnUsuarios.UseVisualStyleBackColor = False
      '
      'BtnTratamientos
      '
      Me.BtnTratamientos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnTratamientos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnTratamientos.FlatAppearance.BorderSize = 0
      Me.BtnTratamientos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnTratamientos.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnTratamientos.Location = New System.Drawing.Point(4, 4)
      Me.BtnTratamientos.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnTratamientos.Name = "BtnTratamientos"
      Me.BtnTratamientos.Size = New System.Drawing.Size(164, 50)
      Me.BtnTratamientos.TabIndex = 13
      Me.BtnTratamientos.Text = "Tratamientos"
      Me.BtnTratamientos.UseVisualStyleBackColor = False
      '
      'PanListados
      '
      Me.PanListados.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
      Me.PanListados.Controls.Add(Me.BtnCancelarListados)
      Me.PanListados.Controls.Add(Me.BtnFase4sinFactura)
      Me.PanListados.Controls.Add(Me.BtnASA)
      Me.PanListados.Location = New System.Drawing.Point(195, 256)
      Me.PanListados.Name = "PanListados"
      Me.PanListados.Size = New System.Drawing.Size(172, 237)
      Me.PanListados.TabIndex = 15
      Me.PanListados.Visible = False
      '
      'BtnCancelarListados
      '
      Me.BtnCancelarListados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnCancelarListados.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnCancelarListados.FlatAppearance.BorderSize = 0
      Me.BtnCancelarListados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnCancelarListados.Image = CType(resources.GetObject("BtnCancelarListados.Image"), System.Drawing.Image)
      Me.BtnCancelarListados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.BtnCancelarListados.Location = New System.Drawing.Point(4, 183)
      Me.BtnCancelarListados.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnCancelarListados.Name = "BtnCancelarListados"
      Me.BtnCancelarListados.Size = New System.Drawing.Size(164, 50)
      Me.BtnCancelarListados.TabIndex = 15
      Me.BtnCancelarListados.Text = "Cancelar"
      Me.BtnCancelarListados.UseVisualStyleBackColor = False
      '
      'BtnFase4sinFactura
      '
      Me.BtnFase4sinFactura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnFase4sinFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnFase4sinFactura.FlatAppearance.BorderSize = 0
      Me.BtnFase4sinFactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnFase4sinFactura.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnFase4sinFactura.Location = New System.Drawing.Point(4, 62)
      Me.BtnFase4sinFactura.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnFase4sinFactura.Name = "BtnFase4sinFactura"
      Me.BtnFase4sinFactura.Size = New System.Drawing.Size(164, 50)
      Me.BtnFase4sinFactura.TabIndex = 14
      Me.BtnFase4sinFactura.Text = "Fase 4 sin Factura"
      Me.BtnFase4sinFactura.UseVisualStyleBackColor = False
      '
      'BtnASA
      '
      Me.BtnASA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.BtnASA.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
      Me.BtnASA.FlatAppearance.BorderSize = 0
      Me.BtnASA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.BtnASA.ImageAlign = System.Drawing.ContentAlignment.TopLeft
      Me.BtnASA.Location = New System.Drawing.Point(4, 4)
      Me.BtnASA.Margin = New System.Windows.Forms.Padding(4)
      Me.BtnASA.Name = "BtnASA"
      Me.BtnASA.Size = New System.Drawing.Size(164, 50)
      Me.BtnASA.TabIndex = 13
      Me.BtnASA.Text = "ASA"
      Me.BtnASA.UseVisualStyleBackColor = False
      '
      'Button1
      '
      Me.Button1.Location = New System.Drawing.Point(199, 13)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(75, 23)
      Me.Button1.TabIndex = 17
      Me.Button1.Text = "Button1"
      Me.Button1.UseVisualStyleBackColor = True
      Me.Button1.Visible = False
      '
      'LabUnMomento
      '
      Me.LabUnMomento.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabUnMomento.Location = New System.Drawing.Point(258, 592)
      Me.LabUnMomento.Name = "LabUnMomento"
      Me.LabUnMomento.Size = New System.Drawing.Size(228, 55)
      Me.LabUnMomento.TabIndex = 20
      Me.LabUnMomento.Text = "Un Momento...."
      Me.LabUnMomento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.LabUnMomento.Visible = False
      '
      'Button2
      '
      Me.Button2.Location = New System.Drawing.Point(298, 59)
      Me.Button2.Name = "Button2"
      Me.Button2.Size = New System.Drawing.Size(75, 23)
      Me.Button2.TabIndex = 22
      Me.Button2.Text = "registro"
      Me.Button2.UseVisualStyleBackColor = True
      Me.Button2.Visible = False
      '
      'MDI
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.Gray
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.ClientSize = New System.Drawing.Size(812, 709)
      Me.Controls.Add(Me.Button2)
      Me.Controls.Add(Me.LabUnMomento)
      Me.Controls.Add(Me.Button1)
      Me.Controls.Add(Me.PanListados)
      Me.Controls.Add(Me.PanConfiguracion)
      Me.Controls.Add(Me.PanLeft)
      Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.IsMdiContainer = True
      Me.KeyPreview = True
      Me.Margin = New System.Windows.Forms.Padding(4)
      Me.Name = "MDI"
      Me.Text = "OdonGes"
      Me.PanLeft.ResumeLayout(False)
      CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
      Me.PanConfiguracion.ResumeLayout(False)
      Me.PanListados.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
   Friend WithEvents Timer1 As System.Windows.Forms.Timer
   Friend WithEvents TimerAlertas As System.Windows.Forms.Timer
   Friend WithEvents PanLeft As System.Windows.Forms.Panel
   Friend WithEvents BtnPacientes As System.Windows.Forms.Button
   Friend WithEvents BtnOdontograma As System.Windows.Forms.Button
   Friend WithEvents BtnListaEspera As System.Windows.Forms.Button
   Friend WithEvents BtnCerrar As System.Windows.Forms.Button
   Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
   Friend WithEvents BtnConfiguracion As System.Windows.Forms.Button
   Friend WithEvents PanConfiguracion As System.Windows.Forms.Panel
   Friend WithEvents BtnTratamientos As System.Windows.Forms.Button
   Friend WithEvents BtnUsuarios As System.Windows.Forms.Button
   Friend WithEvents BtnCancelarConfiguracion As System.Windows.Forms.Button
   Friend WithEvents BrnConfiH As System.Windows.Forms.Button
   Friend WithEvents BtnConfiV As System.Windows.Forms.Button
   Friend WithEvents BtnMensajeria As System.Windows.Forms.Button
   Friend WithEvents Timer100ms As System.Windows.Forms.Timer
   Friend WithEvents BtnBorrarAgenda As System.Windows.Forms.Button
   Friend WithEvents BtnVisitas As System.Windows.Forms.Button
   Friend WithEvents BtnFestivos As System.Windows.Forms.Button
   Friend WithEvents BtnBrinolix As System.Windows.Forms.Button
   Friend WithEvents BtnMedicamentos As System.Windows.Forms.Button
   Friend WithEvents BtnListados As System.Windows.Forms.Button
   Friend WithEvents PanListados As System.Windows.Forms.Panel
   Friend WithEvents BtnCancelarListados As System.Windows.Forms.Button
   Friend WithEvents BtnFase4sinFactura As System.Windows.Forms.Button
   Friend WithEvents BtnASA As System.Windows.Forms.Button
   Friend WithEvents Button1 As System.Windows.Forms.Button
   Friend WithEvents LabUnMomento As System.Windows.Forms.Label
   Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
