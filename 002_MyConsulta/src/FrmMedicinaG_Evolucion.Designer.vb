<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMedicinaG_Evolucion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMedicinaG_Evolucion))
        Me.BtnRecetas = New System.Windows.Forms.Button()
        Me.BtnListaTratamiento = New System.Windows.Forms.Button()
        Me.BtnListaEvolucion = New System.Windows.Forms.Button()
        Me.LabFecha = New System.Windows.Forms.Label()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.LabTratamiento = New System.Windows.Forms.Label()
        Me.LabEvolucion = New System.Windows.Forms.Label()
        Me.TexTratamiento = New System.Windows.Forms.TextBox()
        Me.TexEvolucion = New System.Windows.Forms.TextBox()
        Me.DTPfecha = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'BtnRecetas
        '
        Me.BtnRecetas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecetas.BackColor = System.Drawing.Color.Transparent
        Me.BtnRecetas.FlatAppearance.BorderSize = 0
        Me.BtnRecetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecetas.Image = CType(resources.GetObject("BtnRecetas.Image"), System.Drawing.Image)
        Me.BtnRecetas.Location = New System.Drawing.Point(770, 328)
        Me.BtnRecetas.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnRecetas.Name = "BtnRecetas"
        Me.BtnRecetas.Size = New System.Drawing.Size(26, 26)
        Me.BtnRecetas.TabIndex = 61
        Me.BtnRecetas.TabStop = False
        Me.BtnRecetas.Text = "Recetas"
        Me.BtnRecetas.UseVisualStyleBackColor = False
        '
        'BtnListaTratamiento
        '
        Me.BtnListaTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaTratamiento.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaTratamiento.FlatAppearance.BorderSize = 0
        Me.BtnListaTratamiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaTratamiento.Image = CType(resources.GetObject("BtnListaTratamiento.Image"), System.Drawing.Image)
        Me.BtnListaTratamiento.Location = New System.Drawing.Point(770, 289)
        Me.BtnListaTratamiento.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaTratamiento.Name = "BtnListaTratamiento"
        Me.BtnListaTratamiento.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaTratamiento.TabIndex = 60
        Me.BtnListaTratamiento.TabStop = False
        Me.BtnListaTratamiento.UseVisualStyleBackColor = False
        '
        'BtnListaEvolucion
        '
        Me.BtnListaEvolucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnListaEvolucion.BackColor = System.Drawing.Color.Transparent
        Me.BtnListaEvolucion.FlatAppearance.BorderSize = 0
        Me.BtnListaEvolucion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaEvolucion.Image = CType(resources.GetObject("BtnListaEvolucion.Image"), System.Drawing.Image)
        Me.BtnListaEvolucion.Location = New System.Drawing.Point(770, 73)
        Me.BtnListaEvolucion.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnListaEvolucion.Name = "BtnListaEvolucion"
        Me.BtnListaEvolucion.Size = New System.Drawing.Size(26, 26)
        Me.BtnListaEvolucion.TabIndex = 59
        Me.BtnListaEvolucion.TabStop = False
        Me.BtnListaEvolucion.UseVisualStyleBackColor = False
        '
        'LabFecha
        '
        Me.LabFecha.Location = New System.Drawing.Point(4, 19)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(63, 16)
        Me.LabFecha.TabIndex = 58
        Me.LabFecha.Text = "Fecha"
        Me.LabFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(553, 389)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCancelar.TabIndex = 56
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(684, 389)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 54
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'LabTratamiento
        '
        Me.LabTratamiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabTratamiento.AutoSize = True
        Me.LabTratamiento.Location = New System.Drawing.Point(21, 270)
        Me.LabTratamiento.Name = "LabTratamiento"
        Me.LabTratamiento.Size = New System.Drawing.Size(80, 16)
        Me.LabTratamiento.TabIndex = 57
        Me.LabTratamiento.Text = "Tratamiento"
        '
        'LabEvolucion
        '
        Me.LabEvolucion.AutoSize = True
        Me.LabEvolucion.Location = New System.Drawing.Point(21, 54)
        Me.LabEvolucion.Name = "LabEvolucion"
        Me.LabEvolucion.Size = New System.Drawing.Size(67, 16)
        Me.LabEvolucion.TabIndex = 55
        Me.LabEvolucion.Text = "Evolución"
        '
        'TexTratamiento
        '
        Me.TexTratamiento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexTratamiento.BackColor = System.Drawing.Color.White
        Me.TexTratamiento.Location = New System.Drawing.Point(24, 289)
        Me.TexTratamiento.MaxLength = 32000
        Me.TexTratamiento.Multiline = True
        Me.TexTratamiento.Name = "TexTratamiento"
        Me.TexTratamiento.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexTratamiento.Size = New System.Drawing.Size(741, 85)
        Me.TexTratamiento.TabIndex = 53
        Me.TexTratamiento.Tag = "Tratamiento"
        '
        'TexEvolucion
        '
        Me.TexEvolucion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexEvolucion.BackColor = System.Drawing.Color.White
        Me.TexEvolucion.Location = New System.Drawing.Point(24, 73)
        Me.TexEvolucion.MaxLength = 32000
        Me.TexEvolucion.Multiline = True
        Me.TexEvolucion.Name = "TexEvolucion"
        Me.TexEvolucion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexEvolucion.Size = New System.Drawing.Size(741, 180)
        Me.TexEvolucion.TabIndex = 52
        Me.TexEvolucion.Tag = "Evolución"
        '
        'DTPfecha
        '
        Me.DTPfecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPfecha.Location = New System.Drawing.Point(73, 16)
        Me.DTPfecha.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DTPfecha.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DTPfecha.Name = "DTPfecha"
        Me.DTPfecha.Size = New System.Drawing.Size(93, 22)
        Me.DTPfecha.TabIndex = 51
        '
        'FrmMedicinaG_Evolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(816, 446)
        Me.Controls.Add(Me.BtnRecetas)
        Me.Controls.Add(Me.BtnListaTratamiento)
        Me.Controls.Add(Me.BtnListaEvolucion)
        Me.Controls.Add(Me.LabFecha)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.LabTratamiento)
        Me.Controls.Add(Me.LabEvolucion)
        Me.Controls.Add(Me.TexTratamiento)
        Me.Controls.Add(Me.TexEvolucion)
        Me.Controls.Add(Me.DTPfecha)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmMedicinaG_Evolucion"
        Me.Text = "Evolución"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents BtnListaTratamiento As System.Windows.Forms.Button
    Friend WithEvents BtnListaEvolucion As System.Windows.Forms.Button
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents LabTratamiento As System.Windows.Forms.Label
    Friend WithEvents LabEvolucion As System.Windows.Forms.Label
    Friend WithEvents TexTratamiento As System.Windows.Forms.TextBox
    Friend WithEvents TexEvolucion As System.Windows.Forms.TextBox
    Friend WithEvents DTPfecha As System.Windows.Forms.DateTimePicker
End Class
