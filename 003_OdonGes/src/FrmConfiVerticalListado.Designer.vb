<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfiVerticalListado
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConfiVerticalListado))
    Me.DGV = New System.Windows.Forms.DataGridView()
    Me.LabSelec = New System.Windows.Forms.Label()
    Me.BtnBorrar = New System.Windows.Forms.Button()
    CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'DGV
    '
    Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV.Location = New System.Drawing.Point(2, 39)
    Me.DGV.Name = "DGV"
    Me.DGV.Size = New System.Drawing.Size(1149, 479)
    Me.DGV.TabIndex = 0
    '
    'LabSelec
    '
    Me.LabSelec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LabSelec.AutoSize = True
    Me.LabSelec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabSelec.ForeColor = System.Drawing.Color.Maroon
    Me.LabSelec.Location = New System.Drawing.Point(12, 9)
    Me.LabSelec.Name = "LabSelec"
    Me.LabSelec.Size = New System.Drawing.Size(16, 16)
    Me.LabSelec.TabIndex = 2
    Me.LabSelec.Text = "?"
    Me.LabSelec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'BtnBorrar
    '
    Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.BtnBorrar.Location = New System.Drawing.Point(1076, 6)
    Me.BtnBorrar.Name = "BtnBorrar"
    Me.BtnBorrar.Size = New System.Drawing.Size(75, 23)
    Me.BtnBorrar.TabIndex = 3
    Me.BtnBorrar.Text = "Borrar"
    Me.BtnBorrar.UseVisualStyleBackColor = True
    '
    'FrmConfiVerticalListado
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(1154, 520)
    Me.Controls.Add(Me.BtnBorrar)
    Me.Controls.Add(Me.LabSelec)
    Me.Controls.Add(Me.DGV)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.Name = "FrmConfiVerticalListado"
    Me.Text = "Configuración Vertical"
    CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents DGV As System.Windows.Forms.DataGridView
  Friend WithEvents LabSelec As System.Windows.Forms.Label
  Friend WithEvents BtnBorrar As System.Windows.Forms.Button
End Class
