Option Strict Off
Option Explicit On
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    'NOTA: el Siguiente procedimiento es requerido por el Diseñador de Windows Forms
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVistaH))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.TexBuscar = New System.Windows.Forms.TextBox()
        Me.SS = New System.Windows.Forms.StatusStrip()
        Me.SSlabTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnProgramable = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheBuscarEnTodos = New System.Windows.Forms.CheckBox()
        Me.BtnRetornaDGV = New System.Windows.Forms.Button()
        Me.BtnCeldaMenos = New System.Windows.Forms.Button()
        Me.BtnCeldaMas = New System.Windows.Forms.Button()
        Me.BtnRetornaTexto = New System.Windows.Forms.Button()
        Me.BtnRetornarFila = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.PanFechas = New System.Windows.Forms.Panel()
        Me.LabFecha2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.LabFecha1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PanCampos = New System.Windows.Forms.Panel()
        Me.LabCampoSel = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenCortar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenPegar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenTotalizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabColumna = New System.Windows.Forms.Label()
        Me.BtnAñadir = New System.Windows.Forms.Button()
        Me.BtnPrimero = New System.Windows.Forms.Button()
        Me.BtnPrevio = New System.Windows.Forms.Button()
        Me.BtnSiguiente = New System.Windows.Forms.Button()
        Me.BtnUltimo = New System.Windows.Forms.Button()
        Me.PicEditar = New System.Windows.Forms.PictureBox()
        Me.BtnVista = New System.Windows.Forms.Button()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.BtnBorrar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.PanTotales = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanUnMomento = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanBotones = New System.Windows.Forms.Panel()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SS.SuspendLayout()
        Me.PanFechas.SuspendLayout()
        Me.PanCampos.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PicEditar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUnMomento.SuspendLayout()
        Me.PanBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(4, 58)
        Me.DGV.Margin = New System.Windows.Forms.Padding(5)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(1064, 233)
        Me.DGV.TabIndex = 4
        '
        'TexBuscar
        '
        Me.TexBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexBuscar.Location = New System.Drawing.Point(88, 33)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(229, 22)
        Me.TexBuscar.TabIndex = 0
        '
        'SS
        '
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SSlabTotalRegistros, Me.ToolStripStatusLabel1})
        Me.SS.Location = New System.Drawing.Point(0, 322)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(1071, 22)
        Me.SS.TabIndex = 10
        Me.SS.Text = "StatusStrip1"
        '
        'SSlabTotalRegistros
        '
        Me.SSlabTotalRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.SSlabTotalRegistros.ForeColor = System.Drawing.Color.Black
        Me.SSlabTotalRegistros.Name = "SSlabTotalRegistros"
        Me.SSlabTotalRegistros.Size = New System.Drawing.Size(93, 17)
        Me.SSlabTotalRegistros.Text = "Total registros: ?"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Búsqueda"
        '
        'BtnProgramable
        '
        Me.BtnProgramable.BackColor = System.Drawing.SystemColors.Control
        Me.BtnProgramable.FlatAppearance.BorderSize = 0
        Me.BtnProgramable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProgramable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProgramable.ForeColor = System.Drawing.Color.Black
        Me.BtnProgramable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnProgramable.Location = New System.Drawing.Point(733, 31)
        Me.BtnProgramable.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnProgramable.Name = "BtnProgramable"
        Me.BtnProgramable.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnProgramable.Size = New System.Drawing.Size(56, 52)
        Me.BtnProgramable.TabIndex = 12
        Me.BtnProgramable.Text = "Programable"
        Me.BtnProgramable.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnProgramable.UseVisualStyleBackColor = False
        '
        'CheBuscarEnTodos
        '
        Me.CheBuscarEnTodos.AutoSize = True
        Me.CheBuscarEnTodos.Location = New System.Drawing.Point(3, 6)
        Me.CheBuscarEnTodos.Name = "CheBuscarEnTodos"
        Me.CheBuscarEnTodos.Size = New System.Drawing.Size(67, 20)
        Me.CheBuscarEnTodos.TabIndex = 30
        Me.CheBuscarEnTodos.Text = "Todos"
        Me.ToolTip1.SetToolTip(Me.CheBuscarEnTodos, "Buscar en todos los campos")
        Me.CheBuscarEnTodos.UseVisualStyleBackColor = True
        '
        'BtnRetornaDGV
        '
        Me.BtnRetornaDGV.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRetornaDGV.FlatAppearance.BorderSize = 0
        Me.BtnRetornaDGV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornaDGV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaDGV.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaDGV.Image = CType(resources.GetObject("BtnRetornaDGV.Image"), System.Drawing.Image)
        Me.BtnRetornaDGV.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornaDGV.Location = New System.Drawing.Point(366, 100)
        Me.BtnRetornaDGV.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaDGV.Name = "BtnRetornaDGV"
        Me.BtnRetornaDGV.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaDGV.Size = New System.Drawing.Size(56, 52)
        Me.BtnRetornaDGV.TabIndex = 30
        Me.BtnRetornaDGV.Text = "Ret. DGV"
        Me.BtnRetornaDGV.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornaDGV, "Retorna las filas seleccionadas")
        Me.BtnRetornaDGV.UseVisualStyleBackColor = False
        '
        'BtnCeldaMenos
        '
        Me.BtnCeldaMenos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCeldaMenos.FlatAppearance.BorderSize = 0
        Me.BtnCeldaMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCeldaMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMenos.Image = CType(resources.GetObject("BtnCeldaMenos.Image"), System.Drawing.Image)
        Me.BtnCeldaMenos.Location = New System.Drawing.Point(822, 58)
        Me.BtnCeldaMenos.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCeldaMenos.Name = "BtnCeldaMenos"
        Me.BtnCeldaMenos.Size = New System.Drawing.Size(37, 24)
        Me.BtnCeldaMenos.TabIndex = 27
        Me.BtnCeldaMenos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCeldaMenos, "Disminuir altura de las filas")
        Me.BtnCeldaMenos.UseVisualStyleBackColor = False
        '
        'BtnCeldaMas
        '
        Me.BtnCeldaMas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCeldaMas.FlatAppearance.BorderSize = 0
        Me.BtnCeldaMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCeldaMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMas.Image = CType(resources.GetObject("BtnCeldaMas.Image"), System.Drawing.Image)
        Me.BtnCeldaMas.Location = New System.Drawing.Point(822, 31)
        Me.BtnCeldaMas.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCeldaMas.Name = "BtnCeldaMas"
        Me.BtnCeldaMas.Size = New System.Drawing.Size(37, 24)
        Me.BtnCeldaMas.TabIndex = 26
        Me.BtnCeldaMas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCeldaMas, "Aumentar altura de las filas")
        Me.BtnCeldaMas.UseVisualStyleBackColor = False
        '
        'BtnRetornaTexto
        '
        Me.BtnRetornaTexto.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRetornaTexto.FlatAppearance.BorderSize = 0
        Me.BtnRetornaTexto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornaTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaTexto.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaTexto.Image = CType(resources.GetObject("BtnRetornaTexto.Image"), System.Drawing.Image)
        Me.BtnRetornaTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornaTexto.Location = New System.Drawing.Point(444, 100)
        Me.BtnRetornaTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaTexto.Name = "BtnRetornaTexto"
        Me.BtnRetornaTexto.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaTexto.Size = New System.Drawing.Size(56, 52)
        Me.BtnRetornaTexto.TabIndex = 24
        Me.BtnRetornaTexto.Text = "Ret. Texto"
        Me.BtnRetornaTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornaTexto, "Multi selección. Retorna las filas seleccionadas")
        Me.BtnRetornaTexto.UseVisualStyleBackColor = False
        '
        'BtnRetornarFila
        '
        Me.BtnRetornarFila.BackColor = System.Drawing.SystemColors.Control
        Me.BtnRetornarFila.FlatAppearance.BorderSize = 0
        Me.BtnRetornarFila.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRetornarFila.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornarFila.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornarFila.Image = CType(resources.GetObject("BtnRetornarFila.Image"), System.Drawing.Image)
        Me.BtnRetornarFila.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRetornarFila.Location = New System.Drawing.Point(504, 100)
        Me.BtnRetornarFila.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornarFila.Name = "BtnRetornarFila"
        Me.BtnRetornarFila.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornarFila.Size = New System.Drawing.Size(56, 52)
        Me.BtnRetornarFila.TabIndex = 7
        Me.BtnRetornarFila.Text = "Ret. row"
        Me.BtnRetornarFila.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRetornarFila, "Retorna la fila seleccionada")
        Me.BtnRetornarFila.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(840, 323)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.Button1, "Copiar al Portapapeles")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnExcel
        '
        Me.BtnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExcel.BackColor = System.Drawing.SystemColors.Control
        Me.BtnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExcel.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnExcel.Image = CType(resources.GetObject("BtnExcel.Image"), System.Drawing.Image)
        Me.BtnExcel.Location = New System.Drawing.Point(870, 323)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(24, 20)
        Me.BtnExcel.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.BtnExcel, "Copiar a Excel")
        Me.BtnExcel.UseVisualStyleBackColor = False
        Me.BtnExcel.Visible = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.BackColor = System.Drawing.SystemColors.Control
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.ForeColor = System.Drawing.Color.Black
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimir.Location = New System.Drawing.Point(424, 28)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Size = New System.Drawing.Size(56, 52)
        Me.BtnImprimir.TabIndex = 39
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprime el listado")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'PanFechas
        '
        Me.PanFechas.BackColor = System.Drawing.SystemColors.Control
        Me.PanFechas.Controls.Add(Me.LabFecha2)
        Me.PanFechas.Controls.Add(Me.DateTimePicker2)
        Me.PanFechas.Controls.Add(Me.LabFecha1)
        Me.PanFechas.Controls.Add(Me.DateTimePicker1)
        Me.PanFechas.Location = New System.Drawing.Point(41, 84)
        Me.PanFechas.Name = "PanFechas"
        Me.PanFechas.Size = New System.Drawing.Size(172, 52)
        Me.PanFechas.TabIndex = 31
        '
        'LabFecha2
        '
        Me.LabFecha2.AutoSize = True
        Me.LabFecha2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabFecha2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha2.Location = New System.Drawing.Point(12, 31)
        Me.LabFecha2.Name = "LabFecha2"
        Me.LabFecha2.Size = New System.Drawing.Size(44, 16)
        Me.LabFecha2.TabIndex = 3
        Me.LabFecha2.Text = "Hasta"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(67, 28)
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
        Me.LabFecha1.Location = New System.Drawing.Point(12, 8)
        Me.LabFecha1.Name = "LabFecha1"
        Me.LabFecha1.Size = New System.Drawing.Size(49, 16)
        Me.LabFecha1.TabIndex = 1
        Me.LabFecha1.Text = "Desde"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(67, 5)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(95, 22)
        Me.DateTimePicker1.TabIndex = 0
        '
        'PanCampos
        '
        Me.PanCampos.BackColor = System.Drawing.SystemColors.Control
        Me.PanCampos.Controls.Add(Me.CheBuscarEnTodos)
        Me.PanCampos.Controls.Add(Me.LabCampoSel)
        Me.PanCampos.Location = New System.Drawing.Point(242, 92)
        Me.PanCampos.Name = "PanCampos"
        Me.PanCampos.Size = New System.Drawing.Size(119, 52)
        Me.PanCampos.TabIndex = 32
        Me.PanCampos.Visible = False
        '
        'LabCampoSel
        '
        Me.LabCampoSel.AutoSize = True
        Me.LabCampoSel.Location = New System.Drawing.Point(3, 29)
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
        Me.LabColumna.Location = New System.Drawing.Point(806, 325)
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
        Me.BtnAñadir.Location = New System.Drawing.Point(1028, 323)
        Me.BtnAñadir.Name = "BtnAñadir"
        Me.BtnAñadir.Size = New System.Drawing.Size(24, 20)
        Me.BtnAñadir.TabIndex = 23
        Me.BtnAñadir.UseVisualStyleBackColor = False
        Me.BtnAñadir.Visible = False
        '
        'BtnPrimero
        '
        Me.BtnPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrimero.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrimero.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrimero.Image = CType(resources.GetObject("BtnPrimero.Image"), System.Drawing.Image)
        Me.BtnPrimero.Location = New System.Drawing.Point(911, 323)
        Me.BtnPrimero.Name = "BtnPrimero"
        Me.BtnPrimero.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrimero.TabIndex = 19
        Me.BtnPrimero.UseVisualStyleBackColor = False
        '
        'BtnPrevio
        '
        Me.BtnPrevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrevio.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrevio.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrevio.Image = CType(resources.GetObject("BtnPrevio.Image"), System.Drawing.Image)
        Me.BtnPrevio.Location = New System.Drawing.Point(939, 323)
        Me.BtnPrevio.Name = "BtnPrevio"
        Me.BtnPrevio.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrevio.TabIndex = 18
        Me.BtnPrevio.UseVisualStyleBackColor = False
        '
        'BtnSiguiente
        '
        Me.BtnSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSiguiente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSiguiente.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnSiguiente.Image = CType(resources.GetObject("BtnSiguiente.Image"), System.Drawing.Image)
        Me.BtnSiguiente.Location = New System.Drawing.Point(967, 323)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(24, 20)
        Me.BtnSiguiente.TabIndex = 17
        Me.BtnSiguiente.UseVisualStyleBackColor = False
        '
        'BtnUltimo
        '
        Me.BtnUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUltimo.BackColor = System.Drawing.SystemColors.Control
        Me.BtnUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUltimo.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnUltimo.Image = CType(resources.GetObject("BtnUltimo.Image"), System.Drawing.Image)
        Me.BtnUltimo.Location = New System.Drawing.Point(995, 323)
        Me.BtnUltimo.Name = "BtnUltimo"
        Me.BtnUltimo.Size = New System.Drawing.Size(24, 20)
        Me.BtnUltimo.TabIndex = 16
        Me.BtnUltimo.UseVisualStyleBackColor = False
        '
        'PicEditar
        '
        Me.PicEditar.Image = CType(resources.GetObject("PicEditar.Image"), System.Drawing.Image)
        Me.PicEditar.Location = New System.Drawing.Point(633, 100)
        Me.PicEditar.Name = "PicEditar"
        Me.PicEditar.Size = New System.Drawing.Size(37, 44)
        Me.PicEditar.TabIndex = 14
        Me.PicEditar.TabStop = False
        Me.PicEditar.Visible = False
        '
        'BtnVista
        '
        Me.BtnVista.BackColor = System.Drawing.SystemColors.Control
        Me.BtnVista.FlatAppearance.BorderSize = 0
        Me.BtnVista.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVista.ForeColor = System.Drawing.Color.Black
        Me.BtnVista.Image = CType(resources.GetObject("BtnVista.Image"), System.Drawing.Image)
        Me.BtnVista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVista.Location = New System.Drawing.Point(515, 18)
        Me.BtnVista.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnVista.Name = "BtnVista"
        Me.BtnVista.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnVista.Size = New System.Drawing.Size(56, 52)
        Me.BtnVista.TabIndex = 8
        Me.BtnVista.Text = vbCrLf
        Me.BtnVista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVista.UseVisualStyleBackColor = False
        '
        'BtnBuscar
        '
        Me.BtnBuscar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBuscar.FlatAppearance.BorderSize = 0
        Me.BtnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscar.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBuscar.Location = New System.Drawing.Point(366, 30)
        Me.BtnBuscar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(56, 52)
        Me.BtnBuscar.TabIndex = 6
        Me.BtnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBuscar.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrar.ForeColor = System.Drawing.Color.Black
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBorrar.Location = New System.Drawing.Point(673, 31)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Size = New System.Drawing.Size(56, 52)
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
        Me.BtnCerrar.Location = New System.Drawing.Point(1012, 4)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(56, 52)
        Me.BtnCerrar.TabIndex = 35
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'PanTotales
        '
        Me.PanTotales.BackColor = System.Drawing.SystemColors.Control
        Me.PanTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanTotales.Location = New System.Drawing.Point(0, 299)
        Me.PanTotales.Name = "PanTotales"
        Me.PanTotales.Size = New System.Drawing.Size(1071, 23)
        Me.PanTotales.TabIndex = 36
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'PanUnMomento
        '
        Me.PanUnMomento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanUnMomento.Controls.Add(Me.Label8)
        Me.PanUnMomento.Location = New System.Drawing.Point(404, 151)
        Me.PanUnMomento.Name = "PanUnMomento"
        Me.PanUnMomento.Size = New System.Drawing.Size(257, 43)
        Me.PanUnMomento.TabIndex = 44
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
        'PanBotones
        '
        Me.PanBotones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanBotones.Controls.Add(Me.PanFechas)
        Me.PanBotones.Controls.Add(Me.PanCampos)
        Me.PanBotones.Controls.Add(Me.PicEditar)
        Me.PanBotones.Controls.Add(Me.BtnImprimir)
        Me.PanBotones.Controls.Add(Me.BtnBuscar)
        Me.PanBotones.Controls.Add(Me.BtnVista)
        Me.PanBotones.Controls.Add(Me.BtnRetornarFila)
        Me.PanBotones.Controls.Add(Me.BtnRetornaDGV)
        Me.PanBotones.Controls.Add(Me.BtnBorrar)
        Me.PanBotones.Controls.Add(Me.BtnProgramable)
        Me.PanBotones.Controls.Add(Me.BtnCeldaMas)
        Me.PanBotones.Controls.Add(Me.BtnCeldaMenos)
        Me.PanBotones.Controls.Add(Me.BtnRetornaTexto)
        Me.PanBotones.Location = New System.Drawing.Point(75, 92)
        Me.PanBotones.Name = "PanBotones"
        Me.PanBotones.Size = New System.Drawing.Size(888, 154)
        Me.PanBotones.TabIndex = 45
        '
        'FrmVistaH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1071, 344)
        Me.Controls.Add(Me.PanBotones)
        Me.Controls.Add(Me.PanUnMomento)
        Me.Controls.Add(Me.BtnExcel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanTotales)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.LabColumna)
        Me.Controls.Add(Me.TexBuscar)
        Me.Controls.Add(Me.BtnAñadir)
        Me.Controls.Add(Me.BtnPrimero)
        Me.Controls.Add(Me.BtnPrevio)
        Me.Controls.Add(Me.BtnSiguiente)
        Me.Controls.Add(Me.BtnUltimo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SS)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "FrmVistaH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FrmVistaH"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.PanFechas.ResumeLayout(False)
        Me.PanFechas.PerformLayout()
        Me.PanCampos.ResumeLayout(False)
        Me.PanCampos.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PicEditar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanUnMomento.ResumeLayout(False)
        Me.PanUnMomento.PerformLayout()
        Me.PanBotones.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
