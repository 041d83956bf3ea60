<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelImagenO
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelImagenO))
        Me.PanImagenes = New System.Windows.Forms.Panel
        Me.PanMensaje = New System.Windows.Forms.Panel
        Me.LabMensaje = New System.Windows.Forms.Label
        Me.ToolTipAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabTratamiento = New System.Windows.Forms.Label
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.PanImagenes.SuspendLayout()
        Me.PanMensaje.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanImagenes
        '
        Me.PanImagenes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanImagenes.BackColor = System.Drawing.Color.Gainsboro
        Me.PanImagenes.Controls.Add(Me.PanMensaje)
        Me.PanImagenes.Location = New System.Drawing.Point(12, 44)
        Me.PanImagenes.Name = "PanImagenes"
        Me.PanImagenes.Size = New System.Drawing.Size(984, 427)
        Me.PanImagenes.TabIndex = 0
        '
        'PanMensaje
        '
        Me.PanMensaje.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanMensaje.Controls.Add(Me.LabMensaje)
        Me.PanMensaje.Location = New System.Drawing.Point(254, 162)
        Me.PanMensaje.Name = "PanMensaje"
        Me.PanMensaje.Size = New System.Drawing.Size(330, 51)
        Me.PanMensaje.TabIndex = 1095
        Me.PanMensaje.Visible = False
        '
        'LabMensaje
        '
        Me.LabMensaje.AutoSize = True
        Me.LabMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMensaje.ForeColor = System.Drawing.Color.Teal
        Me.LabMensaje.Location = New System.Drawing.Point(106, 17)
        Me.LabMensaje.Name = "LabMensaje"
        Me.LabMensaje.Size = New System.Drawing.Size(126, 20)
        Me.LabMensaje.TabIndex = 0
        Me.LabMensaje.Text = "Un momento..."
        '
        'LabTratamiento
        '
        Me.LabTratamiento.AutoSize = True
        Me.LabTratamiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTratamiento.ForeColor = System.Drawing.Color.Purple
        Me.LabTratamiento.Location = New System.Drawing.Point(13, 13)
        Me.LabTratamiento.Name = "LabTratamiento"
        Me.LabTratamiento.Size = New System.Drawing.Size(135, 20)
        Me.LabTratamiento.TabIndex = 1096
        Me.LabTratamiento.Text = "LabTratamiento"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(958, 4)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(38, 38)
        Me.BtnCerrar.TabIndex = 1100
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'FrmSelImagenO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 483)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.LabTratamiento)
        Me.Controls.Add(Me.PanImagenes)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSelImagenO"
        Me.Text = "Selección de imagen tratamiento"
        Me.PanImagenes.ResumeLayout(False)
        Me.PanMensaje.ResumeLayout(False)
        Me.PanMensaje.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanImagenes As System.Windows.Forms.Panel
    Friend WithEvents PanMensaje As System.Windows.Forms.Panel
    Friend WithEvents LabMensaje As System.Windows.Forms.Label
    Friend WithEvents ToolTipAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents LabTratamiento As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
