Partial Class FrmCalendar
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCalendar))
        Me.rbDia = New System.Windows.Forms.RadioButton
        Me.rbSemana = New System.Windows.Forms.RadioButton
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.PanCitar = New System.Windows.Forms.Panel
        Me.PanLLego = New System.Windows.Forms.Panel
        Me.LabSelLLego7 = New System.Windows.Forms.Label
        Me.LabSelLLego0 = New System.Windows.Forms.Label
        Me.LabSelLLego6 = New System.Windows.Forms.Label
        Me.LabSelLLego1 = New System.Windows.Forms.Label
        Me.LabSelLLego5 = New System.Windows.Forms.Label
        Me.LabSelLLego2 = New System.Windows.Forms.Label
        Me.LabSelLLego4 = New System.Windows.Forms.Label
        Me.LabSelLLego3 = New System.Windows.Forms.Label
        Me.TexMovil = New System.Windows.Forms.TextBox
        Me.LisGrupos = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabLLego = New System.Windows.Forms.Label
        Me.BtnHoraF_15_menos = New System.Windows.Forms.Button
        Me.BtnHoraF_15_mas = New System.Windows.Forms.Button
        Me.BtnHoraI_15_menos = New System.Windows.Forms.Button
        Me.BtnHoraI_15_mas = New System.Windows.Forms.Button
        Me.BtnVisitas = New System.Windows.Forms.Button
        Me.BtnOdontograma = New System.Windows.Forms.Button
        Me.BtnPaciente = New System.Windows.Forms.Button
        Me.BtnColorFondo = New System.Windows.Forms.Button
        Me.LabCP = New System.Windows.Forms.Label
        Me.BtnPegar = New System.Windows.Forms.Button
        Me.BtnCopiar = New System.Windows.Forms.Button
        Me.BtnCortar = New System.Windows.Forms.Button
        Me.BtnBorrarCita = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.TexNotas = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BtnHoraI_5_menos = New System.Windows.Forms.Button
        Me.BtnHoraI_5_mas = New System.Windows.Forms.Button
        Me.LabMinutos = New System.Windows.Forms.Label
        Me.BtnCancelarPanelCitar = New System.Windows.Forms.Button
        Me.BtnAceptarPanelCitar = New System.Windows.Forms.Button
        Me.BtnHoraF_5_menos = New System.Windows.Forms.Button
        Me.BtnHoraF_5_mas = New System.Windows.Forms.Button
        Me.LabHoraF = New System.Windows.Forms.Label
        Me.LabHoraI = New System.Windows.Forms.Label
        Me.LabFechaCita = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TexNombre = New System.Windows.Forms.TextBox
        Me.TexMotivoC = New System.Windows.Forms.TextBox
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnSMS = New System.Windows.Forms.Button
        Me.PanContenedor = New System.Windows.Forms.Panel
        Me.LabHora = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnDiaHoy = New System.Windows.Forms.Button
        Me.BtnDiaMas = New System.Windows.Forms.Button
        Me.BtnDiaMenos = New System.Windows.Forms.Button
        Me.BtnImprimir = New System.Windows.Forms.Button
        Me.DGVmes = New System.Windows.Forms.DataGridView
        Me.BtnSMStodos = New System.Windows.Forms.Button
        Me.BtnUp = New System.Windows.Forms.Button
        Me.BtnDn = New System.Windows.Forms.Button
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.rbPersonas = New System.Windows.Forms.RadioButton
        Me.PicManoAlzada = New System.Windows.Forms.PictureBox
        Me.TexBuscarCitas = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnBuscarCitas = New System.Windows.Forms.Button
        Me.PanDn = New System.Windows.Forms.Panel
        Me.DGVimprimir = New System.Windows.Forms.DataGridView
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TexNotasDia = New System.Windows.Forms.TextBox
        Me.DGVsms = New System.Windows.Forms.DataGridView
        Me.nombreSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.movilSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mensajeSMS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PanCitar.SuspendLayout()
        Me.PanLLego.SuspendLayout()
        CType(Me.DGVmes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicManoAlzada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVimprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DGVsms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbDia
        '
        Me.rbDia.AutoSize = True
        Me.rbDia.Location = New System.Drawing.Point(100, 42)
        Me.rbDia.Name = "rbDia"
        Me.rbDia.Size = New System.Drawing.Size(47, 20)
        Me.rbDia.TabIndex = 2
        Me.rbDia.Text = "Dia"
        Me.rbDia.UseVisualStyleBackColor = True
        '
        'rbSemana
        '
        Me.rbSemana.AutoSize = True
        Me.rbSemana.Location = New System.Drawing.Point(156, 42)
        Me.rbSemana.Name = "rbSemana"
        Me.rbSemana.Size = New System.Drawing.Size(77, 20)
        Me.rbSemana.TabIndex = 3
        Me.rbSemana.Text = "Semana"
        Me.rbSemana.UseVisualStyleBackColor = True
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(6, 117)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 6
        '
        'PanCitar
        '
        Me.PanCitar.BackColor = System.Drawing.Color.DimGray
        Me.PanCitar.Controls.Add(Me.PanLLego)
        Me.PanCitar.Controls.Add(Me.TexMovil)
        Me.PanCitar.Controls.Add(Me.LisGrupos)
        Me.PanCitar.Controls.Add(Me.Label4)
        Me.PanCitar.Controls.Add(Me.LabLLego)
        Me.PanCitar.Controls.Add(Me.BtnHoraF_15_menos)
        Me.PanCitar.Controls.Add(Me.BtnHoraF_15_mas)
        Me.PanCitar.Controls.Add(Me.BtnHoraI_15_menos)
        Me.PanCitar.Controls.Add(Me.BtnHoraI_15_mas)
        Me.PanCitar.Controls.Add(Me.BtnVisitas)
        Me.PanCitar.Controls.Add(Me.BtnOdontograma)
        Me.PanCitar.Controls.Add(Me.BtnPaciente)
        Me.PanCitar.Controls.Add(Me.BtnColorFondo)
        Me.PanCitar.Controls.Add(Me.LabCP)
        Me.PanCitar.Controls.Add(Me.BtnPegar)
        Me.PanCitar.Controls.Add(Me.BtnCopiar)
        Me.PanCitar.Controls.Add(Me.BtnCortar)
        Me.PanCitar.Controls.Add(Me.BtnBorrarCita)
        Me.PanCitar.Controls.Add(Me.Label8)
        Me.PanCitar.Controls.Add(Me.TexNotas)
        Me.PanCitar.Controls.Add(Me.Label3)
        Me.PanCitar.Controls.Add(Me.BtnHoraI_5_menos)
        Me.PanCitar.Controls.Add(Me.BtnHoraI_5_mas)
        Me.PanCitar.Controls.Add(Me.LabMinutos)
        Me.PanCitar.Controls.Add(Me.BtnCancelarPanelCitar)
        Me.PanCitar.Controls.Add(Me.BtnAceptarPanelCitar)
        Me.PanCitar.Controls.Add(Me.BtnHoraF_5_menos)
        Me.PanCitar.Controls.Add(Me.BtnHoraF_5_mas)
        Me.PanCitar.Controls.Add(Me.LabHoraF)
        Me.PanCitar.Controls.Add(Me.LabHoraI)
        Me.PanCitar.Controls.Add(Me.LabFechaCita)
        Me.PanCitar.Controls.Add(Me.Label5)
        Me.PanCitar.Controls.Add(Me.TexNombre)
        Me.PanCitar.Controls.Add(Me.TexMotivoC)
        Me.PanCitar.Controls.Add(Me.TexTelefono)
        Me.PanCitar.Controls.Add(Me.Label7)
        Me.PanCitar.Controls.Add(Me.Label6)
        Me.PanCitar.Controls.Add(Me.Label2)
        Me.PanCitar.Controls.Add(Me.BtnSMS)
        Me.PanCitar.Location = New System.Drawing.Point(260, 248)
        Me.PanCitar.Name = "PanCitar"
        Me.PanCitar.Size = New System.Drawing.Size(581, 353)
        Me.PanCitar.TabIndex = 54
        Me.PanCitar.Visible = False
        '
        'PanLLego
        '
        Me.PanLLego.BackColor = System.Drawing.Color.Gray
        Me.PanLLego.Controls.Add(Me.LabSelLLego7)
        Me.PanLLego.Controls.Add(Me.LabSelLLego0)
        Me.PanLLego.Controls.Add(Me.LabSelLLego6)
        Me.PanLLego.Controls.Add(Me.LabSelLLego1)
        Me.PanLLego.Controls.Add(Me.LabSelLLego5)
        Me.PanLLego.Controls.Add(Me.LabSelLLego2)
        Me.PanLLego.Controls.Add(Me.LabSelLLego4)
        Me.PanLLego.Controls.Add(Me.LabSelLLego3)
        Me.PanLLego.Location = New System.Drawing.Point(563, 3)
        Me.PanLLego.Name = "PanLLego"
        Me.PanLLego.Size = New System.Drawing.Size(396, 287)
        Me.PanLLego.TabIndex = 89
        Me.PanLLego.Visible = False
        '
        'LabSelLLego7
        '
        Me.LabSelLLego7.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego7.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego7.Location = New System.Drawing.Point(12, 221)
        Me.LabSelLLego7.Name = "LabSelLLego7"
        Me.LabSelLLego7.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego7.TabIndex = 94
        Me.LabSelLLego7.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego0
        '
        Me.LabSelLLego0.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego0.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego0.Location = New System.Drawing.Point(12, 11)
        Me.LabSelLLego0.Name = "LabSelLLego0"
        Me.LabSelLLego0.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego0.TabIndex = 87
        Me.LabSelLLego0.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego6
        '
        Me.LabSelLLego6.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego6.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego6.Location = New System.Drawing.Point(12, 191)
        Me.LabSelLLego6.Name = "LabSelLLego6"
        Me.LabSelLLego6.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego6.TabIndex = 93
        Me.LabSelLLego6.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego1
        '
        Me.LabSelLLego1.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego1.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego1.Location = New System.Drawing.Point(12, 41)
        Me.LabSelLLego1.Name = "LabSelLLego1"
        Me.LabSelLLego1.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego1.TabIndex = 88
        Me.LabSelLLego1.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego5
        '
        Me.LabSelLLego5.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego5.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego5.Location = New System.Drawing.Point(12, 161)
        Me.LabSelLLego5.Name = "LabSelLLego5"
        Me.LabSelLLego5.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego5.TabIndex = 92
        Me.LabSelLLego5.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego2
        '
        Me.LabSelLLego2.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego2.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego2.Location = New System.Drawing.Point(12, 71)
        Me.LabSelLLego2.Name = "LabSelLLego2"
        Me.LabSelLLego2.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego2.TabIndex = 89
        Me.LabSelLLego2.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego4
        '
        Me.LabSelLLego4.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego4.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego4.Location = New System.Drawing.Point(12, 131)
        Me.LabSelLLego4.Name = "LabSelLLego4"
        Me.LabSelLLego4.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego4.TabIndex = 91
        Me.LabSelLLego4.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSelLLego3
        '
        Me.LabSelLLego3.BackColor = System.Drawing.Color.Gainsboro
        Me.LabSelLLego3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSelLLego3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSelLLego3.ForeColor = System.Drawing.Color.Black
        Me.LabSelLLego3.Location = New System.Drawing.Point(12, 101)
        Me.LabSelLLego3.Name = "LabSelLLego3"
        Me.LabSelLLego3.Size = New System.Drawing.Size(370, 22)
        Me.LabSelLLego3.TabIndex = 90
        Me.LabSelLLego3.Text = "NO HA LLEGADO AUN"
        Me.LabSelLLego3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TexMovil
        '
        Me.TexMovil.BackColor = System.Drawing.Color.White
        Me.TexMovil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexMovil.Location = New System.Drawing.Point(143, 130)
        Me.TexMovil.MaxLength = 9
        Me.TexMovil.Name = "TexMovil"
        Me.TexMovil.Size = New System.Drawing.Size(79, 22)
        Me.TexMovil.TabIndex = 1
        '
        'LisGrupos
        '
        Me.LisGrupos.BackColor = System.Drawing.Color.White
        Me.LisGrupos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LisGrupos.FormattingEnabled = True
        Me.LisGrupos.ItemHeight = 16
        Me.LisGrupos.Location = New System.Drawing.Point(458, 327)
        Me.LisGrupos.Name = "LisGrupos"
        Me.LisGrupos.Size = New System.Drawing.Size(358, 178)
        Me.LisGrupos.TabIndex = 8
        Me.LisGrupos.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(84, 271)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 16)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "Estado"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLLego
        '
        Me.LabLLego.BackColor = System.Drawing.Color.Gainsboro
        Me.LabLLego.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabLLego.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLLego.ForeColor = System.Drawing.Color.Black
        Me.LabLLego.Location = New System.Drawing.Point(145, 268)
        Me.LabLLego.Name = "LabLLego"
        Me.LabLLego.Size = New System.Drawing.Size(370, 22)
        Me.LabLLego.TabIndex = 86
        Me.LabLLego.Text = "NO HA LLEGADO AUN"
        Me.LabLLego.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnHoraF_15_menos
        '
        Me.BtnHoraF_15_menos.FlatAppearance.BorderSize = 0
        Me.BtnHoraF_15_menos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraF_15_menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraF_15_menos.ForeColor = System.Drawing.Color.White
        Me.BtnHoraF_15_menos.Location = New System.Drawing.Point(399, 14)
        Me.BtnHoraF_15_menos.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraF_15_menos.Name = "BtnHoraF_15_menos"
        Me.BtnHoraF_15_menos.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraF_15_menos.TabIndex = 85
        Me.BtnHoraF_15_menos.TabStop = False
        Me.BtnHoraF_15_menos.Text = "-"
        Me.BtnHoraF_15_menos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnHoraF_15_menos, "- 15 minutos")
        Me.BtnHoraF_15_menos.UseVisualStyleBackColor = False
        '
        'BtnHoraF_15_mas
        '
        Me.BtnHoraF_15_mas.FlatAppearance.BorderSize = 0
        Me.BtnHoraF_15_mas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraF_15_mas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraF_15_mas.ForeColor = System.Drawing.Color.White
        Me.BtnHoraF_15_mas.Location = New System.Drawing.Point(430, 14)
        Me.BtnHoraF_15_mas.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraF_15_mas.Name = "BtnHoraF_15_mas"
        Me.BtnHoraF_15_mas.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraF_15_mas.TabIndex = 84
        Me.BtnHoraF_15_mas.TabStop = False
        Me.BtnHoraF_15_mas.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BtnHoraF_15_mas, " + 15 minutos")
        Me.BtnHoraF_15_mas.UseVisualStyleBackColor = False
        '
        'BtnHoraI_15_menos
        '
        Me.BtnHoraI_15_menos.FlatAppearance.BorderSize = 0
        Me.BtnHoraI_15_menos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraI_15_menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraI_15_menos.ForeColor = System.Drawing.Color.White
        Me.BtnHoraI_15_menos.Location = New System.Drawing.Point(316, 14)
        Me.BtnHoraI_15_menos.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraI_15_menos.Name = "BtnHoraI_15_menos"
        Me.BtnHoraI_15_menos.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraI_15_menos.TabIndex = 83
        Me.BtnHoraI_15_menos.TabStop = False
        Me.BtnHoraI_15_menos.Text = "-"
        Me.BtnHoraI_15_menos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnHoraI_15_menos, "- 15 minutos")
        Me.BtnHoraI_15_menos.UseVisualStyleBackColor = False
        '
        'BtnHoraI_15_mas
        '
        Me.BtnHoraI_15_mas.FlatAppearance.BorderSize = 0
        Me.BtnHoraI_15_mas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraI_15_mas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraI_15_mas.ForeColor = System.Drawing.Color.White
        Me.BtnHoraI_15_mas.Location = New System.Drawing.Point(347, 14)
        Me.BtnHoraI_15_mas.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraI_15_mas.Name = "BtnHoraI_15_mas"
        Me.BtnHoraI_15_mas.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraI_15_mas.TabIndex = 82
        Me.BtnHoraI_15_mas.TabStop = False
        Me.BtnHoraI_15_mas.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BtnHoraI_15_mas, " + 15 minutos")
        Me.BtnHoraI_15_mas.UseVisualStyleBackColor = False
        '
        'BtnVisitas
        '
        Me.BtnVisitas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnVisitas.FlatAppearance.BorderSize = 0
        Me.BtnVisitas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVisitas.Image = CType(resources.GetObject("BtnVisitas.Image"), System.Drawing.Image)
        Me.BtnVisitas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVisitas.Location = New System.Drawing.Point(354, 304)
        Me.BtnVisitas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnVisitas.Name = "BtnVisitas"
        Me.BtnVisitas.Size = New System.Drawing.Size(42, 42)
        Me.BtnVisitas.TabIndex = 81
        Me.BtnVisitas.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnVisitas, "Ver visitas del paciente")
        Me.BtnVisitas.UseVisualStyleBackColor = False
        Me.BtnVisitas.Visible = False
        '
        'BtnOdontograma
        '
        Me.BtnOdontograma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnOdontograma.FlatAppearance.BorderSize = 0
        Me.BtnOdontograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOdontograma.Image = CType(resources.GetObject("BtnOdontograma.Image"), System.Drawing.Image)
        Me.BtnOdontograma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnOdontograma.Location = New System.Drawing.Point(296, 304)
        Me.BtnOdontograma.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOdontograma.Name = "BtnOdontograma"
        Me.BtnOdontograma.Size = New System.Drawing.Size(42, 42)
        Me.BtnOdontograma.TabIndex = 80
        Me.BtnOdontograma.TabStop = False
        Me.BtnOdontograma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnOdontograma, "Ver Odontograma paciente")
        Me.BtnOdontograma.UseVisualStyleBackColor = False
        '
        'BtnPaciente
        '
        Me.BtnPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPaciente.FlatAppearance.BorderSize = 0
        Me.BtnPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPaciente.Image = CType(resources.GetObject("BtnPaciente.Image"), System.Drawing.Image)
        Me.BtnPaciente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPaciente.Location = New System.Drawing.Point(238, 304)
        Me.BtnPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPaciente.Name = "BtnPaciente"
        Me.BtnPaciente.Size = New System.Drawing.Size(42, 42)
        Me.BtnPaciente.TabIndex = 79
        Me.BtnPaciente.TabStop = False
        Me.BtnPaciente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnPaciente, "Ver filiación del paciente")
        Me.BtnPaciente.UseVisualStyleBackColor = False
        '
        'BtnColorFondo
        '
        Me.BtnColorFondo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnColorFondo.FlatAppearance.BorderSize = 0
        Me.BtnColorFondo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnColorFondo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnColorFondo.Location = New System.Drawing.Point(524, 165)
        Me.BtnColorFondo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnColorFondo.Name = "BtnColorFondo"
        Me.BtnColorFondo.Size = New System.Drawing.Size(42, 22)
        Me.BtnColorFondo.TabIndex = 78
        Me.BtnColorFondo.TabStop = False
        Me.BtnColorFondo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnColorFondo.UseVisualStyleBackColor = False
        '
        'LabCP
        '
        Me.LabCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCP.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabCP.Location = New System.Drawing.Point(520, 95)
        Me.LabCP.Name = "LabCP"
        Me.LabCP.Size = New System.Drawing.Size(46, 22)
        Me.LabCP.TabIndex = 77
        Me.LabCP.Text = "0"
        Me.LabCP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnPegar
        '
        Me.BtnPegar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPegar.FlatAppearance.BorderSize = 0
        Me.BtnPegar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPegar.Image = CType(resources.GetObject("BtnPegar.Image"), System.Drawing.Image)
        Me.BtnPegar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPegar.Location = New System.Drawing.Point(180, 304)
        Me.BtnPegar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPegar.Name = "BtnPegar"
        Me.BtnPegar.Size = New System.Drawing.Size(42, 42)
        Me.BtnPegar.TabIndex = 76
        Me.BtnPegar.TabStop = False
        Me.BtnPegar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnPegar, "Pegar cita")
        Me.BtnPegar.UseVisualStyleBackColor = False
        '
        'BtnCopiar
        '
        Me.BtnCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCopiar.FlatAppearance.BorderSize = 0
        Me.BtnCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCopiar.Image = CType(resources.GetObject("BtnCopiar.Image"), System.Drawing.Image)
        Me.BtnCopiar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCopiar.Location = New System.Drawing.Point(122, 304)
        Me.BtnCopiar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCopiar.Name = "BtnCopiar"
        Me.BtnCopiar.Size = New System.Drawing.Size(42, 42)
        Me.BtnCopiar.TabIndex = 75
        Me.BtnCopiar.TabStop = False
        Me.BtnCopiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCopiar, "Copiar cita")
        Me.BtnCopiar.UseVisualStyleBackColor = False
        '
        'BtnCortar
        '
        Me.BtnCortar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCortar.FlatAppearance.BorderSize = 0
        Me.BtnCortar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCortar.Image = CType(resources.GetObject("BtnCortar.Image"), System.Drawing.Image)
        Me.BtnCortar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCortar.Location = New System.Drawing.Point(64, 304)
        Me.BtnCortar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCortar.Name = "BtnCortar"
        Me.BtnCortar.Size = New System.Drawing.Size(42, 42)
        Me.BtnCortar.TabIndex = 74
        Me.BtnCortar.TabStop = False
        Me.BtnCortar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCortar, "Cortar cita")
        Me.BtnCortar.UseVisualStyleBackColor = False
        '
        'BtnBorrarCita
        '
        Me.BtnBorrarCita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarCita.FlatAppearance.BorderSize = 0
        Me.BtnBorrarCita.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarCita.Image = CType(resources.GetObject("BtnBorrarCita.Image"), System.Drawing.Image)
        Me.BtnBorrarCita.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBorrarCita.Location = New System.Drawing.Point(6, 304)
        Me.BtnBorrarCita.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBorrarCita.Name = "BtnBorrarCita"
        Me.BtnBorrarCita.Size = New System.Drawing.Size(42, 42)
        Me.BtnBorrarCita.TabIndex = 73
        Me.BtnBorrarCita.TabStop = False
        Me.BtnBorrarCita.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnBorrarCita, "Eliminar la cita")
        Me.BtnBorrarCita.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(92, 219)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 16)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Notas"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexNotas
        '
        Me.TexNotas.BackColor = System.Drawing.Color.White
        Me.TexNotas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNotas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexNotas.Location = New System.Drawing.Point(143, 200)
        Me.TexNotas.MaxLength = 150
        Me.TexNotas.Multiline = True
        Me.TexNotas.Name = "TexNotas"
        Me.TexNotas.Size = New System.Drawing.Size(372, 54)
        Me.TexNotas.TabIndex = 4
        Me.TexNotas.Tag = "Tipo de Consulta"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(381, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "a"
        '
        'BtnHoraI_5_menos
        '
        Me.BtnHoraI_5_menos.FlatAppearance.BorderSize = 0
        Me.BtnHoraI_5_menos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraI_5_menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraI_5_menos.ForeColor = System.Drawing.Color.White
        Me.BtnHoraI_5_menos.Location = New System.Drawing.Point(316, 64)
        Me.BtnHoraI_5_menos.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraI_5_menos.Name = "BtnHoraI_5_menos"
        Me.BtnHoraI_5_menos.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraI_5_menos.TabIndex = 69
        Me.BtnHoraI_5_menos.TabStop = False
        Me.BtnHoraI_5_menos.Text = "-"
        Me.BtnHoraI_5_menos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnHoraI_5_menos, "-5 minutos")
        Me.BtnHoraI_5_menos.UseVisualStyleBackColor = False
        '
        'BtnHoraI_5_mas
        '
        Me.BtnHoraI_5_mas.FlatAppearance.BorderSize = 0
        Me.BtnHoraI_5_mas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraI_5_mas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraI_5_mas.ForeColor = System.Drawing.Color.White
        Me.BtnHoraI_5_mas.Location = New System.Drawing.Point(347, 64)
        Me.BtnHoraI_5_mas.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraI_5_mas.Name = "BtnHoraI_5_mas"
        Me.BtnHoraI_5_mas.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraI_5_mas.TabIndex = 68
        Me.BtnHoraI_5_mas.TabStop = False
        Me.BtnHoraI_5_mas.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BtnHoraI_5_mas, " + 5 minutos")
        Me.BtnHoraI_5_mas.UseVisualStyleBackColor = False
        '
        'LabMinutos
        '
        Me.LabMinutos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMinutos.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabMinutos.Location = New System.Drawing.Point(464, 42)
        Me.LabMinutos.Name = "LabMinutos"
        Me.LabMinutos.Size = New System.Drawing.Size(112, 22)
        Me.LabMinutos.TabIndex = 67
        Me.LabMinutos.Text = "minutos"
        Me.LabMinutos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCancelarPanelCitar
        '
        Me.BtnCancelarPanelCitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarPanelCitar.FlatAppearance.BorderSize = 0
        Me.BtnCancelarPanelCitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarPanelCitar.Image = CType(resources.GetObject("BtnCancelarPanelCitar.Image"), System.Drawing.Image)
        Me.BtnCancelarPanelCitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarPanelCitar.Location = New System.Drawing.Point(433, 304)
        Me.BtnCancelarPanelCitar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarPanelCitar.Name = "BtnCancelarPanelCitar"
        Me.BtnCancelarPanelCitar.Size = New System.Drawing.Size(69, 42)
        Me.BtnCancelarPanelCitar.TabIndex = 5
        Me.BtnCancelarPanelCitar.TabStop = False
        Me.BtnCancelarPanelCitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarPanelCitar.UseVisualStyleBackColor = False
        '
        'BtnAceptarPanelCitar
        '
        Me.BtnAceptarPanelCitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarPanelCitar.AutoSize = True
        Me.BtnAceptarPanelCitar.FlatAppearance.BorderSize = 0
        Me.BtnAceptarPanelCitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarPanelCitar.Image = CType(resources.GetObject("BtnAceptarPanelCitar.Image"), System.Drawing.Image)
        Me.BtnAceptarPanelCitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarPanelCitar.Location = New System.Drawing.Point(507, 304)
        Me.BtnAceptarPanelCitar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarPanelCitar.Name = "BtnAceptarPanelCitar"
        Me.BtnAceptarPanelCitar.Size = New System.Drawing.Size(69, 42)
        Me.BtnAceptarPanelCitar.TabIndex = 4
        Me.BtnAceptarPanelCitar.TabStop = False
        Me.BtnAceptarPanelCitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnAceptarPanelCitar, "Guardar cita")
        Me.BtnAceptarPanelCitar.UseVisualStyleBackColor = False
        '
        'BtnHoraF_5_menos
        '
        Me.BtnHoraF_5_menos.FlatAppearance.BorderSize = 0
        Me.BtnHoraF_5_menos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraF_5_menos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraF_5_menos.ForeColor = System.Drawing.Color.White
        Me.BtnHoraF_5_menos.Location = New System.Drawing.Point(399, 64)
        Me.BtnHoraF_5_menos.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraF_5_menos.Name = "BtnHoraF_5_menos"
        Me.BtnHoraF_5_menos.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraF_5_menos.TabIndex = 63
        Me.BtnHoraF_5_menos.TabStop = False
        Me.BtnHoraF_5_menos.Text = "-"
        Me.BtnHoraF_5_menos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnHoraF_5_menos, "- 5 minutos")
        Me.BtnHoraF_5_menos.UseVisualStyleBackColor = False
        '
        'BtnHoraF_5_mas
        '
        Me.BtnHoraF_5_mas.FlatAppearance.BorderSize = 0
        Me.BtnHoraF_5_mas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoraF_5_mas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHoraF_5_mas.ForeColor = System.Drawing.Color.White
        Me.BtnHoraF_5_mas.Location = New System.Drawing.Point(430, 64)
        Me.BtnHoraF_5_mas.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnHoraF_5_mas.Name = "BtnHoraF_5_mas"
        Me.BtnHoraF_5_mas.Size = New System.Drawing.Size(28, 28)
        Me.BtnHoraF_5_mas.TabIndex = 62
        Me.BtnHoraF_5_mas.TabStop = False
        Me.BtnHoraF_5_mas.Text = "+"
        Me.ToolTip1.SetToolTip(Me.BtnHoraF_5_mas, " + 5 minutos")
        Me.BtnHoraF_5_mas.UseVisualStyleBackColor = False
        '
        'LabHoraF
        '
        Me.LabHoraF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabHoraF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHoraF.Location = New System.Drawing.Point(399, 42)
        Me.LabHoraF.Name = "LabHoraF"
        Me.LabHoraF.Size = New System.Drawing.Size(59, 22)
        Me.LabHoraF.TabIndex = 61
        Me.LabHoraF.Text = "00:00"
        Me.LabHoraF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabHoraI
        '
        Me.LabHoraI.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabHoraI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHoraI.Location = New System.Drawing.Point(316, 42)
        Me.LabHoraI.Name = "LabHoraI"
        Me.LabHoraI.Size = New System.Drawing.Size(59, 22)
        Me.LabHoraI.TabIndex = 58
        Me.LabHoraI.Text = "00:00"
        Me.LabHoraI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabFechaCita
        '
        Me.LabFechaCita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaCita.ForeColor = System.Drawing.Color.White
        Me.LabFechaCita.Location = New System.Drawing.Point(26, 42)
        Me.LabFechaCita.Name = "LabFechaCita"
        Me.LabFechaCita.Size = New System.Drawing.Size(240, 22)
        Me.LabFechaCita.TabIndex = 57
        Me.LabFechaCita.Text = "01-01-2001"
        Me.LabFechaCita.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(272, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Hora"
        '
        'TexNombre
        '
        Me.TexNombre.BackColor = System.Drawing.Color.White
        Me.TexNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexNombre.Location = New System.Drawing.Point(143, 95)
        Me.TexNombre.MaxLength = 50
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(371, 22)
        Me.TexNombre.TabIndex = 0
        Me.TexNombre.Tag = "0"
        '
        'TexMotivoC
        '
        Me.TexMotivoC.BackColor = System.Drawing.Color.White
        Me.TexMotivoC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexMotivoC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexMotivoC.Location = New System.Drawing.Point(143, 165)
        Me.TexMotivoC.MaxLength = 50
        Me.TexMotivoC.Name = "TexMotivoC"
        Me.TexMotivoC.Size = New System.Drawing.Size(372, 22)
        Me.TexMotivoC.TabIndex = 3
        Me.TexMotivoC.Tag = "Tipo de Consulta"
        '
        'TexTelefono
        '
        Me.TexTelefono.BackColor = System.Drawing.Color.White
        Me.TexTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTelefono.Location = New System.Drawing.Point(228, 130)
        Me.TexTelefono.MaxLength = 50
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(341, 22)
        Me.TexTelefono.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Location = New System.Drawing.Point(23, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Motivo Consulta"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Location = New System.Drawing.Point(8, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 16)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Apellidos Nombre"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(63, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Telefonos"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSMS
        '
        Me.BtnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSMS.Enabled = False
        Me.BtnSMS.FlatAppearance.BorderSize = 0
        Me.BtnSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSMS.ForeColor = System.Drawing.Color.White
        Me.BtnSMS.Image = CType(resources.GetObject("BtnSMS.Image"), System.Drawing.Image)
        Me.BtnSMS.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSMS.Location = New System.Drawing.Point(524, 235)
        Me.BtnSMS.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnSMS.Name = "BtnSMS"
        Me.BtnSMS.Size = New System.Drawing.Size(42, 57)
        Me.BtnSMS.TabIndex = 91
        Me.BtnSMS.TabStop = False
        Me.BtnSMS.Text = "(0)"
        Me.BtnSMS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnSMS, "Enviar SMS al paciente seleccionado")
        Me.BtnSMS.UseVisualStyleBackColor = False
        '
        'PanContenedor
        '
        Me.PanContenedor.BackColor = System.Drawing.Color.White
        Me.PanContenedor.Location = New System.Drawing.Point(245, 60)
        Me.PanContenedor.Name = "PanContenedor"
        Me.PanContenedor.Size = New System.Drawing.Size(173, 166)
        Me.PanContenedor.TabIndex = 56
        '
        'LabHora
        '
        Me.LabHora.AutoSize = True
        Me.LabHora.Location = New System.Drawing.Point(607, 22)
        Me.LabHora.Name = "LabHora"
        Me.LabHora.Size = New System.Drawing.Size(39, 16)
        Me.LabHora.TabIndex = 60
        Me.LabHora.Text = "00:00"
        Me.LabHora.Visible = False
        '
        'BtnDiaHoy
        '
        Me.BtnDiaHoy.FlatAppearance.BorderSize = 0
        Me.BtnDiaHoy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDiaHoy.Image = CType(resources.GetObject("BtnDiaHoy.Image"), System.Drawing.Image)
        Me.BtnDiaHoy.Location = New System.Drawing.Point(62, 2)
        Me.BtnDiaHoy.Name = "BtnDiaHoy"
        Me.BtnDiaHoy.Size = New System.Drawing.Size(40, 40)
        Me.BtnDiaHoy.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.BtnDiaHoy, "Hoy. Muestra la agenda de Hoy.")
        Me.BtnDiaHoy.UseVisualStyleBackColor = False
        '
        'BtnDiaMas
        '
        Me.BtnDiaMas.FlatAppearance.BorderSize = 0
        Me.BtnDiaMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDiaMas.Image = CType(resources.GetObject("BtnDiaMas.Image"), System.Drawing.Image)
        Me.BtnDiaMas.Location = New System.Drawing.Point(122, 2)
        Me.BtnDiaMas.Name = "BtnDiaMas"
        Me.BtnDiaMas.Size = New System.Drawing.Size(40, 40)
        Me.BtnDiaMas.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.BtnDiaMas, "Avanza un día")
        Me.BtnDiaMas.UseVisualStyleBackColor = False
        '
        'BtnDiaMenos
        '
        Me.BtnDiaMenos.FlatAppearance.BorderSize = 0
        Me.BtnDiaMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDiaMenos.Image = CType(resources.GetObject("BtnDiaMenos.Image"), System.Drawing.Image)
        Me.BtnDiaMenos.Location = New System.Drawing.Point(2, 2)
        Me.BtnDiaMenos.Name = "BtnDiaMenos"
        Me.BtnDiaMenos.Size = New System.Drawing.Size(40, 40)
        Me.BtnDiaMenos.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.BtnDiaMenos, "Retocede un día")
        Me.BtnDiaMenos.UseVisualStyleBackColor = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(182, 2)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(40, 40)
        Me.BtnImprimir.TabIndex = 74
        Me.BtnImprimir.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprimir las citas")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'DGVmes
        '
        Me.DGVmes.AllowUserToAddRows = False
        Me.DGVmes.AllowUserToDeleteRows = False
        Me.DGVmes.AllowUserToResizeColumns = False
        Me.DGVmes.AllowUserToResizeRows = False
        Me.DGVmes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVmes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVmes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGVmes.EnableHeadersVisualStyles = False
        Me.DGVmes.Location = New System.Drawing.Point(9, 540)
        Me.DGVmes.Name = "DGVmes"
        Me.DGVmes.ReadOnly = True
        Me.DGVmes.RowHeadersWidth = 36
        Me.DGVmes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVmes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVmes.Size = New System.Drawing.Size(225, 61)
        Me.DGVmes.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.DGVmes, "Doble click para acceder al día")
        '
        'BtnSMStodos
        '
        Me.BtnSMStodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSMStodos.FlatAppearance.BorderSize = 0
        Me.BtnSMStodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSMStodos.Image = CType(resources.GetObject("BtnSMStodos.Image"), System.Drawing.Image)
        Me.BtnSMStodos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSMStodos.Location = New System.Drawing.Point(7, 609)
        Me.BtnSMStodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSMStodos.Name = "BtnSMStodos"
        Me.BtnSMStodos.Size = New System.Drawing.Size(42, 42)
        Me.BtnSMStodos.TabIndex = 92
        Me.BtnSMStodos.TabStop = False
        Me.BtnSMStodos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnSMStodos, "Enviar SMS a los pacientes")
        Me.BtnSMStodos.UseVisualStyleBackColor = False
        '
        'BtnUp
        '
        Me.BtnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUp.FlatAppearance.BorderSize = 0
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUp.Image = CType(resources.GetObject("BtnUp.Image"), System.Drawing.Image)
        Me.BtnUp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUp.Location = New System.Drawing.Point(245, 11)
        Me.BtnUp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(38, 42)
        Me.BtnUp.TabIndex = 93
        Me.BtnUp.TabStop = False
        Me.BtnUp.Tag = "120"
        Me.BtnUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnUp, "Enviar SMS a los pacientes")
        Me.BtnUp.UseVisualStyleBackColor = False
        '
        'BtnDn
        '
        Me.BtnDn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDn.FlatAppearance.BorderSize = 0
        Me.BtnDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDn.Image = CType(resources.GetObject("BtnDn.Image"), System.Drawing.Image)
        Me.BtnDn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDn.Location = New System.Drawing.Point(326, 11)
        Me.BtnDn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDn.Name = "BtnDn"
        Me.BtnDn.Size = New System.Drawing.Size(38, 42)
        Me.BtnDn.TabIndex = 94
        Me.BtnDn.TabStop = False
        Me.BtnDn.Tag = "-120"
        Me.BtnDn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnDn, "Enviar SMS a los pacientes")
        Me.BtnDn.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.White
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(908, 2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(38, 38)
        Me.BtnCerrar.TabIndex = 64
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'rbPersonas
        '
        Me.rbPersonas.AutoSize = True
        Me.rbPersonas.Location = New System.Drawing.Point(7, 42)
        Me.rbPersonas.Name = "rbPersonas"
        Me.rbPersonas.Size = New System.Drawing.Size(84, 20)
        Me.rbPersonas.TabIndex = 75
        Me.rbPersonas.Text = "Personas"
        Me.rbPersonas.UseVisualStyleBackColor = True
        '
        'PicManoAlzada
        '
        Me.PicManoAlzada.BackColor = System.Drawing.Color.Gainsboro
        Me.PicManoAlzada.Location = New System.Drawing.Point(430, 12)
        Me.PicManoAlzada.Name = "PicManoAlzada"
        Me.PicManoAlzada.Size = New System.Drawing.Size(160, 127)
        Me.PicManoAlzada.TabIndex = 76
        Me.PicManoAlzada.TabStop = False
        Me.PicManoAlzada.Visible = False
        '
        'TexBuscarCitas
        '
        Me.TexBuscarCitas.BackColor = System.Drawing.Color.White
        Me.TexBuscarCitas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexBuscarCitas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexBuscarCitas.Location = New System.Drawing.Point(69, 501)
        Me.TexBuscarCitas.MaxLength = 50
        Me.TexBuscarCitas.Name = "TexBuscarCitas"
        Me.TexBuscarCitas.Size = New System.Drawing.Size(121, 22)
        Me.TexBuscarCitas.TabIndex = 77
        Me.TexBuscarCitas.Tag = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 504)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 16)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Citas de.."
        '
        'BtnBuscarCitas
        '
        Me.BtnBuscarCitas.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnBuscarCitas.FlatAppearance.BorderSize = 0
        Me.BtnBuscarCitas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCitas.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCitas.ForeColor = System.Drawing.Color.White
        Me.BtnBuscarCitas.Image = CType(resources.GetObject("BtnBuscarCitas.Image"), System.Drawing.Image)
        Me.BtnBuscarCitas.Location = New System.Drawing.Point(196, 493)
        Me.BtnBuscarCitas.Name = "BtnBuscarCitas"
        Me.BtnBuscarCitas.Size = New System.Drawing.Size(38, 38)
        Me.BtnBuscarCitas.TabIndex = 79
        Me.BtnBuscarCitas.UseVisualStyleBackColor = False
        '
        'PanDn
        '
        Me.PanDn.BackColor = System.Drawing.Color.Black
        Me.PanDn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanDn.Location = New System.Drawing.Point(0, 658)
        Me.PanDn.Name = "PanDn"
        Me.PanDn.Size = New System.Drawing.Size(950, 4)
        Me.PanDn.TabIndex = 81
        '
        'DGVimprimir
        '
        Me.DGVimprimir.AllowUserToAddRows = False
        Me.DGVimprimir.AllowUserToDeleteRows = False
        Me.DGVimprimir.AllowUserToResizeColumns = False
        Me.DGVimprimir.AllowUserToResizeRows = False
        Me.DGVimprimir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVimprimir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVimprimir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVimprimir.EnableHeadersVisualStyles = False
        Me.DGVimprimir.Location = New System.Drawing.Point(634, 60)
        Me.DGVimprimir.Name = "DGVimprimir"
        Me.DGVimprimir.RowHeadersVisible = False
        Me.DGVimprimir.Size = New System.Drawing.Size(320, 170)
        Me.DGVimprimir.TabIndex = 83
        Me.DGVimprimir.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 524)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "Ocupación mensual"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.BtnDiaMas)
        Me.Panel1.Controls.Add(Me.BtnDiaMenos)
        Me.Panel1.Controls.Add(Me.BtnDiaHoy)
        Me.Panel1.Controls.Add(Me.BtnImprimir)
        Me.Panel1.Location = New System.Drawing.Point(7, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(227, 43)
        Me.Panel1.TabIndex = 85
        '
        'TexNotasDia
        '
        Me.TexNotasDia.Location = New System.Drawing.Point(7, 312)
        Me.TexNotasDia.Multiline = True
        Me.TexNotasDia.Name = "TexNotasDia"
        Me.TexNotasDia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TexNotasDia.Size = New System.Drawing.Size(226, 175)
        Me.TexNotasDia.TabIndex = 86
        '
        'DGVsms
        '
        Me.DGVsms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVsms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombreSMS, Me.movilSMS, Me.mensajeSMS})
        Me.DGVsms.Location = New System.Drawing.Point(868, 352)
        Me.DGVsms.Name = "DGVsms"
        Me.DGVsms.Size = New System.Drawing.Size(376, 150)
        Me.DGVsms.TabIndex = 93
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
        'FrmCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(950, 662)
        Me.Controls.Add(Me.BtnDn)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.DGVsms)
        Me.Controls.Add(Me.BtnSMStodos)
        Me.Controls.Add(Me.TexBuscarCitas)
        Me.Controls.Add(Me.TexNotasDia)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanCitar)
        Me.Controls.Add(Me.DGVimprimir)
        Me.Controls.Add(Me.PanDn)
        Me.Controls.Add(Me.DGVmes)
        Me.Controls.Add(Me.BtnBuscarCitas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicManoAlzada)
        Me.Controls.Add(Me.rbPersonas)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.LabHora)
        Me.Controls.Add(Me.rbSemana)
        Me.Controls.Add(Me.rbDia)
        Me.Controls.Add(Me.PanContenedor)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmCalendar"
        Me.Text = "FrmCalendar"
        Me.PanCitar.ResumeLayout(False)
        Me.PanCitar.PerformLayout()
        Me.PanLLego.ResumeLayout(False)
        CType(Me.DGVmes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicManoAlzada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVimprimir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DGVsms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
