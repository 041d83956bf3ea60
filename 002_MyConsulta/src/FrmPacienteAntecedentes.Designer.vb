<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPacienteAntecedentes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPacienteAntecedentes))
        Me.TexMedicacion_Actual = New System.Windows.Forms.TextBox()
        Me.LabMedicacionActual = New System.Windows.Forms.Label()
        Me.TexAntecedentes_Personales = New System.Windows.Forms.TextBox()
        Me.LabAntecedentesPersonales = New System.Windows.Forms.Label()
        Me.LabAntecedentesFamiliares = New System.Windows.Forms.Label()
        Me.TexAntecedentes_Familiares = New System.Windows.Forms.TextBox()
        Me.LabPaciente = New System.Windows.Forms.Label()
        Me.TexDatos_biologicos = New System.Windows.Forms.TextBox()
        Me.LabDatosBiologicos = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TexMedicacion_Actual
        '
        Me.TexMedicacion_Actual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexMedicacion_Actual.Location = New System.Drawing.Point(12, 58)
        Me.TexMedicacion_Actual.MaxLength = 0
        Me.TexMedicacion_Actual.Multiline = True
        Me.TexMedicacion_Actual.Name = "TexMedicacion_Actual"
        Me.TexMedicacion_Actual.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexMedicacion_Actual.Size = New System.Drawing.Size(860, 89)
        Me.TexMedicacion_Actual.TabIndex = 0
        '
        'LabMedicacionActual
        '
        Me.LabMedicacionActual.AutoSize = True
        Me.LabMedicacionActual.Location = New System.Drawing.Point(13, 39)
        Me.LabMedicacionActual.Name = "LabMedicacionActual"
        Me.LabMedicacionActual.Size = New System.Drawing.Size(118, 16)
        Me.LabMedicacionActual.TabIndex = 14
        Me.LabMedicacionActual.Text = "Medicación Actual"
        '
        'TexAntecedentes_Personales
        '
        Me.TexAntecedentes_Personales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexAntecedentes_Personales.Location = New System.Drawing.Point(12, 171)
        Me.TexAntecedentes_Personales.MaxLength = 0
        Me.TexAntecedentes_Personales.Multiline = True
        Me.TexAntecedentes_Personales.Name = "TexAntecedentes_Personales"
        Me.TexAntecedentes_Personales.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexAntecedentes_Personales.Size = New System.Drawing.Size(860, 106)
        Me.TexAntecedentes_Personales.TabIndex = 1
        '
        'LabAntecedentesPersonales
        '
        Me.LabAntecedentesPersonales.AutoSize = True
        Me.LabAntecedentesPersonales.Location = New System.Drawing.Point(9, 152)
        Me.LabAntecedentesPersonales.Name = "LabAntecedentesPersonales"
        Me.LabAntecedentesPersonales.Size = New System.Drawing.Size(163, 16)
        Me.LabAntecedentesPersonales.TabIndex = 16
        Me.LabAntecedentesPersonales.Text = "Antecedentes Personales"
        '
        'LabAntecedentesFamiliares
        '
        Me.LabAntecedentesFamiliares.AutoSize = True
        Me.LabAntecedentesFamiliares.Location = New System.Drawing.Point(13, 284)
        Me.LabAntecedentesFamiliares.Name = "LabAntecedentesFamiliares"
        Me.LabAntecedentesFamiliares.Size = New System.Drawing.Size(157, 16)
        Me.LabAntecedentesFamiliares.TabIndex = 17
        Me.LabAntecedentesFamiliares.Text = "Antecedentes Familiares"
        '
        'TexAntecedentes_Familiares
        '
        Me.TexAntecedentes_Familiares.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexAntecedentes_Familiares.Location = New System.Drawing.Point(12, 303)
        Me.TexAntecedentes_Familiares.MaxLength = 0
        Me.TexAntecedentes_Familiares.Multiline = True
        Me.TexAntecedentes_Familiares.Name = "TexAntecedentes_Familiares"
        Me.TexAntecedentes_Familiares.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexAntecedentes_Familiares.Size = New System.Drawing.Size(860, 125)
        Me.TexAntecedentes_Familiares.TabIndex = 2
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPaciente.ForeColor = System.Drawing.Color.Black
        Me.LabPaciente.Location = New System.Drawing.Point(8, 9)
        Me.LabPaciente.Name = "LabPaciente"
        Me.LabPaciente.Size = New System.Drawing.Size(79, 20)
        Me.LabPaciente.TabIndex = 35
        Me.LabPaciente.Text = "Paciente"
        '
        'TexDatos_biologicos
        '
        Me.TexDatos_biologicos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexDatos_biologicos.Location = New System.Drawing.Point(12, 455)
        Me.TexDatos_biologicos.MaxLength = 0
        Me.TexDatos_biologicos.Multiline = True
        Me.TexDatos_biologicos.Name = "TexDatos_biologicos"
        Me.TexDatos_biologicos.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TexDatos_biologicos.Size = New System.Drawing.Size(860, 108)
        Me.TexDatos_biologicos.TabIndex = 3
        '
        'LabDatosBiologicos
        '
        Me.LabDatosBiologicos.AutoSize = True
        Me.LabDatosBiologicos.Location = New System.Drawing.Point(15, 436)
        Me.LabDatosBiologicos.Name = "LabDatosBiologicos"
        Me.LabDatosBiologicos.Size = New System.Drawing.Size(110, 16)
        Me.LabDatosBiologicos.TabIndex = 37
        Me.LabDatosBiologicos.Text = "Datos biológicos"
        '
        'FrmPacienteAntecedentes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.ClientSize = New System.Drawing.Size(884, 566)
        Me.Controls.Add(Me.LabDatosBiologicos)
        Me.Controls.Add(Me.TexDatos_biologicos)
        Me.Controls.Add(Me.LabPaciente)
        Me.Controls.Add(Me.TexAntecedentes_Familiares)
        Me.Controls.Add(Me.LabAntecedentesFamiliares)
        Me.Controls.Add(Me.LabAntecedentesPersonales)
        Me.Controls.Add(Me.TexAntecedentes_Personales)
        Me.Controls.Add(Me.LabMedicacionActual)
        Me.Controls.Add(Me.TexMedicacion_Actual)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPacienteAntecedentes"
        Me.Text = "Antecedentes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TexMedicacion_Actual As System.Windows.Forms.TextBox
    Friend WithEvents LabMedicacionActual As System.Windows.Forms.Label
    Friend WithEvents TexAntecedentes_Personales As System.Windows.Forms.TextBox
    Friend WithEvents LabAntecedentesPersonales As System.Windows.Forms.Label
    Friend WithEvents LabAntecedentesFamiliares As System.Windows.Forms.Label
    Friend WithEvents TexAntecedentes_Familiares As System.Windows.Forms.TextBox
    Friend WithEvents LabPaciente As System.Windows.Forms.Label
    Friend WithEvents TexDatos_biologicos As System.Windows.Forms.TextBox
    Friend WithEvents LabDatosBiologicos As System.Windows.Forms.Label
End Class
