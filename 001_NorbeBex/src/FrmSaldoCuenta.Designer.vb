<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSaldoCuenta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSaldoCuenta))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.LabImporte = New System.Windows.Forms.Label
        Me.LabAbonado = New System.Windows.Forms.Label
        Me.LabPendiente = New System.Windows.Forms.Label
        Me.DGVmov = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabSaldoAnterior = New System.Windows.Forms.Label
        Me.LabAcuenta = New System.Windows.Forms.Label
        Me.BtnImprimir = New System.Windows.Forms.Button
        Me.BtnCopiarPP = New System.Windows.Forms.Button
        Me.BtnRefrescar = New System.Windows.Forms.Button
        CType(Me.DGVmov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(973, 3)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(40, 40)
        Me.BtnCerrar.TabIndex = 27
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'LabImporte
        '
        Me.LabImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabImporte.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabImporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabImporte.ForeColor = System.Drawing.Color.Black
        Me.LabImporte.Location = New System.Drawing.Point(472, 493)
        Me.LabImporte.Name = "LabImporte"
        Me.LabImporte.Size = New System.Drawing.Size(100, 22)
        Me.LabImporte.TabIndex = 29
        Me.LabImporte.Text = "0,00"
        Me.LabImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabAbonado
        '
        Me.LabAbonado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAbonado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabAbonado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAbonado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAbonado.ForeColor = System.Drawing.Color.Black
        Me.LabAbonado.Location = New System.Drawing.Point(689, 493)
        Me.LabAbonado.Name = "LabAbonado"
        Me.LabAbonado.Size = New System.Drawing.Size(100, 22)
        Me.LabAbonado.TabIndex = 30
        Me.LabAbonado.Text = "0,00"
        Me.LabAbonado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabPendiente
        '
        Me.LabPendiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPendiente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabPendiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPendiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPendiente.ForeColor = System.Drawing.Color.Black
        Me.LabPendiente.Location = New System.Drawing.Point(899, 493)
        Me.LabPendiente.Name = "LabPendiente"
        Me.LabPendiente.Size = New System.Drawing.Size(100, 22)
        Me.LabPendiente.TabIndex = 31
        Me.LabPendiente.Text = "0,00"
        Me.LabPendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGVmov
        '
        Me.DGVmov.AllowUserToAddRows = False
        Me.DGVmov.AllowUserToDeleteRows = False
        Me.DGVmov.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGVmov.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVmov.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVmov.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVmov.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVmov.EnableHeadersVisualStyles = False
        Me.DGVmov.Location = New System.Drawing.Point(8, 49)
        Me.DGVmov.Name = "DGVmov"
        Me.DGVmov.ReadOnly = True
        Me.DGVmov.RowHeadersWidth = 35
        Me.DGVmov.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window
        Me.DGVmov.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DGVmov.Size = New System.Drawing.Size(999, 435)
        Me.DGVmov.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(353, 496)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Total facturado"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(615, 496)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Cobrado"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(815, 496)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Pendiente"
        '
        'LabSaldoAnterior
        '
        Me.LabSaldoAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabSaldoAnterior.AutoSize = True
        Me.LabSaldoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaldoAnterior.Location = New System.Drawing.Point(511, 3)
        Me.LabSaldoAnterior.Name = "LabSaldoAnterior"
        Me.LabSaldoAnterior.Size = New System.Drawing.Size(106, 16)
        Me.LabSaldoAnterior.TabIndex = 37
        Me.LabSaldoAnterior.Text = "Saldo anterior"
        Me.LabSaldoAnterior.Visible = False
        '
        'LabAcuenta
        '
        Me.LabAcuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabAcuenta.AutoSize = True
        Me.LabAcuenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAcuenta.ForeColor = System.Drawing.Color.Lime
        Me.LabAcuenta.Location = New System.Drawing.Point(12, 499)
        Me.LabAcuenta.Name = "LabAcuenta"
        Me.LabAcuenta.Size = New System.Drawing.Size(126, 16)
        Me.LabAcuenta.TabIndex = 38
        Me.LabAcuenta.Text = "A cuenta sin usar"
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(922, 3)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Size = New System.Drawing.Size(40, 40)
        Me.BtnImprimir.TabIndex = 63
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'BtnCopiarPP
        '
        Me.BtnCopiarPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCopiarPP.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCopiarPP.FlatAppearance.BorderSize = 0
        Me.BtnCopiarPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCopiarPP.Image = CType(resources.GetObject("BtnCopiarPP.Image"), System.Drawing.Image)
        Me.BtnCopiarPP.Location = New System.Drawing.Point(865, 3)
        Me.BtnCopiarPP.Name = "BtnCopiarPP"
        Me.BtnCopiarPP.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCopiarPP.Size = New System.Drawing.Size(40, 40)
        Me.BtnCopiarPP.TabIndex = 64
        Me.BtnCopiarPP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCopiarPP.UseVisualStyleBackColor = False
        '
        'BtnRefrescar
        '
        Me.BtnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRefrescar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnRefrescar.FlatAppearance.BorderSize = 0
        Me.BtnRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRefrescar.Image = CType(resources.GetObject("BtnRefrescar.Image"), System.Drawing.Image)
        Me.BtnRefrescar.Location = New System.Drawing.Point(808, 3)
        Me.BtnRefrescar.Name = "BtnRefrescar"
        Me.BtnRefrescar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnRefrescar.Size = New System.Drawing.Size(40, 40)
        Me.BtnRefrescar.TabIndex = 65
        Me.BtnRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRefrescar.UseVisualStyleBackColor = False
        '
        'FrmSaldoCuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(1015, 524)
        Me.Controls.Add(Me.BtnRefrescar)
        Me.Controls.Add(Me.BtnCopiarPP)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.LabAcuenta)
        Me.Controls.Add(Me.LabSaldoAnterior)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DGVmov)
        Me.Controls.Add(Me.LabPendiente)
        Me.Controls.Add(Me.LabAbonado)
        Me.Controls.Add(Me.LabImporte)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSaldoCuenta"
        Me.Text = "Saldo Paciente"
        CType(Me.DGVmov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LabImporte As System.Windows.Forms.Label
    Friend WithEvents LabAbonado As System.Windows.Forms.Label
    Friend WithEvents LabPendiente As System.Windows.Forms.Label
    Friend WithEvents DGVmov As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabSaldoAnterior As System.Windows.Forms.Label
    Friend WithEvents LabAcuenta As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCopiarPP As System.Windows.Forms.Button
    Friend WithEvents BtnRefrescar As System.Windows.Forms.Button
End Class
