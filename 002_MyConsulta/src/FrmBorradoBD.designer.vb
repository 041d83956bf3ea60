<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBorradoBD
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
        Me.BtnBorrarAgenda_Citacion = New System.Windows.Forms.Button
        Me.BtnBorrarPacientes = New System.Windows.Forms.Button
        Me.BtnBorra_Opciones_predefinidas = New System.Windows.Forms.Button
        Me.BtnBorrarmedicamentos = New System.Windows.Forms.Button
        Me.BtnBorrarConf = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtnBorrarAgenda_Citacion
        '
        Me.BtnBorrarAgenda_Citacion.Location = New System.Drawing.Point(12, 21)
        Me.BtnBorrarAgenda_Citacion.Name = "BtnBorrarAgenda_Citacion"
        Me.BtnBorrarAgenda_Citacion.Size = New System.Drawing.Size(355, 30)
        Me.BtnBorrarAgenda_Citacion.TabIndex = 0
        Me.BtnBorrarAgenda_Citacion.Text = "Borrar Agenda Citacion"
        Me.BtnBorrarAgenda_Citacion.UseVisualStyleBackColor = True
        '
        'BtnBorrarPacientes
        '
        Me.BtnBorrarPacientes.Location = New System.Drawing.Point(12, 57)
        Me.BtnBorrarPacientes.Name = "BtnBorrarPacientes"
        Me.BtnBorrarPacientes.Size = New System.Drawing.Size(355, 30)
        Me.BtnBorrarPacientes.TabIndex = 1
        Me.BtnBorrarPacientes.Text = "Borrar Pacientes"
        Me.BtnBorrarPacientes.UseVisualStyleBackColor = True
        '
        'BtnBorra_Opciones_predefinidas
        '
        Me.BtnBorra_Opciones_predefinidas.Location = New System.Drawing.Point(12, 93)
        Me.BtnBorra_Opciones_predefinidas.Name = "BtnBorra_Opciones_predefinidas"
        Me.BtnBorra_Opciones_predefinidas.Size = New System.Drawing.Size(355, 30)
        Me.BtnBorra_Opciones_predefinidas.TabIndex = 2
        Me.BtnBorra_Opciones_predefinidas.Text = "Borrar Opciones Predefinidas"
        Me.BtnBorra_Opciones_predefinidas.UseVisualStyleBackColor = True
        '
        'BtnBorrarmedicamentos
        '
        Me.BtnBorrarmedicamentos.Location = New System.Drawing.Point(13, 129)
        Me.BtnBorrarmedicamentos.Name = "BtnBorrarmedicamentos"
        Me.BtnBorrarmedicamentos.Size = New System.Drawing.Size(355, 30)
        Me.BtnBorrarmedicamentos.TabIndex = 3
        Me.BtnBorrarmedicamentos.Text = "Borrar Medicamentos"
        Me.BtnBorrarmedicamentos.UseVisualStyleBackColor = True
        '
        'BtnBorrarConf
        '
        Me.BtnBorrarConf.Location = New System.Drawing.Point(12, 165)
        Me.BtnBorrarConf.Name = "BtnBorrarConf"
        Me.BtnBorrarConf.Size = New System.Drawing.Size(355, 30)
        Me.BtnBorrarConf.TabIndex = 4
        Me.BtnBorrarConf.Text = "Borrar Configuracion"
        Me.BtnBorrarConf.UseVisualStyleBackColor = True
        '
        'FrmBorradoBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 322)
        Me.Controls.Add(Me.BtnBorrarConf)
        Me.Controls.Add(Me.BtnBorrarmedicamentos)
        Me.Controls.Add(Me.BtnBorra_Opciones_predefinidas)
        Me.Controls.Add(Me.BtnBorrarPacientes)
        Me.Controls.Add(Me.BtnBorrarAgenda_Citacion)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmBorradoBD"
        Me.Text = "FrmBorradoBD"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnBorrarAgenda_Citacion As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarPacientes As System.Windows.Forms.Button
    Friend WithEvents BtnBorra_Opciones_predefinidas As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarmedicamentos As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarConf As System.Windows.Forms.Button
End Class
