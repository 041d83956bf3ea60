<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFestivos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFestivos))
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.PanNuevo = New System.Windows.Forms.Panel
        Me.LabUnMomento = New System.Windows.Forms.Label
        Me.LabTituloPanel = New System.Windows.Forms.Label
        Me.LabSubtitulo = New System.Windows.Forms.Label
        Me.Labhasta = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.CmbNombre = New System.Windows.Forms.ComboBox
        Me.BtnMotivo = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.LabAfectaA = New System.Windows.Forms.Label
        Me.LabMotivo = New System.Windows.Forms.Label
        Me.LabDesde = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.TexMotivo = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.BtnNuevo = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BtnCerrar = New System.Windows.Forms.Button
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanNuevo.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(12, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(516, 307)
        Me.DGV.TabIndex = 0
        '
        'PanNuevo
        '
        Me.PanNuevo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanNuevo.Controls.Add(Me.LabUnMomento)
        Me.PanNuevo.Controls.Add(Me.LabTituloPanel)
        Me.PanNuevo.Controls.Add(Me.LabSubtitulo)
        Me.PanNuevo.Controls.Add(Me.Labhasta)
        Me.PanNuevo.Controls.Add(Me.DateTimePicker2)
        Me.PanNuevo.Controls.Add(Me.CmbNombre)
        Me.PanNuevo.Controls.Add(Me.BtnMotivo)
        Me.PanNuevo.Controls.Add(Me.BtnCancelar)
        Me.PanNuevo.Controls.Add(Me.BtnAceptar)
        Me.PanNuevo.Controls.Add(Me.LabAfectaA)
        Me.PanNuevo.Controls.Add(Me.LabMotivo)
        Me.PanNuevo.Controls.Add(Me.LabDesde)
        Me.PanNuevo.Controls.Add(Me.DateTimePicker1)
        Me.PanNuevo.Controls.Add(Me.TexMotivo)
        Me.PanNuevo.Location = New System.Drawing.Point(3, 12)
        Me.PanNuevo.Name = "PanNuevo"
        Me.PanNuevo.Size = New System.Drawing.Size(539, 272)
        Me.PanNuevo.TabIndex = 3
        Me.PanNuevo.Visible = False
        '
        'LabUnMomento
        '
        Me.LabUnMomento.AutoSize = True
        Me.LabUnMomento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUnMomento.ForeColor = System.Drawing.Color.Red
        Me.LabUnMomento.Location = New System.Drawing.Point(159, 227)
        Me.LabUnMomento.Name = "LabUnMomento"
        Me.LabUnMomento.Size = New System.Drawing.Size(106, 16)
        Me.LabUnMomento.TabIndex = 16
        Me.LabUnMomento.Text = "Un momento..."
        Me.LabUnMomento.Visible = False
        '
        'LabTituloPanel
        '
        Me.LabTituloPanel.AutoSize = True
        Me.LabTituloPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloPanel.Location = New System.Drawing.Point(33, 41)
        Me.LabTituloPanel.Name = "LabTituloPanel"
        Me.LabTituloPanel.Size = New System.Drawing.Size(113, 16)
        Me.LabTituloPanel.TabIndex = 15
        Me.LabTituloPanel.Text = "LabTituloPanel"
        '
        'LabSubtitulo
        '
        Me.LabSubtitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSubtitulo.ForeColor = System.Drawing.Color.White
        Me.LabSubtitulo.Location = New System.Drawing.Point(0, 0)
        Me.LabSubtitulo.Name = "LabSubtitulo"
        Me.LabSubtitulo.Size = New System.Drawing.Size(539, 22)
        Me.LabSubtitulo.TabIndex = 14
        Me.LabSubtitulo.Text = "Festivos y Días inhábiles"
        Me.LabSubtitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labhasta
        '
        Me.Labhasta.Location = New System.Drawing.Point(254, 89)
        Me.Labhasta.Name = "Labhasta"
        Me.Labhasta.Size = New System.Drawing.Size(59, 16)
        Me.Labhasta.TabIndex = 13
        Me.Labhasta.Text = "Hasta"
        Me.Labhasta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(319, 86)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 22)
        Me.DateTimePicker2.TabIndex = 12
        '
        'CmbNombre
        '
        Me.CmbNombre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNombre.FormattingEnabled = True
        Me.CmbNombre.Location = New System.Drawing.Point(138, 158)
        Me.CmbNombre.Name = "CmbNombre"
        Me.CmbNombre.Size = New System.Drawing.Size(308, 24)
        Me.CmbNombre.TabIndex = 11
        '
        'BtnMotivo
        '
        Me.BtnMotivo.Image = CType(resources.GetObject("BtnMotivo.Image"), System.Drawing.Image)
        Me.BtnMotivo.Location = New System.Drawing.Point(394, 121)
        Me.BtnMotivo.Name = "BtnMotivo"
        Me.BtnMotivo.Size = New System.Drawing.Size(32, 23)
        Me.BtnMotivo.TabIndex = 10
        Me.BtnMotivo.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(304, 214)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCancelar.TabIndex = 9
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(416, 214)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 8
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'LabAfectaA
        '
        Me.LabAfectaA.Location = New System.Drawing.Point(45, 165)
        Me.LabAfectaA.Name = "LabAfectaA"
        Me.LabAfectaA.Size = New System.Drawing.Size(87, 16)
        Me.LabAfectaA.TabIndex = 5
        Me.LabAfectaA.Text = "Afecta a"
        Me.LabAfectaA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabMotivo
        '
        Me.LabMotivo.Location = New System.Drawing.Point(45, 125)
        Me.LabMotivo.Name = "LabMotivo"
        Me.LabMotivo.Size = New System.Drawing.Size(87, 16)
        Me.LabMotivo.TabIndex = 4
        Me.LabMotivo.Text = "Motivo"
        Me.LabMotivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabDesde
        '
        Me.LabDesde.Location = New System.Drawing.Point(26, 89)
        Me.LabDesde.Name = "LabDesde"
        Me.LabDesde.Size = New System.Drawing.Size(106, 16)
        Me.LabDesde.TabIndex = 3
        Me.LabDesde.Text = "Fecha Desde"
        Me.LabDesde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(138, 86)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 22)
        Me.DateTimePicker1.TabIndex = 2
        '
        'TexMotivo
        '
        Me.TexMotivo.Location = New System.Drawing.Point(138, 122)
        Me.TexMotivo.MaxLength = 25
        Me.TexMotivo.Name = "TexMotivo"
        Me.TexMotivo.Size = New System.Drawing.Size(250, 22)
        Me.TexMotivo.TabIndex = 0
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(120, 343)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(100, 42)
        Me.BtnBorrar.TabIndex = 11
        Me.BtnBorrar.TabStop = False
        Me.BtnBorrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnBorrar, "Borrar el día seleccionado")
        Me.BtnBorrar.UseVisualStyleBackColor = True
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 343)
        Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(100, 42)
        Me.BtnNuevo.TabIndex = 10
        Me.BtnNuevo.TabStop = False
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnNuevo, "Añadir nuevo día festivo o inhábil")
        Me.BtnNuevo.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(431, 343)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCerrar.TabIndex = 12
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'FrmFestivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 390)
        Me.Controls.Add(Me.PanNuevo)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(682, 2000)
        Me.Name = "FrmFestivos"
        Me.Text = "Festivos y Días inhábiles"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanNuevo.ResumeLayout(False)
        Me.PanNuevo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents PanNuevo As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TexMotivo As System.Windows.Forms.TextBox
    Friend WithEvents LabAfectaA As System.Windows.Forms.Label
    Friend WithEvents LabMotivo As System.Windows.Forms.Label
    Friend WithEvents LabDesde As System.Windows.Forms.Label
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnMotivo As System.Windows.Forms.Button
    Friend WithEvents CmbNombre As System.Windows.Forms.ComboBox
    Friend WithEvents Labhasta As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabSubtitulo As System.Windows.Forms.Label
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabTituloPanel As System.Windows.Forms.Label
    Friend WithEvents LabUnMomento As System.Windows.Forms.Label
End Class
