<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSMSmensario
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSMSmensario))
    Me.BtnEnviar = New System.Windows.Forms.Button
    Me.TexMsg = New System.Windows.Forms.TextBox
    Me.TexRespuesta = New System.Windows.Forms.TextBox
    Me.TexTfn = New System.Windows.Forms.TextBox
    Me.LabMsg = New System.Windows.Forms.Label
    Me.LabNumMovil = New System.Windows.Forms.Label
    Me.LabMensaje = New System.Windows.Forms.Label
    Me.LabTotal = New System.Windows.Forms.Label
    Me.PicWait = New System.Windows.Forms.PictureBox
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
    Me.TexRespuesta.Location = New System.Drawing.Point(12, 232)
    Me.TexRespuesta.Multiline = True
    Me.TexRespuesta.Name = "TexRespuesta"
    Me.TexRespuesta.ReadOnly = True
    Me.TexRespuesta.Size = New System.Drawing.Size(523, 51)
    Me.TexRespuesta.TabIndex = 3
    '
    'TexTfn
    '
    Me.TexTfn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TexTfn.Location = New System.Drawing.Point(161, 36)
    Me.TexTfn.MaxLength = 9
    Me.TexTfn.Name = "TexTfn"
    Me.TexTfn.Size = New System.Drawing.Size(100, 26)
    Me.TexTfn.TabIndex = 4
    Me.TexTfn.Text = "600000000"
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
    'LabNumMovil
    '
    Me.LabNumMovil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabNumMovil.ForeColor = System.Drawing.Color.White
    Me.LabNumMovil.Location = New System.Drawing.Point(12, 39)
    Me.LabNumMovil.Name = "LabNumMovil"
    Me.LabNumMovil.Size = New System.Drawing.Size(143, 20)
    Me.LabNumMovil.TabIndex = 6
    Me.LabNumMovil.Text = "Número de móvil"
    Me.LabNumMovil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LabMensaje
    '
    Me.LabMensaje.AutoSize = True
    Me.LabMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabMensaje.ForeColor = System.Drawing.Color.White
    Me.LabMensaje.Location = New System.Drawing.Point(12, 85)
    Me.LabMensaje.Name = "LabMensaje"
    Me.LabMensaje.Size = New System.Drawing.Size(67, 16)
    Me.LabMensaje.TabIndex = 7
    Me.LabMensaje.Text = "Mensaje"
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
    'FrmSMSmensario
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(154, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(547, 295)
    Me.Controls.Add(Me.PicWait)
    Me.Controls.Add(Me.LabTotal)
    Me.Controls.Add(Me.LabMensaje)
    Me.Controls.Add(Me.LabNumMovil)
    Me.Controls.Add(Me.LabMsg)
    Me.Controls.Add(Me.TexTfn)
    Me.Controls.Add(Me.TexRespuesta)
    Me.Controls.Add(Me.TexMsg)
    Me.Controls.Add(Me.BtnEnviar)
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
  Friend WithEvents LabNumMovil As System.Windows.Forms.Label
  Friend WithEvents LabMensaje As System.Windows.Forms.Label
  Friend WithEvents LabTotal As System.Windows.Forms.Label
  Friend WithEvents PicWait As System.Windows.Forms.PictureBox
End Class
