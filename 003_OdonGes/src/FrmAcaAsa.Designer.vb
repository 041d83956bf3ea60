<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAcaAsa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAcaAsa))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.BtnBorrarCita = New System.Windows.Forms.Button()
        Me.BtnCortar = New System.Windows.Forms.Button()
        Me.BtnCopiar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeColumns = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(12, 56)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersWidth = 36
        Me.DGV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(886, 285)
        Me.DGV.TabIndex = 81
        '
        'BtnBorrarCita
        '
        Me.BtnBorrarCita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarCita.Enabled = False
        Me.BtnBorrarCita.FlatAppearance.BorderSize = 0
        Me.BtnBorrarCita.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarCita.Image = CType(resources.GetObject("BtnBorrarCita.Image"), System.Drawing.Image)
        Me.BtnBorrarCita.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBorrarCita.Location = New System.Drawing.Point(13, 387)
        Me.BtnBorrarCita.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBorrarCita.Name = "BtnBorrarCita"
        Me.BtnBorrarCita.Size = New System.Drawing.Size(42, 42)
        Me.BtnBorrarCita.TabIndex = 82
        Me.BtnBorrarCita.TabStop = False
        Me.BtnBorrarCita.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBorrarCita.UseVisualStyleBackColor = False
        '
        'BtnCortar
        '
        Me.BtnCortar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCortar.Enabled = False
        Me.BtnCortar.FlatAppearance.BorderSize = 0
        Me.BtnCortar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCortar.Image = CType(resources.GetObject("BtnCortar.Image"), System.Drawing.Image)
        Me.BtnCortar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCortar.Location = New System.Drawing.Point(72, 387)
        Me.BtnCortar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCortar.Name = "BtnCortar"
        Me.BtnCortar.Size = New System.Drawing.Size(42, 42)
        Me.BtnCortar.TabIndex = 83
        Me.BtnCortar.TabStop = False
        Me.BtnCortar.Text = "                        "
        Me.BtnCortar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCortar.UseVisualStyleBackColor = False
        '
        'BtnCopiar
        '
        Me.BtnCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCopiar.Enabled = False
        Me.BtnCopiar.FlatAppearance.BorderSize = 0
        Me.BtnCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCopiar.Image = CType(resources.GetObject("BtnCopiar.Image"), System.Drawing.Image)
        Me.BtnCopiar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCopiar.Location = New System.Drawing.Point(131, 387)
        Me.BtnCopiar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCopiar.Name = "BtnCopiar"
        Me.BtnCopiar.Size = New System.Drawing.Size(42, 42)
        Me.BtnCopiar.TabIndex = 84
        Me.BtnCopiar.TabStop = False
        Me.BtnCopiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCopiar.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.White
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(860, 12)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(38, 38)
        Me.BtnCerrar.TabIndex = 85
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnImprimir.Location = New System.Drawing.Point(190, 387)
        Me.BtnImprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(42, 42)
        Me.BtnImprimir.TabIndex = 86
        Me.BtnImprimir.TabStop = False
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'FrmAcaAsa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(910, 442)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnCopiar)
        Me.Controls.Add(Me.BtnCortar)
        Me.Controls.Add(Me.BtnBorrarCita)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmAcaAsa"
        Me.Text = "Listado de pacientes que no acudieron a visita ni avisaron"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBorrarCita As System.Windows.Forms.Button
    Friend WithEvents BtnCortar As System.Windows.Forms.Button
    Friend WithEvents BtnCopiar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
End Class
