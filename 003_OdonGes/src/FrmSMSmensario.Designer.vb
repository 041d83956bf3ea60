<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSMSmensario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSMSmensario))
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.TexMsg = New System.Windows.Forms.TextBox()
        Me.TexRespuesta = New System.Windows.Forms.TextBox()
        Me.TexTfn = New System.Windows.Forms.TextBox()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabTotal = New System.Windows.Forms.Label()
        Me.PicWait = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheEnvioInmediato = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnEnviar
        '
        Me.BtnEnviar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnEnviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEnviar.Location = New System.Drawing.Point(460, 104)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New System.Drawing.Size(75, 78)
        Me.BtnEnviar.TabIndex = 0
        Me.BtnEnviar.Text = "Enviar SMS"
        Me.BtnEnviar.UseVisualStyleBackColor = False
        '
        'TexMsg
        '
        Me.TexMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexMsg.Location = New System.Drawing.Point(12, 104)
        Me.TexMsg.MaxLength = 160
        Me.TexMsg.Multiline = True
        Me.TexMsg.Name = "TexMsg"
        Me.TexMsg.Size = New System.Drawing.Size(442, 78)
        Me.TexMsg.TabIndex = 1
        Me.TexMsg.Text = "Mensaje de prueba a traves de taldelix"
        '
        'TexRespuesta
        '
        Me.TexRespuesta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexRespuesta.Location = New System.Drawing.Point(12, 232)
        Me.TexRespuesta.Multiline = True
        Me.TexRespuesta.Name = "TexRespuesta"
        Me.TexRespuesta.ReadOnly = True
        Me.TexRespuesta.Size = New System.Drawing.Size(523, 51)
        Me.TexRespuesta.TabIndex = 3
        '
        'TexTfn
        '
        Me.TexTfn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTfn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexTfn.Location = New System.Drawing.Point(143, 36)
        Me.TexTfn.MaxLength = 9
        Me.TexTfn.Name = "TexTfn"
        Me.TexTfn.Size = New System.Drawing.Size(100, 26)
        Me.TexTfn.TabIndex = 4
        Me.TexTfn.Text = "600123456"
        '
        'LabMsg
        '
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.White
        Me.LabMsg.Location = New System.Drawing.Point(12, 185)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(497, 44)
        Me.LabMsg.TabIndex = 5
        Me.LabMsg.Text = "Introduce el número de móvil, el mensaje y pulsa Enviar SMS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Número de móvil"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Mensaje"
        '
        'LabTotal
        '
        Me.LabTotal.AutoSize = True
        Me.LabTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabTotal.Location = New System.Drawing.Point(422, 85)
        Me.LabTotal.Name = "LabTotal"
        Me.LabTotal.Size = New System.Drawing.Size(32, 16)
        Me.LabTotal.TabIndex = 8
        Me.LabTotal.Text = "160"
        '
        'PicWait
        '
        Me.PicWait.Image = CType(resources.GetObject("PicWait.Image"), System.Drawing.Image)
        Me.PicWait.Location = New System.Drawing.Point(515, 185)
        Me.PicWait.Name = "PicWait"
        Me.PicWait.Size = New System.Drawing.Size(20, 20)
        Me.PicWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicWait.TabIndex = 9
        Me.PicWait.TabStop = False
        Me.PicWait.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(363, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 16)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "O..."
        '
        'CheEnvioInmediato
        '
        Me.CheEnvioInmediato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheEnvioInmediato.AutoSize = True
        Me.CheEnvioInmediato.ForeColor = System.Drawing.Color.White
        Me.CheEnvioInmediato.Location = New System.Drawing.Point(396, 38)
        Me.CheEnvioInmediato.Name = "CheEnvioInmediato"
        Me.CheEnvioInmediato.Size = New System.Drawing.Size(123, 20)
        Me.CheEnvioInmediato.TabIndex = 32
        Me.CheEnvioInmediato.Text = "Envío inmediato"
        Me.CheEnvioInmediato.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(273, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Posponer envío a:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(396, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(144, 22)
        Me.DateTimePicker1.TabIndex = 30
        '
        'FrmSMSmensario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(547, 295)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheEnvioInmediato)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.PicWait)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.TexTfn)
        Me.Controls.Add(Me.TexRespuesta)
        Me.Controls.Add(Me.TexMsg)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabTotal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(563, 333)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(563, 333)
        Me.Name = "FrmSMSmensario"
        Me.Text = "SMS a traves de plataforma web"
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents TexMsg As System.Windows.Forms.TextBox
    Friend WithEvents TexRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents TexTfn As System.Windows.Forms.TextBox
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabTotal As System.Windows.Forms.Label
    Friend WithEvents PicWait As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheEnvioInmediato As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
End Class
