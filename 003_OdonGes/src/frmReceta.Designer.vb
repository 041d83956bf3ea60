<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReceta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReceta))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnVistaPreviaTrasera = New System.Windows.Forms.Button
        Me.BtnImprimirTrasera = New System.Windows.Forms.Button
        Me.BtnImprimir = New System.Windows.Forms.Button
        Me.BtnImprimirRO = New System.Windows.Forms.Button
        Me.BtnRecetado = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnRecetas = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Parte delantera de la receta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(13, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Parte trasera de la receta"
        '
        'BtnVistaPreviaTrasera
        '
        Me.BtnVistaPreviaTrasera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnVistaPreviaTrasera.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnVistaPreviaTrasera.FlatAppearance.BorderSize = 0
        Me.BtnVistaPreviaTrasera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVistaPreviaTrasera.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVistaPreviaTrasera.Image = CType(resources.GetObject("BtnVistaPreviaTrasera.Image"), System.Drawing.Image)
        Me.BtnVistaPreviaTrasera.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVistaPreviaTrasera.Location = New System.Drawing.Point(756, 409)
        Me.BtnVistaPreviaTrasera.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnVistaPreviaTrasera.Name = "BtnVistaPreviaTrasera"
        Me.BtnVistaPreviaTrasera.Size = New System.Drawing.Size(74, 58)
        Me.BtnVistaPreviaTrasera.TabIndex = 5
        Me.BtnVistaPreviaTrasera.TabStop = False
        Me.BtnVistaPreviaTrasera.Text = "Vista previa"
        Me.BtnVistaPreviaTrasera.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnVistaPreviaTrasera, "Imprime la parte delantera de la receta")
        Me.BtnVistaPreviaTrasera.UseVisualStyleBackColor = False
        Me.BtnVistaPreviaTrasera.Visible = False
        '
        'BtnImprimirTrasera
        '
        Me.BtnImprimirTrasera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimirTrasera.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnImprimirTrasera.Enabled = False
        Me.BtnImprimirTrasera.FlatAppearance.BorderSize = 0
        Me.BtnImprimirTrasera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimirTrasera.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimirTrasera.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimirTrasera.Location = New System.Drawing.Point(724, 492)
        Me.BtnImprimirTrasera.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimirTrasera.Name = "BtnImprimirTrasera"
        Me.BtnImprimirTrasera.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimirTrasera.Size = New System.Drawing.Size(106, 52)
        Me.BtnImprimirTrasera.TabIndex = 4
        Me.BtnImprimirTrasera.TabStop = False
        Me.BtnImprimirTrasera.Text = "Imprimir Trasera"
        Me.BtnImprimirTrasera.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnImprimirTrasera, "Imprime la parte trasera de la receta.  Tecla F3")
        Me.BtnImprimirTrasera.UseVisualStyleBackColor = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnImprimir.Enabled = False
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimir.Location = New System.Drawing.Point(724, 184)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Size = New System.Drawing.Size(106, 52)
        Me.BtnImprimir.TabIndex = 4
        Me.BtnImprimir.TabStop = False
        Me.BtnImprimir.Text = "Imprimir Delantera"
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprime la parte delantera de la receta.  Tecla F")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'BtnImprimirRO
        '
        Me.BtnImprimirRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimirRO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnImprimirRO.Enabled = False
        Me.BtnImprimirRO.FlatAppearance.BorderSize = 0
        Me.BtnImprimirRO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimirRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimirRO.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimirRO.Location = New System.Drawing.Point(724, 336)
        Me.BtnImprimirRO.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnImprimirRO.Name = "BtnImprimirRO"
        Me.BtnImprimirRO.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimirRO.Size = New System.Drawing.Size(106, 52)
        Me.BtnImprimirRO.TabIndex = 46
        Me.BtnImprimirRO.TabStop = False
        Me.BtnImprimirRO.Text = "Imprimir R.O."
        Me.ToolTip1.SetToolTip(Me.BtnImprimirRO, "Imprime las Recetas Oficiales")
        Me.BtnImprimirRO.UseVisualStyleBackColor = False
        '
        'BtnRecetado
        '
        Me.BtnRecetado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecetado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnRecetado.FlatAppearance.BorderSize = 0
        Me.BtnRecetado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecetado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRecetado.Location = New System.Drawing.Point(723, 608)
        Me.BtnRecetado.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRecetado.Name = "BtnRecetado"
        Me.BtnRecetado.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnRecetado.Size = New System.Drawing.Size(106, 52)
        Me.BtnRecetado.TabIndex = 48
        Me.BtnRecetado.TabStop = False
        Me.BtnRecetado.Text = "Historial Recetado"
        Me.BtnRecetado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnRecetado, "Muestra lo recetado a este paciente")
        Me.BtnRecetado.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.GreenYellow
        Me.PictureBox1.Image = If(TypeOf CObj(My.Resources.Resources.ManoCoger) Is Icon, CObj(My.Resources.Resources.ManoCoger).ToBitmap, My.Resources.Resources.ManoCoger)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 34)
        Me.PictureBox1.TabIndex = 43
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'BtnRecetas
        '
        Me.BtnRecetas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRecetas.Location = New System.Drawing.Point(543, 9)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(228, 31)
        Me.BtnRecetas.TabIndex = 0
        Me.BtnRecetas.TabStop = False
        Me.BtnRecetas.Text = "Seleccionar Medicamentos"
        Me.BtnRecetas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRecetas.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 69)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(696, 283)
        Me.TextBox1.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(12, 377)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(696, 283)
        Me.TextBox2.TabIndex = 3
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(799, 2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(40, 40)
        Me.BtnCerrar.TabIndex = 44
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(118, 218)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(535, 258)
        Me.DGV.TabIndex = 45
        Me.DGV.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(724, 69)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(105, 22)
        Me.DateTimePicker1.TabIndex = 47
        '
        'FrmReceta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.ForestGreen
        Me.ClientSize = New System.Drawing.Size(841, 672)
        Me.Controls.Add(Me.BtnRecetado)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.BtnImprimirRO)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.BtnVistaPreviaTrasera)
        Me.Controls.Add(Me.BtnRecetas)
        Me.Controls.Add(Me.BtnImprimirTrasera)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmReceta"
        Me.Text = "Imprimir Recetas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnImprimirTrasera As System.Windows.Forms.Button
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnVistaPreviaTrasera As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnImprimirRO As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnRecetado As System.Windows.Forms.Button

End Class
