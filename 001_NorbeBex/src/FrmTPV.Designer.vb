Partial Class FrmTPV
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTPV))
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.TexCB = New System.Windows.Forms.TextBox
        Me.LabTotalConIgic = New System.Windows.Forms.Label
        Me.LabCB = New System.Windows.Forms.Label
        Me.PanDetalles = New System.Windows.Forms.Panel
        Me.LabBorrarDetalle = New System.Windows.Forms.Label
        Me.BtnCancelarDetalles = New System.Windows.Forms.Button
        Me.BtnAceptarDetalles = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TexDetalle = New System.Windows.Forms.TextBox
        Me.LisCliPro = New System.Windows.Forms.ListBox
        Me.PDticket = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.LabTotalDto = New System.Windows.Forms.Label
        Me.LabTotalIgic = New System.Windows.Forms.Label
        Me.LabTotalSinIgic = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabIGICdescripcion = New System.Windows.Forms.Label
        Me.LabBaseImpDescripcion = New System.Windows.Forms.Label
        Me.BtnCobroPago = New System.Windows.Forms.Button
        Me.TexNombreExtra = New System.Windows.Forms.TextBox
        Me.TimerPreparaBotones = New System.Windows.Forms.Timer(Me.components)
        Me.LabTipoDoc = New System.Windows.Forms.Label
        Me.LisOperarios = New System.Windows.Forms.ListBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabBorrarFilas = New System.Windows.Forms.Label
        Me.LabAsociados = New System.Windows.Forms.Label
        Me.LabNotas = New System.Windows.Forms.Label
        Me.LabSaldo = New System.Windows.Forms.Label
        Me.BtnPegarDoc = New System.Windows.Forms.Button
        Me.LabOtrosPendientes = New System.Windows.Forms.Label
        Me.PanLinks = New System.Windows.Forms.Panel
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.PanFecha = New System.Windows.Forms.Panel
        Me.LabFechaSel = New System.Windows.Forms.Label
        Me.BtnCancelarFecha = New System.Windows.Forms.Button
        Me.BtnAceptarFecha = New System.Windows.Forms.Button
        Me.LabFecha = New System.Windows.Forms.Label
        Me.LabNumDoc = New System.Windows.Forms.Label
        Me.LabFactura = New System.Windows.Forms.Label
        Me.LabOperario = New System.Windows.Forms.Label
        Me.PanAsociados = New System.Windows.Forms.Panel
        Me.BtnCancelarAsociar = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TexAsociado = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnAsociar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnBorrarAsociado = New System.Windows.Forms.Button
        Me.LisAsociados = New System.Windows.Forms.ListBox
        Me.PanObservaciones = New System.Windows.Forms.Panel
        Me.BtnPredefinidosI = New System.Windows.Forms.Button
        Me.BtnPredefinidos = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.TexNotasInternas = New System.Windows.Forms.TextBox
        Me.BtnCancelarNota = New System.Windows.Forms.Button
        Me.BtnSalvarNota = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TexNotasPublicas = New System.Windows.Forms.TextBox
        Me.TimerNotas = New System.Windows.Forms.Timer(Me.components)
        Me.PanRecibo = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpFecharecibo = New System.Windows.Forms.DateTimePicker
        Me.TexReciboX = New System.Windows.Forms.TextBox
        Me.BtnImprimirReciboX = New System.Windows.Forms.Button
        Me.BtnCancelarRecibo = New System.Windows.Forms.Button
        Me.BtnImprimirReciboPorSuministrado = New System.Windows.Forms.Button
        Me.BtnImprimirReciboPorTotal = New System.Windows.Forms.Button
        Me.BtnClonar = New System.Windows.Forms.Button
        Me.CheAlbaranSinprecios = New System.Windows.Forms.CheckBox
        Me.LabMsgMomentaneo = New System.Windows.Forms.Label
        Me.TimerMsgMomentaneo = New System.Windows.Forms.Timer(Me.components)
        Me.LabId_cuenta = New System.Windows.Forms.Label
        Me.BtnArticulos = New System.Windows.Forms.Button
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.BtnImprimirRecibo = New System.Windows.Forms.Button
        Me.PicLineasAzul = New System.Windows.Forms.PictureBox
        Me.PicLineas = New System.Windows.Forms.PictureBox
        Me.BtnImprimirTicket = New System.Windows.Forms.Button
        Me.BtnImprimirDocumento = New System.Windows.Forms.Button
        Me.PicBorrar = New System.Windows.Forms.PictureBox
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanDetalles.SuspendLayout()
        Me.PanLinks.SuspendLayout()
        Me.PanFecha.SuspendLayout()
        Me.PanAsociados.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanObservaciones.SuspendLayout()
        Me.PanRecibo.SuspendLayout()
        CType(Me.PicLineasAzul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBorrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(0, 116)
        Me.DGV.Margin = New System.Windows.Forms.Padding(5)
        Me.DGV.Name = "DGV"
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(894, 368)
        Me.DGV.TabIndex = 3
        '
        'TexCB
        '
        Me.TexCB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCB.Location = New System.Drawing.Point(490, 85)
        Me.TexCB.Name = "TexCB"
        Me.TexCB.Size = New System.Drawing.Size(150, 21)
        Me.TexCB.TabIndex = 2
        '
        'LabTotalConIgic
        '
        Me.LabTotalConIgic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTotalConIgic.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalConIgic.Location = New System.Drawing.Point(663, 524)
        Me.LabTotalConIgic.Name = "LabTotalConIgic"
        Me.LabTotalConIgic.Size = New System.Drawing.Size(234, 29)
        Me.LabTotalConIgic.TabIndex = 8
        Me.LabTotalConIgic.Text = "Total 0,00"
        Me.LabTotalConIgic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabCB
        '
        Me.LabCB.AutoSize = True
        Me.LabCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCB.Location = New System.Drawing.Point(426, 87)
        Me.LabCB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabCB.Name = "LabCB"
        Me.LabCB.Size = New System.Drawing.Size(61, 16)
        Me.LabCB.TabIndex = 10
        Me.LabCB.Text = "Articulo..."
        '
        'PanDetalles
        '
        Me.PanDetalles.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanDetalles.Controls.Add(Me.LabBorrarDetalle)
        Me.PanDetalles.Controls.Add(Me.BtnCancelarDetalles)
        Me.PanDetalles.Controls.Add(Me.BtnAceptarDetalles)
        Me.PanDetalles.Controls.Add(Me.Label4)
        Me.PanDetalles.Controls.Add(Me.TexDetalle)
        Me.PanDetalles.Location = New System.Drawing.Point(858, 73)
        Me.PanDetalles.Name = "PanDetalles"
        Me.PanDetalles.Size = New System.Drawing.Size(748, 353)
        Me.PanDetalles.TabIndex = 22
        Me.PanDetalles.Visible = False
        '
        'LabBorrarDetalle
        '
        Me.LabBorrarDetalle.AutoSize = True
        Me.LabBorrarDetalle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabBorrarDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBorrarDetalle.ForeColor = System.Drawing.Color.Blue
        Me.LabBorrarDetalle.Location = New System.Drawing.Point(29, 315)
        Me.LabBorrarDetalle.Name = "LabBorrarDetalle"
        Me.LabBorrarDetalle.Size = New System.Drawing.Size(126, 15)
        Me.LabBorrarDetalle.TabIndex = 85
        Me.LabBorrarDetalle.Text = "Borrar este detalle"
        '
        'BtnCancelarDetalles
        '
        Me.BtnCancelarDetalles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarDetalles.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarDetalles.FlatAppearance.BorderSize = 0
        Me.BtnCancelarDetalles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarDetalles.Image = CType(resources.GetObject("BtnCancelarDetalles.Image"), System.Drawing.Image)
        Me.BtnCancelarDetalles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarDetalles.Location = New System.Drawing.Point(483, 297)
        Me.BtnCancelarDetalles.Name = "BtnCancelarDetalles"
        Me.BtnCancelarDetalles.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelarDetalles.Size = New System.Drawing.Size(121, 46)
        Me.BtnCancelarDetalles.TabIndex = 52
        Me.BtnCancelarDetalles.Text = "Cancelar"
        Me.BtnCancelarDetalles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarDetalles.UseVisualStyleBackColor = False
        '
        'BtnAceptarDetalles
        '
        Me.BtnAceptarDetalles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarDetalles.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarDetalles.FlatAppearance.BorderSize = 0
        Me.BtnAceptarDetalles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarDetalles.Image = CType(resources.GetObject("BtnAceptarDetalles.Image"), System.Drawing.Image)
        Me.BtnAceptarDetalles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarDetalles.Location = New System.Drawing.Point(610, 297)
        Me.BtnAceptarDetalles.Name = "BtnAceptarDetalles"
        Me.BtnAceptarDetalles.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnAceptarDetalles.Size = New System.Drawing.Size(121, 46)
        Me.BtnAceptarDetalles.TabIndex = 51
        Me.BtnAceptarDetalles.Text = "Aceptar"
        Me.BtnAceptarDetalles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarDetalles.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Detalles de la línea"
        '
        'TexDetalle
        '
        Me.TexDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDetalle.Location = New System.Drawing.Point(12, 23)
        Me.TexDetalle.Multiline = True
        Me.TexDetalle.Name = "TexDetalle"
        Me.TexDetalle.Size = New System.Drawing.Size(719, 268)
        Me.TexDetalle.TabIndex = 21
        '
        'LisCliPro
        '
        Me.LisCliPro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LisCliPro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LisCliPro.FormattingEnabled = True
        Me.LisCliPro.ItemHeight = 15
        Me.LisCliPro.Location = New System.Drawing.Point(12, 4)
        Me.LisCliPro.Name = "LisCliPro"
        Me.LisCliPro.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.LisCliPro.Size = New System.Drawing.Size(407, 92)
        Me.LisCliPro.TabIndex = 0
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'LabTotalDto
        '
        Me.LabTotalDto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTotalDto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalDto.Location = New System.Drawing.Point(584, 505)
        Me.LabTotalDto.Name = "LabTotalDto"
        Me.LabTotalDto.Size = New System.Drawing.Size(71, 13)
        Me.LabTotalDto.TabIndex = 39
        Me.LabTotalDto.Text = "0"
        Me.LabTotalDto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalIgic
        '
        Me.LabTotalIgic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTotalIgic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalIgic.Location = New System.Drawing.Point(584, 524)
        Me.LabTotalIgic.Name = "LabTotalIgic"
        Me.LabTotalIgic.Size = New System.Drawing.Size(71, 15)
        Me.LabTotalIgic.TabIndex = 40
        Me.LabTotalIgic.Text = "0"
        Me.LabTotalIgic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalSinIgic
        '
        Me.LabTotalSinIgic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTotalSinIgic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalSinIgic.Location = New System.Drawing.Point(584, 543)
        Me.LabTotalSinIgic.Name = "LabTotalSinIgic"
        Me.LabTotalSinIgic.Size = New System.Drawing.Size(71, 15)
        Me.LabTotalSinIgic.TabIndex = 41
        Me.LabTotalSinIgic.Text = "0"
        Me.LabTotalSinIgic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(518, 505)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 15)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Descuento:"
        '
        'LabIGICdescripcion
        '
        Me.LabIGICdescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabIGICdescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabIGICdescripcion.Location = New System.Drawing.Point(490, 524)
        Me.LabIGICdescripcion.Name = "LabIGICdescripcion"
        Me.LabIGICdescripcion.Size = New System.Drawing.Size(97, 15)
        Me.LabIGICdescripcion.TabIndex = 43
        Me.LabIGICdescripcion.Text = "I.G.IC.:"
        Me.LabIGICdescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabBaseImpDescripcion
        '
        Me.LabBaseImpDescripcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBaseImpDescripcion.AutoSize = True
        Me.LabBaseImpDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBaseImpDescripcion.Location = New System.Drawing.Point(509, 543)
        Me.LabBaseImpDescripcion.Name = "LabBaseImpDescripcion"
        Me.LabBaseImpDescripcion.Size = New System.Drawing.Size(79, 15)
        Me.LabBaseImpDescripcion.TabIndex = 44
        Me.LabBaseImpDescripcion.Text = "B. Imponible:"
        '
        'BtnCobroPago
        '
        Me.BtnCobroPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCobroPago.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCobroPago.FlatAppearance.BorderSize = 0
        Me.BtnCobroPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCobroPago.Location = New System.Drawing.Point(12, 508)
        Me.BtnCobroPago.Name = "BtnCobroPago"
        Me.BtnCobroPago.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCobroPago.Size = New System.Drawing.Size(102, 51)
        Me.BtnCobroPago.TabIndex = 52
        Me.BtnCobroPago.Text = "Cobro Pago"
        Me.BtnCobroPago.UseVisualStyleBackColor = False
        '
        'TexNombreExtra
        '
        Me.TexNombreExtra.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TexNombreExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexNombreExtra.Location = New System.Drawing.Point(13, 97)
        Me.TexNombreExtra.Name = "TexNombreExtra"
        Me.TexNombreExtra.Size = New System.Drawing.Size(405, 14)
        Me.TexNombreExtra.TabIndex = 1
        '
        'LabTipoDoc
        '
        Me.LabTipoDoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabTipoDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTipoDoc.Location = New System.Drawing.Point(470, 7)
        Me.LabTipoDoc.Name = "LabTipoDoc"
        Me.LabTipoDoc.Size = New System.Drawing.Size(118, 23)
        Me.LabTipoDoc.TabIndex = 58
        Me.LabTipoDoc.Text = "Presupuesto"
        Me.LabTipoDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LisOperarios
        '
        Me.LisOperarios.FormattingEnabled = True
        Me.LisOperarios.ItemHeight = 15
        Me.LisOperarios.Location = New System.Drawing.Point(613, 135)
        Me.LisOperarios.Name = "LisOperarios"
        Me.LisOperarios.Size = New System.Drawing.Size(176, 94)
        Me.LisOperarios.TabIndex = 66
        Me.LisOperarios.Visible = False
        '
        'LabBorrarFilas
        '
        Me.LabBorrarFilas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBorrarFilas.AutoSize = True
        Me.LabBorrarFilas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabBorrarFilas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBorrarFilas.ForeColor = System.Drawing.Color.Blue
        Me.LabBorrarFilas.Location = New System.Drawing.Point(808, 0)
        Me.LabBorrarFilas.Name = "LabBorrarFilas"
        Me.LabBorrarFilas.Size = New System.Drawing.Size(78, 15)
        Me.LabBorrarFilas.TabIndex = 74
        Me.LabBorrarFilas.Text = "Borrar filas"
        Me.ToolTip1.SetToolTip(Me.LabBorrarFilas, "Borrar las filas marcadas para borrar")
        '
        'LabAsociados
        '
        Me.LabAsociados.AutoSize = True
        Me.LabAsociados.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAsociados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAsociados.ForeColor = System.Drawing.Color.Blue
        Me.LabAsociados.Location = New System.Drawing.Point(252, 0)
        Me.LabAsociados.Name = "LabAsociados"
        Me.LabAsociados.Size = New System.Drawing.Size(156, 15)
        Me.LabAsociados.TabIndex = 84
        Me.LabAsociados.Text = "Documentos Asociados"
        Me.ToolTip1.SetToolTip(Me.LabAsociados, "Borrar las filas marcadas para borrar")
        '
        'LabNotas
        '
        Me.LabNotas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabNotas.AutoSize = True
        Me.LabNotas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNotas.ForeColor = System.Drawing.Color.Blue
        Me.LabNotas.Location = New System.Drawing.Point(420, 524)
        Me.LabNotas.Name = "LabNotas"
        Me.LabNotas.Size = New System.Drawing.Size(44, 15)
        Me.LabNotas.TabIndex = 85
        Me.LabNotas.Text = "Notas"
        Me.ToolTip1.SetToolTip(Me.LabNotas, "Borrar las filas marcadas para borrar")
        '
        'LabSaldo
        '
        Me.LabSaldo.AutoSize = True
        Me.LabSaldo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaldo.ForeColor = System.Drawing.Color.Blue
        Me.LabSaldo.Location = New System.Drawing.Point(734, 0)
        Me.LabSaldo.Name = "LabSaldo"
        Me.LabSaldo.Size = New System.Drawing.Size(44, 15)
        Me.LabSaldo.TabIndex = 86
        Me.LabSaldo.Text = "Saldo"
        Me.ToolTip1.SetToolTip(Me.LabSaldo, "Movimientos en la cuenta")
        '
        'BtnPegarDoc
        '
        Me.BtnPegarDoc.FlatAppearance.BorderSize = 0
        Me.BtnPegarDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPegarDoc.Image = CType(resources.GetObject("BtnPegarDoc.Image"), System.Drawing.Image)
        Me.BtnPegarDoc.Location = New System.Drawing.Point(209, 26)
        Me.BtnPegarDoc.Name = "BtnPegarDoc"
        Me.BtnPegarDoc.Size = New System.Drawing.Size(32, 32)
        Me.BtnPegarDoc.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.BtnPegarDoc, "Pegar")
        Me.BtnPegarDoc.UseVisualStyleBackColor = True
        '
        'LabOtrosPendientes
        '
        Me.LabOtrosPendientes.AutoSize = True
        Me.LabOtrosPendientes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabOtrosPendientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabOtrosPendientes.ForeColor = System.Drawing.Color.Blue
        Me.LabOtrosPendientes.Location = New System.Drawing.Point(12, 0)
        Me.LabOtrosPendientes.Name = "LabOtrosPendientes"
        Me.LabOtrosPendientes.Size = New System.Drawing.Size(215, 15)
        Me.LabOtrosPendientes.TabIndex = 73
        Me.LabOtrosPendientes.Text = "No Tiene documentos pendiente"
        '
        'PanLinks
        '
        Me.PanLinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanLinks.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanLinks.Controls.Add(Me.LabSaldo)
        Me.PanLinks.Controls.Add(Me.LabOtrosPendientes)
        Me.PanLinks.Controls.Add(Me.LabAsociados)
        Me.PanLinks.Controls.Add(Me.LabBorrarFilas)
        Me.PanLinks.ForeColor = System.Drawing.Color.Red
        Me.PanLinks.Location = New System.Drawing.Point(0, 486)
        Me.PanLinks.Name = "PanLinks"
        Me.PanLinks.Size = New System.Drawing.Size(894, 20)
        Me.PanLinks.TabIndex = 74
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(9, 9)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 75
        '
        'PanFecha
        '
        Me.PanFecha.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanFecha.Controls.Add(Me.LabFechaSel)
        Me.PanFecha.Controls.Add(Me.BtnCancelarFecha)
        Me.PanFecha.Controls.Add(Me.BtnAceptarFecha)
        Me.PanFecha.Controls.Add(Me.MonthCalendar1)
        Me.PanFecha.Location = New System.Drawing.Point(24, 135)
        Me.PanFecha.Name = "PanFecha"
        Me.PanFecha.Size = New System.Drawing.Size(247, 260)
        Me.PanFecha.TabIndex = 76
        Me.PanFecha.Visible = False
        '
        'LabFechaSel
        '
        Me.LabFechaSel.AutoSize = True
        Me.LabFechaSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaSel.ForeColor = System.Drawing.Color.White
        Me.LabFechaSel.Location = New System.Drawing.Point(80, 188)
        Me.LabFechaSel.Name = "LabFechaSel"
        Me.LabFechaSel.Size = New System.Drawing.Size(82, 16)
        Me.LabFechaSel.TabIndex = 78
        Me.LabFechaSel.Text = "00-00-0000"
        '
        'BtnCancelarFecha
        '
        Me.BtnCancelarFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarFecha.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarFecha.FlatAppearance.BorderSize = 0
        Me.BtnCancelarFecha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarFecha.Image = CType(resources.GetObject("BtnCancelarFecha.Image"), System.Drawing.Image)
        Me.BtnCancelarFecha.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarFecha.Location = New System.Drawing.Point(10, 212)
        Me.BtnCancelarFecha.Name = "BtnCancelarFecha"
        Me.BtnCancelarFecha.Size = New System.Drawing.Size(89, 38)
        Me.BtnCancelarFecha.TabIndex = 77
        Me.BtnCancelarFecha.Text = "Cancelar"
        Me.BtnCancelarFecha.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarFecha.UseVisualStyleBackColor = False
        '
        'BtnAceptarFecha
        '
        Me.BtnAceptarFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarFecha.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarFecha.FlatAppearance.BorderSize = 0
        Me.BtnAceptarFecha.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarFecha.Image = CType(resources.GetObject("BtnAceptarFecha.Image"), System.Drawing.Image)
        Me.BtnAceptarFecha.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarFecha.Location = New System.Drawing.Point(150, 212)
        Me.BtnAceptarFecha.Name = "BtnAceptarFecha"
        Me.BtnAceptarFecha.Size = New System.Drawing.Size(89, 38)
        Me.BtnAceptarFecha.TabIndex = 76
        Me.BtnAceptarFecha.Text = "Aceptar"
        Me.BtnAceptarFecha.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarFecha.UseVisualStyleBackColor = False
        '
        'LabFecha
        '
        Me.LabFecha.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LabFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha.Location = New System.Drawing.Point(780, 5)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(113, 26)
        Me.LabFecha.TabIndex = 79
        Me.LabFecha.Text = "01/02/9999"
        Me.LabFecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabNumDoc
        '
        Me.LabNumDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabNumDoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNumDoc.ForeColor = System.Drawing.Color.Black
        Me.LabNumDoc.Location = New System.Drawing.Point(591, 5)
        Me.LabNumDoc.Name = "LabNumDoc"
        Me.LabNumDoc.Size = New System.Drawing.Size(93, 26)
        Me.LabNumDoc.TabIndex = 80
        Me.LabNumDoc.Text = "F11000001"
        Me.LabNumDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabFactura
        '
        Me.LabFactura.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LabFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFactura.ForeColor = System.Drawing.Color.Black
        Me.LabFactura.Location = New System.Drawing.Point(687, 5)
        Me.LabFactura.Name = "LabFactura"
        Me.LabFactura.Size = New System.Drawing.Size(90, 26)
        Me.LabFactura.TabIndex = 81
        Me.LabFactura.Text = "19999/11"
        Me.LabFactura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabOperario
        '
        Me.LabOperario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabOperario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabOperario.Location = New System.Drawing.Point(716, 87)
        Me.LabOperario.Name = "LabOperario"
        Me.LabOperario.Size = New System.Drawing.Size(176, 21)
        Me.LabOperario.TabIndex = 82
        Me.LabOperario.Text = "OPERARIO"
        Me.LabOperario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanAsociados
        '
        Me.PanAsociados.BackColor = System.Drawing.Color.Gainsboro
        Me.PanAsociados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanAsociados.Controls.Add(Me.BtnCancelarAsociar)
        Me.PanAsociados.Controls.Add(Me.GroupBox2)
        Me.PanAsociados.Controls.Add(Me.GroupBox1)
        Me.PanAsociados.Location = New System.Drawing.Point(688, 123)
        Me.PanAsociados.Name = "PanAsociados"
        Me.PanAsociados.Size = New System.Drawing.Size(373, 303)
        Me.PanAsociados.TabIndex = 84
        Me.PanAsociados.Visible = False
        '
        'BtnCancelarAsociar
        '
        Me.BtnCancelarAsociar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarAsociar.FlatAppearance.BorderSize = 0
        Me.BtnCancelarAsociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarAsociar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarAsociar.Location = New System.Drawing.Point(14, 259)
        Me.BtnCancelarAsociar.Name = "BtnCancelarAsociar"
        Me.BtnCancelarAsociar.Size = New System.Drawing.Size(75, 37)
        Me.BtnCancelarAsociar.TabIndex = 8
        Me.BtnCancelarAsociar.Text = "Cancelar"
        Me.BtnCancelarAsociar.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnPegarDoc)
        Me.GroupBox2.Controls.Add(Me.TexAsociado)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.BtnAsociar)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 75)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Asociar nuevo"
        '
        'TexAsociado
        '
        Me.TexAsociado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexAsociado.Location = New System.Drawing.Point(82, 31)
        Me.TexAsociado.Name = "TexAsociado"
        Me.TexAsociado.Size = New System.Drawing.Size(120, 22)
        Me.TexAsociado.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Documento"
        '
        'BtnAsociar
        '
        Me.BtnAsociar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAsociar.FlatAppearance.BorderSize = 0
        Me.BtnAsociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAsociar.Location = New System.Drawing.Point(255, 24)
        Me.BtnAsociar.Name = "BtnAsociar"
        Me.BtnAsociar.Size = New System.Drawing.Size(75, 37)
        Me.BtnAsociar.TabIndex = 5
        Me.BtnAsociar.Text = "Asociar"
        Me.BtnAsociar.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnBorrarAsociado)
        Me.GroupBox1.Controls.Add(Me.LisAsociados)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 157)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Eliminar Asociado"
        '
        'BtnBorrarAsociado
        '
        Me.BtnBorrarAsociado.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBorrarAsociado.FlatAppearance.BorderSize = 0
        Me.BtnBorrarAsociado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarAsociado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrarAsociado.Location = New System.Drawing.Point(227, 51)
        Me.BtnBorrarAsociado.Name = "BtnBorrarAsociado"
        Me.BtnBorrarAsociado.Size = New System.Drawing.Size(92, 62)
        Me.BtnBorrarAsociado.TabIndex = 6
        Me.BtnBorrarAsociado.Text = "Eliminar Asociación"
        Me.BtnBorrarAsociado.UseVisualStyleBackColor = False
        '
        'LisAsociados
        '
        Me.LisAsociados.FormattingEnabled = True
        Me.LisAsociados.ItemHeight = 16
        Me.LisAsociados.Location = New System.Drawing.Point(82, 24)
        Me.LisAsociados.Name = "LisAsociados"
        Me.LisAsociados.Size = New System.Drawing.Size(120, 116)
        Me.LisAsociados.TabIndex = 0
        '
        'PanObservaciones
        '
        Me.PanObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanObservaciones.Controls.Add(Me.BtnPredefinidosI)
        Me.PanObservaciones.Controls.Add(Me.BtnPredefinidos)
        Me.PanObservaciones.Controls.Add(Me.Label10)
        Me.PanObservaciones.Controls.Add(Me.TexNotasInternas)
        Me.PanObservaciones.Controls.Add(Me.BtnCancelarNota)
        Me.PanObservaciones.Controls.Add(Me.BtnSalvarNota)
        Me.PanObservaciones.Controls.Add(Me.Label9)
        Me.PanObservaciones.Controls.Add(Me.TexNotasPublicas)
        Me.PanObservaciones.Location = New System.Drawing.Point(107, 542)
        Me.PanObservaciones.Name = "PanObservaciones"
        Me.PanObservaciones.Size = New System.Drawing.Size(613, 475)
        Me.PanObservaciones.TabIndex = 86
        Me.PanObservaciones.Visible = False
        '
        'BtnPredefinidosI
        '
        Me.BtnPredefinidosI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPredefinidosI.FlatAppearance.BorderSize = 0
        Me.BtnPredefinidosI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPredefinidosI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPredefinidosI.Image = CType(resources.GetObject("BtnPredefinidosI.Image"), System.Drawing.Image)
        Me.BtnPredefinidosI.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPredefinidosI.Location = New System.Drawing.Point(414, 215)
        Me.BtnPredefinidosI.Name = "BtnPredefinidosI"
        Me.BtnPredefinidosI.Size = New System.Drawing.Size(100, 24)
        Me.BtnPredefinidosI.TabIndex = 90
        Me.BtnPredefinidosI.Text = "Predefinidas"
        Me.BtnPredefinidosI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPredefinidosI.UseVisualStyleBackColor = True
        '
        'BtnPredefinidos
        '
        Me.BtnPredefinidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPredefinidos.FlatAppearance.BorderSize = 0
        Me.BtnPredefinidos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPredefinidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPredefinidos.Image = CType(resources.GetObject("BtnPredefinidos.Image"), System.Drawing.Image)
        Me.BtnPredefinidos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPredefinidos.Location = New System.Drawing.Point(501, 38)
        Me.BtnPredefinidos.Name = "BtnPredefinidos"
        Me.BtnPredefinidos.Size = New System.Drawing.Size(100, 24)
        Me.BtnPredefinidos.TabIndex = 88
        Me.BtnPredefinidos.Text = "Predefinidas"
        Me.BtnPredefinidos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPredefinidos.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 220)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(230, 16)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "Notas internas (No se imprimen)"
        '
        'TexNotasInternas
        '
        Me.TexNotasInternas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexNotasInternas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNotasInternas.Location = New System.Drawing.Point(12, 240)
        Me.TexNotasInternas.Multiline = True
        Me.TexNotasInternas.Name = "TexNotasInternas"
        Me.TexNotasInternas.Size = New System.Drawing.Size(502, 221)
        Me.TexNotasInternas.TabIndex = 86
        '
        'BtnCancelarNota
        '
        Me.BtnCancelarNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarNota.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarNota.FlatAppearance.BorderSize = 0
        Me.BtnCancelarNota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarNota.Image = CType(resources.GetObject("BtnCancelarNota.Image"), System.Drawing.Image)
        Me.BtnCancelarNota.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarNota.Location = New System.Drawing.Point(525, 356)
        Me.BtnCancelarNota.Name = "BtnCancelarNota"
        Me.BtnCancelarNota.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelarNota.Size = New System.Drawing.Size(76, 46)
        Me.BtnCancelarNota.TabIndex = 52
        Me.BtnCancelarNota.Text = "Cancelar"
        Me.BtnCancelarNota.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarNota.UseVisualStyleBackColor = False
        '
        'BtnSalvarNota
        '
        Me.BtnSalvarNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalvarNota.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnSalvarNota.FlatAppearance.BorderSize = 0
        Me.BtnSalvarNota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSalvarNota.Image = CType(resources.GetObject("BtnSalvarNota.Image"), System.Drawing.Image)
        Me.BtnSalvarNota.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnSalvarNota.Location = New System.Drawing.Point(525, 416)
        Me.BtnSalvarNota.Name = "BtnSalvarNota"
        Me.BtnSalvarNota.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnSalvarNota.Size = New System.Drawing.Size(76, 46)
        Me.BtnSalvarNota.TabIndex = 51
        Me.BtnSalvarNota.Text = "Aceptar"
        Me.BtnSalvarNota.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSalvarNota.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(212, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Notas públicas (Se imprimen)"
        '
        'TexNotasPublicas
        '
        Me.TexNotasPublicas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexNotasPublicas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNotasPublicas.Location = New System.Drawing.Point(12, 63)
        Me.TexNotasPublicas.Multiline = True
        Me.TexNotasPublicas.Name = "TexNotasPublicas"
        Me.TexNotasPublicas.Size = New System.Drawing.Size(589, 146)
        Me.TexNotasPublicas.TabIndex = 21
        '
        'TimerNotas
        '
        Me.TimerNotas.Interval = 500
        '
        'PanRecibo
        '
        Me.PanRecibo.BackColor = System.Drawing.Color.Silver
        Me.PanRecibo.Controls.Add(Me.Label2)
        Me.PanRecibo.Controls.Add(Me.dtpFecharecibo)
        Me.PanRecibo.Controls.Add(Me.TexReciboX)
        Me.PanRecibo.Controls.Add(Me.BtnImprimirReciboX)
        Me.PanRecibo.Controls.Add(Me.BtnCancelarRecibo)
        Me.PanRecibo.Controls.Add(Me.BtnImprimirReciboPorSuministrado)
        Me.PanRecibo.Controls.Add(Me.BtnImprimirReciboPorTotal)
        Me.PanRecibo.Location = New System.Drawing.Point(296, 217)
        Me.PanRecibo.Name = "PanRecibo"
        Me.PanRecibo.Size = New System.Drawing.Size(306, 254)
        Me.PanRecibo.TabIndex = 88
        Me.PanRecibo.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(78, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Fecha recibo"
        '
        'dtpFecharecibo
        '
        Me.dtpFecharecibo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecharecibo.Location = New System.Drawing.Point(174, 14)
        Me.dtpFecharecibo.Name = "dtpFecharecibo"
        Me.dtpFecharecibo.Size = New System.Drawing.Size(113, 21)
        Me.dtpFecharecibo.TabIndex = 56
        '
        'TexReciboX
        '
        Me.TexReciboX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexReciboX.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexReciboX.Location = New System.Drawing.Point(190, 144)
        Me.TexReciboX.Name = "TexReciboX"
        Me.TexReciboX.Size = New System.Drawing.Size(97, 24)
        Me.TexReciboX.TabIndex = 55
        '
        'BtnImprimirReciboX
        '
        Me.BtnImprimirReciboX.BackColor = System.Drawing.Color.Silver
        Me.BtnImprimirReciboX.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImprimirReciboX.Location = New System.Drawing.Point(26, 136)
        Me.BtnImprimirReciboX.Name = "BtnImprimirReciboX"
        Me.BtnImprimirReciboX.Size = New System.Drawing.Size(154, 36)
        Me.BtnImprimirReciboX.TabIndex = 54
        Me.BtnImprimirReciboX.Text = "Imprimir recibo por"
        Me.BtnImprimirReciboX.UseVisualStyleBackColor = False
        '
        'BtnCancelarRecibo
        '
        Me.BtnCancelarRecibo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarRecibo.FlatAppearance.BorderSize = 0
        Me.BtnCancelarRecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarRecibo.Image = CType(resources.GetObject("BtnCancelarRecibo.Image"), System.Drawing.Image)
        Me.BtnCancelarRecibo.Location = New System.Drawing.Point(26, 207)
        Me.BtnCancelarRecibo.Name = "BtnCancelarRecibo"
        Me.BtnCancelarRecibo.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelarRecibo.Size = New System.Drawing.Size(261, 32)
        Me.BtnCancelarRecibo.TabIndex = 53
        Me.BtnCancelarRecibo.UseVisualStyleBackColor = False
        '
        'BtnImprimirReciboPorSuministrado
        '
        Me.BtnImprimirReciboPorSuministrado.BackColor = System.Drawing.Color.Silver
        Me.BtnImprimirReciboPorSuministrado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImprimirReciboPorSuministrado.Location = New System.Drawing.Point(26, 50)
        Me.BtnImprimirReciboPorSuministrado.Name = "BtnImprimirReciboPorSuministrado"
        Me.BtnImprimirReciboPorSuministrado.Size = New System.Drawing.Size(261, 36)
        Me.BtnImprimirReciboPorSuministrado.TabIndex = 1
        Me.BtnImprimirReciboPorSuministrado.Text = "Imprimir recibo por lo suministrado"
        Me.BtnImprimirReciboPorSuministrado.UseVisualStyleBackColor = False
        '
        'BtnImprimirReciboPorTotal
        '
        Me.BtnImprimirReciboPorTotal.BackColor = System.Drawing.Color.Silver
        Me.BtnImprimirReciboPorTotal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnImprimirReciboPorTotal.Location = New System.Drawing.Point(26, 93)
        Me.BtnImprimirReciboPorTotal.Name = "BtnImprimirReciboPorTotal"
        Me.BtnImprimirReciboPorTotal.Size = New System.Drawing.Size(261, 36)
        Me.BtnImprimirReciboPorTotal.TabIndex = 0
        Me.BtnImprimirReciboPorTotal.Text = "Imprimir recibo por el total"
        Me.BtnImprimirReciboPorTotal.UseVisualStyleBackColor = False
        '
        'BtnClonar
        '
        Me.BtnClonar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnClonar.FlatAppearance.BorderSize = 0
        Me.BtnClonar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClonar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClonar.Location = New System.Drawing.Point(428, 43)
        Me.BtnClonar.Name = "BtnClonar"
        Me.BtnClonar.Size = New System.Drawing.Size(143, 27)
        Me.BtnClonar.TabIndex = 89
        Me.BtnClonar.Text = "Clonar Presupuesto"
        Me.BtnClonar.UseVisualStyleBackColor = False
        Me.BtnClonar.Visible = False
        '
        'CheAlbaranSinprecios
        '
        Me.CheAlbaranSinprecios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheAlbaranSinprecios.AutoSize = True
        Me.CheAlbaranSinprecios.Location = New System.Drawing.Point(719, 508)
        Me.CheAlbaranSinprecios.Name = "CheAlbaranSinprecios"
        Me.CheAlbaranSinprecios.Size = New System.Drawing.Size(149, 19)
        Me.CheAlbaranSinprecios.TabIndex = 90
        Me.CheAlbaranSinprecios.Text = "Albarán sin precios"
        Me.CheAlbaranSinprecios.UseVisualStyleBackColor = True
        Me.CheAlbaranSinprecios.Visible = False
        '
        'LabMsgMomentaneo
        '
        Me.LabMsgMomentaneo.BackColor = System.Drawing.Color.Black
        Me.LabMsgMomentaneo.ForeColor = System.Drawing.Color.White
        Me.LabMsgMomentaneo.Location = New System.Drawing.Point(371, 123)
        Me.LabMsgMomentaneo.Name = "LabMsgMomentaneo"
        Me.LabMsgMomentaneo.Size = New System.Drawing.Size(269, 40)
        Me.LabMsgMomentaneo.TabIndex = 91
        Me.LabMsgMomentaneo.Text = "MENSAJES MOMENTATEOS"
        Me.LabMsgMomentaneo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabMsgMomentaneo.Visible = False
        '
        'TimerMsgMomentaneo
        '
        Me.TimerMsgMomentaneo.Interval = 3000
        '
        'LabId_cuenta
        '
        Me.LabId_cuenta.AutoSize = True
        Me.LabId_cuenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabId_cuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabId_cuenta.Location = New System.Drawing.Point(425, 11)
        Me.LabId_cuenta.Name = "LabId_cuenta"
        Me.LabId_cuenta.Size = New System.Drawing.Size(39, 15)
        Me.LabId_cuenta.TabIndex = 92
        Me.LabId_cuenta.Text = "0000"
        '
        'BtnArticulos
        '
        Me.BtnArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnArticulos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnArticulos.FlatAppearance.BorderSize = 0
        Me.BtnArticulos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnArticulos.ForeColor = System.Drawing.Color.Black
        Me.BtnArticulos.Image = CType(resources.GetObject("BtnArticulos.Image"), System.Drawing.Image)
        Me.BtnArticulos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnArticulos.Location = New System.Drawing.Point(652, 79)
        Me.BtnArticulos.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnArticulos.Name = "BtnArticulos"
        Me.BtnArticulos.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnArticulos.Size = New System.Drawing.Size(32, 32)
        Me.BtnArticulos.TabIndex = 87
        Me.BtnArticulos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnArticulos.UseVisualStyleBackColor = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Black
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrar.Location = New System.Drawing.Point(824, 34)
        Me.BtnCerrar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrar.Size = New System.Drawing.Size(68, 46)
        Me.BtnCerrar.TabIndex = 71
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrar.UseVisualStyleBackColor = False
        Me.BtnCerrar.Visible = False
        '
        'BtnImprimirRecibo
        '
        Me.BtnImprimirRecibo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimirRecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnImprimirRecibo.FlatAppearance.BorderSize = 0
        Me.BtnImprimirRecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimirRecibo.Image = CType(resources.GetObject("BtnImprimirRecibo.Image"), System.Drawing.Image)
        Me.BtnImprimirRecibo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnImprimirRecibo.Location = New System.Drawing.Point(316, 508)
        Me.BtnImprimirRecibo.Name = "BtnImprimirRecibo"
        Me.BtnImprimirRecibo.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnImprimirRecibo.Size = New System.Drawing.Size(92, 50)
        Me.BtnImprimirRecibo.TabIndex = 64
        Me.BtnImprimirRecibo.Text = "Imprimir Recibo"
        Me.BtnImprimirRecibo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnImprimirRecibo.UseVisualStyleBackColor = False
        '
        'PicLineasAzul
        '
        Me.PicLineasAzul.Image = CType(resources.GetObject("PicLineasAzul.Image"), System.Drawing.Image)
        Me.PicLineasAzul.InitialImage = CType(resources.GetObject("PicLineasAzul.InitialImage"), System.Drawing.Image)
        Me.PicLineasAzul.Location = New System.Drawing.Point(639, 40)
        Me.PicLineasAzul.Name = "PicLineasAzul"
        Me.PicLineasAzul.Size = New System.Drawing.Size(16, 16)
        Me.PicLineasAzul.TabIndex = 63
        Me.PicLineasAzul.TabStop = False
        Me.PicLineasAzul.Visible = False
        '
        'PicLineas
        '
        Me.PicLineas.Image = CType(resources.GetObject("PicLineas.Image"), System.Drawing.Image)
        Me.PicLineas.InitialImage = CType(resources.GetObject("PicLineas.InitialImage"), System.Drawing.Image)
        Me.PicLineas.Location = New System.Drawing.Point(668, 34)
        Me.PicLineas.Name = "PicLineas"
        Me.PicLineas.Size = New System.Drawing.Size(16, 16)
        Me.PicLineas.TabIndex = 61
        Me.PicLineas.TabStop = False
        Me.PicLineas.Visible = False
        '
        'BtnImprimirTicket
        '
        Me.BtnImprimirTicket.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimirTicket.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnImprimirTicket.FlatAppearance.BorderSize = 0
        Me.BtnImprimirTicket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimirTicket.Image = CType(resources.GetObject("BtnImprimirTicket.Image"), System.Drawing.Image)
        Me.BtnImprimirTicket.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnImprimirTicket.Location = New System.Drawing.Point(120, 508)
        Me.BtnImprimirTicket.Name = "BtnImprimirTicket"
        Me.BtnImprimirTicket.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnImprimirTicket.Size = New System.Drawing.Size(92, 50)
        Me.BtnImprimirTicket.TabIndex = 55
        Me.BtnImprimirTicket.Text = "Imprimir Ticket"
        Me.BtnImprimirTicket.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnImprimirTicket.UseVisualStyleBackColor = False
        '
        'BtnImprimirDocumento
        '
        Me.BtnImprimirDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimirDocumento.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnImprimirDocumento.FlatAppearance.BorderSize = 0
        Me.BtnImprimirDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimirDocumento.Image = CType(resources.GetObject("BtnImprimirDocumento.Image"), System.Drawing.Image)
        Me.BtnImprimirDocumento.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnImprimirDocumento.Location = New System.Drawing.Point(218, 508)
        Me.BtnImprimirDocumento.Name = "BtnImprimirDocumento"
        Me.BtnImprimirDocumento.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnImprimirDocumento.Size = New System.Drawing.Size(92, 50)
        Me.BtnImprimirDocumento.TabIndex = 54
        Me.BtnImprimirDocumento.Text = "Imprimir Factura"
        Me.BtnImprimirDocumento.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.BtnImprimirDocumento.UseVisualStyleBackColor = False
        '
        'PicBorrar
        '
        Me.PicBorrar.Image = CType(resources.GetObject("PicBorrar.Image"), System.Drawing.Image)
        Me.PicBorrar.InitialImage = CType(resources.GetObject("PicBorrar.InitialImage"), System.Drawing.Image)
        Me.PicBorrar.Location = New System.Drawing.Point(704, 43)
        Me.PicBorrar.Name = "PicBorrar"
        Me.PicBorrar.Size = New System.Drawing.Size(16, 16)
        Me.PicBorrar.TabIndex = 25
        Me.PicBorrar.TabStop = False
        Me.PicBorrar.Visible = False
        '
        'FrmTPV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 562)
        Me.Controls.Add(Me.LabId_cuenta)
        Me.Controls.Add(Me.PanDetalles)
        Me.Controls.Add(Me.PanObservaciones)
        Me.Controls.Add(Me.LabMsgMomentaneo)
        Me.Controls.Add(Me.PanAsociados)
        Me.Controls.Add(Me.CheAlbaranSinprecios)
        Me.Controls.Add(Me.BtnClonar)
        Me.Controls.Add(Me.PanRecibo)
        Me.Controls.Add(Me.BtnArticulos)
        Me.Controls.Add(Me.LabNotas)
        Me.Controls.Add(Me.LabOperario)
        Me.Controls.Add(Me.LabFecha)
        Me.Controls.Add(Me.PanFecha)
        Me.Controls.Add(Me.PanLinks)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.LisOperarios)
        Me.Controls.Add(Me.BtnImprimirRecibo)
        Me.Controls.Add(Me.PicLineasAzul)
        Me.Controls.Add(Me.PicLineas)
        Me.Controls.Add(Me.LisCliPro)
        Me.Controls.Add(Me.TexNombreExtra)
        Me.Controls.Add(Me.BtnImprimirTicket)
        Me.Controls.Add(Me.BtnImprimirDocumento)
        Me.Controls.Add(Me.BtnCobroPago)
        Me.Controls.Add(Me.LabBaseImpDescripcion)
        Me.Controls.Add(Me.LabIGICdescripcion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabTotalSinIgic)
        Me.Controls.Add(Me.LabTotalIgic)
        Me.Controls.Add(Me.LabTotalDto)
        Me.Controls.Add(Me.PicBorrar)
        Me.Controls.Add(Me.LabCB)
        Me.Controls.Add(Me.LabTotalConIgic)
        Me.Controls.Add(Me.TexCB)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.LabFactura)
        Me.Controls.Add(Me.LabNumDoc)
        Me.Controls.Add(Me.LabTipoDoc)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(910, 2000)
        Me.MinimumSize = New System.Drawing.Size(16, 256)
        Me.Name = "FrmTPV"
        Me.ShowIcon = False
        Me.Text = "TPV 2010"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanDetalles.ResumeLayout(False)
        Me.PanDetalles.PerformLayout()
        Me.PanLinks.ResumeLayout(False)
        Me.PanLinks.PerformLayout()
        Me.PanFecha.ResumeLayout(False)
        Me.PanFecha.PerformLayout()
        Me.PanAsociados.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.PanObservaciones.ResumeLayout(False)
        Me.PanObservaciones.PerformLayout()
        Me.PanRecibo.ResumeLayout(False)
        Me.PanRecibo.PerformLayout()
        CType(Me.PicLineasAzul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLineas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBorrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
