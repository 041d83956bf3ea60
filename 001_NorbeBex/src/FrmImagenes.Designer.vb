<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImagenes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImagenes))
        Me.PicFacAlbPreConIGIC = New System.Windows.Forms.PictureBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.PicFacAlbPreA5 = New System.Windows.Forms.PictureBox
        Me.PicFacAlbPreSinIGIC = New System.Windows.Forms.PictureBox
        CType(Me.PicFacAlbPreConIGIC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFacAlbPreA5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFacAlbPreSinIGIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicFacAlbPreConIGIC
        '
        Me.PicFacAlbPreConIGIC.BackColor = System.Drawing.Color.White
        Me.PicFacAlbPreConIGIC.Image = CType(resources.GetObject("PicFacAlbPreConIGIC.Image"), System.Drawing.Image)
        Me.PicFacAlbPreConIGIC.Location = New System.Drawing.Point(45, 22)
        Me.PicFacAlbPreConIGIC.Name = "PicFacAlbPreConIGIC"
        Me.PicFacAlbPreConIGIC.Size = New System.Drawing.Size(351, 438)
        Me.PicFacAlbPreConIGIC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFacAlbPreConIGIC.TabIndex = 0
        Me.PicFacAlbPreConIGIC.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(460, 43)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(1047, 260)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLogo.TabIndex = 1
        Me.PicLogo.TabStop = False
        '
        'PicFacAlbPreA5
        '
        Me.PicFacAlbPreA5.BackColor = System.Drawing.Color.White
        Me.PicFacAlbPreA5.Image = CType(resources.GetObject("PicFacAlbPreA5.Image"), System.Drawing.Image)
        Me.PicFacAlbPreA5.Location = New System.Drawing.Point(12, 22)
        Me.PicFacAlbPreA5.Name = "PicFacAlbPreA5"
        Me.PicFacAlbPreA5.Size = New System.Drawing.Size(814, 408)
        Me.PicFacAlbPreA5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFacAlbPreA5.TabIndex = 3
        Me.PicFacAlbPreA5.TabStop = False
        '
        'PicFacAlbPreSinIGIC
        '
        Me.PicFacAlbPreSinIGIC.BackColor = System.Drawing.Color.White
        Me.PicFacAlbPreSinIGIC.Image = CType(resources.GetObject("PicFacAlbPreSinIGIC.Image"), System.Drawing.Image)
        Me.PicFacAlbPreSinIGIC.Location = New System.Drawing.Point(402, 22)
        Me.PicFacAlbPreSinIGIC.Name = "PicFacAlbPreSinIGIC"
        Me.PicFacAlbPreSinIGIC.Size = New System.Drawing.Size(351, 438)
        Me.PicFacAlbPreSinIGIC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicFacAlbPreSinIGIC.TabIndex = 4
        Me.PicFacAlbPreSinIGIC.TabStop = False
        '
        'FrmImagenes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(897, 490)
        Me.Controls.Add(Me.PicFacAlbPreA5)
        Me.Controls.Add(Me.PicFacAlbPreSinIGIC)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.PicFacAlbPreConIGIC)
        Me.Name = "FrmImagenes"
        Me.ShowInTaskbar = False
        Me.Text = "FrmImagenes"
        CType(Me.PicFacAlbPreConIGIC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFacAlbPreA5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFacAlbPreSinIGIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicFacAlbPreConIGIC As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicFacAlbPreA5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicFacAlbPreSinIGIC As System.Windows.Forms.PictureBox
End Class
