<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnularDocumento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnularDocumento))
        Me.TexDocDesde = New System.Windows.Forms.TextBox()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.CheAlmacen = New System.Windows.Forms.CheckBox()
        Me.CheFactura = New System.Windows.Forms.CheckBox()
        Me.LabDesde = New System.Windows.Forms.Label()
        Me.BtnPegar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TexDocDesde
        '
        Me.TexDocDesde.Location = New System.Drawing.Point(186, 70)
        Me.TexDocDesde.MaxLength = 9
        Me.TexDocDesde.Name = "TexDocDesde"
        Me.TexDocDesde.Size = New System.Drawing.Size(100, 22)
        Me.TexDocDesde.TabIndex = 0
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(14, 244)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(125, 50)
        Me.BtnCancelar.TabIndex = 7
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(325, 244)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(125, 50)
        Me.BtnAceptar.TabIndex = 6
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'CheAlmacen
        '
        Me.CheAlmacen.AutoSize = True
        Me.CheAlmacen.Checked = True
        Me.CheAlmacen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheAlmacen.Location = New System.Drawing.Point(186, 121)
        Me.CheAlmacen.Name = "CheAlmacen"
        Me.CheAlmacen.Size = New System.Drawing.Size(242, 20)
        Me.CheAlmacen.TabIndex = 8
        Me.CheAlmacen.Text = "Actualizar existencias en el almacén"
        Me.CheAlmacen.UseVisualStyleBackColor = True
        '
        'CheFactura
        '
        Me.CheFactura.AutoSize = True
        Me.CheFactura.Checked = True
        Me.CheFactura.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheFactura.Location = New System.Drawing.Point(186, 158)
        Me.CheFactura.Name = "CheFactura"
        Me.CheFactura.Size = New System.Drawing.Size(230, 20)
        Me.CheFactura.TabIndex = 9
        Me.CheFactura.Text = "Devolver número de factura oficial"
        Me.CheFactura.UseVisualStyleBackColor = True
        '
        'LabDesde
        '
        Me.LabDesde.Location = New System.Drawing.Point(12, 73)
        Me.LabDesde.Name = "LabDesde"
        Me.LabDesde.Size = New System.Drawing.Size(168, 16)
        Me.LabDesde.TabIndex = 10
        Me.LabDesde.Text = "Documento a anular"
        Me.LabDesde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnPegar
        '
        Me.BtnPegar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPegar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnPegar.FlatAppearance.BorderSize = 0
        Me.BtnPegar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPegar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPegar.Image = CType(resources.GetObject("BtnPegar.Image"), System.Drawing.Image)
        Me.BtnPegar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPegar.Location = New System.Drawing.Point(299, 61)
        Me.BtnPegar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnPegar.Name = "BtnPegar"
        Me.BtnPegar.Size = New System.Drawing.Size(40, 40)
        Me.BtnPegar.TabIndex = 11
        Me.BtnPegar.TabStop = False
        Me.BtnPegar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPegar.UseVisualStyleBackColor = False
        '
        'FrmAnularDocumento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(463, 307)
        Me.Controls.Add(Me.BtnPegar)
        Me.Controls.Add(Me.LabDesde)
        Me.Controls.Add(Me.CheFactura)
        Me.Controls.Add(Me.CheAlmacen)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.TexDocDesde)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAnularDocumento"
        Me.Text = "Anular Documento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TexDocDesde As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents CheAlmacen As System.Windows.Forms.CheckBox
    Friend WithEvents CheFactura As System.Windows.Forms.CheckBox
    Friend WithEvents LabDesde As System.Windows.Forms.Label
    Friend WithEvents BtnPegar As System.Windows.Forms.Button
End Class
