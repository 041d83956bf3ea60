Partial Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCobrosPagos))
        Me.PanForma = New System.Windows.Forms.Panel()
        Me.LabFecha = New System.Windows.Forms.Label()
        Me.BtnFlechaDn = New System.Windows.Forms.Button()
        Me.PanBancos = New System.Windows.Forms.Panel()
        Me.LabBanco = New System.Windows.Forms.Label()
        Me.BtnBanco4 = New System.Windows.Forms.Button()
        Me.BtnBanco3 = New System.Windows.Forms.Button()
        Me.BtnBanco2 = New System.Windows.Forms.Button()
        Me.BtnBanco1 = New System.Windows.Forms.Button()
        Me.BtnBanco0 = New System.Windows.Forms.Button()
        Me.BtnTecladoQ = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TexVale = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TexNotas = New System.Windows.Forms.TextBox()
        Me.BtnTeclado = New System.Windows.Forms.Button()
        Me.LabTituloSuministrado = New System.Windows.Forms.Label()
        Me.ComAceptarOperacion = New System.Windows.Forms.Button()
        Me.ComCancelarOperacion = New System.Windows.Forms.Button()
        Me.LabDescripcionAdevolver = New System.Windows.Forms.Label()
        Me.LabFraseSuministrado = New System.Windows.Forms.Label()
        Me.LabTituloTotalAcobrar = New System.Windows.Forms.Label()
        Me.TexAdevolver = New System.Windows.Forms.TextBox()
        Me.LabImportePendiente = New System.Windows.Forms.Label()
        Me.TexEntregado = New System.Windows.Forms.TextBox()
        Me.PanFecha = New System.Windows.Forms.Panel()
        Me.LabFechaSel = New System.Windows.Forms.Label()
        Me.BtnCancelarFecha = New System.Windows.Forms.Button()
        Me.BtnAceptarFecha = New System.Windows.Forms.Button()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.LabAabonar = New System.Windows.Forms.Label()
        Me.CheNOticket = New System.Windows.Forms.CheckBox()
        Me.ComCancelar = New System.Windows.Forms.Button()
        Me.BtnTarjeta = New System.Windows.Forms.Button()
        Me.BtnEfectivo = New System.Windows.Forms.Button()
        Me.BtnRecibo = New System.Windows.Forms.Button()
        Me.BtnTransferencia = New System.Windows.Forms.Button()
        Me.BtnTalon = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnAnular = New System.Windows.Forms.Button()
        Me.BtnValeDevolucion = New System.Windows.Forms.Button()
        Me.PDvale = New System.Drawing.Printing.PrintDocument()
        Me.BtnEntregasAcuenta = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.LabRealizados = New System.Windows.Forms.Label()
        Me.PanTPVs = New System.Windows.Forms.Panel()
        Me.BtnCancelarTPV = New System.Windows.Forms.Button()
        Me.BtnTPV5 = New System.Windows.Forms.Button()
        Me.LabTituloTPVs = New System.Windows.Forms.Label()
        Me.BtnTPV4 = New System.Windows.Forms.Button()
        Me.BtnTPV3 = New System.Windows.Forms.Button()
        Me.BtnTPV2 = New System.Windows.Forms.Button()
        Me.BtnTPV1 = New System.Windows.Forms.Button()
        Me.BtnTPV0 = New System.Windows.Forms.Button()
        Me.BtnBorrarFila = New System.Windows.Forms.Button()
        Me.PanEC = New System.Windows.Forms.Panel()
        Me.BtnECborrarRecibo = New System.Windows.Forms.Button()
        Me.BtnECborrarTransferencia = New System.Windows.Forms.Button()
        Me.BtnECborrarTalon = New System.Windows.Forms.Button()
        Me.BtnECborrarTarjeta = New System.Windows.Forms.Button()
        Me.BtnECborrarEfectivo = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabSuministradoEC = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabSaldoEC = New System.Windows.Forms.Label()
        Me.LabTituloEC = New System.Windows.Forms.Label()
        Me.BtnECtecladoRecibo = New System.Windows.Forms.Button()
        Me.BtnECtecladoTransferencia = New System.Windows.Forms.Button()
        Me.BtnECtecladoTalon = New System.Windows.Forms.Button()
        Me.BtnECtecladoEfectivo = New System.Windows.Forms.Button()
        Me.BtnECefectivo = New System.Windows.Forms.Button()
        Me.BtnECrecibo = New System.Windows.Forms.Button()
        Me.BtnECtransferencia = New System.Windows.Forms.Button()
        Me.BtnECtalon = New System.Windows.Forms.Button()
        Me.BtnECtecladoTarjeta = New System.Windows.Forms.Button()
        Me.BtnECtarjeta = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TexECrecibo = New System.Windows.Forms.TextBox()
        Me.TexECtransferencia = New System.Windows.Forms.TextBox()
        Me.TexECtalon = New System.Windows.Forms.TextBox()
        Me.BtnAceptarEC = New System.Windows.Forms.Button()
        Me.BtnCancelarEC = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabTituloImportePendiente = New System.Windows.Forms.Label()
        Me.TexECtarjeta = New System.Windows.Forms.TextBox()
        Me.TexECefectivo = New System.Windows.Forms.TextBox()
        Me.LabImportePendienteEC = New System.Windows.Forms.Label()
        Me.BtnDevolucionDesdePC = New System.Windows.Forms.Button()
        Me.PanDevolucion = New System.Windows.Forms.Panel()
        Me.LabPendienteCuenta = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabImporteAdevolver = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabRestaDevolucion = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnAceptarDevolucion = New System.Windows.Forms.Button()
        Me.BtnCancelarDevolucion = New System.Windows.Forms.Button()
        Me.PanForma.SuspendLayout()
        Me.PanBancos.SuspendLayout()
        Me.PanFecha.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanTPVs.SuspendLayout()
        Me.PanEC.SuspendLayout()
        Me.PanDevolucion.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanForma
        '
        Me.PanForma.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanForma.Controls.Add(Me.LabFecha)
        Me.PanForma.Controls.Add(Me.BtnFlechaDn)
        Me.PanForma.Controls.Add(Me.PanBancos)
        Me.PanForma.Controls.Add(Me.BtnTecladoQ)
        Me.PanForma.Controls.Add(Me.TexVale)
        Me.PanForma.Controls.Add(Me.Label4)
        Me.PanForma.Controls.Add(Me.TexNotas)
        Me.PanForma.Controls.Add(Me.BtnTeclado)
        Me.PanForma.Controls.Add(Me.LabTituloSuministrado)
        Me.PanForma.Controls.Add(Me.ComAceptarOperacion)
        Me.PanForma.Controls.Add(Me.ComCancelarOperacion)
        Me.PanForma.Controls.Add(Me.LabDescripcionAdevolver)
        Me.PanForma.Controls.Add(Me.LabFraseSuministrado)
        Me.PanForma.Controls.Add(Me.LabTituloTotalAcobrar)
        Me.PanForma.Controls.Add(Me.TexAdevolver)
        Me.PanForma.Controls.Add(Me.LabImportePendiente)
        Me.PanForma.Controls.Add(Me.TexEntregado)
        Me.PanForma.Location = New System.Drawing.Point(68, 5)
        Me.PanForma.Name = "PanForma"
        Me.PanForma.Size = New System.Drawing.Size(540, 524)
        Me.PanForma.TabIndex = 4
        Me.PanForma.Visible = False
        '
        'LabFecha
        '
        Me.LabFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabFecha.BackColor = System.Drawing.Color.Maroon
        Me.LabFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFecha.ForeColor = System.Drawing.Color.White
        Me.LabFecha.Location = New System.Drawing.Point(439, 4)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(98, 16)
        Me.LabFecha.TabIndex = 15
        Me.LabFecha.Text = "00/00/0000"
        Me.LabFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnFlechaDn
        '
        Me.BtnFlechaDn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnFlechaDn.FlatAppearance.BorderSize = 0
        Me.BtnFlechaDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFlechaDn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFlechaDn.Image = CType(resources.GetObject("BtnFlechaDn.Image"), System.Drawing.Image)
        Me.BtnFlechaDn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnFlechaDn.Location = New System.Drawing.Point(422, 92)
        Me.BtnFlechaDn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFlechaDn.Name = "BtnFlechaDn"
        Me.BtnFlechaDn.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnFlechaDn.Size = New System.Drawing.Size(94, 44)
        Me.BtnFlechaDn.TabIndex = 14
        Me.BtnFlechaDn.TabStop = False
        Me.BtnFlechaDn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnFlechaDn.UseVisualStyleBackColor = False
        '
        'PanBancos
        '
        Me.PanBancos.BackColor = System.Drawing.Color.DimGray
        Me.PanBancos.Controls.Add(Me.LabBanco)
        Me.PanBancos.Controls.Add(Me.BtnBanco4)
        Me.PanBancos.Controls.Add(Me.BtnBanco3)
        Me.PanBancos.Controls.Add(Me.BtnBanco2)
        Me.PanBancos.Controls.Add(Me.BtnBanco1)
        Me.PanBancos.Controls.Add(Me.BtnBanco0)
        Me.PanBancos.Location = New System.Drawing.Point(18, 252)
        Me.PanBancos.Name = "PanBancos"
        Me.PanBancos.Size = New System.Drawing.Size(496, 98)
        Me.PanBancos.TabIndex = 13
        '
        'LabBanco
        '
        Me.LabBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBanco.ForeColor = System.Drawing.Color.White
        Me.LabBanco.Location = New System.Drawing.Point(10, 4)
        Me.LabBanco.Name = "LabBanco"
        Me.LabBanco.Size = New System.Drawing.Size(480, 18)
        Me.LabBanco.TabIndex = 18
        Me.LabBanco.Text = "Selección de banco"
        Me.LabBanco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnBanco4
        '
        Me.BtnBanco4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBanco4.FlatAppearance.BorderSize = 0
        Me.BtnBanco4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBanco4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBanco4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBanco4.Location = New System.Drawing.Point(396, 36)
        Me.BtnBanco4.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBanco4.Name = "BtnBanco4"
        Me.BtnBanco4.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBanco4.Size = New System.Drawing.Size(94, 52)
        Me.BtnBanco4.TabIndex = 17
        Me.BtnBanco4.TabStop = False
        Me.BtnBanco4.Text = "Banco"
        Me.BtnBanco4.UseVisualStyleBackColor = False
        '
        'BtnBanco3
        '
        Me.BtnBanco3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBanco3.FlatAppearance.BorderSize = 0
        Me.BtnBanco3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBanco3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBanco3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBanco3.Location = New System.Drawing.Point(298, 36)
        Me.BtnBanco3.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBanco3.Name = "BtnBanco3"
        Me.BtnBanco3.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBanco3.Size = New System.Drawing.Size(94, 52)
        Me.BtnBanco3.TabIndex = 16
        Me.BtnBanco3.TabStop = False
        Me.BtnBanco3.Text = "Banco"
        Me.BtnBanco3.UseVisualStyleBackColor = False
        '
        'BtnBanco2
        '
        Me.BtnBanco2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBanco2.FlatAppearance.BorderSize = 0
        Me.BtnBanco2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBanco2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBanco2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBanco2.Location = New System.Drawing.Point(200, 36)
        Me.BtnBanco2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBanco2.Name = "BtnBanco2"
        Me.BtnBanco2.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBanco2.Size = New System.Drawing.Size(94, 52)
        Me.BtnBanco2.TabIndex = 15
        Me.BtnBanco2.TabStop = False
        Me.BtnBanco2.Text = "Banco"
        Me.BtnBanco2.UseVisualStyleBackColor = False
        '
        'BtnBanco1
        '
        Me.BtnBanco1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBanco1.FlatAppearance.BorderSize = 0
        Me.BtnBanco1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBanco1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBanco1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBanco1.Location = New System.Drawing.Point(102, 36)
        Me.BtnBanco1.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBanco1.Name = "BtnBanco1"
        Me.BtnBanco1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBanco1.Size = New System.Drawing.Size(94, 52)
        Me.BtnBanco1.TabIndex = 14
        Me.BtnBanco1.TabStop = False
        Me.BtnBanco1.Text = "Banco"
        Me.BtnBanco1.UseVisualStyleBackColor = False
        '
        'BtnBanco0
        '
        Me.BtnBanco0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBanco0.FlatAppearance.BorderSize = 0
        Me.BtnBanco0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBanco0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBanco0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBanco0.Location = New System.Drawing.Point(4, 36)
        Me.BtnBanco0.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBanco0.Name = "BtnBanco0"
        Me.BtnBanco0.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnBanco0.Size = New System.Drawing.Size(94, 52)
        Me.BtnBanco0.TabIndex = 13
        Me.BtnBanco0.TabStop = False
        Me.BtnBanco0.Text = "Banco"
        Me.BtnBanco0.UseVisualStyleBackColor = False
        '
        'BtnTecladoQ
        '
        Me.BtnTecladoQ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnTecladoQ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoQ.FlatAppearance.BorderSize = 0
        Me.BtnTecladoQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTecladoQ.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTecladoQ.ImageIndex = 5
        Me.BtnTecladoQ.ImageList = Me.ImageList1
        Me.BtnTecladoQ.Location = New System.Drawing.Point(422, 385)
        Me.BtnTecladoQ.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTecladoQ.Name = "BtnTecladoQ"
        Me.BtnTecladoQ.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTecladoQ.Size = New System.Drawing.Size(94, 52)
        Me.BtnTecladoQ.TabIndex = 12
        Me.BtnTecladoQ.TabStop = False
        Me.BtnTecladoQ.Text = "Teclado"
        Me.BtnTecladoQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTecladoQ.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Aceptar256.ico")
        Me.ImageList1.Images.SetKeyName(1, "Cancelar256.ico")
        Me.ImageList1.Images.SetKeyName(2, "Cerrar256.ico")
        Me.ImageList1.Images.SetKeyName(3, "impresora.ico")
        Me.ImageList1.Images.SetKeyName(4, "impresoraNO.ico")
        Me.ImageList1.Images.SetKeyName(5, "teclado32x32.ico")
        '
        'TexVale
        '
        Me.TexVale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TexVale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexVale.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexVale.Location = New System.Drawing.Point(20, 461)
        Me.TexVale.Name = "TexVale"
        Me.TexVale.Size = New System.Drawing.Size(149, 44)
        Me.TexVale.TabIndex = 1
        Me.TexVale.Text = "0"
        Me.TexVale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TexVale.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 368)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Notas"
        '
        'TexNotas
        '
        Me.TexNotas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TexNotas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNotas.Location = New System.Drawing.Point(20, 387)
        Me.TexNotas.Multiline = True
        Me.TexNotas.Name = "TexNotas"
        Me.TexNotas.Size = New System.Drawing.Size(395, 48)
        Me.TexNotas.TabIndex = 1
        '
        'BtnTeclado
        '
        Me.BtnTeclado.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTeclado.FlatAppearance.BorderSize = 0
        Me.BtnTeclado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTeclado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTeclado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTeclado.ImageIndex = 5
        Me.BtnTeclado.ImageList = Me.ImageList1
        Me.BtnTeclado.Location = New System.Drawing.Point(422, 142)
        Me.BtnTeclado.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTeclado.Name = "BtnTeclado"
        Me.BtnTeclado.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTeclado.Size = New System.Drawing.Size(94, 44)
        Me.BtnTeclado.TabIndex = 9
        Me.BtnTeclado.TabStop = False
        Me.BtnTeclado.Text = "Teclado"
        Me.BtnTeclado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTeclado.UseVisualStyleBackColor = False
        '
        'LabTituloSuministrado
        '
        Me.LabTituloSuministrado.BackColor = System.Drawing.Color.Maroon
        Me.LabTituloSuministrado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloSuministrado.ForeColor = System.Drawing.Color.White
        Me.LabTituloSuministrado.Location = New System.Drawing.Point(0, 0)
        Me.LabTituloSuministrado.Name = "LabTituloSuministrado"
        Me.LabTituloSuministrado.Size = New System.Drawing.Size(575, 26)
        Me.LabTituloSuministrado.TabIndex = 8
        Me.LabTituloSuministrado.Text = " Cobro Efectivo"
        '
        'ComAceptarOperacion
        '
        Me.ComAceptarOperacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComAceptarOperacion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ComAceptarOperacion.FlatAppearance.BorderSize = 0
        Me.ComAceptarOperacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComAceptarOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComAceptarOperacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ComAceptarOperacion.ImageIndex = 0
        Me.ComAceptarOperacion.ImageList = Me.ImageList1
        Me.ComAceptarOperacion.Location = New System.Drawing.Point(380, 461)
        Me.ComAceptarOperacion.Margin = New System.Windows.Forms.Padding(4)
        Me.ComAceptarOperacion.Name = "ComAceptarOperacion"
        Me.ComAceptarOperacion.Padding = New System.Windows.Forms.Padding(4)
        Me.ComAceptarOperacion.Size = New System.Drawing.Size(136, 52)
        Me.ComAceptarOperacion.TabIndex = 7
        Me.ComAceptarOperacion.TabStop = False
        Me.ComAceptarOperacion.Text = "Aceptar"
        Me.ComAceptarOperacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComAceptarOperacion.UseVisualStyleBackColor = False
        '
        'ComCancelarOperacion
        '
        Me.ComCancelarOperacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComCancelarOperacion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ComCancelarOperacion.FlatAppearance.BorderSize = 0
        Me.ComCancelarOperacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComCancelarOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComCancelarOperacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ComCancelarOperacion.ImageIndex = 1
        Me.ComCancelarOperacion.ImageList = Me.ImageList1
        Me.ComCancelarOperacion.Location = New System.Drawing.Point(226, 461)
        Me.ComCancelarOperacion.Margin = New System.Windows.Forms.Padding(4)
        Me.ComCancelarOperacion.Name = "ComCancelarOperacion"
        Me.ComCancelarOperacion.Padding = New System.Windows.Forms.Padding(4)
        Me.ComCancelarOperacion.Size = New System.Drawing.Size(136, 52)
        Me.ComCancelarOperacion.TabIndex = 6
        Me.ComCancelarOperacion.TabStop = False
        Me.ComCancelarOperacion.Text = "Cancelar"
        Me.ComCancelarOperacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComCancelarOperacion.UseVisualStyleBackColor = False
        '
        'LabDescripcionAdevolver
        '
        Me.LabDescripcionAdevolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDescripcionAdevolver.Location = New System.Drawing.Point(89, 203)
        Me.LabDescripcionAdevolver.Name = "LabDescripcionAdevolver"
        Me.LabDescripcionAdevolver.Size = New System.Drawing.Size(171, 16)
        Me.LabDescripcionAdevolver.TabIndex = 5
        Me.LabDescripcionAdevolver.Text = "Importe a devolver"
        Me.LabDescripcionAdevolver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabFraseSuministrado
        '
        Me.LabFraseSuministrado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFraseSuministrado.Location = New System.Drawing.Point(4, 161)
        Me.LabFraseSuministrado.Name = "LabFraseSuministrado"
        Me.LabFraseSuministrado.Size = New System.Drawing.Size(256, 16)
        Me.LabFraseSuministrado.TabIndex = 4
        Me.LabFraseSuministrado.Text = "Importe suministrado"
        Me.LabFraseSuministrado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTituloTotalAcobrar
        '
        Me.LabTituloTotalAcobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloTotalAcobrar.Location = New System.Drawing.Point(89, 115)
        Me.LabTituloTotalAcobrar.Name = "LabTituloTotalAcobrar"
        Me.LabTituloTotalAcobrar.Size = New System.Drawing.Size(171, 16)
        Me.LabTituloTotalAcobrar.TabIndex = 3
        Me.LabTituloTotalAcobrar.Text = "TOTAL a cobrar"
        Me.LabTituloTotalAcobrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexAdevolver
        '
        Me.TexAdevolver.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TexAdevolver.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TexAdevolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexAdevolver.ForeColor = System.Drawing.Color.White
        Me.TexAdevolver.Location = New System.Drawing.Point(266, 189)
        Me.TexAdevolver.Name = "TexAdevolver"
        Me.TexAdevolver.Size = New System.Drawing.Size(149, 37)
        Me.TexAdevolver.TabIndex = 2
        Me.TexAdevolver.TabStop = False
        Me.TexAdevolver.Text = "0"
        Me.TexAdevolver.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabImportePendiente
        '
        Me.LabImportePendiente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabImportePendiente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabImportePendiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabImportePendiente.ForeColor = System.Drawing.Color.White
        Me.LabImportePendiente.Location = New System.Drawing.Point(266, 95)
        Me.LabImportePendiente.Name = "LabImportePendiente"
        Me.LabImportePendiente.Size = New System.Drawing.Size(149, 44)
        Me.LabImportePendiente.TabIndex = 1
        Me.LabImportePendiente.Text = "0"
        Me.LabImportePendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexEntregado
        '
        Me.TexEntregado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexEntregado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexEntregado.Location = New System.Drawing.Point(266, 142)
        Me.TexEntregado.Name = "TexEntregado"
        Me.TexEntregado.Size = New System.Drawing.Size(149, 44)
        Me.TexEntregado.TabIndex = 0
        Me.TexEntregado.Text = "0"
        Me.TexEntregado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanFecha
        '
        Me.PanFecha.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanFecha.Controls.Add(Me.LabFechaSel)
        Me.PanFecha.Controls.Add(Me.BtnCancelarFecha)
        Me.PanFecha.Controls.Add(Me.BtnAceptarFecha)
        Me.PanFecha.Controls.Add(Me.MonthCalendar1)
        Me.PanFecha.Location = New System.Drawing.Point(649, 17)
        Me.PanFecha.Name = "PanFecha"
        Me.PanFecha.Size = New System.Drawing.Size(247, 288)
        Me.PanFecha.TabIndex = 77
        Me.PanFecha.Visible = False
        '
        'LabFechaSel
        '
        Me.LabFechaSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabFechaSel.AutoSize = True
        Me.LabFechaSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaSel.ForeColor = System.Drawing.Color.White
        Me.LabFechaSel.Location = New System.Drawing.Point(88, 204)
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
        Me.BtnCancelarFecha.Location = New System.Drawing.Point(10, 240)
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
        Me.BtnAceptarFecha.Location = New System.Drawing.Point(150, 240)
        Me.BtnAceptarFecha.Name = "BtnAceptarFecha"
        Me.BtnAceptarFecha.Size = New System.Drawing.Size(89, 38)
        Me.BtnAceptarFecha.TabIndex = 76
        Me.BtnAceptarFecha.Text = "Aceptar"
        Me.BtnAceptarFecha.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarFecha.UseVisualStyleBackColor = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(9, 9)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 75
        '
        'LabAabonar
        '
        Me.LabAabonar.BackColor = System.Drawing.Color.Black
        Me.LabAabonar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAabonar.ForeColor = System.Drawing.Color.Red
        Me.LabAabonar.Location = New System.Drawing.Point(38, 42)
        Me.LabAabonar.Name = "LabAabonar"
        Me.LabAabonar.Size = New System.Drawing.Size(507, 35)
        Me.LabAabonar.TabIndex = 10
        Me.LabAabonar.Text = "0.00"
        Me.LabAabonar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheNOticket
        '
        Me.CheNOticket.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheNOticket.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CheNOticket.FlatAppearance.BorderSize = 0
        Me.CheNOticket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheNOticket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheNOticket.Image = CType(resources.GetObject("CheNOticket.Image"), System.Drawing.Image)
        Me.CheNOticket.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CheNOticket.Location = New System.Drawing.Point(38, 497)
        Me.CheNOticket.Name = "CheNOticket"
        Me.CheNOticket.Padding = New System.Windows.Forms.Padding(4)
        Me.CheNOticket.Size = New System.Drawing.Size(157, 52)
        Me.CheNOticket.TabIndex = 9
        Me.CheNOticket.Text = "Ticket"
        Me.CheNOticket.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheNOticket.UseVisualStyleBackColor = False
        '
        'ComCancelar
        '
        Me.ComCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ComCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ComCancelar.FlatAppearance.BorderSize = 0
        Me.ComCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComCancelar.Image = CType(resources.GetObject("ComCancelar.Image"), System.Drawing.Image)
        Me.ComCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ComCancelar.Location = New System.Drawing.Point(386, 497)
        Me.ComCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.ComCancelar.Name = "ComCancelar"
        Me.ComCancelar.Padding = New System.Windows.Forms.Padding(4)
        Me.ComCancelar.Size = New System.Drawing.Size(157, 52)
        Me.ComCancelar.TabIndex = 3
        Me.ComCancelar.Text = "Cancelar"
        Me.ComCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ComCancelar.UseVisualStyleBackColor = False
        '
        'BtnTarjeta
        '
        Me.BtnTarjeta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTarjeta.FlatAppearance.BorderSize = 0
        Me.BtnTarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTarjeta.Image = CType(resources.GetObject("BtnTarjeta.Image"), System.Drawing.Image)
        Me.BtnTarjeta.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnTarjeta.Location = New System.Drawing.Point(344, 91)
        Me.BtnTarjeta.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnTarjeta.Name = "BtnTarjeta"
        Me.BtnTarjeta.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTarjeta.Size = New System.Drawing.Size(201, 52)
        Me.BtnTarjeta.TabIndex = 1
        Me.BtnTarjeta.Text = "Cobro Tarjeta"
        Me.BtnTarjeta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTarjeta.UseVisualStyleBackColor = False
        '
        'BtnEfectivo
        '
        Me.BtnEfectivo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEfectivo.FlatAppearance.BorderSize = 0
        Me.BtnEfectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEfectivo.Image = CType(resources.GetObject("BtnEfectivo.Image"), System.Drawing.Image)
        Me.BtnEfectivo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnEfectivo.Location = New System.Drawing.Point(38, 91)
        Me.BtnEfectivo.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnEfectivo.Name = "BtnEfectivo"
        Me.BtnEfectivo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEfectivo.Size = New System.Drawing.Size(201, 52)
        Me.BtnEfectivo.TabIndex = 0
        Me.BtnEfectivo.Text = "Cobro Efectivo"
        Me.BtnEfectivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEfectivo.UseVisualStyleBackColor = False
        '
        'BtnRecibo
        '
        Me.BtnRecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnRecibo.FlatAppearance.BorderSize = 0
        Me.BtnRecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRecibo.Image = CType(resources.GetObject("BtnRecibo.Image"), System.Drawing.Image)
        Me.BtnRecibo.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnRecibo.Location = New System.Drawing.Point(344, 215)
        Me.BtnRecibo.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnRecibo.Name = "BtnRecibo"
        Me.BtnRecibo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnRecibo.Size = New System.Drawing.Size(201, 52)
        Me.BtnRecibo.TabIndex = 23
        Me.BtnRecibo.Text = "Cobro Recibo Bancario"
        Me.BtnRecibo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRecibo.UseVisualStyleBackColor = False
        '
        'BtnTransferencia
        '
        Me.BtnTransferencia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTransferencia.FlatAppearance.BorderSize = 0
        Me.BtnTransferencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTransferencia.Image = CType(resources.GetObject("BtnTransferencia.Image"), System.Drawing.Image)
        Me.BtnTransferencia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnTransferencia.Location = New System.Drawing.Point(344, 151)
        Me.BtnTransferencia.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnTransferencia.Name = "BtnTransferencia"
        Me.BtnTransferencia.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTransferencia.Size = New System.Drawing.Size(201, 52)
        Me.BtnTransferencia.TabIndex = 22
        Me.BtnTransferencia.Text = "Cobro Transferencia"
        Me.BtnTransferencia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTransferencia.UseVisualStyleBackColor = False
        '
        'BtnTalon
        '
        Me.BtnTalon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTalon.FlatAppearance.BorderSize = 0
        Me.BtnTalon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTalon.Image = CType(resources.GetObject("BtnTalon.Image"), System.Drawing.Image)
        Me.BtnTalon.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnTalon.Location = New System.Drawing.Point(38, 151)
        Me.BtnTalon.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnTalon.Name = "BtnTalon"
        Me.BtnTalon.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTalon.Size = New System.Drawing.Size(201, 52)
        Me.BtnTalon.TabIndex = 21
        Me.BtnTalon.Text = "Cobro Talón"
        Me.BtnTalon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTalon.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(172, 551)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(305, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "hau que dejar este margen inferior para la sombra"
        Me.Label5.Visible = False
        '
        'BtnAnular
        '
        Me.BtnAnular.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAnular.FlatAppearance.BorderSize = 0
        Me.BtnAnular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAnular.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAnular.Image = CType(resources.GetObject("BtnAnular.Image"), System.Drawing.Image)
        Me.BtnAnular.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnAnular.Location = New System.Drawing.Point(38, 275)
        Me.BtnAnular.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnAnular.Name = "BtnAnular"
        Me.BtnAnular.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAnular.Size = New System.Drawing.Size(201, 52)
        Me.BtnAnular.TabIndex = 26
        Me.BtnAnular.Text = "Cobro Anulado"
        Me.BtnAnular.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAnular.UseVisualStyleBackColor = False
        '
        'BtnValeDevolucion
        '
        Me.BtnValeDevolucion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnValeDevolucion.FlatAppearance.BorderSize = 0
        Me.BtnValeDevolucion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnValeDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnValeDevolucion.Image = CType(resources.GetObject("BtnValeDevolucion.Image"), System.Drawing.Image)
        Me.BtnValeDevolucion.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnValeDevolucion.Location = New System.Drawing.Point(38, 215)
        Me.BtnValeDevolucion.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnValeDevolucion.Name = "BtnValeDevolucion"
        Me.BtnValeDevolucion.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnValeDevolucion.Size = New System.Drawing.Size(201, 52)
        Me.BtnValeDevolucion.TabIndex = 27
        Me.BtnValeDevolucion.Text = "Vale devolución"
        Me.BtnValeDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnValeDevolucion.UseVisualStyleBackColor = False
        '
        'BtnEntregasAcuenta
        '
        Me.BtnEntregasAcuenta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEntregasAcuenta.FlatAppearance.BorderSize = 0
        Me.BtnEntregasAcuenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEntregasAcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntregasAcuenta.Image = CType(resources.GetObject("BtnEntregasAcuenta.Image"), System.Drawing.Image)
        Me.BtnEntregasAcuenta.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnEntregasAcuenta.Location = New System.Drawing.Point(344, 277)
        Me.BtnEntregasAcuenta.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnEntregasAcuenta.Name = "BtnEntregasAcuenta"
        Me.BtnEntregasAcuenta.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEntregasAcuenta.Size = New System.Drawing.Size(201, 52)
        Me.BtnEntregasAcuenta.TabIndex = 29
        Me.BtnEntregasAcuenta.Text = "Cobro E.C."
        Me.BtnEntregasAcuenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEntregasAcuenta.UseVisualStyleBackColor = False
        '
        'DGV
        '
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(38, 366)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(504, 124)
        Me.DGV.TabIndex = 14
        '
        'LabRealizados
        '
        Me.LabRealizados.BackColor = System.Drawing.Color.Maroon
        Me.LabRealizados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRealizados.ForeColor = System.Drawing.Color.White
        Me.LabRealizados.Location = New System.Drawing.Point(38, 342)
        Me.LabRealizados.Name = "LabRealizados"
        Me.LabRealizados.Size = New System.Drawing.Size(504, 24)
        Me.LabRealizados.TabIndex = 30
        Me.LabRealizados.Text = "Cobros realizados"
        Me.LabRealizados.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanTPVs
        '
        Me.PanTPVs.BackColor = System.Drawing.Color.Orange
        Me.PanTPVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanTPVs.Controls.Add(Me.BtnCancelarTPV)
        Me.PanTPVs.Controls.Add(Me.BtnTPV5)
        Me.PanTPVs.Controls.Add(Me.LabTituloTPVs)
        Me.PanTPVs.Controls.Add(Me.BtnTPV4)
        Me.PanTPVs.Controls.Add(Me.BtnTPV3)
        Me.PanTPVs.Controls.Add(Me.BtnTPV2)
        Me.PanTPVs.Controls.Add(Me.BtnTPV1)
        Me.PanTPVs.Controls.Add(Me.BtnTPV0)
        Me.PanTPVs.Location = New System.Drawing.Point(752, 12)
        Me.PanTPVs.Name = "PanTPVs"
        Me.PanTPVs.Size = New System.Drawing.Size(378, 517)
        Me.PanTPVs.TabIndex = 31
        Me.PanTPVs.Visible = False
        '
        'BtnCancelarTPV
        '
        Me.BtnCancelarTPV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarTPV.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarTPV.FlatAppearance.BorderSize = 0
        Me.BtnCancelarTPV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarTPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarTPV.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarTPV.ImageIndex = 1
        Me.BtnCancelarTPV.ImageList = Me.ImageList1
        Me.BtnCancelarTPV.Location = New System.Drawing.Point(56, 441)
        Me.BtnCancelarTPV.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarTPV.Name = "BtnCancelarTPV"
        Me.BtnCancelarTPV.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarTPV.Size = New System.Drawing.Size(260, 52)
        Me.BtnCancelarTPV.TabIndex = 21
        Me.BtnCancelarTPV.TabStop = False
        Me.BtnCancelarTPV.Text = "Cancelar"
        Me.BtnCancelarTPV.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarTPV.UseVisualStyleBackColor = False
        '
        'BtnTPV5
        '
        Me.BtnTPV5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV5.FlatAppearance.BorderSize = 0
        Me.BtnTPV5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV5.Location = New System.Drawing.Point(55, 361)
        Me.BtnTPV5.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV5.Name = "BtnTPV5"
        Me.BtnTPV5.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV5.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV5.TabIndex = 19
        Me.BtnTPV5.TabStop = False
        Me.BtnTPV5.Text = "Banco"
        Me.BtnTPV5.UseVisualStyleBackColor = False
        '
        'LabTituloTPVs
        '
        Me.LabTituloTPVs.BackColor = System.Drawing.Color.Peru
        Me.LabTituloTPVs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloTPVs.ForeColor = System.Drawing.Color.White
        Me.LabTituloTPVs.Location = New System.Drawing.Point(0, 0)
        Me.LabTituloTPVs.Name = "LabTituloTPVs"
        Me.LabTituloTPVs.Size = New System.Drawing.Size(378, 32)
        Me.LabTituloTPVs.TabIndex = 18
        Me.LabTituloTPVs.Text = "Selección de TPV"
        Me.LabTituloTPVs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnTPV4
        '
        Me.BtnTPV4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV4.FlatAppearance.BorderSize = 0
        Me.BtnTPV4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV4.Location = New System.Drawing.Point(56, 299)
        Me.BtnTPV4.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV4.Name = "BtnTPV4"
        Me.BtnTPV4.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV4.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV4.TabIndex = 17
        Me.BtnTPV4.TabStop = False
        Me.BtnTPV4.Text = "Banco"
        Me.BtnTPV4.UseVisualStyleBackColor = False
        '
        'BtnTPV3
        '
        Me.BtnTPV3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV3.FlatAppearance.BorderSize = 0
        Me.BtnTPV3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV3.Location = New System.Drawing.Point(56, 237)
        Me.BtnTPV3.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV3.Name = "BtnTPV3"
        Me.BtnTPV3.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV3.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV3.TabIndex = 16
        Me.BtnTPV3.TabStop = False
        Me.BtnTPV3.Text = "Banco"
        Me.BtnTPV3.UseVisualStyleBackColor = False
        '
        'BtnTPV2
        '
        Me.BtnTPV2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV2.FlatAppearance.BorderSize = 0
        Me.BtnTPV2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV2.Location = New System.Drawing.Point(56, 175)
        Me.BtnTPV2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV2.Name = "BtnTPV2"
        Me.BtnTPV2.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV2.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV2.TabIndex = 15
        Me.BtnTPV2.TabStop = False
        Me.BtnTPV2.Text = "Banco"
        Me.BtnTPV2.UseVisualStyleBackColor = False
        '
        'BtnTPV1
        '
        Me.BtnTPV1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV1.FlatAppearance.BorderSize = 0
        Me.BtnTPV1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV1.Location = New System.Drawing.Point(56, 113)
        Me.BtnTPV1.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV1.Name = "BtnTPV1"
        Me.BtnTPV1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV1.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV1.TabIndex = 14
        Me.BtnTPV1.TabStop = False
        Me.BtnTPV1.Text = "Banco"
        Me.BtnTPV1.UseVisualStyleBackColor = False
        '
        'BtnTPV0
        '
        Me.BtnTPV0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTPV0.FlatAppearance.BorderSize = 0
        Me.BtnTPV0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTPV0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTPV0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTPV0.Location = New System.Drawing.Point(56, 51)
        Me.BtnTPV0.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTPV0.Name = "BtnTPV0"
        Me.BtnTPV0.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTPV0.Size = New System.Drawing.Size(261, 52)
        Me.BtnTPV0.TabIndex = 13
        Me.BtnTPV0.TabStop = False
        Me.BtnTPV0.Text = "Banco"
        Me.BtnTPV0.UseVisualStyleBackColor = False
        '
        'BtnBorrarFila
        '
        Me.BtnBorrarFila.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBorrarFila.FlatAppearance.BorderSize = 0
        Me.BtnBorrarFila.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarFila.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrarFila.ForeColor = System.Drawing.Color.Blue
        Me.BtnBorrarFila.Location = New System.Drawing.Point(224, 515)
        Me.BtnBorrarFila.Name = "BtnBorrarFila"
        Me.BtnBorrarFila.Size = New System.Drawing.Size(114, 23)
        Me.BtnBorrarFila.TabIndex = 32
        Me.BtnBorrarFila.Text = "Borrar asiento"
        Me.BtnBorrarFila.UseVisualStyleBackColor = False
        '
        'PanEC
        '
        Me.PanEC.BackColor = System.Drawing.Color.Silver
        Me.PanEC.Controls.Add(Me.BtnECborrarRecibo)
        Me.PanEC.Controls.Add(Me.BtnECborrarTransferencia)
        Me.PanEC.Controls.Add(Me.BtnECborrarTalon)
        Me.PanEC.Controls.Add(Me.BtnECborrarTarjeta)
        Me.PanEC.Controls.Add(Me.BtnECborrarEfectivo)
        Me.PanEC.Controls.Add(Me.Label10)
        Me.PanEC.Controls.Add(Me.LabSuministradoEC)
        Me.PanEC.Controls.Add(Me.Label11)
        Me.PanEC.Controls.Add(Me.LabSaldoEC)
        Me.PanEC.Controls.Add(Me.LabTituloEC)
        Me.PanEC.Controls.Add(Me.BtnECtecladoRecibo)
        Me.PanEC.Controls.Add(Me.BtnECtecladoTransferencia)
        Me.PanEC.Controls.Add(Me.BtnECtecladoTalon)
        Me.PanEC.Controls.Add(Me.BtnECtecladoEfectivo)
        Me.PanEC.Controls.Add(Me.BtnECefectivo)
        Me.PanEC.Controls.Add(Me.BtnECrecibo)
        Me.PanEC.Controls.Add(Me.BtnECtransferencia)
        Me.PanEC.Controls.Add(Me.BtnECtalon)
        Me.PanEC.Controls.Add(Me.BtnECtecladoTarjeta)
        Me.PanEC.Controls.Add(Me.BtnECtarjeta)
        Me.PanEC.Controls.Add(Me.Label8)
        Me.PanEC.Controls.Add(Me.Label7)
        Me.PanEC.Controls.Add(Me.Label6)
        Me.PanEC.Controls.Add(Me.TexECrecibo)
        Me.PanEC.Controls.Add(Me.TexECtransferencia)
        Me.PanEC.Controls.Add(Me.TexECtalon)
        Me.PanEC.Controls.Add(Me.BtnAceptarEC)
        Me.PanEC.Controls.Add(Me.BtnCancelarEC)
        Me.PanEC.Controls.Add(Me.Label3)
        Me.PanEC.Controls.Add(Me.Label2)
        Me.PanEC.Controls.Add(Me.LabTituloImportePendiente)
        Me.PanEC.Controls.Add(Me.TexECtarjeta)
        Me.PanEC.Controls.Add(Me.TexECefectivo)
        Me.PanEC.Controls.Add(Me.LabImportePendienteEC)
        Me.PanEC.Location = New System.Drawing.Point(559, 108)
        Me.PanEC.Name = "PanEC"
        Me.PanEC.Size = New System.Drawing.Size(572, 505)
        Me.PanEC.TabIndex = 33
        Me.PanEC.Visible = False
        '
        'BtnECborrarRecibo
        '
        Me.BtnECborrarRecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECborrarRecibo.FlatAppearance.BorderSize = 0
        Me.BtnECborrarRecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECborrarRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECborrarRecibo.Image = CType(resources.GetObject("BtnECborrarRecibo.Image"), System.Drawing.Image)
        Me.BtnECborrarRecibo.Location = New System.Drawing.Point(474, 307)
        Me.BtnECborrarRecibo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarRecibo.Name = "BtnECborrarRecibo"
        Me.BtnECborrarRecibo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarRecibo.Size = New System.Drawing.Size(55, 44)
        Me.BtnECborrarRecibo.TabIndex = 36
        Me.BtnECborrarRecibo.TabStop = False
        Me.BtnECborrarRecibo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECborrarRecibo.UseVisualStyleBackColor = False
        '
        'BtnECborrarTransferencia
        '
        Me.BtnECborrarTransferencia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECborrarTransferencia.FlatAppearance.BorderSize = 0
        Me.BtnECborrarTransferencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECborrarTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECborrarTransferencia.Image = CType(resources.GetObject("BtnECborrarTransferencia.Image"), System.Drawing.Image)
        Me.BtnECborrarTransferencia.Location = New System.Drawing.Point(474, 254)
        Me.BtnECborrarTransferencia.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTransferencia.Name = "BtnECborrarTransferencia"
        Me.BtnECborrarTransferencia.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTransferencia.Size = New System.Drawing.Size(55, 44)
        Me.BtnECborrarTransferencia.TabIndex = 35
        Me.BtnECborrarTransferencia.TabStop = False
        Me.BtnECborrarTransferencia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECborrarTransferencia.UseVisualStyleBackColor = False
        '
        'BtnECborrarTalon
        '
        Me.BtnECborrarTalon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECborrarTalon.FlatAppearance.BorderSize = 0
        Me.BtnECborrarTalon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECborrarTalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECborrarTalon.Image = CType(resources.GetObject("BtnECborrarTalon.Image"), System.Drawing.Image)
        Me.BtnECborrarTalon.Location = New System.Drawing.Point(474, 201)
        Me.BtnECborrarTalon.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTalon.Name = "BtnECborrarTalon"
        Me.BtnECborrarTalon.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTalon.Size = New System.Drawing.Size(55, 44)
        Me.BtnECborrarTalon.TabIndex = 34
        Me.BtnECborrarTalon.TabStop = False
        Me.BtnECborrarTalon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECborrarTalon.UseVisualStyleBackColor = False
        '
        'BtnECborrarTarjeta
        '
        Me.BtnECborrarTarjeta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECborrarTarjeta.FlatAppearance.BorderSize = 0
        Me.BtnECborrarTarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECborrarTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECborrarTarjeta.Image = CType(resources.GetObject("BtnECborrarTarjeta.Image"), System.Drawing.Image)
        Me.BtnECborrarTarjeta.Location = New System.Drawing.Point(474, 150)
        Me.BtnECborrarTarjeta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTarjeta.Name = "BtnECborrarTarjeta"
        Me.BtnECborrarTarjeta.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarTarjeta.Size = New System.Drawing.Size(55, 44)
        Me.BtnECborrarTarjeta.TabIndex = 33
        Me.BtnECborrarTarjeta.TabStop = False
        Me.BtnECborrarTarjeta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECborrarTarjeta.UseVisualStyleBackColor = False
        '
        'BtnECborrarEfectivo
        '
        Me.BtnECborrarEfectivo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECborrarEfectivo.FlatAppearance.BorderSize = 0
        Me.BtnECborrarEfectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECborrarEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECborrarEfectivo.Image = CType(resources.GetObject("BtnECborrarEfectivo.Image"), System.Drawing.Image)
        Me.BtnECborrarEfectivo.Location = New System.Drawing.Point(474, 95)
        Me.BtnECborrarEfectivo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarEfectivo.Name = "BtnECborrarEfectivo"
        Me.BtnECborrarEfectivo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECborrarEfectivo.Size = New System.Drawing.Size(55, 44)
        Me.BtnECborrarEfectivo.TabIndex = 32
        Me.BtnECborrarEfectivo.TabStop = False
        Me.BtnECborrarEfectivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECborrarEfectivo.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(320, 375)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 16)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Resta"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabSuministradoEC
        '
        Me.LabSuministradoEC.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabSuministradoEC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSuministradoEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSuministradoEC.ForeColor = System.Drawing.Color.White
        Me.LabSuministradoEC.Location = New System.Drawing.Point(153, 363)
        Me.LabSuministradoEC.Name = "LabSuministradoEC"
        Me.LabSuministradoEC.Size = New System.Drawing.Size(149, 44)
        Me.LabSuministradoEC.TabIndex = 30
        Me.LabSuministradoEC.Text = "0"
        Me.LabSuministradoEC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 375)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Suministrado"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabSaldoEC
        '
        Me.LabSaldoEC.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabSaldoEC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabSaldoEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaldoEC.ForeColor = System.Drawing.Color.White
        Me.LabSaldoEC.Location = New System.Drawing.Point(380, 363)
        Me.LabSaldoEC.Name = "LabSaldoEC"
        Me.LabSaldoEC.Size = New System.Drawing.Size(149, 44)
        Me.LabSaldoEC.TabIndex = 28
        Me.LabSaldoEC.Text = "0"
        Me.LabSaldoEC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTituloEC
        '
        Me.LabTituloEC.BackColor = System.Drawing.Color.Green
        Me.LabTituloEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloEC.ForeColor = System.Drawing.Color.White
        Me.LabTituloEC.Location = New System.Drawing.Point(0, 0)
        Me.LabTituloEC.Name = "LabTituloEC"
        Me.LabTituloEC.Size = New System.Drawing.Size(580, 26)
        Me.LabTituloEC.TabIndex = 27
        Me.LabTituloEC.Text = "Cobro con Entregas a Cuenta"
        '
        'BtnECtecladoRecibo
        '
        Me.BtnECtecladoRecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtecladoRecibo.FlatAppearance.BorderSize = 0
        Me.BtnECtecladoRecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtecladoRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtecladoRecibo.ImageIndex = 5
        Me.BtnECtecladoRecibo.ImageList = Me.ImageList1
        Me.BtnECtecladoRecibo.Location = New System.Drawing.Point(411, 307)
        Me.BtnECtecladoRecibo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoRecibo.Name = "BtnECtecladoRecibo"
        Me.BtnECtecladoRecibo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoRecibo.Size = New System.Drawing.Size(55, 44)
        Me.BtnECtecladoRecibo.TabIndex = 26
        Me.BtnECtecladoRecibo.TabStop = False
        Me.BtnECtecladoRecibo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECtecladoRecibo.UseVisualStyleBackColor = False
        '
        'BtnECtecladoTransferencia
        '
        Me.BtnECtecladoTransferencia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtecladoTransferencia.FlatAppearance.BorderSize = 0
        Me.BtnECtecladoTransferencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtecladoTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtecladoTransferencia.ImageIndex = 5
        Me.BtnECtecladoTransferencia.ImageList = Me.ImageList1
        Me.BtnECtecladoTransferencia.Location = New System.Drawing.Point(411, 254)
        Me.BtnECtecladoTransferencia.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTransferencia.Name = "BtnECtecladoTransferencia"
        Me.BtnECtecladoTransferencia.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTransferencia.Size = New System.Drawing.Size(55, 44)
        Me.BtnECtecladoTransferencia.TabIndex = 25
        Me.BtnECtecladoTransferencia.TabStop = False
        Me.BtnECtecladoTransferencia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECtecladoTransferencia.UseVisualStyleBackColor = False
        '
        'BtnECtecladoTalon
        '
        Me.BtnECtecladoTalon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtecladoTalon.FlatAppearance.BorderSize = 0
        Me.BtnECtecladoTalon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtecladoTalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtecladoTalon.ImageIndex = 5
        Me.BtnECtecladoTalon.ImageList = Me.ImageList1
        Me.BtnECtecladoTalon.Location = New System.Drawing.Point(411, 201)
        Me.BtnECtecladoTalon.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTalon.Name = "BtnECtecladoTalon"
        Me.BtnECtecladoTalon.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTalon.Size = New System.Drawing.Size(55, 44)
        Me.BtnECtecladoTalon.TabIndex = 24
        Me.BtnECtecladoTalon.TabStop = False
        Me.BtnECtecladoTalon.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECtecladoTalon.UseVisualStyleBackColor = False
        '
        'BtnECtecladoEfectivo
        '
        Me.BtnECtecladoEfectivo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtecladoEfectivo.FlatAppearance.BorderSize = 0
        Me.BtnECtecladoEfectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtecladoEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtecladoEfectivo.ImageIndex = 5
        Me.BtnECtecladoEfectivo.ImageList = Me.ImageList1
        Me.BtnECtecladoEfectivo.Location = New System.Drawing.Point(411, 95)
        Me.BtnECtecladoEfectivo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoEfectivo.Name = "BtnECtecladoEfectivo"
        Me.BtnECtecladoEfectivo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoEfectivo.Size = New System.Drawing.Size(55, 44)
        Me.BtnECtecladoEfectivo.TabIndex = 23
        Me.BtnECtecladoEfectivo.TabStop = False
        Me.BtnECtecladoEfectivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECtecladoEfectivo.UseVisualStyleBackColor = False
        '
        'BtnECefectivo
        '
        Me.BtnECefectivo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECefectivo.FlatAppearance.BorderSize = 0
        Me.BtnECefectivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECefectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECefectivo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnECefectivo.Location = New System.Drawing.Point(309, 95)
        Me.BtnECefectivo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECefectivo.Name = "BtnECefectivo"
        Me.BtnECefectivo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECefectivo.Size = New System.Drawing.Size(94, 44)
        Me.BtnECefectivo.TabIndex = 22
        Me.BtnECefectivo.TabStop = False
        Me.BtnECefectivo.Text = "0"
        Me.BtnECefectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnECefectivo.UseVisualStyleBackColor = False
        '
        'BtnECrecibo
        '
        Me.BtnECrecibo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECrecibo.FlatAppearance.BorderSize = 0
        Me.BtnECrecibo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECrecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECrecibo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnECrecibo.Location = New System.Drawing.Point(309, 307)
        Me.BtnECrecibo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECrecibo.Name = "BtnECrecibo"
        Me.BtnECrecibo.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECrecibo.Size = New System.Drawing.Size(94, 44)
        Me.BtnECrecibo.TabIndex = 21
        Me.BtnECrecibo.TabStop = False
        Me.BtnECrecibo.Text = "0"
        Me.BtnECrecibo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnECrecibo.UseVisualStyleBackColor = False
        '
        'BtnECtransferencia
        '
        Me.BtnECtransferencia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtransferencia.FlatAppearance.BorderSize = 0
        Me.BtnECtransferencia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtransferencia.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnECtransferencia.Location = New System.Drawing.Point(309, 254)
        Me.BtnECtransferencia.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtransferencia.Name = "BtnECtransferencia"
        Me.BtnECtransferencia.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtransferencia.Size = New System.Drawing.Size(94, 44)
        Me.BtnECtransferencia.TabIndex = 20
        Me.BtnECtransferencia.TabStop = False
        Me.BtnECtransferencia.Text = "0"
        Me.BtnECtransferencia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnECtransferencia.UseVisualStyleBackColor = False
        '
        'BtnECtalon
        '
        Me.BtnECtalon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtalon.FlatAppearance.BorderSize = 0
        Me.BtnECtalon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtalon.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnECtalon.Location = New System.Drawing.Point(309, 201)
        Me.BtnECtalon.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtalon.Name = "BtnECtalon"
        Me.BtnECtalon.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtalon.Size = New System.Drawing.Size(94, 44)
        Me.BtnECtalon.TabIndex = 19
        Me.BtnECtalon.TabStop = False
        Me.BtnECtalon.Text = "0"
        Me.BtnECtalon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnECtalon.UseVisualStyleBackColor = False
        '
        'BtnECtecladoTarjeta
        '
        Me.BtnECtecladoTarjeta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtecladoTarjeta.FlatAppearance.BorderSize = 0
        Me.BtnECtecladoTarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtecladoTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtecladoTarjeta.ImageIndex = 5
        Me.BtnECtecladoTarjeta.ImageList = Me.ImageList1
        Me.BtnECtecladoTarjeta.Location = New System.Drawing.Point(411, 148)
        Me.BtnECtecladoTarjeta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTarjeta.Name = "BtnECtecladoTarjeta"
        Me.BtnECtecladoTarjeta.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtecladoTarjeta.Size = New System.Drawing.Size(55, 44)
        Me.BtnECtecladoTarjeta.TabIndex = 18
        Me.BtnECtecladoTarjeta.TabStop = False
        Me.BtnECtecladoTarjeta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnECtecladoTarjeta.UseVisualStyleBackColor = False
        '
        'BtnECtarjeta
        '
        Me.BtnECtarjeta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnECtarjeta.FlatAppearance.BorderSize = 0
        Me.BtnECtarjeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnECtarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnECtarjeta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnECtarjeta.Location = New System.Drawing.Point(309, 148)
        Me.BtnECtarjeta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnECtarjeta.Name = "BtnECtarjeta"
        Me.BtnECtarjeta.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnECtarjeta.Size = New System.Drawing.Size(94, 44)
        Me.BtnECtarjeta.TabIndex = 17
        Me.BtnECtarjeta.TabStop = False
        Me.BtnECtarjeta.Text = "0"
        Me.BtnECtarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnECtarjeta.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 321)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Recibo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Transferencia"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Talón"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexECrecibo
        '
        Me.TexECrecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexECrecibo.Location = New System.Drawing.Point(153, 307)
        Me.TexECrecibo.Name = "TexECrecibo"
        Me.TexECrecibo.Size = New System.Drawing.Size(149, 44)
        Me.TexECrecibo.TabIndex = 12
        Me.TexECrecibo.Text = "0"
        Me.TexECrecibo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexECtransferencia
        '
        Me.TexECtransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexECtransferencia.Location = New System.Drawing.Point(153, 254)
        Me.TexECtransferencia.Name = "TexECtransferencia"
        Me.TexECtransferencia.Size = New System.Drawing.Size(149, 44)
        Me.TexECtransferencia.TabIndex = 11
        Me.TexECtransferencia.Text = "0"
        Me.TexECtransferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexECtalon
        '
        Me.TexECtalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexECtalon.Location = New System.Drawing.Point(153, 201)
        Me.TexECtalon.Name = "TexECtalon"
        Me.TexECtalon.Size = New System.Drawing.Size(149, 44)
        Me.TexECtalon.TabIndex = 10
        Me.TexECtalon.Text = "0"
        Me.TexECtalon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAceptarEC
        '
        Me.BtnAceptarEC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarEC.FlatAppearance.BorderSize = 0
        Me.BtnAceptarEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarEC.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarEC.ImageIndex = 0
        Me.BtnAceptarEC.ImageList = Me.ImageList1
        Me.BtnAceptarEC.Location = New System.Drawing.Point(393, 427)
        Me.BtnAceptarEC.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarEC.Name = "BtnAceptarEC"
        Me.BtnAceptarEC.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarEC.Size = New System.Drawing.Size(136, 52)
        Me.BtnAceptarEC.TabIndex = 9
        Me.BtnAceptarEC.TabStop = False
        Me.BtnAceptarEC.Text = "Aceptar"
        Me.BtnAceptarEC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarEC.UseVisualStyleBackColor = False
        '
        'BtnCancelarEC
        '
        Me.BtnCancelarEC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarEC.FlatAppearance.BorderSize = 0
        Me.BtnCancelarEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarEC.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelarEC.ImageIndex = 1
        Me.BtnCancelarEC.ImageList = Me.ImageList1
        Me.BtnCancelarEC.Location = New System.Drawing.Point(249, 427)
        Me.BtnCancelarEC.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarEC.Name = "BtnCancelarEC"
        Me.BtnCancelarEC.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarEC.Size = New System.Drawing.Size(136, 52)
        Me.BtnCancelarEC.TabIndex = 8
        Me.BtnCancelarEC.TabStop = False
        Me.BtnCancelarEC.Text = "Cancelar"
        Me.BtnCancelarEC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarEC.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tarjeta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Efectivo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTituloImportePendiente
        '
        Me.LabTituloImportePendiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTituloImportePendiente.Location = New System.Drawing.Point(11, 56)
        Me.LabTituloImportePendiente.Name = "LabTituloImportePendiente"
        Me.LabTituloImportePendiente.Size = New System.Drawing.Size(136, 16)
        Me.LabTituloImportePendiente.TabIndex = 5
        Me.LabTituloImportePendiente.Text = "TOTAL a cobrar"
        Me.LabTituloImportePendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexECtarjeta
        '
        Me.TexECtarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexECtarjeta.Location = New System.Drawing.Point(153, 148)
        Me.TexECtarjeta.Name = "TexECtarjeta"
        Me.TexECtarjeta.Size = New System.Drawing.Size(149, 44)
        Me.TexECtarjeta.TabIndex = 4
        Me.TexECtarjeta.Text = "0"
        Me.TexECtarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexECefectivo
        '
        Me.TexECefectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexECefectivo.Location = New System.Drawing.Point(153, 95)
        Me.TexECefectivo.Name = "TexECefectivo"
        Me.TexECefectivo.Size = New System.Drawing.Size(149, 44)
        Me.TexECefectivo.TabIndex = 3
        Me.TexECefectivo.Text = "0"
        Me.TexECefectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabImportePendienteEC
        '
        Me.LabImportePendienteEC.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabImportePendienteEC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabImportePendienteEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabImportePendienteEC.ForeColor = System.Drawing.Color.White
        Me.LabImportePendienteEC.Location = New System.Drawing.Point(153, 42)
        Me.LabImportePendienteEC.Name = "LabImportePendienteEC"
        Me.LabImportePendienteEC.Size = New System.Drawing.Size(149, 44)
        Me.LabImportePendienteEC.TabIndex = 2
        Me.LabImportePendienteEC.Text = "0"
        Me.LabImportePendienteEC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnDevolucionDesdePC
        '
        Me.BtnDevolucionDesdePC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDevolucionDesdePC.FlatAppearance.BorderSize = 0
        Me.BtnDevolucionDesdePC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDevolucionDesdePC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDevolucionDesdePC.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnDevolucionDesdePC.Location = New System.Drawing.Point(421, 7)
        Me.BtnDevolucionDesdePC.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnDevolucionDesdePC.Name = "BtnDevolucionDesdePC"
        Me.BtnDevolucionDesdePC.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnDevolucionDesdePC.Size = New System.Drawing.Size(201, 52)
        Me.BtnDevolucionDesdePC.TabIndex = 34
        Me.BtnDevolucionDesdePC.Text = "NO USADO Devolución desde Pendiente de Cobro"
        Me.BtnDevolucionDesdePC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnDevolucionDesdePC.UseVisualStyleBackColor = False
        Me.BtnDevolucionDesdePC.Visible = False
        '
        'PanDevolucion
        '
        Me.PanDevolucion.BackColor = System.Drawing.Color.Silver
        Me.PanDevolucion.Controls.Add(Me.LabPendienteCuenta)
        Me.PanDevolucion.Controls.Add(Me.Label16)
        Me.PanDevolucion.Controls.Add(Me.Label1)
        Me.PanDevolucion.Controls.Add(Me.LabImporteAdevolver)
        Me.PanDevolucion.Controls.Add(Me.Label13)
        Me.PanDevolucion.Controls.Add(Me.LabRestaDevolucion)
        Me.PanDevolucion.Controls.Add(Me.Label15)
        Me.PanDevolucion.Controls.Add(Me.BtnAceptarDevolucion)
        Me.PanDevolucion.Controls.Add(Me.BtnCancelarDevolucion)
        Me.PanDevolucion.Location = New System.Drawing.Point(590, 480)
        Me.PanDevolucion.Name = "PanDevolucion"
        Me.PanDevolucion.Size = New System.Drawing.Size(572, 524)
        Me.PanDevolucion.TabIndex = 35
        Me.PanDevolucion.Visible = False
        '
        'LabPendienteCuenta
        '
        Me.LabPendienteCuenta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabPendienteCuenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabPendienteCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPendienteCuenta.ForeColor = System.Drawing.Color.White
        Me.LabPendienteCuenta.Location = New System.Drawing.Point(399, 77)
        Me.LabPendienteCuenta.Name = "LabPendienteCuenta"
        Me.LabPendienteCuenta.Size = New System.Drawing.Size(149, 44)
        Me.LabPendienteCuenta.TabIndex = 34
        Me.LabPendienteCuenta.Text = "0"
        Me.LabPendienteCuenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(18, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(375, 16)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Esta cuenta tiene un saldo pendiente de pago de"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(115, 269)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Quedando pendiente de pago"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabImporteAdevolver
        '
        Me.LabImporteAdevolver.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabImporteAdevolver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabImporteAdevolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabImporteAdevolver.ForeColor = System.Drawing.Color.White
        Me.LabImporteAdevolver.Location = New System.Drawing.Point(399, 160)
        Me.LabImporteAdevolver.Name = "LabImporteAdevolver"
        Me.LabImporteAdevolver.Size = New System.Drawing.Size(149, 44)
        Me.LabImporteAdevolver.TabIndex = 30
        Me.LabImporteAdevolver.Text = "0"
        Me.LabImporteAdevolver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(250, 175)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Se va a devolver "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabRestaDevolucion
        '
        Me.LabRestaDevolucion.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabRestaDevolucion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabRestaDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRestaDevolucion.ForeColor = System.Drawing.Color.White
        Me.LabRestaDevolucion.Location = New System.Drawing.Point(399, 257)
        Me.LabRestaDevolucion.Name = "LabRestaDevolucion"
        Me.LabRestaDevolucion.Size = New System.Drawing.Size(149, 44)
        Me.LabRestaDevolucion.TabIndex = 28
        Me.LabRestaDevolucion.Text = "0"
        Me.LabRestaDevolucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Green
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(580, 26)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "NO USADO Devolución desde Pendiente de Cobro"
        '
        'BtnAceptarDevolucion
        '
        Me.BtnAceptarDevolucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarDevolucion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarDevolucion.FlatAppearance.BorderSize = 0
        Me.BtnAceptarDevolucion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarDevolucion.Image = CType(resources.GetObject("BtnAceptarDevolucion.Image"), System.Drawing.Image)
        Me.BtnAceptarDevolucion.Location = New System.Drawing.Point(385, 461)
        Me.BtnAceptarDevolucion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarDevolucion.Name = "BtnAceptarDevolucion"
        Me.BtnAceptarDevolucion.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarDevolucion.Size = New System.Drawing.Size(136, 52)
        Me.BtnAceptarDevolucion.TabIndex = 9
        Me.BtnAceptarDevolucion.TabStop = False
        Me.BtnAceptarDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarDevolucion.UseVisualStyleBackColor = False
        '
        'BtnCancelarDevolucion
        '
        Me.BtnCancelarDevolucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarDevolucion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarDevolucion.FlatAppearance.BorderSize = 0
        Me.BtnCancelarDevolucion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarDevolucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarDevolucion.Image = CType(resources.GetObject("BtnCancelarDevolucion.Image"), System.Drawing.Image)
        Me.BtnCancelarDevolucion.Location = New System.Drawing.Point(241, 461)
        Me.BtnCancelarDevolucion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarDevolucion.Name = "BtnCancelarDevolucion"
        Me.BtnCancelarDevolucion.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarDevolucion.Size = New System.Drawing.Size(136, 52)
        Me.BtnCancelarDevolucion.TabIndex = 8
        Me.BtnCancelarDevolucion.TabStop = False
        Me.BtnCancelarDevolucion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarDevolucion.UseVisualStyleBackColor = False
        '
        'FrmCobrosPagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(1168, 575)
        Me.Controls.Add(Me.PanFecha)
        Me.Controls.Add(Me.PanEC)
        Me.Controls.Add(Me.PanForma)
        Me.Controls.Add(Me.PanDevolucion)
        Me.Controls.Add(Me.BtnBorrarFila)
        Me.Controls.Add(Me.PanTPVs)
        Me.Controls.Add(Me.LabRealizados)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnRecibo)
        Me.Controls.Add(Me.BtnTransferencia)
        Me.Controls.Add(Me.BtnTalon)
        Me.Controls.Add(Me.LabAabonar)
        Me.Controls.Add(Me.CheNOticket)
        Me.Controls.Add(Me.ComCancelar)
        Me.Controls.Add(Me.BtnTarjeta)
        Me.Controls.Add(Me.BtnEfectivo)
        Me.Controls.Add(Me.BtnAnular)
        Me.Controls.Add(Me.BtnValeDevolucion)
        Me.Controls.Add(Me.BtnEntregasAcuenta)
        Me.Controls.Add(Me.BtnDevolucionDesdePC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCobrosPagos"
        Me.PanForma.ResumeLayout(False)
        Me.PanForma.PerformLayout()
        Me.PanBancos.ResumeLayout(False)
        Me.PanFecha.ResumeLayout(False)
        Me.PanFecha.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanTPVs.ResumeLayout(False)
        Me.PanEC.ResumeLayout(False)
        Me.PanEC.PerformLayout()
        Me.PanDevolucion.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
