<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVistaH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVistaH))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.TexBuscar = New System.Windows.Forms.TextBox()
        Me.SS = New System.Windows.Forms.StatusStrip()
        Me.SSlabTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LabBusqueda = New System.Windows.Forms.Label()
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
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SS.SuspendLayout()
        Me.PanFechas.SuspendLayout()
        Me.PanCampos.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PicEditar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUnMomento.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(4, 58)
        Me.DGV.Margin = New System.Windows.Forms.Padding(5)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(1058, 233)
        Me.DGV.TabIndex = 4
        '
        'TexBuscar
        '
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
        Me.SS.Size = New System.Drawing.Size(1065, 22)
        Me.SS.TabIndex = 10
        Me.SS.Text = "StatusStrip1"
        '
        'SSlabTotalRegistros
        '
        Me.SSlabTotalRegistros.BackColor = System.Drawing.Color.Gainsboro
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
        'LabBusqueda
        '
        Me.LabBusqueda.Location = New System.Drawing.Point(12, 37)
        Me.LabBusqueda.Name = "LabBusqueda"
        Me.LabBusqueda.Size = New System.Drawing.Size(70, 16)
        Me.LabBusqueda.TabIndex = 13
        Me.LabBusqueda.Text = "Búsqueda"
        Me.LabBusqueda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnProgramable
        '
        Me.BtnProgramable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnProgramable.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnProgramable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProgramable.ForeColor = System.Drawing.Color.Black
        Me.BtnProgramable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnProgramable.Location = New System.Drawing.Point(883, 5)
        Me.BtnProgramable.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnProgramable.Name = "BtnProgramable"
        Me.BtnProgramable.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnProgramable.Size = New System.Drawing.Size(78, 52)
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
        Me.BtnRetornaDGV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnRetornaDGV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaDGV.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaDGV.Image = CType(resources.GetObject("BtnRetornaDGV.Image"), System.Drawing.Image)
        Me.BtnRetornaDGV.Location = New System.Drawing.Point(464, 118)
        Me.BtnRetornaDGV.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaDGV.Name = "BtnRetornaDGV"
        Me.BtnRetornaDGV.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaDGV.Size = New System.Drawing.Size(68, 52)
        Me.BtnRetornaDGV.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.BtnRetornaDGV, "Retorna las filas seleccionadas")
        Me.BtnRetornaDGV.UseVisualStyleBackColor = False
        '
        'BtnCeldaMenos
        '
        Me.BtnCeldaMenos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCeldaMenos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCeldaMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMenos.Image = CType(resources.GetObject("BtnCeldaMenos.Image"), System.Drawing.Image)
        Me.BtnCeldaMenos.Location = New System.Drawing.Point(965, 32)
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
        Me.BtnCeldaMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCeldaMas.Image = CType(resources.GetObject("BtnCeldaMas.Image"), System.Drawing.Image)
        Me.BtnCeldaMas.Location = New System.Drawing.Point(965, 6)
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
        Me.BtnRetornaTexto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnRetornaTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornaTexto.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornaTexto.Image = CType(resources.GetObject("BtnRetornaTexto.Image"), System.Drawing.Image)
        Me.BtnRetornaTexto.Location = New System.Drawing.Point(464, 62)
        Me.BtnRetornaTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornaTexto.Name = "BtnRetornaTexto"
        Me.BtnRetornaTexto.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornaTexto.Size = New System.Drawing.Size(68, 52)
        Me.BtnRetornaTexto.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.BtnRetornaTexto, "Multi selección. Retorna las filas seleccionadas")
        Me.BtnRetornaTexto.UseVisualStyleBackColor = False
        '
        'BtnRetornarFila
        '
        Me.BtnRetornarFila.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnRetornarFila.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRetornarFila.ForeColor = System.Drawing.Color.Black
        Me.BtnRetornarFila.Image = CType(resources.GetObject("BtnRetornarFila.Image"), System.Drawing.Image)
        Me.BtnRetornarFila.Location = New System.Drawing.Point(464, 5)
        Me.BtnRetornarFila.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRetornarFila.Name = "BtnRetornarFila"
        Me.BtnRetornarFila.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.BtnRetornarFila.Size = New System.Drawing.Size(68, 52)
        Me.BtnRetornarFila.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BtnRetornarFila, "Retorna la fila seleccionada")
        Me.BtnRetornarFila.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(834, 323)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.Button1, "Copiar al Portapapeles")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnExcel
        '
        Me.BtnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExcel.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExcel.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnExcel.Image = CType(resources.GetObject("BtnExcel.Image"), System.Drawing.Image)
        Me.BtnExcel.Location = New System.Drawing.Point(864, 323)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(24, 20)
        Me.BtnExcel.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.BtnExcel, "Copiar a Excel")
        Me.BtnExcel.UseVisualStyleBackColor = False
        Me.BtnExcel.Visible = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.ForeColor = System.Drawing.Color.Black
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(536, 62)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Size = New System.Drawing.Size(68, 52)
        Me.BtnImprimir.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprime el listado")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'PanFechas
        '
        Me.PanFechas.Controls.Add(Me.LabFecha2)
        Me.PanFechas.Controls.Add(Me.DateTimePicker2)
        Me.PanFechas.Controls.Add(Me.LabFecha1)
        Me.PanFechas.Controls.Add(Me.DateTimePicker1)
        Me.PanFechas.Location = New System.Drawing.Point(125, 5)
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
        Me.PanCampos.Controls.Add(Me.CheBuscarEnTodos)
        Me.PanCampos.Controls.Add(Me.LabCampoSel)
        Me.PanCampos.Location = New System.Drawing.Point(609, 3)
        Me.PanCampos.Name = "PanCampos"
        Me.PanCampos.Size = New System.Drawing.Size(155, 52)
        Me.PanCampos.TabIndex = 32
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
        Me.LabColumna.Location = New System.Drawing.Point(800, 325)
        Me.LabColumna.Name = "LabColumna"
        Me.LabColumna.Size = New System.Drawing.Size(19, 16)
        Me.LabColumna.TabIndex = 33
        Me.LabColumna.Text = "-1"
        Me.LabColumna.Visible = False
        '
        'BtnAñadir
        '
        Me.BtnAñadir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAñadir.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnAñadir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAñadir.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnAñadir.Image = CType(resources.GetObject("BtnAñadir.Image"), System.Drawing.Image)
        Me.BtnAñadir.Location = New System.Drawing.Point(1022, 323)
        Me.BtnAñadir.Name = "BtnAñadir"
        Me.BtnAñadir.Size = New System.Drawing.Size(24, 20)
        Me.BtnAñadir.TabIndex = 23
        Me.BtnAñadir.UseVisualStyleBackColor = False
        Me.BtnAñadir.Visible = False
        '
        'BtnPrimero
        '
        Me.BtnPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrimero.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrimero.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrimero.Image = CType(resources.GetObject("BtnPrimero.Image"), System.Drawing.Image)
        Me.BtnPrimero.Location = New System.Drawing.Point(905, 323)
        Me.BtnPrimero.Name = "BtnPrimero"
        Me.BtnPrimero.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrimero.TabIndex = 19
        Me.BtnPrimero.UseVisualStyleBackColor = False
        '
        'BtnPrevio
        '
        Me.BtnPrevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrevio.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnPrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrevio.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrevio.Image = CType(resources.GetObject("BtnPrevio.Image"), System.Drawing.Image)
        Me.BtnPrevio.Location = New System.Drawing.Point(933, 323)
        Me.BtnPrevio.Name = "BtnPrevio"
        Me.BtnPrevio.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrevio.TabIndex = 18
        Me.BtnPrevio.UseVisualStyleBackColor = False
        '
        'BtnSiguiente
        '
        Me.BtnSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSiguiente.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSiguiente.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnSiguiente.Image = CType(resources.GetObject("BtnSiguiente.Image"), System.Drawing.Image)
        Me.BtnSiguiente.Location = New System.Drawing.Point(961, 323)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(24, 20)
        Me.BtnSiguiente.TabIndex = 17
        Me.BtnSiguiente.UseVisualStyleBackColor = False
        '
        'BtnUltimo
        '
        Me.BtnUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUltimo.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUltimo.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnUltimo.Image = CType(resources.GetObject("BtnUltimo.Image"), System.Drawing.Image)
        Me.BtnUltimo.Location = New System.Drawing.Point(989, 323)
        Me.BtnUltimo.Name = "BtnUltimo"
        Me.BtnUltimo.Size = New System.Drawing.Size(24, 20)
        Me.BtnUltimo.TabIndex = 16
        Me.BtnUltimo.UseVisualStyleBackColor = False
        '
        'PicEditar
        '
        Me.PicEditar.Image = CType(resources.GetObject("PicEditar.Image"), System.Drawing.Image)
        Me.PicEditar.Location = New System.Drawing.Point(832, 5)
        Me.PicEditar.Name = "PicEditar"
        Me.PicEditar.Size = New System.Drawing.Size(20, 22)
        Me.PicEditar.TabIndex = 14
        Me.PicEditar.TabStop = False
        Me.PicEditar.Visible = False
        '
        'BtnVista
        '
        Me.BtnVista.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnVista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVista.ForeColor = System.Drawing.Color.Black
        Me.BtnVista.Image = CType(resources.GetObject("BtnVista.Image"), System.Drawing.Image)
        Me.BtnVista.Location = New System.Drawing.Point(392, 5)
        Me.BtnVista.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnVista.Name = "BtnVista"
        Me.BtnVista.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnVista.Size = New System.Drawing.Size(68, 52)
        Me.BtnVista.TabIndex = 8
        Me.BtnVista.UseVisualStyleBackColor = False
        '
        'BtnBuscar
        '
        Me.BtnBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscar.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(320, 5)
        Me.BtnBuscar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBuscar.Size = New System.Drawing.Size(68, 52)
        Me.BtnBuscar.TabIndex = 6
        Me.BtnBuscar.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrar.ForeColor = System.Drawing.Color.Black
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(536, 4)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Size = New System.Drawing.Size(68, 52)
        Me.BtnBorrar.TabIndex = 34
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Black
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(994, 4)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(68, 52)
        Me.BtnCerrar.TabIndex = 35
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'PanTotales
        '
        Me.PanTotales.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanTotales.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanTotales.Location = New System.Drawing.Point(0, 299)
        Me.PanTotales.Name = "PanTotales"
        Me.PanTotales.Size = New System.Drawing.Size(1065, 23)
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
        'FrmVistaH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1065, 344)
        Me.Controls.Add(Me.PanUnMomento)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnExcel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanTotales)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnProgramable)
        Me.Controls.Add(Me.PanFechas)
        Me.Controls.Add(Me.BtnRetornaDGV)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.LabColumna)
        Me.Controls.Add(Me.TexBuscar)
        Me.Controls.Add(Me.BtnCeldaMenos)
        Me.Controls.Add(Me.BtnCeldaMas)
        Me.Controls.Add(Me.BtnRetornaTexto)
        Me.Controls.Add(Me.BtnAñadir)
        Me.Controls.Add(Me.BtnPrimero)
        Me.Controls.Add(Me.BtnPrevio)
        Me.Controls.Add(Me.BtnSiguiente)
        Me.Controls.Add(Me.BtnUltimo)
        Me.Controls.Add(Me.PicEditar)
        Me.Controls.Add(Me.LabBusqueda)
        Me.Controls.Add(Me.SS)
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents BtnRetornarFila As System.Windows.Forms.Button
    Friend WithEvents BtnVista As System.Windows.Forms.Button
    Friend WithEvents SS As System.Windows.Forms.StatusStrip
    Friend WithEvents BtnProgramable As System.Windows.Forms.Button
    Friend WithEvents LabBusqueda As System.Windows.Forms.Label
    Friend WithEvents PicEditar As System.Windows.Forms.PictureBox
    Friend WithEvents SSlabTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnUltimo As System.Windows.Forms.Button
    Friend WithEvents BtnSiguiente As System.Windows.Forms.Button
    Friend WithEvents BtnPrevio As System.Windows.Forms.Button
    Friend WithEvents BtnPrimero As System.Windows.Forms.Button
    Friend WithEvents BtnAñadir As System.Windows.Forms.Button
    Friend WithEvents BtnRetornaTexto As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnCeldaMas As System.Windows.Forms.Button
    Friend WithEvents BtnCeldaMenos As System.Windows.Forms.Button
    Friend WithEvents BtnRetornaDGV As System.Windows.Forms.Button
    Friend WithEvents PanFechas As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabFecha2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabFecha1 As System.Windows.Forms.Label
    Friend WithEvents PanCampos As System.Windows.Forms.Panel
    Friend WithEvents CheBuscarEnTodos As System.Windows.Forms.CheckBox
    Friend WithEvents LabCampoSel As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenCortar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenTotalizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabColumna As System.Windows.Forms.Label
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents PanTotales As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
