<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPsiquiatria_ListaConsultas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPsiquiatria_ListaConsultas))
        Me.LabPaciente = New System.Windows.Forms.Label
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.BtnVer = New System.Windows.Forms.Button
        Me.BtnNueva = New System.Windows.Forms.Button
        Me.LabAlertas = New System.Windows.Forms.Label
        Me.PanFondo = New System.Windows.Forms.Panel
        Me.PanTop = New System.Windows.Forms.Panel
        Me.PanBoton = New System.Windows.Forms.Panel
        Me.PanTop.SuspendLayout()
        Me.PanBoton.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabPaciente
        '
        Me.LabPaciente.AutoSize = True
        Me.LabPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPaciente.ForeColor = System.Drawing.Color.Black
        Me.LabPaciente.Location = New System.Drawing.Point(12, 6)
        Me.LabPaciente.Name = "LabPaciente"
        Me.LabPaciente.Size = New System.Drawing.Size(79, 20)
        Me.LabPaciente.TabIndex = 35
        Me.LabPaciente.Text = "Paciente"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(467, 0)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelar.Size = New System.Drawing.Size(42, 42)
        Me.BtnCancelar.TabIndex = 58
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnVer
        '
        Me.BtnVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnVer.FlatAppearance.BorderSize = 0
        Me.BtnVer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVer.Image = CType(resources.GetObject("BtnVer.Image"), System.Drawing.Image)
        Me.BtnVer.Location = New System.Drawing.Point(70, 0)
        Me.BtnVer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnVer.Name = "BtnVer"
        Me.BtnVer.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnVer.Size = New System.Drawing.Size(42, 42)
        Me.BtnVer.TabIndex = 57
        Me.BtnVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnVer.UseVisualStyleBackColor = False
        '
        'BtnNueva
        '
        Me.BtnNueva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnNueva.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnNueva.FlatAppearance.BorderSize = 0
        Me.BtnNueva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNueva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNueva.Image = CType(resources.GetObject("BtnNueva.Image"), System.Drawing.Image)
        Me.BtnNueva.Location = New System.Drawing.Point(3, 0)
        Me.BtnNueva.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnNueva.Name = "BtnNueva"
        Me.BtnNueva.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnNueva.Size = New System.Drawing.Size(42, 42)
        Me.BtnNueva.TabIndex = 59
        Me.BtnNueva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNueva.UseVisualStyleBackColor = False
        '
        'LabAlertas
        '
        Me.LabAlertas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAlertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAlertas.ForeColor = System.Drawing.Color.Red
        Me.LabAlertas.Location = New System.Drawing.Point(151, 6)
        Me.LabAlertas.Name = "LabAlertas"
        Me.LabAlertas.Size = New System.Drawing.Size(349, 20)
        Me.LabAlertas.TabIndex = 60
        Me.LabAlertas.Text = "Alertas"
        Me.LabAlertas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanFondo
        '
        Me.PanFondo.BackColor = System.Drawing.Color.LimeGreen
        Me.PanFondo.Location = New System.Drawing.Point(16, 49)
        Me.PanFondo.Name = "PanFondo"
        Me.PanFondo.Size = New System.Drawing.Size(484, 201)
        Me.PanFondo.TabIndex = 61
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.LabPaciente)
        Me.PanTop.Controls.Add(Me.LabAlertas)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Location = New System.Drawing.Point(0, 0)
        Me.PanTop.Name = "PanTop"
        Me.PanTop.Size = New System.Drawing.Size(512, 32)
        Me.PanTop.TabIndex = 62
        '
        'PanBoton
        '
        Me.PanBoton.Controls.Add(Me.BtnNueva)
        Me.PanBoton.Controls.Add(Me.BtnVer)
        Me.PanBoton.Controls.Add(Me.BtnCancelar)
        Me.PanBoton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBoton.Location = New System.Drawing.Point(0, 392)
        Me.PanBoton.Name = "PanBoton"
        Me.PanBoton.Size = New System.Drawing.Size(512, 42)
        Me.PanBoton.TabIndex = 63
        '
        'FrmPsiquiatria_ListaConsultas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGreen
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(512, 434)
        Me.Controls.Add(Me.PanBoton)
        Me.Controls.Add(Me.PanTop)
        Me.Controls.Add(Me.PanFondo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmPsiquiatria_ListaConsultas"
        Me.Text = "Lista de procesos psiquatrría"
        Me.PanTop.ResumeLayout(False)
        Me.PanTop.PerformLayout()
        Me.PanBoton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabPaciente As System.Windows.Forms.Label
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnVer As System.Windows.Forms.Button
    Friend WithEvents BtnNueva As System.Windows.Forms.Button
    Friend WithEvents LabAlertas As System.Windows.Forms.Label
    Friend WithEvents PanFondo As System.Windows.Forms.Panel
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents PanBoton As System.Windows.Forms.Panel
End Class
