<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpciones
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpciones))
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.TexBuscar = New System.Windows.Forms.TextBox
        Me.BtnBuscar = New System.Windows.Forms.Button
        Me.CheEditar = New System.Windows.Forms.CheckBox
        Me.BtnAnexo = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.PanGrupo = New System.Windows.Forms.Panel
        Me.LabGrupo = New System.Windows.Forms.Label
        Me.CmbGrupos = New System.Windows.Forms.ComboBox
        Me.PanOpciones = New System.Windows.Forms.Panel
        Me.LabBuscar = New System.Windows.Forms.Label
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanGrupo.SuspendLayout()
        Me.PanOpciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.Color.Gray
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(0, 75)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersWidth = 35
        Me.DGV.Size = New System.Drawing.Size(625, 262)
        Me.DGV.TabIndex = 0
        '
        'TexBuscar
        '
        Me.TexBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexBuscar.Location = New System.Drawing.Point(58, 6)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(220, 22)
        Me.TexBuscar.TabIndex = 5
        '
        'BtnBuscar
        '
        Me.BtnBuscar.BackColor = System.Drawing.Color.Transparent
        Me.BtnBuscar.Image = CType(resources.GetObject("BtnBuscar.Image"), System.Drawing.Image)
        Me.BtnBuscar.Location = New System.Drawing.Point(285, 5)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(26, 25)
        Me.BtnBuscar.TabIndex = 6
        Me.BtnBuscar.UseVisualStyleBackColor = False
        '
        'CheEditar
        '
        Me.CheEditar.AutoSize = True
        Me.CheEditar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CheEditar.FlatAppearance.BorderSize = 2
        Me.CheEditar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.CheEditar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.CheEditar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheEditar.Location = New System.Drawing.Point(324, 7)
        Me.CheEditar.Name = "CheEditar"
        Me.CheEditar.Size = New System.Drawing.Size(59, 20)
        Me.CheEditar.TabIndex = 9
        Me.CheEditar.Text = "Editar"
        Me.CheEditar.UseVisualStyleBackColor = True
        '
        'BtnAnexo
        '
        Me.BtnAnexo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAnexo.BackColor = System.Drawing.Color.Transparent
        Me.BtnAnexo.Image = CType(resources.GetObject("BtnAnexo.Image"), System.Drawing.Image)
        Me.BtnAnexo.Location = New System.Drawing.Point(648, 5)
        Me.BtnAnexo.Name = "BtnAnexo"
        Me.BtnAnexo.Size = New System.Drawing.Size(26, 25)
        Me.BtnAnexo.TabIndex = 10
        Me.BtnAnexo.UseVisualStyleBackColor = False
        Me.BtnAnexo.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(251, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.BackColor = System.Drawing.Color.Transparent
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(388, 5)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(26, 25)
        Me.BtnBorrar.TabIndex = 12
        Me.BtnBorrar.UseVisualStyleBackColor = False
        Me.BtnBorrar.Visible = False
        '
        'PanGrupo
        '
        Me.PanGrupo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanGrupo.Controls.Add(Me.LabGrupo)
        Me.PanGrupo.Controls.Add(Me.CmbGrupos)
        Me.PanGrupo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanGrupo.Location = New System.Drawing.Point(0, 0)
        Me.PanGrupo.Name = "PanGrupo"
        Me.PanGrupo.Size = New System.Drawing.Size(682, 32)
        Me.PanGrupo.TabIndex = 13
        '
        'LabGrupo
        '
        Me.LabGrupo.AutoSize = True
        Me.LabGrupo.Location = New System.Drawing.Point(8, 7)
        Me.LabGrupo.Name = "LabGrupo"
        Me.LabGrupo.Size = New System.Drawing.Size(45, 16)
        Me.LabGrupo.TabIndex = 1
        Me.LabGrupo.Text = "Grupo"
        '
        'CmbGrupos
        '
        Me.CmbGrupos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGrupos.FormattingEnabled = True
        Me.CmbGrupos.Location = New System.Drawing.Point(59, 3)
        Me.CmbGrupos.Name = "CmbGrupos"
        Me.CmbGrupos.Size = New System.Drawing.Size(392, 24)
        Me.CmbGrupos.TabIndex = 0
        '
        'PanOpciones
        '
        Me.PanOpciones.Controls.Add(Me.LabBuscar)
        Me.PanOpciones.Controls.Add(Me.TexBuscar)
        Me.PanOpciones.Controls.Add(Me.BtnBuscar)
        Me.PanOpciones.Controls.Add(Me.BtnBorrar)
        Me.PanOpciones.Controls.Add(Me.CheEditar)
        Me.PanOpciones.Controls.Add(Me.BtnAnexo)
        Me.PanOpciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanOpciones.Location = New System.Drawing.Point(0, 32)
        Me.PanOpciones.Name = "PanOpciones"
        Me.PanOpciones.Size = New System.Drawing.Size(682, 32)
        Me.PanOpciones.TabIndex = 14
        '
        'LabBuscar
        '
        Me.LabBuscar.AutoSize = True
        Me.LabBuscar.Location = New System.Drawing.Point(7, 9)
        Me.LabBuscar.Name = "LabBuscar"
        Me.LabBuscar.Size = New System.Drawing.Size(50, 16)
        Me.LabBuscar.TabIndex = 13
        Me.LabBuscar.Text = "Buscar"
        '
        'FrmOpciones
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(682, 336)
        Me.Controls.Add(Me.PanOpciones)
        Me.Controls.Add(Me.PanGrupo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "FrmOpciones"
        Me.Text = "FrmOpciones"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanGrupo.ResumeLayout(False)
        Me.PanGrupo.PerformLayout()
        Me.PanOpciones.ResumeLayout(False)
        Me.PanOpciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents CheEditar As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAnexo As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents PanGrupo As System.Windows.Forms.Panel
    Friend WithEvents CmbGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents PanOpciones As System.Windows.Forms.Panel
    Friend WithEvents LabGrupo As System.Windows.Forms.Label
    Friend WithEvents LabBuscar As System.Windows.Forms.Label
End Class
