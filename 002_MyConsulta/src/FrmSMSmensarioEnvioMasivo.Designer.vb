<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSMSmensarioEnvioMasivo
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSMSmensarioEnvioMasivo))
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.BtnMarcarDesmarcar = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.PicWait = New System.Windows.Forms.PictureBox()
        Me.TexRespuesta = New System.Windows.Forms.TextBox()
        Me.LabPosponerEnvio = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheEnvioInmediato = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabSaldoSMS = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(791, 455)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelar.Size = New System.Drawing.Size(86, 50)
        Me.BtnCancelar.TabIndex = 19
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnviar.Image = CType(resources.GetObject("BtnEnviar.Image"), System.Drawing.Image)
        Me.BtnEnviar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnEnviar.Location = New System.Drawing.Point(924, 455)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnEnviar.Size = New System.Drawing.Size(86, 50)
        Me.BtnEnviar.TabIndex = 18
        Me.BtnEnviar.Text = "Enviar"
        Me.BtnEnviar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEnviar.UseVisualStyleBackColor = True
        '
        'BtnMarcarDesmarcar
        '
        Me.BtnMarcarDesmarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMarcarDesmarcar.Image = CType(resources.GetObject("BtnMarcarDesmarcar.Image"), System.Drawing.Image)
        Me.BtnMarcarDesmarcar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnMarcarDesmarcar.Location = New System.Drawing.Point(924, 7)
        Me.BtnMarcarDesmarcar.Name = "BtnMarcarDesmarcar"
        Me.BtnMarcarDesmarcar.Size = New System.Drawing.Size(86, 50)
        Me.BtnMarcarDesmarcar.TabIndex = 17
        Me.BtnMarcarDesmarcar.Text = "Marcar"
        Me.BtnMarcarDesmarcar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnMarcarDesmarcar.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(4, 63)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(1006, 386)
        Me.DGV.TabIndex = 16
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.White
        Me.LabMsg.Location = New System.Drawing.Point(5, 22)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(539, 16)
        Me.LabMsg.TabIndex = 22
        Me.LabMsg.Text = "Marcar en la columna SMS? los destinatarios a los que se desea enviar SMS"
        '
        'PicWait
        '
        Me.PicWait.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicWait.Image = CType(resources.GetObject("PicWait.Image"), System.Drawing.Image)
        Me.PicWait.Location = New System.Drawing.Point(889, 470)
        Me.PicWait.Name = "PicWait"
        Me.PicWait.Size = New System.Drawing.Size(20, 20)
        Me.PicWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicWait.TabIndex = 23
        Me.PicWait.TabStop = False
        Me.PicWait.Visible = False
        '
        'TexRespuesta
        '
        Me.TexRespuesta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TexRespuesta.Location = New System.Drawing.Point(5, 454)
        Me.TexRespuesta.Multiline = True
        Me.TexRespuesta.Name = "TexRespuesta"
        Me.TexRespuesta.ReadOnly = True
        Me.TexRespuesta.Size = New System.Drawing.Size(523, 51)
        Me.TexRespuesta.TabIndex = 24
        '
        'LabPosponerEnvio
        '
        Me.LabPosponerEnvio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPosponerEnvio.ForeColor = System.Drawing.Color.White
        Me.LabPosponerEnvio.Location = New System.Drawing.Point(620, 11)
        Me.LabPosponerEnvio.Name = "LabPosponerEnvio"
        Me.LabPosponerEnvio.Size = New System.Drawing.Size(139, 16)
        Me.LabPosponerEnvio.TabIndex = 26
        Me.LabPosponerEnvio.Text = "Posponer envío a:"
        Me.LabPosponerEnvio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(765, 8)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(144, 22)
        Me.DateTimePicker1.TabIndex = 25
        '
        'CheEnvioInmediato
        '
        Me.CheEnvioInmediato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheEnvioInmediato.AutoSize = True
        Me.CheEnvioInmediato.ForeColor = System.Drawing.Color.White
        Me.CheEnvioInmediato.Location = New System.Drawing.Point(765, 36)
        Me.CheEnvioInmediato.Name = "CheEnvioInmediato"
        Me.CheEnvioInmediato.Size = New System.Drawing.Size(123, 20)
        Me.CheEnvioInmediato.TabIndex = 27
        Me.CheEnvioInmediato.Text = "Envío inmediato"
        Me.CheEnvioInmediato.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(583, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 28
        '
        'LabSaldoSMS
        '
        Me.LabSaldoSMS.AutoSize = True
        Me.LabSaldoSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaldoSMS.ForeColor = System.Drawing.Color.White
        Me.LabSaldoSMS.Location = New System.Drawing.Point(635, 474)
        Me.LabSaldoSMS.Name = "LabSaldoSMS"
        Me.LabSaldoSMS.Size = New System.Drawing.Size(85, 16)
        Me.LabSaldoSMS.TabIndex = 30
        Me.LabSaldoSMS.Text = "Saldo SMS"
        '
        'FrmSMSmensarioEnvioMasivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1015, 513)
        Me.Controls.Add(Me.LabSaldoSMS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheEnvioInmediato)
        Me.Controls.Add(Me.LabPosponerEnvio)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.TexRespuesta)
        Me.Controls.Add(Me.PicWait)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.BtnMarcarDesmarcar)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSMSmensarioEnvioMasivo"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Text = "Envío masivo SMS by Mensario"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents BtnMarcarDesmarcar As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents PicWait As System.Windows.Forms.PictureBox
    Friend WithEvents TexRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents LabPosponerEnvio As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheEnvioInmediato As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabSaldoSMS As System.Windows.Forms.Label
End Class
