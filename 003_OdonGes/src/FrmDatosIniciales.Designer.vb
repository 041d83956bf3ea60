<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatosIniciales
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatosIniciales))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabCorreo = New System.Windows.Forms.Label
        Me.TexCorreoE = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TexCP = New System.Windows.Forms.TextBox
        Me.TexLocalidad = New System.Windows.Forms.TextBox
        Me.TexDireccion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TexCIF = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TexEmpresa = New System.Windows.Forms.TextBox
        Me.BtnSiguiente = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkSalmon
        Me.Panel1.Controls.Add(Me.LabCorreo)
        Me.Panel1.Controls.Add(Me.TexCorreoE)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TexTelefono)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TexCP)
        Me.Panel1.Controls.Add(Me.TexLocalidad)
        Me.Panel1.Controls.Add(Me.TexDireccion)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TexCIF)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TexEmpresa)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(709, 382)
        Me.Panel1.TabIndex = 0
        '
        'LabCorreo
        '
        Me.LabCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCorreo.ForeColor = System.Drawing.Color.Yellow
        Me.LabCorreo.Location = New System.Drawing.Point(6, 142)
        Me.LabCorreo.Name = "LabCorreo"
        Me.LabCorreo.Size = New System.Drawing.Size(264, 16)
        Me.LabCorreo.TabIndex = 61
        Me.LabCorreo.Text = "Correo Eléctronico*"
        Me.LabCorreo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexCorreoE
        '
        Me.TexCorreoE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCorreoE.Location = New System.Drawing.Point(276, 139)
        Me.TexCorreoE.MaxLength = 40
        Me.TexCorreoE.Name = "TexCorreoE"
        Me.TexCorreoE.Size = New System.Drawing.Size(326, 22)
        Me.TexCorreoE.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Yellow
        Me.Label7.Location = New System.Drawing.Point(6, 357)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "* Dato necesario"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(88, 306)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Teléfonos de la consulta"
        '
        'TexTelefono
        '
        Me.TexTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTelefono.Location = New System.Drawing.Point(276, 303)
        Me.TexTelefono.MaxLength = 45
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(366, 22)
        Me.TexTelefono.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(112, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Localidad / Provincia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(164, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Código Póstal"
        '
        'TexCP
        '
        Me.TexCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCP.Location = New System.Drawing.Point(276, 221)
        Me.TexCP.MaxLength = 10
        Me.TexCP.Name = "TexCP"
        Me.TexCP.Size = New System.Drawing.Size(115, 22)
        Me.TexCP.TabIndex = 4
        '
        'TexLocalidad
        '
        Me.TexLocalidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexLocalidad.Location = New System.Drawing.Point(276, 262)
        Me.TexLocalidad.MaxLength = 45
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(366, 22)
        Me.TexLocalidad.TabIndex = 5
        '
        'TexDireccion
        '
        Me.TexDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDireccion.Location = New System.Drawing.Point(276, 180)
        Me.TexDireccion.MaxLength = 50
        Me.TexDireccion.Name = "TexDireccion"
        Me.TexDireccion.Size = New System.Drawing.Size(416, 22)
        Me.TexDireccion.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(92, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dirección de la consulta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(37, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(233, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "CIF Código Identificación Fiscal*"
        '
        'TexCIF
        '
        Me.TexCIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCIF.Location = New System.Drawing.Point(276, 98)
        Me.TexCIF.MaxLength = 10
        Me.TexCIF.Name = "TexCIF"
        Me.TexCIF.Size = New System.Drawing.Size(115, 22)
        Me.TexCIF.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(97, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nombre de la consulta*"
        '
        'TexEmpresa
        '
        Me.TexEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexEmpresa.Location = New System.Drawing.Point(276, 57)
        Me.TexEmpresa.MaxLength = 40
        Me.TexEmpresa.Name = "TexEmpresa"
        Me.TexEmpresa.Size = New System.Drawing.Size(366, 22)
        Me.TexEmpresa.TabIndex = 0
        '
        'BtnSiguiente
        '
        Me.BtnSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSiguiente.Image = CType(resources.GetObject("BtnSiguiente.Image"), System.Drawing.Image)
        Me.BtnSiguiente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSiguiente.Location = New System.Drawing.Point(607, 400)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(114, 39)
        Me.BtnSiguiente.TabIndex = 6
        Me.BtnSiguiente.Text = "Siguiente"
        Me.BtnSiguiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSiguiente.UseVisualStyleBackColor = True
        '
        'FrmDatosIniciales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 451)
        Me.Controls.Add(Me.BtnSiguiente)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDatosIniciales"
        Me.Text = "Datos Iniciales para configurar el programa"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TexDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TexCIF As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TexEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents BtnSiguiente As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabCorreo As System.Windows.Forms.Label
    Friend WithEvents TexCorreoE As System.Windows.Forms.TextBox
End Class
