<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPanelTecnico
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
        Me.PanCritico = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCerrarCritico = New System.Windows.Forms.Button()
        Me.BtnNumeroSerieMB = New System.Windows.Forms.Button()
        Me.BtnEncriptar = New System.Windows.Forms.Button()
        Me.TexAencriptar = New System.Windows.Forms.TextBox()
        Me.PanCritico.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanCritico
        '
        Me.PanCritico.BackColor = System.Drawing.Color.Silver
        Me.PanCritico.Controls.Add(Me.Label1)
        Me.PanCritico.Controls.Add(Me.BtnCerrarCritico)
        Me.PanCritico.Controls.Add(Me.BtnNumeroSerieMB)
        Me.PanCritico.Controls.Add(Me.BtnEncriptar)
        Me.PanCritico.Controls.Add(Me.TexAencriptar)
        Me.PanCritico.Location = New System.Drawing.Point(26, 24)
        Me.PanCritico.Name = "PanCritico"
        Me.PanCritico.Size = New System.Drawing.Size(451, 286)
        Me.PanCritico.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "CIF"
        '
        'BtnCerrarCritico
        '
        Me.BtnCerrarCritico.Location = New System.Drawing.Point(333, 235)
        Me.BtnCerrarCritico.Name = "BtnCerrarCritico"
        Me.BtnCerrarCritico.Size = New System.Drawing.Size(96, 23)
        Me.BtnCerrarCritico.TabIndex = 3
        Me.BtnCerrarCritico.Text = "Cerrar"
        Me.BtnCerrarCritico.UseVisualStyleBackColor = True
        '
        'BtnNumeroSerieMB
        '
        Me.BtnNumeroSerieMB.Location = New System.Drawing.Point(333, 110)
        Me.BtnNumeroSerieMB.Name = "BtnNumeroSerieMB"
        Me.BtnNumeroSerieMB.Size = New System.Drawing.Size(96, 23)
        Me.BtnNumeroSerieMB.TabIndex = 2
        Me.BtnNumeroSerieMB.Text = "Nº serie M.B."
        Me.BtnNumeroSerieMB.UseVisualStyleBackColor = True
        '
        'BtnEncriptar
        '
        Me.BtnEncriptar.Location = New System.Drawing.Point(333, 53)
        Me.BtnEncriptar.Name = "BtnEncriptar"
        Me.BtnEncriptar.Size = New System.Drawing.Size(96, 23)
        Me.BtnEncriptar.TabIndex = 1
        Me.BtnEncriptar.Text = "Encriptar"
        Me.BtnEncriptar.UseVisualStyleBackColor = True
        '
        'TexAencriptar
        '
        Me.TexAencriptar.Location = New System.Drawing.Point(119, 56)
        Me.TexAencriptar.Name = "TexAencriptar"
        Me.TexAencriptar.Size = New System.Drawing.Size(198, 22)
        Me.TexAencriptar.TabIndex = 0
        '
        'FrmPanelTecnico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(501, 330)
        Me.Controls.Add(Me.PanCritico)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPanelTecnico"
        Me.Text = "Panel Tecnico"
        Me.PanCritico.ResumeLayout(False)
        Me.PanCritico.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanCritico As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCerrarCritico As System.Windows.Forms.Button
    Friend WithEvents BtnNumeroSerieMB As System.Windows.Forms.Button
    Friend WithEvents BtnEncriptar As System.Windows.Forms.Button
    Friend WithEvents TexAencriptar As System.Windows.Forms.TextBox
End Class
