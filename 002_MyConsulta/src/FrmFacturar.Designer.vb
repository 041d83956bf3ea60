<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFacturar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFacturar))
        Me.LabLocalidad = New System.Windows.Forms.Label()
        Me.TexLocalidad = New System.Windows.Forms.TextBox()
        Me.LabProvincia = New System.Windows.Forms.Label()
        Me.TexProvincia = New System.Windows.Forms.TextBox()
        Me.LabCodigoPostal = New System.Windows.Forms.Label()
        Me.TexCpostal = New System.Windows.Forms.TextBox()
        Me.LabDireccion = New System.Windows.Forms.Label()
        Me.Texdireccion = New System.Windows.Forms.TextBox()
        Me.LabDNI = New System.Windows.Forms.Label()
        Me.TexNIF = New System.Windows.Forms.TextBox()
        Me.LabNombre = New System.Windows.Forms.Label()
        Me.TexNombre = New System.Windows.Forms.TextBox()
        Me.BtnFacturar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.LabDatosFactura = New System.Windows.Forms.Label()
        Me.LabTelefonos = New System.Windows.Forms.Label()
        Me.TexTelefono = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LabLocalidad
        '
        Me.LabLocalidad.AutoSize = True
        Me.LabLocalidad.Location = New System.Drawing.Point(31, 203)
        Me.LabLocalidad.Name = "LabLocalidad"
        Me.LabLocalidad.Size = New System.Drawing.Size(68, 16)
        Me.LabLocalidad.TabIndex = 39
        Me.LabLocalidad.Text = "Localidad"
        '
        'TexLocalidad
        '
        Me.TexLocalidad.Location = New System.Drawing.Point(34, 222)
        Me.TexLocalidad.MaxLength = 35
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(350, 22)
        Me.TexLocalidad.TabIndex = 4
        Me.TexLocalidad.Text = "LOCALIDAD"
        '
        'LabProvincia
        '
        Me.LabProvincia.AutoSize = True
        Me.LabProvincia.Location = New System.Drawing.Point(126, 247)
        Me.LabProvincia.Name = "LabProvincia"
        Me.LabProvincia.Size = New System.Drawing.Size(64, 16)
        Me.LabProvincia.TabIndex = 37
        Me.LabProvincia.Text = "Provincia"
        '
        'TexProvincia
        '
        Me.TexProvincia.Location = New System.Drawing.Point(119, 266)
        Me.TexProvincia.MaxLength = 25
        Me.TexProvincia.Name = "TexProvincia"
        Me.TexProvincia.Size = New System.Drawing.Size(250, 22)
        Me.TexProvincia.TabIndex = 6
        Me.TexProvincia.Text = "PROVINCIA"
        '
        'LabCodigoPostal
        '
        Me.LabCodigoPostal.AutoSize = True
        Me.LabCodigoPostal.Location = New System.Drawing.Point(37, 247)
        Me.LabCodigoPostal.Name = "LabCodigoPostal"
        Me.LabCodigoPostal.Size = New System.Drawing.Size(32, 16)
        Me.LabCodigoPostal.TabIndex = 35
        Me.LabCodigoPostal.Text = "C.P."
        '
        'TexCpostal
        '
        Me.TexCpostal.Location = New System.Drawing.Point(34, 266)
        Me.TexCpostal.MaxLength = 5
        Me.TexCpostal.Name = "TexCpostal"
        Me.TexCpostal.Size = New System.Drawing.Size(51, 22)
        Me.TexCpostal.TabIndex = 5
        Me.TexCpostal.Text = "35000"
        Me.TexCpostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabDireccion
        '
        Me.LabDireccion.AutoSize = True
        Me.LabDireccion.Location = New System.Drawing.Point(31, 159)
        Me.LabDireccion.Name = "LabDireccion"
        Me.LabDireccion.Size = New System.Drawing.Size(65, 16)
        Me.LabDireccion.TabIndex = 33
        Me.LabDireccion.Text = "Dirección"
        '
        'Texdireccion
        '
        Me.Texdireccion.Location = New System.Drawing.Point(34, 178)
        Me.Texdireccion.MaxLength = 45
        Me.Texdireccion.Name = "Texdireccion"
        Me.Texdireccion.Size = New System.Drawing.Size(450, 22)
        Me.Texdireccion.TabIndex = 3
        Me.Texdireccion.Text = "CALLE"
        '
        'LabDNI
        '
        Me.LabDNI.AutoSize = True
        Me.LabDNI.Location = New System.Drawing.Point(32, 65)
        Me.LabDNI.Name = "LabDNI"
        Me.LabDNI.Size = New System.Drawing.Size(40, 16)
        Me.LabDNI.TabIndex = 31
        Me.LabDNI.Text = "D.N.I."
        '
        'TexNIF
        '
        Me.TexNIF.Location = New System.Drawing.Point(35, 84)
        Me.TexNIF.MaxLength = 9
        Me.TexNIF.Name = "TexNIF"
        Me.TexNIF.Size = New System.Drawing.Size(87, 22)
        Me.TexNIF.TabIndex = 0
        Me.TexNIF.Text = "00000000T"
        '
        'LabNombre
        '
        Me.LabNombre.AutoSize = True
        Me.LabNombre.Location = New System.Drawing.Point(145, 65)
        Me.LabNombre.Name = "LabNombre"
        Me.LabNombre.Size = New System.Drawing.Size(127, 16)
        Me.LabNombre.TabIndex = 29
        Me.LabNombre.Text = "Apellidos y Nombre"
        '
        'TexNombre
        '
        Me.TexNombre.Location = New System.Drawing.Point(141, 84)
        Me.TexNombre.MaxLength = 45
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre.TabIndex = 1
        Me.TexNombre.Text = "APELLIDOS Y NOMBRE"
        '
        'BtnFacturar
        '
        Me.BtnFacturar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnFacturar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFacturar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFacturar.Image = CType(resources.GetObject("BtnFacturar.Image"), System.Drawing.Image)
        Me.BtnFacturar.Location = New System.Drawing.Point(419, 328)
        Me.BtnFacturar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFacturar.Name = "BtnFacturar"
        Me.BtnFacturar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnFacturar.Size = New System.Drawing.Size(194, 52)
        Me.BtnFacturar.TabIndex = 7
        Me.BtnFacturar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnFacturar.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(207, 328)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(194, 52)
        Me.BtnCerrar.TabIndex = 8
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'LabDatosFactura
        '
        Me.LabDatosFactura.AutoSize = True
        Me.LabDatosFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDatosFactura.Location = New System.Drawing.Point(30, 20)
        Me.LabDatosFactura.Name = "LabDatosFactura"
        Me.LabDatosFactura.Size = New System.Drawing.Size(199, 24)
        Me.LabDatosFactura.TabIndex = 42
        Me.LabDatosFactura.Text = "Datos para la factura"
        '
        'LabTelefonos
        '
        Me.LabTelefonos.AutoSize = True
        Me.LabTelefonos.Location = New System.Drawing.Point(32, 115)
        Me.LabTelefonos.Name = "LabTelefonos"
        Me.LabTelefonos.Size = New System.Drawing.Size(69, 16)
        Me.LabTelefonos.TabIndex = 44
        Me.LabTelefonos.Text = "Teléfonos"
        '
        'TexTelefono
        '
        Me.TexTelefono.Location = New System.Drawing.Point(35, 134)
        Me.TexTelefono.MaxLength = 40
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(400, 22)
        Me.TexTelefono.TabIndex = 2
        Me.TexTelefono.Text = "TELEFONOS"
        '
        'FrmFacturar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(626, 393)
        Me.Controls.Add(Me.LabTelefonos)
        Me.Controls.Add(Me.TexTelefono)
        Me.Controls.Add(Me.LabDatosFactura)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnFacturar)
        Me.Controls.Add(Me.LabLocalidad)
        Me.Controls.Add(Me.TexLocalidad)
        Me.Controls.Add(Me.LabProvincia)
        Me.Controls.Add(Me.TexProvincia)
        Me.Controls.Add(Me.LabCodigoPostal)
        Me.Controls.Add(Me.TexCpostal)
        Me.Controls.Add(Me.LabDireccion)
        Me.Controls.Add(Me.Texdireccion)
        Me.Controls.Add(Me.LabDNI)
        Me.Controls.Add(Me.TexNIF)
        Me.Controls.Add(Me.LabNombre)
        Me.Controls.Add(Me.TexNombre)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFacturar"
        Me.Text = "Facturar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabLocalidad As System.Windows.Forms.Label
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents LabProvincia As System.Windows.Forms.Label
    Friend WithEvents TexProvincia As System.Windows.Forms.TextBox
    Friend WithEvents LabCodigoPostal As System.Windows.Forms.Label
    Friend WithEvents TexCpostal As System.Windows.Forms.TextBox
    Friend WithEvents LabDireccion As System.Windows.Forms.Label
    Friend WithEvents Texdireccion As System.Windows.Forms.TextBox
    Friend WithEvents LabDNI As System.Windows.Forms.Label
    Friend WithEvents TexNIF As System.Windows.Forms.TextBox
    Friend WithEvents LabNombre As System.Windows.Forms.Label
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents BtnFacturar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LabDatosFactura As System.Windows.Forms.Label
    Friend WithEvents LabTelefonos As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox

End Class
