<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintDGVopciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintDGVopciones))
        Me.cheLista = New System.Windows.Forms.CheckedListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.LabColumnasAimprimir = New System.Windows.Forms.Label
        Me.GrupoFilasAimprimir = New System.Windows.Forms.GroupBox
        Me.rbSoloSeleccion = New System.Windows.Forms.RadioButton
        Me.rbTodas = New System.Windows.Forms.RadioButton
        Me.Textitulo = New System.Windows.Forms.TextBox
        Me.Labtitulo = New System.Windows.Forms.Label
        Me.cheAjustarAnchoPagina = New System.Windows.Forms.CheckBox
        Me.BtnTodas = New System.Windows.Forms.Button
        Me.BtnNinguna = New System.Windows.Forms.Button
        Me.GrupoOrientacion = New System.Windows.Forms.GroupBox
        Me.RBapaisado = New System.Windows.Forms.RadioButton
        Me.RBvertical = New System.Windows.Forms.RadioButton
        Me.GrupoFilasAimprimir.SuspendLayout()
        Me.GrupoOrientacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'cheLista
        '
        Me.cheLista.CheckOnClick = True
        Me.cheLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheLista.FormattingEnabled = True
        Me.cheLista.Location = New System.Drawing.Point(13, 100)
        Me.cheLista.Margin = New System.Windows.Forms.Padding(4)
        Me.cheLista.Name = "cheLista"
        Me.cheLista.Size = New System.Drawing.Size(225, 344)
        Me.cheLista.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(291, 452)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.Size = New System.Drawing.Size(90, 48)
        Me.btnOK.TabIndex = 4
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(389, 454)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(90, 46)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'LabColumnasAimprimir
        '
        Me.LabColumnasAimprimir.AutoSize = True
        Me.LabColumnasAimprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabColumnasAimprimir.Location = New System.Drawing.Point(10, 80)
        Me.LabColumnasAimprimir.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabColumnasAimprimir.Name = "LabColumnasAimprimir"
        Me.LabColumnasAimprimir.Size = New System.Drawing.Size(129, 16)
        Me.LabColumnasAimprimir.TabIndex = 7
        Me.LabColumnasAimprimir.Text = "Columnas a imprimir"
        '
        'GrupoFilasAimprimir
        '
        Me.GrupoFilasAimprimir.Controls.Add(Me.rbSoloSeleccion)
        Me.GrupoFilasAimprimir.Controls.Add(Me.rbTodas)
        Me.GrupoFilasAimprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoFilasAimprimir.Location = New System.Drawing.Point(247, 93)
        Me.GrupoFilasAimprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.GrupoFilasAimprimir.Name = "GrupoFilasAimprimir"
        Me.GrupoFilasAimprimir.Padding = New System.Windows.Forms.Padding(4)
        Me.GrupoFilasAimprimir.Size = New System.Drawing.Size(229, 86)
        Me.GrupoFilasAimprimir.TabIndex = 8
        Me.GrupoFilasAimprimir.TabStop = False
        Me.GrupoFilasAimprimir.Text = "Filas a imprimir"
        '
        'rbSoloSeleccion
        '
        Me.rbSoloSeleccion.AutoSize = True
        Me.rbSoloSeleccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSoloSeleccion.Location = New System.Drawing.Point(26, 51)
        Me.rbSoloSeleccion.Margin = New System.Windows.Forms.Padding(4)
        Me.rbSoloSeleccion.Name = "rbSoloSeleccion"
        Me.rbSoloSeleccion.Size = New System.Drawing.Size(146, 20)
        Me.rbSoloSeleccion.TabIndex = 1
        Me.rbSoloSeleccion.TabStop = True
        Me.rbSoloSeleccion.Text = "Solo seleccionadas"
        Me.rbSoloSeleccion.UseVisualStyleBackColor = True
        '
        'rbTodas
        '
        Me.rbTodas.AutoSize = True
        Me.rbTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTodas.Location = New System.Drawing.Point(26, 23)
        Me.rbTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.rbTodas.Name = "rbTodas"
        Me.rbTodas.Size = New System.Drawing.Size(66, 20)
        Me.rbTodas.TabIndex = 0
        Me.rbTodas.TabStop = True
        Me.rbTodas.Text = "Todas"
        Me.rbTodas.UseVisualStyleBackColor = True
        '
        'Textitulo
        '
        Me.Textitulo.AcceptsReturn = True
        Me.Textitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textitulo.Location = New System.Drawing.Point(13, 29)
        Me.Textitulo.Margin = New System.Windows.Forms.Padding(4)
        Me.Textitulo.Multiline = True
        Me.Textitulo.Name = "Textitulo"
        Me.Textitulo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Textitulo.Size = New System.Drawing.Size(463, 44)
        Me.Textitulo.TabIndex = 10
        '
        'Labtitulo
        '
        Me.Labtitulo.AutoSize = True
        Me.Labtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labtitulo.Location = New System.Drawing.Point(10, 9)
        Me.Labtitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Labtitulo.Name = "Labtitulo"
        Me.Labtitulo.Size = New System.Drawing.Size(136, 16)
        Me.Labtitulo.TabIndex = 11
        Me.Labtitulo.Text = "Título de la impresión"
        '
        'cheAjustarAnchoPagina
        '
        Me.cheAjustarAnchoPagina.AutoSize = True
        Me.cheAjustarAnchoPagina.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cheAjustarAnchoPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheAjustarAnchoPagina.Location = New System.Drawing.Point(247, 201)
        Me.cheAjustarAnchoPagina.Margin = New System.Windows.Forms.Padding(4)
        Me.cheAjustarAnchoPagina.Name = "cheAjustarAnchoPagina"
        Me.cheAjustarAnchoPagina.Size = New System.Drawing.Size(206, 21)
        Me.cheAjustarAnchoPagina.TabIndex = 12
        Me.cheAjustarAnchoPagina.Text = "Ajustar al ancho de la página"
        Me.cheAjustarAnchoPagina.UseVisualStyleBackColor = True
        '
        'BtnTodas
        '
        Me.BtnTodas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTodas.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTodas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnTodas.Image = CType(resources.GetObject("BtnTodas.Image"), System.Drawing.Image)
        Me.BtnTodas.Location = New System.Drawing.Point(13, 452)
        Me.BtnTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTodas.Name = "BtnTodas"
        Me.BtnTodas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnTodas.Size = New System.Drawing.Size(67, 48)
        Me.BtnTodas.TabIndex = 13
        Me.BtnTodas.UseVisualStyleBackColor = False
        '
        'BtnNinguna
        '
        Me.BtnNinguna.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNinguna.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnNinguna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNinguna.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnNinguna.Image = CType(resources.GetObject("BtnNinguna.Image"), System.Drawing.Image)
        Me.BtnNinguna.Location = New System.Drawing.Point(88, 452)
        Me.BtnNinguna.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNinguna.Name = "BtnNinguna"
        Me.BtnNinguna.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnNinguna.Size = New System.Drawing.Size(67, 48)
        Me.BtnNinguna.TabIndex = 14
        Me.BtnNinguna.UseVisualStyleBackColor = False
        '
        'GrupoOrientacion
        '
        Me.GrupoOrientacion.Controls.Add(Me.RBapaisado)
        Me.GrupoOrientacion.Controls.Add(Me.RBvertical)
        Me.GrupoOrientacion.Location = New System.Drawing.Point(247, 257)
        Me.GrupoOrientacion.Name = "GrupoOrientacion"
        Me.GrupoOrientacion.Size = New System.Drawing.Size(229, 58)
        Me.GrupoOrientacion.TabIndex = 15
        Me.GrupoOrientacion.TabStop = False
        Me.GrupoOrientacion.Text = "Orientación"
        '
        'RBapaisado
        '
        Me.RBapaisado.AutoSize = True
        Me.RBapaisado.Location = New System.Drawing.Point(135, 22)
        Me.RBapaisado.Name = "RBapaisado"
        Me.RBapaisado.Size = New System.Drawing.Size(85, 20)
        Me.RBapaisado.TabIndex = 1
        Me.RBapaisado.Text = "Apaisado"
        Me.RBapaisado.UseVisualStyleBackColor = True
        '
        'RBvertical
        '
        Me.RBvertical.AutoSize = True
        Me.RBvertical.Checked = True
        Me.RBvertical.Location = New System.Drawing.Point(26, 22)
        Me.RBvertical.Name = "RBvertical"
        Me.RBvertical.Size = New System.Drawing.Size(71, 20)
        Me.RBvertical.TabIndex = 0
        Me.RBvertical.TabStop = True
        Me.RBvertical.Text = "Vertical"
        Me.RBvertical.UseVisualStyleBackColor = True
        '
        'FrmPrintDGVopciones
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(492, 506)
        Me.Controls.Add(Me.GrupoOrientacion)
        Me.Controls.Add(Me.BtnNinguna)
        Me.Controls.Add(Me.BtnTodas)
        Me.Controls.Add(Me.cheAjustarAnchoPagina)
        Me.Controls.Add(Me.Labtitulo)
        Me.Controls.Add(Me.Textitulo)
        Me.Controls.Add(Me.GrupoFilasAimprimir)
        Me.Controls.Add(Me.LabColumnasAimprimir)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cheLista)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmPrintDGVopciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones de impresión"
        Me.GrupoFilasAimprimir.ResumeLayout(False)
        Me.GrupoFilasAimprimir.PerformLayout()
        Me.GrupoOrientacion.ResumeLayout(False)
        Me.GrupoOrientacion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cheLista As System.Windows.Forms.CheckedListBox
    Protected WithEvents btnOK As System.Windows.Forms.Button
    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents LabColumnasAimprimir As System.Windows.Forms.Label
    Friend WithEvents GrupoFilasAimprimir As System.Windows.Forms.GroupBox
    Friend WithEvents rbTodas As System.Windows.Forms.RadioButton
    Friend WithEvents rbSoloSeleccion As System.Windows.Forms.RadioButton
    Friend WithEvents Textitulo As System.Windows.Forms.TextBox
    Friend WithEvents Labtitulo As System.Windows.Forms.Label
    Friend WithEvents cheAjustarAnchoPagina As System.Windows.Forms.CheckBox
    Protected WithEvents BtnTodas As System.Windows.Forms.Button
    Protected WithEvents BtnNinguna As System.Windows.Forms.Button
    Friend WithEvents GrupoOrientacion As System.Windows.Forms.GroupBox
    Friend WithEvents RBvertical As System.Windows.Forms.RadioButton
    Friend WithEvents RBapaisado As System.Windows.Forms.RadioButton
End Class
