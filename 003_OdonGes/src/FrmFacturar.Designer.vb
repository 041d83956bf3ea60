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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFacturar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label11 = New System.Windows.Forms.Label
        Me.TexLocalidad = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TexProvincia = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TexCpostal = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Texdireccion = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TexNIF = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TexNombre = New System.Windows.Forms.TextBox
        Me.BtnFacturar = New System.Windows.Forms.Button
        Me.LabTitulo = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LabMsg = New System.Windows.Forms.Label
        Me.Timer2Sgs = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.labTotal = New System.Windows.Forms.Label
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TexExtras = New System.Windows.Forms.TextBox
        Me.PanPC = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.BtnAceptarPC = New System.Windows.Forms.Button
        Me.LabTratamiento = New System.Windows.Forms.Label
        Me.TexPC = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TexDto = New System.Windows.Forms.TextBox
        Me.LabSubTotal = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LabUnMomento = New System.Windows.Forms.Label
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanPC.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(487, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 16)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Localidad"
        '
        'TexLocalidad
        '
        Me.TexLocalidad.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexLocalidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexLocalidad.Location = New System.Drawing.Point(490, 136)
        Me.TexLocalidad.MaxLength = 35
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.ReadOnly = True
        Me.TexLocalidad.Size = New System.Drawing.Size(350, 22)
        Me.TexLocalidad.TabIndex = 4
        Me.TexLocalidad.Text = "LOCALIDAD"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(100, 173)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Provincia"
        '
        'TexProvincia
        '
        Me.TexProvincia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexProvincia.Location = New System.Drawing.Point(103, 192)
        Me.TexProvincia.MaxLength = 25
        Me.TexProvincia.Name = "TexProvincia"
        Me.TexProvincia.ReadOnly = True
        Me.TexProvincia.Size = New System.Drawing.Size(250, 22)
        Me.TexProvincia.TabIndex = 6
        Me.TexProvincia.Text = "PROVINCIA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(32, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 16)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "C.Postal"
        '
        'TexCpostal
        '
        Me.TexCpostal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexCpostal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCpostal.Location = New System.Drawing.Point(29, 192)
        Me.TexCpostal.MaxLength = 5
        Me.TexCpostal.Name = "TexCpostal"
        Me.TexCpostal.ReadOnly = True
        Me.TexCpostal.Size = New System.Drawing.Size(51, 22)
        Me.TexCpostal.TabIndex = 5
        Me.TexCpostal.Text = "35000"
        Me.TexCpostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(31, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 16)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Dirección"
        '
        'Texdireccion
        '
        Me.Texdireccion.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Texdireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Texdireccion.Location = New System.Drawing.Point(34, 136)
        Me.Texdireccion.MaxLength = 45
        Me.Texdireccion.Name = "Texdireccion"
        Me.Texdireccion.ReadOnly = True
        Me.Texdireccion.Size = New System.Drawing.Size(450, 22)
        Me.Texdireccion.TabIndex = 3
        Me.Texdireccion.Text = "CALLE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(32, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "N.I.F."
        '
        'TexNIF
        '
        Me.TexNIF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexNIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNIF.Location = New System.Drawing.Point(35, 84)
        Me.TexNIF.MaxLength = 9
        Me.TexNIF.Name = "TexNIF"
        Me.TexNIF.ReadOnly = True
        Me.TexNIF.Size = New System.Drawing.Size(87, 22)
        Me.TexNIF.TabIndex = 0
        Me.TexNIF.Text = "12345678Z"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(145, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Apellidos y Nombre"
        '
        'TexNombre
        '
        Me.TexNombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNombre.Location = New System.Drawing.Point(141, 84)
        Me.TexNombre.MaxLength = 45
        Me.TexNombre.Name = "TexNombre"
        Me.TexNombre.ReadOnly = True
        Me.TexNombre.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre.TabIndex = 1
        Me.TexNombre.Text = "APELLIDOS Y NOMBRE"
        '
        'BtnFacturar
        '
        Me.BtnFacturar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnFacturar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnFacturar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnFacturar.FlatAppearance.BorderSize = 0
        Me.BtnFacturar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFacturar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFacturar.Image = CType(resources.GetObject("BtnFacturar.Image"), System.Drawing.Image)
        Me.BtnFacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFacturar.Location = New System.Drawing.Point(795, 509)
        Me.BtnFacturar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFacturar.Name = "BtnFacturar"
        Me.BtnFacturar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnFacturar.Size = New System.Drawing.Size(145, 52)
        Me.BtnFacturar.TabIndex = 7
        Me.BtnFacturar.Text = "Facturar"
        Me.BtnFacturar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnFacturar.UseVisualStyleBackColor = False
        '
        'LabTitulo
        '
        Me.LabTitulo.AutoSize = True
        Me.LabTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitulo.ForeColor = System.Drawing.Color.White
        Me.LabTitulo.Location = New System.Drawing.Point(30, 20)
        Me.LabTitulo.Name = "LabTitulo"
        Me.LabTitulo.Size = New System.Drawing.Size(333, 24)
        Me.LabTitulo.TabIndex = 42
        Me.LabTitulo.Text = "Datos para la factura / presupuesto"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(594, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 16)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Teléfonos"
        '
        'TexTelefono
        '
        Me.TexTelefono.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TexTelefono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexTelefono.Location = New System.Drawing.Point(597, 84)
        Me.TexTelefono.MaxLength = 40
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.ReadOnly = True
        Me.TexTelefono.Size = New System.Drawing.Size(319, 22)
        Me.TexTelefono.TabIndex = 2
        Me.TexTelefono.Text = "TELEFONOS"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeColumns = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(29, 245)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGV.RowHeadersWidth = 35
        Me.DGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(749, 288)
        Me.DGV.TabIndex = 54
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabMsg.Location = New System.Drawing.Point(874, 173)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(67, 16)
        Me.LabMsg.TabIndex = 55
        Me.LabMsg.Text = "Mensaje"
        '
        'Timer2Sgs
        '
        Me.Timer2Sgs.Interval = 2000
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(627, 539)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Total"
        '
        'labTotal
        '
        Me.labTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labTotal.BackColor = System.Drawing.Color.White
        Me.labTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTotal.Location = New System.Drawing.Point(674, 538)
        Me.labTotal.Name = "labTotal"
        Me.labTotal.Size = New System.Drawing.Size(104, 23)
        Me.labTotal.TabIndex = 57
        Me.labTotal.Text = "0"
        Me.labTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(916, 4)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(32, 32)
        Me.BtnCerrar.TabIndex = 58
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(366, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(444, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Linea extra (Sale en la impresión en la parte superior, debajo del nombre)"
        '
        'TexExtras
        '
        Me.TexExtras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexExtras.Location = New System.Drawing.Point(359, 192)
        Me.TexExtras.MaxLength = 25
        Me.TexExtras.Name = "TexExtras"
        Me.TexExtras.Size = New System.Drawing.Size(481, 22)
        Me.TexExtras.TabIndex = 60
        '
        'PanPC
        '
        Me.PanPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanPC.Controls.Add(Me.Label4)
        Me.PanPC.Controls.Add(Me.BtnAceptarPC)
        Me.PanPC.Controls.Add(Me.LabTratamiento)
        Me.PanPC.Controls.Add(Me.TexPC)
        Me.PanPC.Controls.Add(Me.Label6)
        Me.PanPC.Location = New System.Drawing.Point(35, 296)
        Me.PanPC.Name = "PanPC"
        Me.PanPC.Size = New System.Drawing.Size(646, 204)
        Me.PanPC.TabIndex = 61
        Me.PanPC.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(305, 16)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Pone 0 si el tratamiento no conlleva costo material"
        '
        'BtnAceptarPC
        '
        Me.BtnAceptarPC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnAceptarPC.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnAceptarPC.FlatAppearance.BorderSize = 0
        Me.BtnAceptarPC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarPC.Image = CType(resources.GetObject("BtnAceptarPC.Image"), System.Drawing.Image)
        Me.BtnAceptarPC.Location = New System.Drawing.Point(513, 102)
        Me.BtnAceptarPC.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarPC.Name = "BtnAceptarPC"
        Me.BtnAceptarPC.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarPC.Size = New System.Drawing.Size(73, 40)
        Me.BtnAceptarPC.TabIndex = 46
        Me.BtnAceptarPC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAceptarPC.UseVisualStyleBackColor = False
        '
        'LabTratamiento
        '
        Me.LabTratamiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTratamiento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabTratamiento.Location = New System.Drawing.Point(18, 110)
        Me.LabTratamiento.Name = "LabTratamiento"
        Me.LabTratamiento.Size = New System.Drawing.Size(431, 24)
        Me.LabTratamiento.TabIndex = 45
        Me.LabTratamiento.Text = "XXXXXXXXXXXXXXX"
        Me.LabTratamiento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexPC
        '
        Me.TexPC.Location = New System.Drawing.Point(455, 111)
        Me.TexPC.MaxLength = 5
        Me.TexPC.Name = "TexPC"
        Me.TexPC.Size = New System.Drawing.Size(51, 22)
        Me.TexPC.TabIndex = 44
        Me.TexPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(17, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(528, 24)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Indicar el precio de costo del tratamiento (solo material)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(792, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Descuento %"
        '
        'TexDto
        '
        Me.TexDto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDto.Location = New System.Drawing.Point(877, 247)
        Me.TexDto.MaxLength = 3
        Me.TexDto.Name = "TexDto"
        Me.TexDto.Size = New System.Drawing.Size(39, 22)
        Me.TexDto.TabIndex = 63
        Me.TexDto.Text = "100"
        Me.TexDto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabSubTotal
        '
        Me.LabSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabSubTotal.BackColor = System.Drawing.Color.White
        Me.LabSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSubTotal.Location = New System.Drawing.Point(517, 538)
        Me.LabSubTotal.Name = "LabSubTotal"
        Me.LabSubTotal.Size = New System.Drawing.Size(104, 23)
        Me.LabSubTotal.TabIndex = 64
        Me.LabSubTotal.Text = "0"
        Me.LabSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(438, 539)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 20)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "SubTotal"
        '
        'LabUnMomento
        '
        Me.LabUnMomento.AutoSize = True
        Me.LabUnMomento.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUnMomento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabUnMomento.Location = New System.Drawing.Point(784, 476)
        Me.LabUnMomento.Name = "LabUnMomento"
        Me.LabUnMomento.Size = New System.Drawing.Size(164, 25)
        Me.LabUnMomento.TabIndex = 67
        Me.LabUnMomento.Text = "Un momento..."
        Me.LabUnMomento.Visible = False
        '
        'FrmFacturar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(953, 570)
        Me.Controls.Add(Me.LabUnMomento)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LabSubTotal)
        Me.Controls.Add(Me.TexDto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PanPC)
        Me.Controls.Add(Me.TexExtras)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.labTotal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.TexTelefono)
        Me.Controls.Add(Me.LabTitulo)
        Me.Controls.Add(Me.BtnFacturar)
        Me.Controls.Add(Me.TexLocalidad)
        Me.Controls.Add(Me.TexProvincia)
        Me.Controls.Add(Me.TexCpostal)
        Me.Controls.Add(Me.Texdireccion)
        Me.Controls.Add(Me.TexNIF)
        Me.Controls.Add(Me.TexNombre)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFacturar"
        Me.Text = "Facturar"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanPC.ResumeLayout(False)
        Me.PanPC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TexProvincia As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TexCpostal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Texdireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TexNIF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents BtnFacturar As System.Windows.Forms.Button
    Friend WithEvents LabTitulo As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents Timer2Sgs As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labTotal As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TexExtras As System.Windows.Forms.TextBox
    Friend WithEvents PanPC As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnAceptarPC As System.Windows.Forms.Button
    Friend WithEvents LabTratamiento As System.Windows.Forms.Label
    Friend WithEvents TexPC As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TexDto As System.Windows.Forms.TextBox
    Friend WithEvents LabSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabUnMomento As System.Windows.Forms.Label
End Class
