<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGruposTratamientos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGruposTratamientos))
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancelarMedico = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 20)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Selección del grupo de tratamientos"
        '
        'BtnCancelarMedico
        '
        Me.BtnCancelarMedico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarMedico.BackColor = System.Drawing.Color.LightGray
        Me.BtnCancelarMedico.FlatAppearance.BorderSize = 0
        Me.BtnCancelarMedico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarMedico.ForeColor = System.Drawing.Color.Maroon
        Me.BtnCancelarMedico.Image = CType(resources.GetObject("BtnCancelarMedico.Image"), System.Drawing.Image)
        Me.BtnCancelarMedico.Location = New System.Drawing.Point(12, 116)
        Me.BtnCancelarMedico.Name = "BtnCancelarMedico"
        Me.BtnCancelarMedico.Size = New System.Drawing.Size(364, 36)
        Me.BtnCancelarMedico.TabIndex = 31
        Me.BtnCancelarMedico.TabStop = False
        Me.BtnCancelarMedico.UseVisualStyleBackColor = False
        '
        'FrmGruposTratamientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.ForestGreen
        Me.ClientSize = New System.Drawing.Size(388, 164)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancelarMedico)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmGruposTratamientos"
        Me.Text = "FrmGruposTra"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarMedico As System.Windows.Forms.Button
End Class
