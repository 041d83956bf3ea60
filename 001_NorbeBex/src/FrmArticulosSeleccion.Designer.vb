<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArticulosSeleccion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArticulosSeleccion))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.TexDetalle = New System.Windows.Forms.TextBox()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.TexBuscar = New System.Windows.Forms.TextBox()
        Me.LabDes = New System.Windows.Forms.Label()
        Me.PanCantidad = New System.Windows.Forms.Panel()
        Me.BtnCancelarCantidad = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnAceptarCantidad = New System.Windows.Forms.Button()
        Me.TexCantidad = New System.Windows.Forms.TextBox()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanCantidad.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(5, 42)
        Me.DGV.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(825, 390)
        Me.DGV.TabIndex = 4
        '
        'TexDetalle
        '
        Me.TexDetalle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TexDetalle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TexDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexDetalle.Location = New System.Drawing.Point(124, 436)
        Me.TexDetalle.Multiline = True
        Me.TexDetalle.Name = "TexDetalle"
        Me.TexDetalle.ReadOnly = True
        Me.TexDetalle.Size = New System.Drawing.Size(580, 45)
        Me.TexDetalle.TabIndex = 21
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnNuevo.FlatAppearance.BorderSize = 0
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnNuevo.Location = New System.Drawing.Point(5, 436)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(100, 45)
        Me.BtnNuevo.TabIndex = 22
        Me.BtnNuevo.Text = "Nuevo"
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(730, 436)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 45)
        Me.BtnCerrar.TabIndex = 8
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'TexBuscar
        '
        Me.TexBuscar.Location = New System.Drawing.Point(730, 10)
        Me.TexBuscar.Name = "TexBuscar"
        Me.TexBuscar.Size = New System.Drawing.Size(100, 22)
        Me.TexBuscar.TabIndex = 23
        '
        'LabDes
        '
        Me.LabDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabDes.Location = New System.Drawing.Point(141, 10)
        Me.LabDes.Name = "LabDes"
        Me.LabDes.Size = New System.Drawing.Size(583, 22)
        Me.LabDes.TabIndex = 24
        Me.LabDes.Text = "LabDes"
        Me.LabDes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanCantidad
        '
        Me.PanCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanCantidad.Controls.Add(Me.BtnCancelarCantidad)
        Me.PanCantidad.Controls.Add(Me.Label1)
        Me.PanCantidad.Controls.Add(Me.BtnAceptarCantidad)
        Me.PanCantidad.Controls.Add(Me.TexCantidad)
        Me.PanCantidad.Location = New System.Drawing.Point(316, 117)
        Me.PanCantidad.Name = "PanCantidad"
        Me.PanCantidad.Size = New System.Drawing.Size(408, 85)
        Me.PanCantidad.TabIndex = 25
        Me.PanCantidad.Visible = False
        '
        'BtnCancelarCantidad
        '
        Me.BtnCancelarCantidad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarCantidad.FlatAppearance.BorderSize = 0
        Me.BtnCancelarCantidad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarCantidad.Image = CType(resources.GetObject("BtnCancelarCantidad.Image"), System.Drawing.Image)
        Me.BtnCancelarCantidad.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarCantidad.Location = New System.Drawing.Point(299, 20)
        Me.BtnCancelarCantidad.Name = "BtnCancelarCantidad"
        Me.BtnCancelarCantidad.Size = New System.Drawing.Size(88, 45)
        Me.BtnCancelarCantidad.TabIndex = 25
        Me.BtnCancelarCantidad.Text = "Cancelar"
        Me.BtnCancelarCantidad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarCantidad.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Cantidad"
        '
        'BtnAceptarCantidad
        '
        Me.BtnAceptarCantidad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarCantidad.FlatAppearance.BorderSize = 0
        Me.BtnAceptarCantidad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarCantidad.Image = CType(resources.GetObject("BtnAceptarCantidad.Image"), System.Drawing.Image)
        Me.BtnAceptarCantidad.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarCantidad.Location = New System.Drawing.Point(155, 20)
        Me.BtnAceptarCantidad.Name = "BtnAceptarCantidad"
        Me.BtnAceptarCantidad.Size = New System.Drawing.Size(88, 45)
        Me.BtnAceptarCantidad.TabIndex = 23
        Me.BtnAceptarCantidad.Text = "Aceptar"
        Me.BtnAceptarCantidad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarCantidad.UseVisualStyleBackColor = False
        '
        'TexCantidad
        '
        Me.TexCantidad.Location = New System.Drawing.Point(81, 31)
        Me.TexCantidad.MaxLength = 5
        Me.TexCantidad.Name = "TexCantidad"
        Me.TexCantidad.Size = New System.Drawing.Size(68, 22)
        Me.TexCantidad.TabIndex = 0
        '
        'FrmArticulosSeleccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(834, 487)
        Me.Controls.Add(Me.PanCantidad)
        Me.Controls.Add(Me.LabDes)
        Me.Controls.Add(Me.TexBuscar)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.TexDetalle)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.DGV)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FrmArticulosSeleccion"
        Me.Text = "Articulos"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanCantidad.ResumeLayout(False)
        Me.PanCantidad.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents TexDetalle As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents LabDes As System.Windows.Forms.Label
    Friend WithEvents PanCantidad As System.Windows.Forms.Panel
    Friend WithEvents BtnAceptarCantidad As System.Windows.Forms.Button
    Friend WithEvents TexCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarCantidad As System.Windows.Forms.Button
End Class
