Partial Class FrmVistaH
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVistaH))
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.TexBuscar = New System.Windows.Forms.TextBox
        Me.BtnProgramButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheBuscarEnTodos = New System.Windows.Forms.CheckBox
        Me.BtnRetornaDGV = New System.Windows.Forms.Button
        Me.BtnCeldaMenos = New System.Windows.Forms.Button
        Me.BtnCeldaMas = New System.Windows.Forms.Button
        Me.BtnRetornaTexto = New System.Windows.Forms.Button
        Me.BtnRetornarFila = New System.Windows.Forms.Button
        Me.BtnCopiarPP = New System.Windows.Forms.Button
        Me.BtnExcel = New System.Windows.Forms.Button
        Me.BtnImprimir = New System.Windows.Forms.Button
        Me.PanFechas = New System.Windows.Forms.Panel
        Me.LabFecha2 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.LabFecha1 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.PanCampos = New System.Windows.Forms.Panel
        Me.LabCampoSel = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenCortar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenCopiar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenPegar = New System.Windows.Forms.ToolStripMenuItem
        Me.MenEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenTotalizar = New System.Windows.Forms.ToolStripMenuItem
        Me.LabColumna = New System.Windows.Forms.Label
        Me.BtnAñadir = New System.Windows.Forms.Button
        Me.BtnPrimero = New System.Windows.Forms.Button
        Me.BtnPrevio = New System.Windows.Forms.Button
        Me.BtnSiguiente = New System.Windows.Forms.Button
        Me.BtnUltimo = New System.Windows.Forms.Button
        Me.PicEditar = New System.Windows.Forms.PictureBox
        Me.BtnVista = New System.Windows.Forms.Button
        Me.BtnBuscar = New System.Windows.Forms.Button
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanUnMomento = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TimerTotalizar = New System.Windows.Forms.Timer(Me.components)
        Me.PanBotton = New System.Windows.Forms.Panel
        Me.SSlabTotalRegistros = New System.Windows.Forms.Label
        Me.PanTotales = New System.Windows.Forms.Panel
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanFechas.SuspendLayout()
        Me.PanCampos.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PicEditar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUnMomento.SuspendLayout()
        Me.PanBotton.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(4, 58)
        Me.DGV.Margin = New System.Windows.Forms.Padding(5)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersWidth = 30
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(1020, 453)
        Me.DGV.TabIndex = 4
        '
        'TexBuscar
        '
        Me.TexBuscar.Location = New System.Drawing.Point(4, 31)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(229, 22)
        Me.TexBuscar.TabIndex = 0
        '
        'BtnProgramButton
        '
        Me.BtnProgramButton.FlatAppearance.BorderSize = 0
        Me.BtnProgramButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProgramButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProgramButton.ForeColor = System.Drawing.Color.Black
        Me.BtnProgramButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnProgramButton.Location = New System.Drawing.Point(849, 5)
        Me.BtnProgramButton.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnProgramButton.Name = "BtnProgramButton"
        Me.BtnProgramButton.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnProgramButton.Size = New System.Drawing.Size(78, 52)
        Me.BtnProgramButton.TabIndex = 12
        Me.BtnProgramButton.Text = "Programable"
        Me.BtnProgramButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnProgramButton.UseVisualStyleBackColor = False
        '
        'CheBuscarEnTodos
        '
        Me.CheBuscarEnTodos.AutoSize = True
        Me.CheBuscarEnTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheBuscarEnTodos.Location = New System.Drawing.Point(3, 6)
        Me.CheBuscarEnTodos.Name = "CheBuscarEnTodos"
        Me.CheBuscarEnTodos.Size = New System.Drawing.Size(121, 20)
        Me.CheBuscarEnTodos.TabIndex = 30
        Me.CheBuscarEnTodos.Text = "Buscar en todos"
        Me.ToolTip1.SetToolTip(Me.CheBuscarEnTodos, "Buscar en todos los campos")
        Me.CheBuscarEnTodos.UseVisualStyleBackColor = True
        '
        'BtnRetornaDGV
        '
        Me.BtnRetornaDGV.FlatAppearance.BorderSize = 0
        Me.BtnRetornaDGV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornaDGV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaDGV.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaDGV.Image = CType(resources.GetObject("BtnRetornaDGV.Image"), System.Drawing.Image)
        Me.BtnRetornaDGV.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornaDGV.Location = New System.Drawing.Point(456, 118)
        Me.BtnRetornaDGV.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaDGV.Name = "BtnRetornaDGV"
        Me.BtnRetornaDGV.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaDGV.Size = New System.Drawing.Size(52, 52)
        Me.BtnRetornaDGV.TabIndex = 30
        Me.BtnRetornaDGV.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornaDGV, "Retorna las filas seleccionadas")
        Me.BtnRetornaDGV.UseVisualStyleBackColor = False
        '
        'BtnCeldaMenos
        '
        Me.BtnCeldaMenos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCeldaMenos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCeldaMenos.FlatAppearance.BorderSize = 0
        Me.BtnCeldaMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCeldaMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMenos.Image = CType(resources.GetObject("BtnCeldaMenos.Image"), System.Drawing.Image)
        Me.BtnCeldaMenos.Location = New System.Drawing.Point(931, 32)
        Me.BtnCeldaMenos.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCeldaMenos.Name = "BtnCeldaMenos"
        Me.BtnCeldaMenos.Size = New System.Drawing.Size(26, 24)
        Me.BtnCeldaMenos.TabIndex = 27
        Me.BtnCeldaMenos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCeldaMenos, "Disminuir altura de las filas")
        Me.BtnCeldaMenos.UseVisualStyleBackColor = False
        '
        'BtnCeldaMas
        '
        Me.BtnCeldaMas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCeldaMas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCeldaMas.FlatAppearance.BorderSize = 0
        Me.BtnCeldaMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCeldaMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMas.Image = CType(resources.GetObject("BtnCeldaMas.Image"), System.Drawing.Image)
        Me.BtnCeldaMas.Location = New System.Drawing.Point(931, 4)
        Me.BtnCeldaMas.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCeldaMas.Name = "BtnCeldaMas"
        Me.BtnCeldaMas.Size = New System.Drawing.Size(26, 24)
        Me.BtnCeldaMas.TabIndex = 26
        Me.BtnCeldaMas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCeldaMas, "Aumentar altura de las filas")
        Me.BtnCeldaMas.UseVisualStyleBackColor = False
        '
        'BtnRetornaTexto
        '
        Me.BtnRetornaTexto.FlatAppearance.BorderSize = 0
        Me.BtnRetornaTexto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornaTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaTexto.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaTexto.Image = CType(resources.GetObject("BtnRetornaTexto.Image"), System.Drawing.Image)
        Me.BtnRetornaTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornaTexto.Location = New System.Drawing.Point(456, 62)
        Me.BtnRetornaTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaTexto.Name = "BtnRetornaTexto"
        Me.BtnRetornaTexto.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaTexto.Size = New System.Drawing.Size(52, 52)
        Me.BtnRetornaTexto.TabIndex = 24
        Me.BtnRetornaTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornaTexto, "Multi selección. Retorna las filas seleccionadas")
        Me.BtnRetornaTexto.UseVisualStyleBackColor = False
        '
        'BtnRetornarFila
        '
        Me.BtnRetornarFila.FlatAppearance.BorderSize = 0
        Me.BtnRetornarFila.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornarFila.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornarFila.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornarFila.Image = CType(resources.GetObject("BtnRetornarFila.Image"), System.Drawing.Image)
        Me.BtnRetornarFila.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornarFila.Location = New System.Drawing.Point(456, 5)
        Me.BtnRetornarFila.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornarFila.Name = "BtnRetornarFila"
        Me.BtnRetornarFila.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornarFila.Size = New System.Drawing.Size(52, 52)
        Me.BtnRetornarFila.TabIndex = 7
        Me.BtnRetornarFila.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornarFila, "Retorna la fila seleccionada")
        Me.BtnRetornarFila.UseVisualStyleBackColor = False
        '
        'BtnCopiarPP
        '
        Me.BtnCopiarPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCopiarPP.FlatAppearance.BorderSize = 0
        Me.BtnCopiarPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCopiarPP.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnCopiarPP.Image = CType(resources.GetObject("BtnCopiarPP.Image"), System.Drawing.Image)
        Me.BtnCopiarPP.Location = New System.Drawing.Point(803, 1)
        Me.BtnCopiarPP.Name = "BtnCopiarPP"
        Me.BtnCopiarPP.Size = New System.Drawing.Size(32, 32)
        Me.BtnCopiarPP.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.BtnCopiarPP, "Copiar al Portapapeles")
        Me.BtnCopiarPP.UseVisualStyleBackColor = False
        '
        'BtnExcel
        '
        Me.BtnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExcel.FlatAppearance.BorderSize = 0
        Me.BtnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExcel.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnExcel.Image = CType(resources.GetObject("BtnExcel.Image"), System.Drawing.Image)
        Me.BtnExcel.Location = New System.Drawing.Point(840, 1)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(32, 32)
        Me.BtnExcel.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.BtnExcel, "Copiar a Excel")
        Me.BtnExcel.UseVisualStyleBackColor = False
        Me.BtnExcel.Visible = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.ForeColor = System.Drawing.Color.Black
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimir.Location = New System.Drawing.Point(536, 62)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Size = New System.Drawing.Size(52, 52)
        Me.BtnImprimir.TabIndex = 39
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprime el listado")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        Me.BtnImprimir.Visible = False
        '
        'PanFechas
        '
        Me.PanFechas.Controls.Add(Me.LabFecha2)
        Me.PanFechas.Controls.Add(Me.DateTimePicker2)
        Me.PanFechas.Controls.Add(Me.LabFecha1)
        Me.PanFechas.Controls.Add(Me.DateTimePicker1)
        Me.PanFechas.Location = New System.Drawing.Point(40, 1)
        Me.PanFechas.Name = "PanFechas"
        Me.PanFechas.Size = New System.Drawing.Size(154, 56)
        Me.PanFechas.TabIndex = 31
        '
        'LabFecha2
        '
        Me.LabFecha2.AutoSize = True
        Me.LabFecha2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabFecha2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha2.Location = New System.Drawing.Point(3, 36)
        Me.LabFecha2.Name = "LabFecha2"
        Me.LabFecha2.Size = New System.Drawing.Size(44, 16)
        Me.LabFecha2.TabIndex = 3
        Me.LabFecha2.Text = "Hasta"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(54, 33)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(95, 22)
        Me.DateTimePicker2.TabIndex = 2
        '
        'LabFecha1
        '
        Me.LabFecha1.AutoSize = True
        Me.LabFecha1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabFecha1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha1.Location = New System.Drawing.Point(3, 8)
        Me.LabFecha1.Name = "LabFecha1"
        Me.LabFecha1.Size = New System.Drawing.Size(49, 16)
        Me.LabFecha1.TabIndex = 1
        Me.LabFecha1.Text = "Desde"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(54, 5)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(95, 22)
        Me.DateTimePicker1.TabIndex = 0
        '
        'PanCampos
        '
        Me.PanCampos.Controls.Add(Me.CheBuscarEnTodos)
        Me.PanCampos.Controls.Add(Me.LabCampoSel)
        Me.PanCampos.Location = New System.Drawing.Point(609, 3)
        Me.PanCampos.Name = "PanCampos"
        Me.PanCampos.Size = New System.Drawing.Size(156, 52)
        Me.PanCampos.TabIndex = 32
        '
        'LabCampoSel
        '
        Me.LabCampoSel.AutoSize = True
        Me.LabCampoSel.Location = New System.Drawing.Point(3, 31)
        Me.LabCampoSel.Name = "LabCampoSel"
        Me.LabCampoSel.Size = New System.Drawing.Size(52, 16)
        Me.LabCampoSel.TabIndex = 31
        Me.LabCampoSel.Text = "Campo"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.MenCortar, Me.MenCopiar, Me.MenPegar, Me.MenEliminar, Me.ToolStripSeparator2, Me.MenTotalizar})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(120, 126)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(116, 6)
        '
        'MenCortar
        '
        Me.MenCortar.Image = CType(resources.GetObject("MenCortar.Image"), System.Drawing.Image)
        Me.MenCortar.Name = "MenCortar"
        Me.MenCortar.Size = New System.Drawing.Size(119, 22)
        Me.MenCortar.Text = "Cortar"
        '
        'MenCopiar
        '
        Me.MenCopiar.Image = CType(resources.GetObject("MenCopiar.Image"), System.Drawing.Image)
        Me.MenCopiar.Name = "MenCopiar"
        Me.MenCopiar.Size = New System.Drawing.Size(119, 22)
        Me.MenCopiar.Text = "Copiar"
        '
        'MenPegar
        '
        Me.MenPegar.Image = CType(resources.GetObject("MenPegar.Image"), System.Drawing.Image)
        Me.MenPegar.Name = "MenPegar"
        Me.MenPegar.Size = New System.Drawing.Size(119, 22)
        Me.MenPegar.Text = "Pegar"
        '
        'MenEliminar
        '
        Me.MenEliminar.Image = CType(resources.GetObject("MenEliminar.Image"), System.Drawing.Image)
        Me.MenEliminar.Name = "MenEliminar"
        Me.MenEliminar.Size = New System.Drawing.Size(119, 22)
        Me.MenEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(116, 6)
        '
        'MenTotalizar
        '
        Me.MenTotalizar.Name = "MenTotalizar"
        Me.MenTotalizar.Size = New System.Drawing.Size(119, 22)
        Me.MenTotalizar.Text = "Totalizar"
        '
        'LabColumna
        '
        Me.LabColumna.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabColumna.AutoSize = True
        Me.LabColumna.BackColor = System.Drawing.SystemColors.Control
        Me.LabColumna.Location = New System.Drawing.Point(746, 5)
        Me.LabColumna.Name = "LabColumna"
        Me.LabColumna.Size = New System.Drawing.Size(19, 16)
        Me.LabColumna.TabIndex = 33
        Me.LabColumna.Text = "-1"
        Me.LabColumna.Visible = False
        '
        'BtnAñadir
        '
        Me.BtnAñadir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAñadir.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAñadir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAñadir.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnAñadir.Image = CType(resources.GetObject("BtnAñadir.Image"), System.Drawing.Image)
        Me.BtnAñadir.Location = New System.Drawing.Point(1022, 547)
        Me.BtnAñadir.Name = "BtnAñadir"
        Me.BtnAñadir.Size = New System.Drawing.Size(24, 20)
        Me.BtnAñadir.TabIndex = 23
        Me.BtnAñadir.UseVisualStyleBackColor = False
        Me.BtnAñadir.Visible = False
        '
        'BtnPrimero
        '
        Me.BtnPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrimero.FlatAppearance.BorderSize = 0
        Me.BtnPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrimero.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrimero.Image = CType(resources.GetObject("BtnPrimero.Image"), System.Drawing.Image)
        Me.BtnPrimero.Location = New System.Drawing.Point(877, 1)
        Me.BtnPrimero.Name = "BtnPrimero"
        Me.BtnPrimero.Size = New System.Drawing.Size(32, 32)
        Me.BtnPrimero.TabIndex = 19
        Me.BtnPrimero.UseVisualStyleBackColor = False
        '
        'BtnPrevio
        '
        Me.BtnPrevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrevio.FlatAppearance.BorderSize = 0
        Me.BtnPrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrevio.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrevio.Image = CType(resources.GetObject("BtnPrevio.Image"), System.Drawing.Image)
        Me.BtnPrevio.Location = New System.Drawing.Point(914, 1)
        Me.BtnPrevio.Name = "BtnPrevio"
        Me.BtnPrevio.Size = New System.Drawing.Size(32, 32)
        Me.BtnPrevio.TabIndex = 18
        Me.BtnPrevio.UseVisualStyleBackColor = False
        '
        'BtnSiguiente
        '
        Me.BtnSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSiguiente.FlatAppearance.BorderSize = 0
        Me.BtnSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSiguiente.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnSiguiente.Image = CType(resources.GetObject("BtnSiguiente.Image"), System.Drawing.Image)
        Me.BtnSiguiente.Location = New System.Drawing.Point(951, 1)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(32, 32)
        Me.BtnSiguiente.TabIndex = 17
        Me.BtnSiguiente.UseVisualStyleBackColor = False
        '
        'BtnUltimo
        '
        Me.BtnUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUltimo.FlatAppearance.BorderSize = 0
        Me.BtnUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUltimo.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnUltimo.Image = CType(resources.GetObject("BtnUltimo.Image"), System.Drawing.Image)
        Me.BtnUltimo.Location = New System.Drawing.Point(988, 1)
        Me.BtnUltimo.Name = "BtnUltimo"
        Me.BtnUltimo.Size = New System.Drawing.Size(32, 32)
        Me.BtnUltimo.TabIndex = 16
        Me.BtnUltimo.UseVisualStyleBackColor = False
        '
        'PicEditar
        '
        Me.PicEditar.Image = CType(resources.GetObject("PicEditar.Image"), System.Drawing.Image)
        Me.PicEditar.Location = New System.Drawing.Point(793, 9)
        Me.PicEditar.Name = "PicEditar"
        Me.PicEditar.Size = New System.Drawing.Size(32, 32)
        Me.PicEditar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicEditar.TabIndex = 14
        Me.PicEditar.TabStop = False
        Me.PicEditar.Visible = False
        '
        'BtnVista
        '
        Me.BtnVista.FlatAppearance.BorderSize = 0
        Me.BtnVista.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVista.ForeColor = System.Drawing.Color.Black
        Me.BtnVista.Image = CType(resources.GetObject("BtnVista.Image"), System.Drawing.Image)
        Me.BtnVista.Location = New System.Drawing.Point(383, 5)
        Me.BtnVista.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnVista.Name = "BtnVista"
        Me.BtnVista.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnVista.Size = New System.Drawing.Size(52, 52)
        Me.BtnVista.TabIndex = 8
        Me.BtnVista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVista.UseVisualStyleBackColor = False
        '
        'BtnBuscar
        '
        Me.BtnBuscar.FlatAppearance.BorderSize = 0
        Me.BtnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscar.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBuscar.Location = New System.Drawing.Point(238, 4)
        Me.BtnBuscar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBuscar.Size = New System.Drawing.Size(52, 52)
        Me.BtnBuscar.TabIndex = 6
        Me.BtnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBuscar.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrar.ForeColor = System.Drawing.Color.Black
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBorrar.Location = New System.Drawing.Point(536, 4)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Size = New System.Drawing.Size(52, 52)
        Me.BtnBorrar.TabIndex = 34
        Me.BtnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Black
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(972, 4)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(52, 52)
        Me.BtnCerrar.TabIndex = 35
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'PanUnMomento
        '
        Me.PanUnMomento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanUnMomento.Controls.Add(Me.Label8)
        Me.PanUnMomento.Location = New System.Drawing.Point(392, 193)
        Me.PanUnMomento.Name = "PanUnMomento"
        Me.PanUnMomento.Size = New System.Drawing.Size(257, 43)
        Me.PanUnMomento.TabIndex = 45
        Me.PanUnMomento.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(64, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Un momento..."
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'TimerTotalizar
        '
        Me.TimerTotalizar.Interval = 300
        '
        'PanBotton
        '
        Me.PanBotton.BackColor = System.Drawing.Color.Maroon
        Me.PanBotton.Controls.Add(Me.SSlabTotalRegistros)
        Me.PanBotton.Controls.Add(Me.BtnPrimero)
        Me.PanBotton.Controls.Add(Me.BtnPrevio)
        Me.PanBotton.Controls.Add(Me.BtnSiguiente)
        Me.PanBotton.Controls.Add(Me.BtnUltimo)
        Me.PanBotton.Controls.Add(Me.BtnExcel)
        Me.PanBotton.Controls.Add(Me.BtnCopiarPP)
        Me.PanBotton.Controls.Add(Me.LabColumna)
        Me.PanBotton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBotton.Location = New System.Drawing.Point(0, 534)
        Me.PanBotton.Name = "PanBotton"
        Me.PanBotton.Size = New System.Drawing.Size(1028, 34)
        Me.PanBotton.TabIndex = 46
        '
        'SSlabTotalRegistros
        '
        Me.SSlabTotalRegistros.AutoSize = True
        Me.SSlabTotalRegistros.ForeColor = System.Drawing.Color.White
        Me.SSlabTotalRegistros.Location = New System.Drawing.Point(12, 9)
        Me.SSlabTotalRegistros.Name = "SSlabTotalRegistros"
        Me.SSlabTotalRegistros.Size = New System.Drawing.Size(84, 16)
        Me.SSlabTotalRegistros.TabIndex = 0
        Me.SSlabTotalRegistros.Text = "TOTAL REG"
        '
        'PanTotales
        '
        Me.PanTotales.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanTotales.Location = New System.Drawing.Point(0, 510)
        Me.PanTotales.Name = "PanTotales"
        Me.PanTotales.Size = New System.Drawing.Size(1028, 24)
        Me.PanTotales.TabIndex = 47
        '
        'FrmVistaH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1028, 568)
        Me.Controls.Add(Me.PanTotales)
        Me.Controls.Add(Me.PanBotton)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.PanUnMomento)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnProgramButton)
        Me.Controls.Add(Me.PanFechas)
        Me.Controls.Add(Me.BtnRetornaDGV)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.TexBuscar)
        Me.Controls.Add(Me.BtnCeldaMenos)
        Me.Controls.Add(Me.BtnCeldaMas)
        Me.Controls.Add(Me.BtnRetornaTexto)
        Me.Controls.Add(Me.BtnAñadir)
        Me.Controls.Add(Me.PicEditar)
        Me.Controls.Add(Me.BtnVista)
        Me.Controls.Add(Me.BtnRetornarFila)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanCampos)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "FrmVistaH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FrmVistaH"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanFechas.ResumeLayout(False)
        Me.PanFechas.PerformLayout()
        Me.PanCampos.ResumeLayout(False)
        Me.PanCampos.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PicEditar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanUnMomento.ResumeLayout(False)
        Me.PanUnMomento.PerformLayout()
        Me.PanBotton.ResumeLayout(False)
        Me.PanBotton.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
