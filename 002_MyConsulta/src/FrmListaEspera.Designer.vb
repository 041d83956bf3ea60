<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListaEspera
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListaEspera))
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CortarCitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiarCitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PegarCitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnularCitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.Location = New System.Drawing.Point(7, 49)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(671, 414)
        Me.DGV.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CortarCitaToolStripMenuItem, Me.CopiarCitaToolStripMenuItem, Me.PegarCitaToolStripMenuItem, Me.AnularCitaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 92)
        '
        'CortarCitaToolStripMenuItem
        '
        Me.CortarCitaToolStripMenuItem.Image = CType(resources.GetObject("CortarCitaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CortarCitaToolStripMenuItem.Name = "CortarCitaToolStripMenuItem"
        Me.CortarCitaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CortarCitaToolStripMenuItem.Text = "Cortar Reserva"
        '
        'CopiarCitaToolStripMenuItem
        '
        Me.CopiarCitaToolStripMenuItem.Image = CType(resources.GetObject("CopiarCitaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarCitaToolStripMenuItem.Name = "CopiarCitaToolStripMenuItem"
        Me.CopiarCitaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopiarCitaToolStripMenuItem.Text = "Copiar Reserva"
        '
        'PegarCitaToolStripMenuItem
        '
        Me.PegarCitaToolStripMenuItem.Image = CType(resources.GetObject("PegarCitaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PegarCitaToolStripMenuItem.Name = "PegarCitaToolStripMenuItem"
        Me.PegarCitaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PegarCitaToolStripMenuItem.Text = "Pegar Reserva"
        '
        'AnularCitaToolStripMenuItem
        '
        Me.AnularCitaToolStripMenuItem.Image = CType(resources.GetObject("AnularCitaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnularCitaToolStripMenuItem.Name = "AnularCitaToolStripMenuItem"
        Me.AnularCitaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AnularCitaToolStripMenuItem.Text = "Anular Reserva"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(591, 469)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Size = New System.Drawing.Size(87, 46)
        Me.BtnCerrar.TabIndex = 5
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 600
        '
        'FrmListaEspera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightCoral
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(684, 516)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(700, 1000)
        Me.Name = "FrmListaEspera"
        Me.Text = "Lista de Espera"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CortarCitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarCitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarCitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnularCitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
