<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfigurarCorreo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfigurarCorreo))
        Me.GroupCorreo = New System.Windows.Forms.GroupBox
        Me.TexPuertoSaliente = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TexHostSaliente = New System.Windows.Forms.TextBox
        Me.CheSSL = New System.Windows.Forms.CheckBox
        Me.TexCorreoUsuario = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TexCorreoClave = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TexDe = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TexPara = New System.Windows.Forms.TextBox
        Me.TexAsunto = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.BtnProbarCorreo = New System.Windows.Forms.Button
        Me.BtnSalvarConfiguracion = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.GroupCorreo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupCorreo
        '
        Me.GroupCorreo.Controls.Add(Me.TexPuertoSaliente)
        Me.GroupCorreo.Controls.Add(Me.Label1)
        Me.GroupCorreo.Controls.Add(Me.Label11)
        Me.GroupCorreo.Controls.Add(Me.TexHostSaliente)
        Me.GroupCorreo.Controls.Add(Me.CheSSL)
        Me.GroupCorreo.Controls.Add(Me.TexCorreoUsuario)
        Me.GroupCorreo.Controls.Add(Me.Label5)
        Me.GroupCorreo.Controls.Add(Me.TexCorreoClave)
        Me.GroupCorreo.Controls.Add(Me.Label6)
        Me.GroupCorreo.Controls.Add(Me.TexDe)
        Me.GroupCorreo.Controls.Add(Me.Label9)
        Me.GroupCorreo.Controls.Add(Me.TexPara)
        Me.GroupCorreo.Controls.Add(Me.TexAsunto)
        Me.GroupCorreo.Controls.Add(Me.Label7)
        Me.GroupCorreo.Controls.Add(Me.Label8)
        Me.GroupCorreo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupCorreo.Location = New System.Drawing.Point(12, 46)
        Me.GroupCorreo.Name = "GroupCorreo"
        Me.GroupCorreo.Size = New System.Drawing.Size(749, 228)
        Me.GroupCorreo.TabIndex = 0
        Me.GroupCorreo.TabStop = False
        Me.GroupCorreo.Text = "Configuración correo"
        '
        'TexPuertoSaliente
        '
        Me.TexPuertoSaliente.Location = New System.Drawing.Point(678, 92)
        Me.TexPuertoSaliente.Name = "TexPuertoSaliente"
        Me.TexPuertoSaliente.Size = New System.Drawing.Size(48, 22)
        Me.TexPuertoSaliente.TabIndex = 37
        Me.TexPuertoSaliente.Text = "587"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(532, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Puerto correo saliente"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(69, 35)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Host Saliente"
        '
        'TexHostSaliente
        '
        Me.TexHostSaliente.Location = New System.Drawing.Point(165, 32)
        Me.TexHostSaliente.Margin = New System.Windows.Forms.Padding(4)
        Me.TexHostSaliente.Name = "TexHostSaliente"
        Me.TexHostSaliente.Size = New System.Drawing.Size(291, 22)
        Me.TexHostSaliente.TabIndex = 1
        Me.TexHostSaliente.Text = "smtp.gmail.com"
        '
        'CheSSL
        '
        Me.CheSSL.AutoSize = True
        Me.CheSSL.Checked = True
        Me.CheSSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheSSL.ForeColor = System.Drawing.Color.Black
        Me.CheSSL.Location = New System.Drawing.Point(476, 32)
        Me.CheSSL.Name = "CheSSL"
        Me.CheSSL.Size = New System.Drawing.Size(105, 20)
        Me.CheSSL.TabIndex = 2
        Me.CheSSL.Text = "Habilitar SSL"
        Me.CheSSL.UseVisualStyleBackColor = True
        '
        'TexCorreoUsuario
        '
        Me.TexCorreoUsuario.Location = New System.Drawing.Point(165, 62)
        Me.TexCorreoUsuario.Margin = New System.Windows.Forms.Padding(4)
        Me.TexCorreoUsuario.Name = "TexCorreoUsuario"
        Me.TexCorreoUsuario.Size = New System.Drawing.Size(348, 22)
        Me.TexCorreoUsuario.TabIndex = 3
        Me.TexCorreoUsuario.Text = "cuenta.envio@correo.example"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(46, 62)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Cuenta de correo"
        '
        'TexCorreoClave
        '
        Me.TexCorreoClave.Location = New System.Drawing.Point(165, 92)
        Me.TexCorreoClave.Margin = New System.Windows.Forms.Padding(4)
        Me.TexCorreoClave.Name = "TexCorreoClave"
        Me.TexCorreoClave.Size = New System.Drawing.Size(132, 22)
        Me.TexCorreoClave.TabIndex = 4
        Me.TexCorreoClave.Text = "PASSWORD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(72, 95)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Clave correo"
        '
        'TexDe
        '
        Me.TexDe.Location = New System.Drawing.Point(165, 122)
        Me.TexDe.Margin = New System.Windows.Forms.Padding(4)
        Me.TexDe.Name = "TexDe"
        Me.TexDe.Size = New System.Drawing.Size(291, 22)
        Me.TexDe.TabIndex = 5
        Me.TexDe.Text = "cuenta.envio@correo.example"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(92, 185)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "ASUNTO"
        '
        'TexPara
        '
        Me.TexPara.Location = New System.Drawing.Point(165, 152)
        Me.TexPara.Margin = New System.Windows.Forms.Padding(4)
        Me.TexPara.Name = "TexPara"
        Me.TexPara.Size = New System.Drawing.Size(291, 22)
        Me.TexPara.TabIndex = 6
        Me.TexPara.Text = "destinatario@correo.example"
        '
        'TexAsunto
        '
        Me.TexAsunto.Location = New System.Drawing.Point(165, 182)
        Me.TexAsunto.Margin = New System.Windows.Forms.Padding(4)
        Me.TexAsunto.Name = "TexAsunto"
        Me.TexAsunto.Size = New System.Drawing.Size(432, 22)
        Me.TexAsunto.TabIndex = 7
        Me.TexAsunto.Text = "Prueba de envio"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(131, 125)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "De"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(120, 155)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Para"
        '
        'BtnProbarCorreo
        '
        Me.BtnProbarCorreo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProbarCorreo.Location = New System.Drawing.Point(12, 291)
        Me.BtnProbarCorreo.Name = "BtnProbarCorreo"
        Me.BtnProbarCorreo.Size = New System.Drawing.Size(209, 28)
        Me.BtnProbarCorreo.TabIndex = 8
        Me.BtnProbarCorreo.Text = "Probar Correo electronico"
        Me.BtnProbarCorreo.UseVisualStyleBackColor = True
        '
        'BtnSalvarConfiguracion
        '
        Me.BtnSalvarConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalvarConfiguracion.Location = New System.Drawing.Point(604, 291)
        Me.BtnSalvarConfiguracion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSalvarConfiguracion.Name = "BtnSalvarConfiguracion"
        Me.BtnSalvarConfiguracion.Size = New System.Drawing.Size(157, 28)
        Me.BtnSalvarConfiguracion.TabIndex = 9
        Me.BtnSalvarConfiguracion.Text = "Salvar configuración"
        Me.BtnSalvarConfiguracion.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Location = New System.Drawing.Point(436, 291)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(157, 28)
        Me.BtnCancelar.TabIndex = 10
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'FrmConfigurarCorreo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(771, 335)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnSalvarConfiguracion)
        Me.Controls.Add(Me.GroupCorreo)
        Me.Controls.Add(Me.BtnProbarCorreo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfigurarCorreo"
        Me.Text = "Configurar cuenta de Correo"
        Me.GroupCorreo.ResumeLayout(False)
        Me.GroupCorreo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupCorreo As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TexHostSaliente As System.Windows.Forms.TextBox
    Friend WithEvents CheSSL As System.Windows.Forms.CheckBox
    Friend WithEvents TexCorreoUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TexCorreoClave As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnProbarCorreo As System.Windows.Forms.Button
    Friend WithEvents TexDe As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TexPara As System.Windows.Forms.TextBox
    Friend WithEvents TexAsunto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnSalvarConfiguracion As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TexPuertoSaliente As System.Windows.Forms.TextBox
End Class
