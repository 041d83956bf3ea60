<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgendaBorrar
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
        Me.LabFecha = New System.Windows.Forms.Label
        Me.DTPfecha = New System.Windows.Forms.DateTimePicker
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabFecha
        '
        Me.LabFecha.AutoSize = True
        Me.LabFecha.Text = "Borrar las citas anteriores al día"
        Me.LabFecha.Location = New System.Drawing.Point(12, 18)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(260, 16)
        Me.LabFecha.TabIndex = 0
        '
        'DTPfecha
        '
        Me.DTPfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTPfecha.Location = New System.Drawing.Point(15, 44)
        Me.DTPfecha.Name = "DTPfecha"
        Me.DTPfecha.Size = New System.Drawing.Size(200, 22)
        Me.DTPfecha.TabIndex = 1
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Text = "Borrar"
        Me.BtnBorrar.Location = New System.Drawing.Point(110, 84)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(110, 36)
        Me.BtnBorrar.TabIndex = 2
        Me.BtnBorrar.UseVisualStyleBackColor = True
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.Location = New System.Drawing.Point(230, 84)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(110, 36)
        Me.BtnCerrar.TabIndex = 3
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'FrmAgendaBorrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 132)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.DTPfecha)
        Me.Controls.Add(Me.LabFecha)
        Me.CancelButton = Me.BtnCerrar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmAgendaBorrar"
        Me.Text = "Borrar citas antiguas de la agenda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents DTPfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
