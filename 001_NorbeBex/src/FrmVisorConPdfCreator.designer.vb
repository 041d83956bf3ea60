<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisorConPdfCreator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVisorConPdfCreator))
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnZoomMenos = New System.Windows.Forms.Button()
        Me.BtnZoomMas = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.CmbImpresoras = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnPDF = New System.Windows.Forms.Button()
        Me.BtnCorreo = New System.Windows.Forms.Button()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.PanCopias = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.PanUnMomento = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheSinLogo = New System.Windows.Forms.CheckBox()
        Me.PanCopias.SuspendLayout()
        Me.PanUnMomento.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(13, 5)
        Me.PrintPreviewControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(487, 591)
        Me.PrintPreviewControl1.TabIndex = 7
        Me.PrintPreviewControl1.Zoom = 0.49957228400342174R
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(591, 545)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(87, 52)
        Me.BtnCerrar.TabIndex = 11
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'BtnZoomMenos
        '
        Me.BtnZoomMenos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomMenos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnZoomMenos.FlatAppearance.BorderSize = 0
        Me.BtnZoomMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZoomMenos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnZoomMenos.Image = CType(resources.GetObject("BtnZoomMenos.Image"), System.Drawing.Image)
        Me.BtnZoomMenos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnZoomMenos.Location = New System.Drawing.Point(591, 63)
        Me.BtnZoomMenos.Name = "BtnZoomMenos"
        Me.BtnZoomMenos.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnZoomMenos.Size = New System.Drawing.Size(87, 52)
        Me.BtnZoomMenos.TabIndex = 10
        Me.BtnZoomMenos.Text = "Zoom"
        Me.BtnZoomMenos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomMenos.UseVisualStyleBackColor = False
        '
        'BtnZoomMas
        '
        Me.BtnZoomMas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoomMas.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnZoomMas.FlatAppearance.BorderSize = 0
        Me.BtnZoomMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZoomMas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnZoomMas.Image = CType(resources.GetObject("BtnZoomMas.Image"), System.Drawing.Image)
        Me.BtnZoomMas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnZoomMas.Location = New System.Drawing.Point(591, 5)
        Me.BtnZoomMas.Name = "BtnZoomMas"
        Me.BtnZoomMas.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnZoomMas.Size = New System.Drawing.Size(87, 52)
        Me.BtnZoomMas.TabIndex = 9
        Me.BtnZoomMas.Text = "Zoom"
        Me.BtnZoomMas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnZoomMas.UseVisualStyleBackColor = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimir.Location = New System.Drawing.Point(591, 296)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Size = New System.Drawing.Size(87, 52)
        Me.BtnImprimir.TabIndex = 6
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Imprime en la impresora seleccionada")
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'CmbImpresoras
        '
        Me.CmbImpresoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbImpresoras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbImpresoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbImpresoras.FormattingEnabled = True
        Me.CmbImpresoras.Location = New System.Drawing.Point(12, 29)
        Me.CmbImpresoras.Name = "CmbImpresoras"
        Me.CmbImpresoras.Size = New System.Drawing.Size(156, 21)
        Me.CmbImpresoras.TabIndex = 12
        '
        'BtnPDF
        '
        Me.BtnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPDF.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnPDF.FlatAppearance.BorderSize = 0
        Me.BtnPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPDF.Image = CType(resources.GetObject("BtnPDF.Image"), System.Drawing.Image)
        Me.BtnPDF.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPDF.Location = New System.Drawing.Point(591, 355)
        Me.BtnPDF.Name = "BtnPDF"
        Me.BtnPDF.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPDF.Size = New System.Drawing.Size(87, 52)
        Me.BtnPDF.TabIndex = 14
        Me.BtnPDF.Text = "PDF"
        Me.BtnPDF.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnPDF, "Convierte a PDF para guardar")
        Me.BtnPDF.UseVisualStyleBackColor = False
        '
        'BtnCorreo
        '
        Me.BtnCorreo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCorreo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCorreo.FlatAppearance.BorderSize = 0
        Me.BtnCorreo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCorreo.Image = CType(resources.GetObject("BtnCorreo.Image"), System.Drawing.Image)
        Me.BtnCorreo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCorreo.Location = New System.Drawing.Point(591, 414)
        Me.BtnCorreo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCorreo.Name = "BtnCorreo"
        Me.BtnCorreo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCorreo.Size = New System.Drawing.Size(87, 52)
        Me.BtnCorreo.TabIndex = 19
        Me.BtnCorreo.Text = "Correo"
        Me.BtnCorreo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtnCorreo, "Enviar por correo enPDF")
        Me.BtnCorreo.UseVisualStyleBackColor = False
        '
        'LabMsg
        '
        Me.LabMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabMsg.Location = New System.Drawing.Point(588, 251)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(88, 41)
        Me.LabMsg.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Impresora seleccionada"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(7, 65)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(155, 20)
        Me.RadioButton1.TabIndex = 16
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Original + 2 copias"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(7, 91)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(147, 20)
        Me.RadioButton2.TabIndex = 17
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Original + 1 copia"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'PanCopias
        '
        Me.PanCopias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanCopias.BackColor = System.Drawing.Color.Gainsboro
        Me.PanCopias.Controls.Add(Me.RadioButton4)
        Me.PanCopias.Controls.Add(Me.Label1)
        Me.PanCopias.Controls.Add(Me.RadioButton3)
        Me.PanCopias.Controls.Add(Me.RadioButton1)
        Me.PanCopias.Controls.Add(Me.RadioButton2)
        Me.PanCopias.Controls.Add(Me.CmbImpresoras)
        Me.PanCopias.Location = New System.Drawing.Point(507, 121)
        Me.PanCopias.Name = "PanCopias"
        Me.PanCopias.Size = New System.Drawing.Size(174, 171)
        Me.PanCopias.TabIndex = 18
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(7, 143)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(101, 20)
        Me.RadioButton4.TabIndex = 19
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Copia solo"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(7, 117)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(118, 20)
        Me.RadioButton3.TabIndex = 18
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Original  solo"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'PanUnMomento
        '
        Me.PanUnMomento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanUnMomento.Controls.Add(Me.Label2)
        Me.PanUnMomento.Location = New System.Drawing.Point(137, 132)
        Me.PanUnMomento.Name = "PanUnMomento"
        Me.PanUnMomento.Size = New System.Drawing.Size(327, 100)
        Me.PanUnMomento.TabIndex = 20
        Me.PanUnMomento.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(105, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Un momento..."
        '
        'CheSinLogo
        '
        Me.CheSinLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheSinLogo.AutoSize = True
        Me.CheSinLogo.Location = New System.Drawing.Point(526, 483)
        Me.CheSinLogo.Name = "CheSinLogo"
        Me.CheSinLogo.Size = New System.Drawing.Size(145, 20)
        Me.CheSinLogo.TabIndex = 22
        Me.CheSinLogo.Text = "Imprimir sin Logo"
        Me.CheSinLogo.UseVisualStyleBackColor = True
        '
        'FrmVisorConPdfCreator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(683, 609)
        Me.Controls.Add(Me.CheSinLogo)
        Me.Controls.Add(Me.PanUnMomento)
        Me.Controls.Add(Me.BtnCorreo)
        Me.Controls.Add(Me.PanCopias)
        Me.Controls.Add(Me.BtnPDF)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnZoomMenos)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnZoomMas)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmVisorConPdfCreator"
        Me.Text = "Visor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanCopias.ResumeLayout(False)
        Me.PanCopias.PerformLayout()
        Me.PanUnMomento.ResumeLayout(False)
        Me.PanUnMomento.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents BtnZoomMas As System.Windows.Forms.Button
    Friend WithEvents BtnZoomMenos As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents CmbImpresoras As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents BtnPDF As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents PanCopias As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnCorreo As System.Windows.Forms.Button
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheSinLogo As System.Windows.Forms.CheckBox
End Class
