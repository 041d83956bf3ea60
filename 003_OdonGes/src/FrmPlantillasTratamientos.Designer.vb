<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlantillasTratamientos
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlantillasTratamientos))
        Me.DGVgrupos = New System.Windows.Forms.DataGridView
        Me.BtnCancelarGrupo = New System.Windows.Forms.Button
        Me.BtnSalvarGrupo = New System.Windows.Forms.Button
        Me.BtnCancelarSubGrupo = New System.Windows.Forms.Button
        Me.BtnSalvarSubGrupo = New System.Windows.Forms.Button
        Me.DGVsubGrupos = New System.Windows.Forms.DataGridView
        Me.BtnBorrarsubGrupo = New System.Windows.Forms.Button
        Me.BtnBorrarGrupo = New System.Windows.Forms.Button
        Me.LabGrupo = New System.Windows.Forms.Label
        Me.LabSubGrupo = New System.Windows.Forms.Label
        Me.LabItem = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Timer500 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicImagen = New System.Windows.Forms.PictureBox
        Me.PicLedVerde = New System.Windows.Forms.PictureBox
        Me.BtnQuitarImagen = New System.Windows.Forms.Button
        Me.LisAmbito = New System.Windows.Forms.ListBox
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.TexBuscar = New System.Windows.Forms.TextBox
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnExportarCG = New System.Windows.Forms.Button
        Me.PanUnMomento = New System.Windows.Forms.Panel
        Me.LabContador = New System.Windows.Forms.Label
        CType(Me.DGVgrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVsubGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLedVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUnMomento.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVgrupos
        '
        Me.DGVgrupos.AllowUserToResizeColumns = False
        Me.DGVgrupos.AllowUserToResizeRows = False
        Me.DGVgrupos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DGVgrupos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVgrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVgrupos.EnableHeadersVisualStyles = False
        Me.DGVgrupos.Location = New System.Drawing.Point(12, 40)
        Me.DGVgrupos.Name = "DGVgrupos"
        Me.DGVgrupos.Size = New System.Drawing.Size(380, 310)
        Me.DGVgrupos.TabIndex = 3
        '
        'BtnCancelarGrupo
        '
        Me.BtnCancelarGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCancelarGrupo.Enabled = False
        Me.BtnCancelarGrupo.FlatAppearance.BorderSize = 0
        Me.BtnCancelarGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnCancelarGrupo.Location = New System.Drawing.Point(233, 354)
        Me.BtnCancelarGrupo.Name = "BtnCancelarGrupo"
        Me.BtnCancelarGrupo.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancelarGrupo.TabIndex = 5
        Me.BtnCancelarGrupo.Text = "Cancelar"
        Me.BtnCancelarGrupo.UseVisualStyleBackColor = False
        '
        'BtnSalvarGrupo
        '
        Me.BtnSalvarGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnSalvarGrupo.Enabled = False
        Me.BtnSalvarGrupo.FlatAppearance.BorderSize = 0
        Me.BtnSalvarGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalvarGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSalvarGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnSalvarGrupo.Location = New System.Drawing.Point(152, 354)
        Me.BtnSalvarGrupo.Name = "BtnSalvarGrupo"
        Me.BtnSalvarGrupo.Size = New System.Drawing.Size(75, 23)
        Me.BtnSalvarGrupo.TabIndex = 4
        Me.BtnSalvarGrupo.Text = "Salvar"
        Me.BtnSalvarGrupo.UseVisualStyleBackColor = False
        '
        'BtnCancelarSubGrupo
        '
        Me.BtnCancelarSubGrupo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarSubGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCancelarSubGrupo.Enabled = False
        Me.BtnCancelarSubGrupo.FlatAppearance.BorderSize = 0
        Me.BtnCancelarSubGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarSubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarSubGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnCancelarSubGrupo.Location = New System.Drawing.Point(813, 732)
        Me.BtnCancelarSubGrupo.Name = "BtnCancelarSubGrupo"
        Me.BtnCancelarSubGrupo.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancelarSubGrupo.TabIndex = 8
        Me.BtnCancelarSubGrupo.Text = "Cancelar"
        Me.BtnCancelarSubGrupo.UseVisualStyleBackColor = False
        '
        'BtnSalvarSubGrupo
        '
        Me.BtnSalvarSubGrupo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalvarSubGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnSalvarSubGrupo.Enabled = False
        Me.BtnSalvarSubGrupo.FlatAppearance.BorderSize = 0
        Me.BtnSalvarSubGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalvarSubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSalvarSubGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnSalvarSubGrupo.Location = New System.Drawing.Point(732, 732)
        Me.BtnSalvarSubGrupo.Name = "BtnSalvarSubGrupo"
        Me.BtnSalvarSubGrupo.Size = New System.Drawing.Size(75, 23)
        Me.BtnSalvarSubGrupo.TabIndex = 7
        Me.BtnSalvarSubGrupo.Text = "Salvar"
        Me.BtnSalvarSubGrupo.UseVisualStyleBackColor = False
        '
        'DGVsubGrupos
        '
        Me.DGVsubGrupos.AllowUserToResizeColumns = False
        Me.DGVsubGrupos.AllowUserToResizeRows = False
        Me.DGVsubGrupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVsubGrupos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DGVsubGrupos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVsubGrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVsubGrupos.EnableHeadersVisualStyles = False
        Me.DGVsubGrupos.Location = New System.Drawing.Point(407, 40)
        Me.DGVsubGrupos.Name = "DGVsubGrupos"
        Me.DGVsubGrupos.Size = New System.Drawing.Size(554, 687)
        Me.DGVsubGrupos.TabIndex = 6
        '
        'BtnBorrarsubGrupo
        '
        Me.BtnBorrarsubGrupo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarsubGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnBorrarsubGrupo.FlatAppearance.BorderSize = 0
        Me.BtnBorrarsubGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarsubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrarsubGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnBorrarsubGrupo.Location = New System.Drawing.Point(894, 732)
        Me.BtnBorrarsubGrupo.Name = "BtnBorrarsubGrupo"
        Me.BtnBorrarsubGrupo.Size = New System.Drawing.Size(67, 23)
        Me.BtnBorrarsubGrupo.TabIndex = 25
        Me.BtnBorrarsubGrupo.Text = "Borrar"
        Me.BtnBorrarsubGrupo.UseVisualStyleBackColor = False
        '
        'BtnBorrarGrupo
        '
        Me.BtnBorrarGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnBorrarGrupo.FlatAppearance.BorderSize = 0
        Me.BtnBorrarGrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrarGrupo.ForeColor = System.Drawing.Color.Black
        Me.BtnBorrarGrupo.Location = New System.Drawing.Point(314, 354)
        Me.BtnBorrarGrupo.Name = "BtnBorrarGrupo"
        Me.BtnBorrarGrupo.Size = New System.Drawing.Size(75, 23)
        Me.BtnBorrarGrupo.TabIndex = 14
        Me.BtnBorrarGrupo.Text = "Borrar"
        Me.BtnBorrarGrupo.UseVisualStyleBackColor = False
        '
        'LabGrupo
        '
        Me.LabGrupo.AutoSize = True
        Me.LabGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGrupo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabGrupo.Location = New System.Drawing.Point(12, 14)
        Me.LabGrupo.Name = "LabGrupo"
        Me.LabGrupo.Size = New System.Drawing.Size(50, 16)
        Me.LabGrupo.TabIndex = 32
        Me.LabGrupo.Text = "Grupo"
        '
        'LabSubGrupo
        '
        Me.LabSubGrupo.AutoSize = True
        Me.LabSubGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSubGrupo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabSubGrupo.Location = New System.Drawing.Point(327, 14)
        Me.LabSubGrupo.Name = "LabSubGrupo"
        Me.LabSubGrupo.Size = New System.Drawing.Size(77, 16)
        Me.LabSubGrupo.TabIndex = 33
        Me.LabSubGrupo.Text = "SubGrupo"
        '
        'LabItem
        '
        Me.LabItem.AutoSize = True
        Me.LabItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabItem.Location = New System.Drawing.Point(643, 14)
        Me.LabItem.Name = "LabItem"
        Me.LabItem.Size = New System.Drawing.Size(104, 16)
        Me.LabItem.TabIndex = 34
        Me.LabItem.Text = "SubSubGrupo"
        '
        'Timer500
        '
        Me.Timer500.Enabled = True
        Me.Timer500.Interval = 500
        '
        'PicImagen
        '
        Me.PicImagen.BackColor = System.Drawing.Color.White
        Me.PicImagen.Location = New System.Drawing.Point(225, 389)
        Me.PicImagen.Name = "PicImagen"
        Me.PicImagen.Size = New System.Drawing.Size(167, 329)
        Me.PicImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicImagen.TabIndex = 35
        Me.PicImagen.TabStop = False
        '
        'PicLedVerde
        '
        Me.PicLedVerde.Image = CType(resources.GetObject("PicLedVerde.Image"), System.Drawing.Image)
        Me.PicLedVerde.Location = New System.Drawing.Point(830, 9)
        Me.PicLedVerde.Name = "PicLedVerde"
        Me.PicLedVerde.Size = New System.Drawing.Size(16, 16)
        Me.PicLedVerde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLedVerde.TabIndex = 39
        Me.PicLedVerde.TabStop = False
        Me.PicLedVerde.Visible = False
        '
        'BtnQuitarImagen
        '
        Me.BtnQuitarImagen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnQuitarImagen.FlatAppearance.BorderSize = 0
        Me.BtnQuitarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQuitarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnQuitarImagen.ForeColor = System.Drawing.Color.Black
        Me.BtnQuitarImagen.Image = CType(resources.GetObject("BtnQuitarImagen.Image"), System.Drawing.Image)
        Me.BtnQuitarImagen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnQuitarImagen.Location = New System.Drawing.Point(222, 721)
        Me.BtnQuitarImagen.Name = "BtnQuitarImagen"
        Me.BtnQuitarImagen.Size = New System.Drawing.Size(167, 33)
        Me.BtnQuitarImagen.TabIndex = 1097
        Me.BtnQuitarImagen.TabStop = False
        Me.BtnQuitarImagen.Text = "Quitar imagen"
        Me.BtnQuitarImagen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnQuitarImagen.UseVisualStyleBackColor = False
        '
        'LisAmbito
        '
        Me.LisAmbito.FormattingEnabled = True
        Me.LisAmbito.ItemHeight = 16
        Me.LisAmbito.Items.AddRange(New Object() {"", "BOCA", "PIEZA", "ZONA", "1 RAIZ", "2 RAIZ", "3 RAIZ", "CUAD"})
        Me.LisAmbito.Location = New System.Drawing.Point(460, 195)
        Me.LisAmbito.Name = "LisAmbito"
        Me.LisAmbito.Size = New System.Drawing.Size(61, 132)
        Me.LisAmbito.TabIndex = 1098
        Me.LisAmbito.Visible = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(933, 1)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(38, 38)
        Me.BtnCerrar.TabIndex = 1099
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'TexBuscar
        '
        Me.TexBuscar.Location = New System.Drawing.Point(12, 389)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(200, 22)
        Me.TexBuscar.TabIndex = 1100
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeColumns = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.ColumnHeadersVisible = False
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(12, 417)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.ShowEditingIcon = False
        Me.DGV.Size = New System.Drawing.Size(199, 337)
        Me.DGV.TabIndex = 1101
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 370)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 1102
        Me.Label1.Text = "Buscar..."
        '
        'BtnExportarCG
        '
        Me.BtnExportarCG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExportarCG.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnExportarCG.FlatAppearance.BorderSize = 0
        Me.BtnExportarCG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExportarCG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExportarCG.ForeColor = System.Drawing.Color.Black
        Me.BtnExportarCG.Location = New System.Drawing.Point(407, 733)
        Me.BtnExportarCG.Name = "BtnExportarCG"
        Me.BtnExportarCG.Size = New System.Drawing.Size(196, 23)
        Me.BtnExportarCG.TabIndex = 1104
        Me.BtnExportarCG.Text = "Exportar  a Creagestión"
        Me.BtnExportarCG.UseVisualStyleBackColor = False
        '
        'PanUnMomento
        '
        Me.PanUnMomento.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PanUnMomento.Controls.Add(Me.LabContador)
        Me.PanUnMomento.Location = New System.Drawing.Point(110, 459)
        Me.PanUnMomento.Name = "PanUnMomento"
        Me.PanUnMomento.Size = New System.Drawing.Size(677, 126)
        Me.PanUnMomento.TabIndex = 1105
        Me.PanUnMomento.Visible = False
        '
        'LabContador
        '
        Me.LabContador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabContador.Location = New System.Drawing.Point(39, 55)
        Me.LabContador.Name = "LabContador"
        Me.LabContador.Size = New System.Drawing.Size(598, 20)
        Me.LabContador.TabIndex = 1103
        Me.LabContador.Text = "Un momento..."
        '
        'FrmPlantillasTratamientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(973, 762)
        Me.Controls.Add(Me.PanUnMomento)
        Me.Controls.Add(Me.BtnExportarCG)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.TexBuscar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.LisAmbito)
        Me.Controls.Add(Me.BtnQuitarImagen)
        Me.Controls.Add(Me.PicImagen)
        Me.Controls.Add(Me.PicLedVerde)
        Me.Controls.Add(Me.BtnBorrarGrupo)
        Me.Controls.Add(Me.DGVgrupos)
        Me.Controls.Add(Me.BtnSalvarGrupo)
        Me.Controls.Add(Me.BtnBorrarsubGrupo)
        Me.Controls.Add(Me.BtnCancelarGrupo)
        Me.Controls.Add(Me.BtnSalvarSubGrupo)
        Me.Controls.Add(Me.BtnCancelarSubGrupo)
        Me.Controls.Add(Me.LabItem)
        Me.Controls.Add(Me.LabSubGrupo)
        Me.Controls.Add(Me.LabGrupo)
        Me.Controls.Add(Me.DGVsubGrupos)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPlantillasTratamientos"
        Me.Text = "Plantillas de tratamientos"
        CType(Me.DGVgrupos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVsubGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLedVerde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanUnMomento.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVgrupos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnCancelarGrupo As System.Windows.Forms.Button
    Friend WithEvents BtnSalvarGrupo As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarSubGrupo As System.Windows.Forms.Button
    Friend WithEvents BtnSalvarSubGrupo As System.Windows.Forms.Button
    Friend WithEvents DGVsubGrupos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBorrarsubGrupo As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarGrupo As System.Windows.Forms.Button
    Friend WithEvents LabGrupo As System.Windows.Forms.Label
    Friend WithEvents LabSubGrupo As System.Windows.Forms.Label
    Friend WithEvents LabItem As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Timer500 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicImagen As System.Windows.Forms.PictureBox
    Friend WithEvents PicLedVerde As System.Windows.Forms.PictureBox
    Friend WithEvents BtnQuitarImagen As System.Windows.Forms.Button
    Friend WithEvents LisAmbito As System.Windows.Forms.ListBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnExportarCG As System.Windows.Forms.Button
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents LabContador As System.Windows.Forms.Label
End Class
