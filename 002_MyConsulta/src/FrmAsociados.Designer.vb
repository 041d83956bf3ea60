<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAsociados
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAsociados))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.BtnAsociar = New System.Windows.Forms.Button()
        Me.PanNuevaAsociacion = New System.Windows.Forms.Panel()
        Me.BtnListaOpciones = New System.Windows.Forms.Button()
        Me.LabNuevaAsociacion = New System.Windows.Forms.Label()
        Me.LabRuta = New System.Windows.Forms.Label()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.TexDescripcion = New System.Windows.Forms.TextBox()
        Me.LabDescripcionArchivoAsociado = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnBorrar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicVer = New System.Windows.Forms.PictureBox()
        Me.LabPacientes = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanNuevaAsociacion.SuspendLayout()
        CType(Me.PicVer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(19, 50)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(640, 322)
        Me.DGV.TabIndex = 16
        '
        'BtnAsociar
        '
        Me.BtnAsociar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociar.FlatAppearance.BorderSize = 0
        Me.BtnAsociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAsociar.ForeColor = System.Drawing.Color.White
        Me.BtnAsociar.Image = CType(resources.GetObject("BtnAsociar.Image"), System.Drawing.Image)
        Me.BtnAsociar.Location = New System.Drawing.Point(36, 388)
        Me.BtnAsociar.Name = "BtnAsociar"
        Me.BtnAsociar.Size = New System.Drawing.Size(42, 42)
        Me.BtnAsociar.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.BtnAsociar, "Nueva asociación ")
        Me.BtnAsociar.UseVisualStyleBackColor = False
        '
        'PanNuevaAsociacion
        '
        Me.PanNuevaAsociacion.BackColor = System.Drawing.Color.PaleTurquoise
        Me.PanNuevaAsociacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanNuevaAsociacion.Controls.Add(Me.BtnListaOpciones)
        Me.PanNuevaAsociacion.Controls.Add(Me.LabNuevaAsociacion)
        Me.PanNuevaAsociacion.Controls.Add(Me.LabRuta)
        Me.PanNuevaAsociacion.Controls.Add(Me.BtnCancelar)
        Me.PanNuevaAsociacion.Controls.Add(Me.BtnAceptar)
        Me.PanNuevaAsociacion.Controls.Add(Me.TexDescripcion)
        Me.PanNuevaAsociacion.Controls.Add(Me.LabDescripcionArchivoAsociado)
        Me.PanNuevaAsociacion.Location = New System.Drawing.Point(12, 74)
        Me.PanNuevaAsociacion.Name = "PanNuevaAsociacion"
        Me.PanNuevaAsociacion.Size = New System.Drawing.Size(653, 251)
        Me.PanNuevaAsociacion.TabIndex = 26
        Me.PanNuevaAsociacion.Visible = False
        '
        'BtnListaOpciones
        '
        Me.BtnListaOpciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnListaOpciones.FlatAppearance.BorderSize = 0
        Me.BtnListaOpciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListaOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListaOpciones.ForeColor = System.Drawing.Color.White
        Me.BtnListaOpciones.Image = CType(resources.GetObject("BtnListaOpciones.Image"), System.Drawing.Image)
        Me.BtnListaOpciones.Location = New System.Drawing.Point(598, 59)
        Me.BtnListaOpciones.Name = "BtnListaOpciones"
        Me.BtnListaOpciones.Size = New System.Drawing.Size(42, 42)
        Me.BtnListaOpciones.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.BtnListaOpciones, "Eliminar la asociación")
        Me.BtnListaOpciones.UseVisualStyleBackColor = False
        '
        'LabNuevaAsociacion
        '
        Me.LabNuevaAsociacion.AutoSize = True
        Me.LabNuevaAsociacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNuevaAsociacion.Location = New System.Drawing.Point(40, 22)
        Me.LabNuevaAsociacion.Name = "LabNuevaAsociacion"
        Me.LabNuevaAsociacion.Size = New System.Drawing.Size(149, 20)
        Me.LabNuevaAsociacion.TabIndex = 31
        Me.LabNuevaAsociacion.Text = "Nueva asociación"
        '
        'LabRuta
        '
        Me.LabRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRuta.ForeColor = System.Drawing.Color.Gray
        Me.LabRuta.Location = New System.Drawing.Point(49, 108)
        Me.LabRuta.Name = "LabRuta"
        Me.LabRuta.Size = New System.Drawing.Size(536, 50)
        Me.LabRuta.TabIndex = 30
        Me.LabRuta.Text = "[Ruta al archivo]"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(427, 184)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelar.Size = New System.Drawing.Size(60, 40)
        Me.BtnCancelar.TabIndex = 29
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(556, 184)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnAceptar.Size = New System.Drawing.Size(60, 40)
        Me.BtnAceptar.TabIndex = 28
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'TexDescripcion
        '
        Me.TexDescripcion.Location = New System.Drawing.Point(52, 72)
        Me.TexDescripcion.MaxLength = 50
        Me.TexDescripcion.Name = "TexDescripcion"
        Me.TexDescripcion.Size = New System.Drawing.Size(533, 22)
        Me.TexDescripcion.TabIndex = 1
        '
        'LabDescripcionArchivoAsociado
        '
        Me.LabDescripcionArchivoAsociado.AutoSize = True
        Me.LabDescripcionArchivoAsociado.Location = New System.Drawing.Point(49, 53)
        Me.LabDescripcionArchivoAsociado.Name = "LabDescripcionArchivoAsociado"
        Me.LabDescripcionArchivoAsociado.Size = New System.Drawing.Size(209, 16)
        Me.LabDescripcionArchivoAsociado.TabIndex = 0
        Me.LabDescripcionArchivoAsociado.Text = "Descripción del archivo asociado"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrar.ForeColor = System.Drawing.Color.White
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(100, 388)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(42, 42)
        Me.BtnBorrar.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.BtnBorrar, "Eliminar la asociación")
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'PicVer
        '
        Me.PicVer.Image = CType(resources.GetObject("PicVer.Image"), System.Drawing.Image)
        Me.PicVer.Location = New System.Drawing.Point(0, 0)
        Me.PicVer.Name = "PicVer"
        Me.PicVer.Size = New System.Drawing.Size(21, 19)
        Me.PicVer.TabIndex = 28
        Me.PicVer.TabStop = False
        Me.PicVer.Visible = False
        '
        'LabPacientes
        '
        Me.LabPacientes.AutoSize = True
        Me.LabPacientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPacientes.ForeColor = System.Drawing.Color.White
        Me.LabPacientes.Location = New System.Drawing.Point(32, 16)
        Me.LabPacientes.Name = "LabPacientes"
        Me.LabPacientes.Size = New System.Drawing.Size(89, 20)
        Me.LabPacientes.TabIndex = 29
        Me.LabPacientes.Text = "[Paciente]"
        '
        'FrmAsociados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(684, 442)
        Me.Controls.Add(Me.PanNuevaAsociacion)
        Me.Controls.Add(Me.LabPacientes)
        Me.Controls.Add(Me.PicVer)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.BtnAsociar)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(700, 1080)
        Me.MinimizeBox = False
        Me.Name = "FrmAsociados"
        Me.Text = "Archivos Asociados"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanNuevaAsociacion.ResumeLayout(False)
        Me.PanNuevaAsociacion.PerformLayout()
        CType(Me.PicVer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAsociar As System.Windows.Forms.Button
    Friend WithEvents PanNuevaAsociacion As System.Windows.Forms.Panel
    Friend WithEvents TexDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents LabDescripcionArchivoAsociado As System.Windows.Forms.Label
    Friend WithEvents LabNuevaAsociacion As System.Windows.Forms.Label
    Friend WithEvents LabRuta As System.Windows.Forms.Label
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnListaOpciones As System.Windows.Forms.Button
    Friend WithEvents PicVer As System.Windows.Forms.PictureBox
    Friend WithEvents LabPacientes As System.Windows.Forms.Label
End Class
