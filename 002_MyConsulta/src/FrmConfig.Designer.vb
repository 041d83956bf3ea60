<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfig
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfig))
        Me.LabGrupo = New System.Windows.Forms.Label()
        Me.TexRutaBD = New System.Windows.Forms.TextBox()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnSalvar = New System.Windows.Forms.Button()
        Me.CmbMedicos_Agenda = New System.Windows.Forms.ComboBox()
        Me.AgendaMedicosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabC_Usuario = New System.Windows.Forms.Label()
        CType(Me.AgendaMedicosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabGrupo
        '
        Me.LabGrupo.AutoSize = True
        Me.LabGrupo.Location = New System.Drawing.Point(22, 26)
        Me.LabGrupo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabGrupo.Name = "LabGrupo"
        Me.LabGrupo.Size = New System.Drawing.Size(357, 16)
        Me.LabGrupo.TabIndex = 23
        Me.LabGrupo.Text = "Ruta a la base de datos sin el nombre de la base de datos"
        '
        'TexRutaBD
        '
        Me.TexRutaBD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexRutaBD.BackColor = System.Drawing.Color.White
        Me.TexRutaBD.Location = New System.Drawing.Point(25, 46)
        Me.TexRutaBD.Margin = New System.Windows.Forms.Padding(4)
        Me.TexRutaBD.Name = "TexRutaBD"
        Me.TexRutaBD.Size = New System.Drawing.Size(862, 22)
        Me.TexRutaBD.TabIndex = 22
        Me.TexRutaBD.Text = "GRUPO"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(683, 200)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCancelar.TabIndex = 1
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnSalvar
        '
        Me.BtnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalvar.Image = CType(resources.GetObject("BtnSalvar.Image"), System.Drawing.Image)
        Me.BtnSalvar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSalvar.Location = New System.Drawing.Point(787, 200)
        Me.BtnSalvar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSalvar.Name = "BtnSalvar"
        Me.BtnSalvar.Size = New System.Drawing.Size(100, 42)
        Me.BtnSalvar.TabIndex = 0
        Me.BtnSalvar.Text = "Salvar"
        Me.BtnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSalvar.UseVisualStyleBackColor = True
        '
        'CmbMedicos_Agenda
        '
        Me.CmbMedicos_Agenda.DataSource = Me.AgendaMedicosBindingSource
        Me.CmbMedicos_Agenda.DisplayMember = "Nombre"
        Me.CmbMedicos_Agenda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMedicos_Agenda.FormattingEnabled = True
        Me.CmbMedicos_Agenda.Location = New System.Drawing.Point(25, 100)
        Me.CmbMedicos_Agenda.Name = "CmbMedicos_Agenda"
        Me.CmbMedicos_Agenda.Size = New System.Drawing.Size(242, 24)
        Me.CmbMedicos_Agenda.TabIndex = 24
        Me.CmbMedicos_Agenda.ValueMember = "C_Medico"
        '
        'LabC_Usuario
        '
        Me.LabC_Usuario.AutoSize = True
        Me.LabC_Usuario.Location = New System.Drawing.Point(273, 103)
        Me.LabC_Usuario.Name = "LabC_Usuario"
        Me.LabC_Usuario.Size = New System.Drawing.Size(15, 16)
        Me.LabC_Usuario.TabIndex = 27
        Me.LabC_Usuario.Text = "0"
        '
        'FrmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(898, 255)
        Me.Controls.Add(Me.LabC_Usuario)
        Me.Controls.Add(Me.CmbMedicos_Agenda)
        Me.Controls.Add(Me.LabGrupo)
        Me.Controls.Add(Me.TexRutaBD)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnSalvar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfig"
        Me.Text = "Configuración"
        CType(Me.AgendaMedicosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSalvar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabGrupo As System.Windows.Forms.Label
    Friend WithEvents TexRutaBD As System.Windows.Forms.TextBox
    Friend WithEvents CmbMedicos_Agenda As System.Windows.Forms.ComboBox
    Friend WithEvents AgendaMedicosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LabC_Usuario As System.Windows.Forms.Label
End Class
