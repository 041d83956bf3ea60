<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClave))
        Me.LisUsuarios = New System.Windows.Forms.ListBox
        Me.Texclave = New System.Windows.Forms.TextBox
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.LabClave = New System.Windows.Forms.Label
        Me.LabUsuarios = New System.Windows.Forms.Label
        Me.LabUsuario = New System.Windows.Forms.Label
        Me.TexUsuario = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LisUsuarios
        '
        Me.LisUsuarios.FormattingEnabled = True
        Me.LisUsuarios.ItemHeight = 16
        Me.LisUsuarios.Location = New System.Drawing.Point(25, 55)
        Me.LisUsuarios.Name = "LisUsuarios"
        Me.LisUsuarios.Size = New System.Drawing.Size(415, 260)
        Me.LisUsuarios.TabIndex = 0
        '
        'Texclave
        '
        Me.Texclave.Location = New System.Drawing.Point(100, 389)
        Me.Texclave.Name = "Texclave"
        Me.Texclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Texclave.Size = New System.Drawing.Size(214, 22)
        Me.Texclave.TabIndex = 1
        '
        'BtnCancelar
        '
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(340, 385)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(100, 42)
        Me.BtnCancelar.TabIndex = 3
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(340, 335)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(100, 42)
        Me.BtnAceptar.TabIndex = 2
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'LabClave
        '
        Me.LabClave.BackColor = System.Drawing.Color.SteelBlue
        Me.LabClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabClave.ForeColor = System.Drawing.Color.White
        Me.LabClave.Location = New System.Drawing.Point(10, 68)
        Me.LabClave.Name = "LabClave"
        Me.LabClave.Size = New System.Drawing.Size(87, 16)
        Me.LabClave.TabIndex = 4
        Me.LabClave.Text = "Contraseña"
        '
        'LabUsuarios
        '
        Me.LabUsuarios.AutoSize = True
        Me.LabUsuarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUsuarios.Location = New System.Drawing.Point(24, 36)
        Me.LabUsuarios.Name = "LabUsuarios"
        Me.LabUsuarios.Size = New System.Drawing.Size(70, 16)
        Me.LabUsuarios.TabIndex = 5
        Me.LabUsuarios.Text = "Usuarios"
        '
        'LabUsuario
        '
        Me.LabUsuario.BackColor = System.Drawing.Color.SteelBlue
        Me.LabUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUsuario.ForeColor = System.Drawing.Color.White
        Me.LabUsuario.Location = New System.Drawing.Point(15, 33)
        Me.LabUsuario.Name = "LabUsuario"
        Me.LabUsuario.Size = New System.Drawing.Size(82, 16)
        Me.LabUsuario.TabIndex = 7
        Me.LabUsuario.Text = "Usuario"
        Me.LabUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexUsuario
        '
        Me.TexUsuario.Location = New System.Drawing.Point(100, 354)
        Me.TexUsuario.Name = "TexUsuario"
        Me.TexUsuario.ReadOnly = True
        Me.TexUsuario.Size = New System.Drawing.Size(214, 22)
        Me.TexUsuario.TabIndex = 8
        Me.TexUsuario.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.LabUsuario)
        Me.Panel1.Controls.Add(Me.LabClave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 324)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(461, 108)
        Me.Panel1.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(190, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'FrmClave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(461, 432)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TexUsuario)
        Me.Controls.Add(Me.LabUsuarios)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.Texclave)
        Me.Controls.Add(Me.LisUsuarios)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmClave"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LisUsuarios As System.Windows.Forms.ListBox
    Friend WithEvents Texclave As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents LabClave As System.Windows.Forms.Label
    Friend WithEvents LabUsuarios As System.Windows.Forms.Label
    Friend WithEvents LabUsuario As System.Windows.Forms.Label
    Friend WithEvents TexUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
