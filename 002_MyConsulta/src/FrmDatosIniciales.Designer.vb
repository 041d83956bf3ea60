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
        Me.LabDatoNecesario = New System.Windows.Forms.Label
        Me.LabTelefonosConsulta = New System.Windows.Forms.Label
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.LabLocalidadProvincia = New System.Windows.Forms.Label
        Me.LabCPconsulta = New System.Windows.Forms.Label
        Me.TexCP = New System.Windows.Forms.TextBox
        Me.TexLocalidad = New System.Windows.Forms.TextBox
        Me.TexDireccion = New System.Windows.Forms.TextBox
        Me.LabDireccionConsulta = New System.Windows.Forms.Label
        Me.LabCIF = New System.Windows.Forms.Label
        Me.TexCIF = New System.Windows.Forms.TextBox
        Me.LabNombreConsulta = New System.Windows.Forms.Label
        Me.TexEmpresa = New System.Windows.Forms.TextBox
        Me.BtnSiguiente = New System.Windows.Forms.Button
        Me.LabVerEjemplo = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkSalmon
        Me.Panel1.Controls.Add(Me.LabCorreo)
        Me.Panel1.Controls.Add(Me.TexCorreoE)
        Me.Panel1.Controls.Add(Me.LabDatoNecesario)
        Me.Panel1.Controls.Add(Me.LabTelefonosConsulta)
        Me.Panel1.Controls.Add(Me.TexTelefono)
        Me.Panel1.Controls.Add(Me.LabLocalidadProvincia)
        Me.Panel1.Controls.Add(Me.LabCPconsulta)
        Me.Panel1.Controls.Add(Me.TexCP)
        Me.Panel1.Controls.Add(Me.TexLocalidad)
        Me.Panel1.Controls.Add(Me.TexDireccion)
        Me.Panel1.Controls.Add(Me.LabDireccionConsulta)
        Me.Panel1.Controls.Add(Me.LabCIF)
        Me.Panel1.Controls.Add(Me.TexCIF)
        Me.Panel1.Controls.Add(Me.LabNombreConsulta)
        Me.Panel1.Controls.Add(Me.TexEmpresa)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(709, 396)
        Me.Panel1.TabIndex = 0
        '
        'LabCorreo
        '
        Me.LabCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCorreo.ForeColor = System.Drawing.Color.White
        Me.LabCorreo.Location = New System.Drawing.Point(6, 144)
        Me.LabCorreo.Name = "LabCorreo"
        Me.LabCorreo.Size = New System.Drawing.Size(264, 16)
        Me.LabCorreo.TabIndex = 57
        Me.LabCorreo.Text = "Correo Eléctronico*"
        Me.LabCorreo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexCorreoE
        '
        Me.TexCorreoE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCorreoE.Location = New System.Drawing.Point(276, 141)
        Me.TexCorreoE.MaxLength = 40
        Me.TexCorreoE.Name = "TexCorreoE"
        Me.TexCorreoE.Size = New System.Drawing.Size(326, 22)
        Me.TexCorreoE.TabIndex = 2
        '
        'LabDatoNecesario
        '
        Me.LabDatoNecesario.AutoSize = True
        Me.LabDatoNecesario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDatoNecesario.ForeColor = System.Drawing.Color.White
        Me.LabDatoNecesario.Location = New System.Drawing.Point(15, 369)
        Me.LabDatoNecesario.Name = "LabDatoNecesario"
        Me.LabDatoNecesario.Size = New System.Drawing.Size(124, 16)
        Me.LabDatoNecesario.TabIndex = 12
        Me.LabDatoNecesario.Text = "* Dato necesario"
        '
        'LabTelefonosConsulta
        '
        Me.LabTelefonosConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTelefonosConsulta.ForeColor = System.Drawing.Color.White
        Me.LabTelefonosConsulta.Location = New System.Drawing.Point(6, 312)
        Me.LabTelefonosConsulta.Name = "LabTelefonosConsulta"
        Me.LabTelefonosConsulta.Size = New System.Drawing.Size(264, 16)
        Me.LabTelefonosConsulta.TabIndex = 11
        Me.LabTelefonosConsulta.Text = "Teléfonos de la consulta"
        Me.LabTelefonosConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexTelefono
        '
        Me.TexTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTelefono.Location = New System.Drawing.Point(276, 309)
        Me.TexTelefono.MaxLength = 25
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(366, 22)
        Me.TexTelefono.TabIndex = 6
        '
        'LabLocalidadProvincia
        '
        Me.LabLocalidadProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLocalidadProvincia.ForeColor = System.Drawing.Color.White
        Me.LabLocalidadProvincia.Location = New System.Drawing.Point(6, 270)
        Me.LabLocalidadProvincia.Name = "LabLocalidadProvincia"
        Me.LabLocalidadProvincia.Size = New System.Drawing.Size(264, 16)
        Me.LabLocalidadProvincia.TabIndex = 9
        Me.LabLocalidadProvincia.Text = "Localidad / Provincia"
        Me.LabLocalidadProvincia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabCPconsulta
        '
        Me.LabCPconsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCPconsulta.ForeColor = System.Drawing.Color.White
        Me.LabCPconsulta.Location = New System.Drawing.Point(6, 228)
        Me.LabCPconsulta.Name = "LabCPconsulta"
        Me.LabCPconsulta.Size = New System.Drawing.Size(264, 16)
        Me.LabCPconsulta.TabIndex = 8
        Me.LabCPconsulta.Text = "Código Póstal"
        Me.LabCPconsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexCP
        '
        Me.TexCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCP.Location = New System.Drawing.Point(276, 225)
        Me.TexCP.MaxLength = 10
        Me.TexCP.Name = "TexCP"
        Me.TexCP.Size = New System.Drawing.Size(115, 22)
        Me.TexCP.TabIndex = 4
        '
        'TexLocalidad
        '
        Me.TexLocalidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexLocalidad.Location = New System.Drawing.Point(276, 267)
        Me.TexLocalidad.MaxLength = 45
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(366, 22)
        Me.TexLocalidad.TabIndex = 5
        '
        'TexDireccion
        '
        Me.TexDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDireccion.Location = New System.Drawing.Point(276, 183)
        Me.TexDireccion.MaxLength = 50
        Me.TexDireccion.Name = "TexDireccion"
        Me.TexDireccion.Size = New System.Drawing.Size(416, 22)
        Me.TexDireccion.TabIndex = 3
        '
        'LabDireccionConsulta
        '
        Me.LabDireccionConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDireccionConsulta.ForeColor = System.Drawing.Color.White
        Me.LabDireccionConsulta.Location = New System.Drawing.Point(6, 186)
        Me.LabDireccionConsulta.Name = "LabDireccionConsulta"
        Me.LabDireccionConsulta.Size = New System.Drawing.Size(264, 16)
        Me.LabDireccionConsulta.TabIndex = 4
        Me.LabDireccionConsulta.Text = "Dirección de la consulta"
        Me.LabDireccionConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabCIF
        '
        Me.LabCIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCIF.ForeColor = System.Drawing.Color.White
        Me.LabCIF.Location = New System.Drawing.Point(6, 104)
        Me.LabCIF.Name = "LabCIF"
        Me.LabCIF.Size = New System.Drawing.Size(264, 16)
        Me.LabCIF.TabIndex = 3
        Me.LabCIF.Text = "CIF Código Identificación Fiscal*"
        Me.LabCIF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexCIF
        '
        Me.TexCIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCIF.Location = New System.Drawing.Point(276, 99)
        Me.TexCIF.MaxLength = 10
        Me.TexCIF.Name = "TexCIF"
        Me.TexCIF.Size = New System.Drawing.Size(115, 22)
        Me.TexCIF.TabIndex = 1
        '
        'LabNombreConsulta
        '
        Me.LabNombreConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNombreConsulta.ForeColor = System.Drawing.Color.White
        Me.LabNombreConsulta.Location = New System.Drawing.Point(6, 60)
        Me.LabNombreConsulta.Name = "LabNombreConsulta"
        Me.LabNombreConsulta.Size = New System.Drawing.Size(264, 16)
        Me.LabNombreConsulta.TabIndex = 1
        Me.LabNombreConsulta.Text = "Nombre de la consulta*"
        Me.LabNombreConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.BtnSiguiente.Location = New System.Drawing.Point(609, 424)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(114, 39)
        Me.BtnSiguiente.TabIndex = 7
        Me.BtnSiguiente.Text = "Siguiente"
        Me.BtnSiguiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSiguiente.UseVisualStyleBackColor = True
        '
        'LabVerEjemplo
        '
        Me.LabVerEjemplo.AutoSize = True
        Me.LabVerEjemplo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabVerEjemplo.Location = New System.Drawing.Point(9, 435)
        Me.LabVerEjemplo.Name = "LabVerEjemplo"
        Me.LabVerEjemplo.Size = New System.Drawing.Size(92, 16)
        Me.LabVerEjemplo.TabIndex = 2
        Me.LabVerEjemplo.Text = "Ver ejemplo"
        '
        'FrmDatosIniciales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabVerEjemplo)
        Me.Controls.Add(Me.BtnSiguiente)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmDatosIniciales"
        Me.Text = "Datos Iniciales para configurar el programa"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TexDireccion As System.Windows.Forms.TextBox
    Friend WithEvents LabDireccionConsulta As System.Windows.Forms.Label
    Friend WithEvents LabCIF As System.Windows.Forms.Label
    Friend WithEvents TexCIF As System.Windows.Forms.TextBox
    Friend WithEvents LabNombreConsulta As System.Windows.Forms.Label
    Friend WithEvents TexEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents BtnSiguiente As System.Windows.Forms.Button
    Friend WithEvents LabTelefonosConsulta As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents LabLocalidadProvincia As System.Windows.Forms.Label
    Friend WithEvents LabCPconsulta As System.Windows.Forms.Label
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents LabDatoNecesario As System.Windows.Forms.Label
    Friend WithEvents LabVerEjemplo As System.Windows.Forms.Label
    Friend WithEvents LabCorreo As System.Windows.Forms.Label
    Friend WithEvents TexCorreoE As System.Windows.Forms.TextBox
End Class
