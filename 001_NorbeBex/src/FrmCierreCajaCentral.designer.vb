<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCierreCajaCentral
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCierreCajaCentral))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabFrase = New System.Windows.Forms.Label()
        Me.LabTotalCajaD = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabTotalCaja = New System.Windows.Forms.Label()
        Me.LabTotalD = New System.Windows.Forms.Label()
        Me.LabTotalGastosDesc = New System.Windows.Forms.Label()
        Me.LabTotal = New System.Windows.Forms.Label()
        Me.labTotalGastos = New System.Windows.Forms.Label()
        Me.DGV_TPVs = New System.Windows.Forms.DataGridView()
        Me.tpv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_Cierre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalgastos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalcaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.efec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.talo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tran = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.reci = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVoperarios = New System.Windows.Forms.DataGridView()
        Me.operario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Facturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gastos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnCaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnVaciarCajaCentral = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DGVdocumentos = New System.Windows.Forms.DataGridView()
        Me.NumDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Forma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnMas = New System.Windows.Forms.Button()
        Me.BtnMenos = New System.Windows.Forms.Button()
        Me.CheACUE = New System.Windows.Forms.CheckBox()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.PDcierreCaja = New System.Drawing.Printing.PrintDocument()
        Me.CmbCierres = New System.Windows.Forms.ComboBox()
        CType(Me.DGV_TPVs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVoperarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVdocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabFrase
        '
        Me.LabFrase.AutoSize = True
        Me.LabFrase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFrase.ForeColor = System.Drawing.Color.White
        Me.LabFrase.Location = New System.Drawing.Point(12, 14)
        Me.LabFrase.Name = "LabFrase"
        Me.LabFrase.Size = New System.Drawing.Size(245, 20)
        Me.LabFrase.TabIndex = 48
        Me.LabFrase.Text = "Arqueos de cajas xx/xx/xxxx"
        Me.LabFrase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabTotalCajaD
        '
        Me.LabTotalCajaD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalCajaD.ForeColor = System.Drawing.Color.White
        Me.LabTotalCajaD.Location = New System.Drawing.Point(41, 114)
        Me.LabTotalCajaD.Name = "LabTotalCajaD"
        Me.LabTotalCajaD.Size = New System.Drawing.Size(126, 21)
        Me.LabTotalCajaD.TabIndex = 47
        Me.LabTotalCajaD.Text = "Total en cajas"
        Me.LabTotalCajaD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(35, 109)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(242, 2)
        Me.Panel1.TabIndex = 46
        '
        'LabTotalCaja
        '
        Me.LabTotalCaja.BackColor = System.Drawing.Color.White
        Me.LabTotalCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalCaja.Location = New System.Drawing.Point(173, 114)
        Me.LabTotalCaja.Name = "LabTotalCaja"
        Me.LabTotalCaja.Size = New System.Drawing.Size(104, 21)
        Me.LabTotalCaja.TabIndex = 45
        Me.LabTotalCaja.Text = "0.00"
        Me.LabTotalCaja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalD
        '
        Me.LabTotalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalD.ForeColor = System.Drawing.Color.White
        Me.LabTotalD.Location = New System.Drawing.Point(7, 59)
        Me.LabTotalD.Name = "LabTotalD"
        Me.LabTotalD.Size = New System.Drawing.Size(160, 21)
        Me.LabTotalD.TabIndex = 44
        Me.LabTotalD.Text = "Total Cobrado"
        Me.LabTotalD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalGastosDesc
        '
        Me.LabTotalGastosDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalGastosDesc.ForeColor = System.Drawing.Color.White
        Me.LabTotalGastosDesc.Location = New System.Drawing.Point(34, 81)
        Me.LabTotalGastosDesc.Name = "LabTotalGastosDesc"
        Me.LabTotalGastosDesc.Size = New System.Drawing.Size(133, 25)
        Me.LabTotalGastosDesc.TabIndex = 42
        Me.LabTotalGastosDesc.Text = "Total Gastos"
        Me.LabTotalGastosDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotal
        '
        Me.LabTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal.Location = New System.Drawing.Point(173, 59)
        Me.LabTotal.Name = "LabTotal"
        Me.LabTotal.Size = New System.Drawing.Size(104, 21)
        Me.LabTotal.TabIndex = 43
        Me.LabTotal.Text = "0.00"
        Me.LabTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labTotalGastos
        '
        Me.labTotalGastos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labTotalGastos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTotalGastos.ForeColor = System.Drawing.Color.DarkRed
        Me.labTotalGastos.Location = New System.Drawing.Point(173, 85)
        Me.labTotalGastos.Name = "labTotalGastos"
        Me.labTotalGastos.Size = New System.Drawing.Size(104, 21)
        Me.labTotalGastos.TabIndex = 41
        Me.labTotalGastos.Text = "0.00"
        Me.labTotalGastos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV_TPVs
        '
        Me.DGV_TPVs.AllowUserToAddRows = False
        Me.DGV_TPVs.AllowUserToDeleteRows = False
        Me.DGV_TPVs.AllowUserToResizeColumns = False
        Me.DGV_TPVs.AllowUserToResizeRows = False
        Me.DGV_TPVs.BackgroundColor = System.Drawing.Color.RosyBrown
        Me.DGV_TPVs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_TPVs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_TPVs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tpv, Me.id_Cierre, Me.total, Me.totalgastos, Me.totalcaja, Me.efec, Me.tarj, Me.talo, Me.tran, Me.reci})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_TPVs.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGV_TPVs.EnableHeadersVisualStyles = False
        Me.DGV_TPVs.Location = New System.Drawing.Point(10, 150)
        Me.DGV_TPVs.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.DGV_TPVs.Name = "DGV_TPVs"
        Me.DGV_TPVs.ReadOnly = True
        Me.DGV_TPVs.RowHeadersVisible = False
        Me.DGV_TPVs.Size = New System.Drawing.Size(852, 64)
        Me.DGV_TPVs.TabIndex = 50
        '
        'tpv
        '
        Me.tpv.HeaderText = "TPV"
        Me.tpv.Name = "tpv"
        Me.tpv.ReadOnly = True
        Me.tpv.Width = 160
        '
        'id_Cierre
        '
        Me.id_Cierre.HeaderText = "id_Cierre"
        Me.id_Cierre.Name = "id_Cierre"
        Me.id_Cierre.ReadOnly = True
        Me.id_Cierre.Visible = False
        '
        'total
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.total.DefaultCellStyle = DataGridViewCellStyle11
        Me.total.HeaderText = "Total Facturado"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        Me.total.Width = 90
        '
        'totalgastos
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.totalgastos.DefaultCellStyle = DataGridViewCellStyle14
        Me.totalgastos.HeaderText = "Total gastos"
        Me.totalgastos.Name = "TotalGastos"
        Me.totalgastos.ReadOnly = True
        Me.totalgastos.Width = 90
        '
        'totalcaja
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totalcaja.DefaultCellStyle = DataGridViewCellStyle12
        Me.totalcaja.HeaderText = "Total en Caja"
        Me.totalcaja.Name = "totalCaja"
        Me.totalcaja.ReadOnly = True
        Me.totalcaja.Width = 90
        '
        'efec
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.efec.DefaultCellStyle = DataGridViewCellStyle13
        Me.efec.HeaderText = "Efectivo"
        Me.efec.Name = "efec"
        Me.efec.ReadOnly = True
        Me.efec.Width = 80
        '
        'tarj
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tarj.DefaultCellStyle = DataGridViewCellStyle15
        Me.tarj.HeaderText = "Tarjeta"
        Me.tarj.Name = "tarj"
        Me.tarj.ReadOnly = True
        Me.tarj.Width = 80
        '
        'talo
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.talo.DefaultCellStyle = DataGridViewCellStyle16
        Me.talo.HeaderText = "Talones"
        Me.talo.Name = "talo"
        Me.talo.ReadOnly = True
        Me.talo.Width = 80
        '
        'tran
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tran.DefaultCellStyle = DataGridViewCellStyle1
        Me.tran.HeaderText = "Tranfer."
        Me.tran.Name = "tran"
        Me.tran.ReadOnly = True
        Me.tran.Width = 80
        '
        'reci
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.reci.DefaultCellStyle = DataGridViewCellStyle4
        Me.reci.HeaderText = "Recibo"
        Me.reci.Name = "reci"
        Me.reci.ReadOnly = True
        Me.reci.Width = 80
        '
        'DGVoperarios
        '
        Me.DGVoperarios.AllowUserToAddRows = False
        Me.DGVoperarios.AllowUserToDeleteRows = False
        Me.DGVoperarios.AllowUserToResizeColumns = False
        Me.DGVoperarios.AllowUserToResizeRows = False
        Me.DGVoperarios.BackgroundColor = System.Drawing.Color.RosyBrown
        Me.DGVoperarios.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVoperarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVoperarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.operario, Me.Facturado, Me.gastos, Me.EnCaja})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVoperarios.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVoperarios.EnableHeadersVisualStyles = False
        Me.DGVoperarios.Location = New System.Drawing.Point(10, 224)
        Me.DGVoperarios.Margin = New System.Windows.Forms.Padding(4)
        Me.DGVoperarios.Name = "DGVoperarios"
        Me.DGVoperarios.ReadOnly = True
        Me.DGVoperarios.RowHeadersVisible = False
        Me.DGVoperarios.Size = New System.Drawing.Size(524, 64)
        Me.DGVoperarios.TabIndex = 52
        '
        'operario
        '
        Me.operario.HeaderText = "Operario / Sección"
        Me.operario.Name = "operario"
        Me.operario.ReadOnly = True
        Me.operario.Width = 200
        '
        'Facturado
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Facturado.DefaultCellStyle = DataGridViewCellStyle3
        Me.Facturado.HeaderText = "Facturado"
        Me.Facturado.Name = "facturado"
        Me.Facturado.ReadOnly = True
        '
        'gastos
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gastos.DefaultCellStyle = DataGridViewCellStyle5
        Me.gastos.HeaderText = "Gastos"
        Me.gastos.Name = "gastos"
        Me.gastos.ReadOnly = True
        '
        'EnCaja
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.EnCaja.DefaultCellStyle = DataGridViewCellStyle7
        Me.EnCaja.HeaderText = "Total Operario"
        Me.EnCaja.Name = "encaja"
        Me.EnCaja.ReadOnly = True
        '
        'BtnVaciarCajaCentral
        '
        Me.BtnVaciarCajaCentral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnVaciarCajaCentral.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnVaciarCajaCentral.FlatAppearance.BorderSize = 0
        Me.BtnVaciarCajaCentral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVaciarCajaCentral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVaciarCajaCentral.Image = CType(resources.GetObject("BtnVaciarCajaCentral.Image"), System.Drawing.Image)
        Me.BtnVaciarCajaCentral.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVaciarCajaCentral.Location = New System.Drawing.Point(680, 224)
        Me.BtnVaciarCajaCentral.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnVaciarCajaCentral.Name = "BtnVaciarCajaCentral"
        Me.BtnVaciarCajaCentral.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnVaciarCajaCentral.Size = New System.Drawing.Size(182, 52)
        Me.BtnVaciarCajaCentral.TabIndex = 53
        Me.BtnVaciarCajaCentral.Text = "Cerrar Caja Central"
        Me.BtnVaciarCajaCentral.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnVaciarCajaCentral.UseVisualStyleBackColor = False
        Me.BtnVaciarCajaCentral.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(312, 73)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(258, 22)
        Me.DateTimePicker1.TabIndex = 55
        '
        'DGVdocumentos
        '
        Me.DGVdocumentos.AllowUserToAddRows = False
        Me.DGVdocumentos.AllowUserToDeleteRows = False
        Me.DGVdocumentos.AllowUserToResizeRows = False
        Me.DGVdocumentos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVdocumentos.BackgroundColor = System.Drawing.Color.RosyBrown
        Me.DGVdocumentos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVdocumentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVdocumentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumDoc, Me.Factura, Me.nombre, Me.Importe, Me.Forma})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVdocumentos.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVdocumentos.EnableHeadersVisualStyles = False
        Me.DGVdocumentos.Location = New System.Drawing.Point(10, 306)
        Me.DGVdocumentos.Name = "DGVdocumentos"
        Me.DGVdocumentos.RowHeadersVisible = False
        Me.DGVdocumentos.Size = New System.Drawing.Size(590, 120)
        Me.DGVdocumentos.TabIndex = 56
        '
        'NumDoc
        '
        Me.NumDoc.HeaderText = "Documento"
        Me.NumDoc.Name = "numdoc"
        Me.NumDoc.Width = 90
        '
        'Factura
        '
        Me.Factura.HeaderText = "Factura"
        Me.Factura.Name = "factura"
        Me.Factura.Width = 80
        '
        'nombre
        '
        Me.nombre.HeaderText = "Nombre"
        Me.nombre.Name = "nombre"
        Me.nombre.Width = 250
        '
        'Importe
        '
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "importe"
        '
        'Forma
        '
        Me.Forma.HeaderText = "Forma"
        Me.Forma.Name = "forma"
        Me.Forma.Width = 50
        '
        'BtnMas
        '
        Me.BtnMas.FlatAppearance.BorderSize = 0
        Me.BtnMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMas.Image = CType(resources.GetObject("BtnMas.Image"), System.Drawing.Image)
        Me.BtnMas.Location = New System.Drawing.Point(638, 63)
        Me.BtnMas.Name = "BtnMas"
        Me.BtnMas.Size = New System.Drawing.Size(47, 43)
        Me.BtnMas.TabIndex = 57
        Me.BtnMas.UseVisualStyleBackColor = True
        '
        'BtnMenos
        '
        Me.BtnMenos.FlatAppearance.BorderSize = 0
        Me.BtnMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMenos.Image = CType(resources.GetObject("BtnMenos.Image"), System.Drawing.Image)
        Me.BtnMenos.Location = New System.Drawing.Point(585, 63)
        Me.BtnMenos.Name = "BtnMenos"
        Me.BtnMenos.Size = New System.Drawing.Size(47, 43)
        Me.BtnMenos.TabIndex = 58
        Me.BtnMenos.UseVisualStyleBackColor = True
        '
        'CheACUE
        '
        Me.CheACUE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheACUE.AutoSize = True
        Me.CheACUE.ForeColor = System.Drawing.Color.White
        Me.CheACUE.Location = New System.Drawing.Point(694, 121)
        Me.CheACUE.Name = "CheACUE"
        Me.CheACUE.Size = New System.Drawing.Size(168, 20)
        Me.CheACUE.TabIndex = 60
        Me.CheACUE.Text = "Mostrar pagos a cuenta"
        Me.CheACUE.UseVisualStyleBackColor = True
        '
        'LabMsg
        '
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.White
        Me.LabMsg.Location = New System.Drawing.Point(701, 73)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(161, 25)
        Me.LabMsg.TabIndex = 61
        Me.LabMsg.Text = "Caja sin cerrar"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabMsg.Visible = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnImprimir.FlatAppearance.BorderSize = 0
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(822, 4)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnImprimir.Size = New System.Drawing.Size(40, 40)
        Me.BtnImprimir.TabIndex = 62
        Me.BtnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'PDcierreCaja
        '
        '
        'CmbCierres
        '
        Me.CmbCierres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCierres.FormattingEnabled = True
        Me.CmbCierres.Location = New System.Drawing.Point(297, 12)
        Me.CmbCierres.Name = "CmbCierres"
        Me.CmbCierres.Size = New System.Drawing.Size(86, 24)
        Me.CmbCierres.TabIndex = 63
        '
        'FrmCierreCajaCentral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Firebrick
        Me.ClientSize = New System.Drawing.Size(874, 451)
        Me.Controls.Add(Me.CmbCierres)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.CheACUE)
        Me.Controls.Add(Me.BtnMenos)
        Me.Controls.Add(Me.BtnMas)
        Me.Controls.Add(Me.DGVdocumentos)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.BtnVaciarCajaCentral)
        Me.Controls.Add(Me.DGVoperarios)
        Me.Controls.Add(Me.DGV_TPVs)
        Me.Controls.Add(Me.LabFrase)
        Me.Controls.Add(Me.LabTotalCajaD)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabTotalCaja)
        Me.Controls.Add(Me.LabTotalD)
        Me.Controls.Add(Me.LabTotalGastosDesc)
        Me.Controls.Add(Me.LabTotal)
        Me.Controls.Add(Me.labTotalGastos)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCierreCajaCentral"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Arqueos de Cierres de Caja"
        CType(Me.DGV_TPVs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVoperarios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVdocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabFrase As System.Windows.Forms.Label
    Friend WithEvents LabTotalCajaD As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabTotalCaja As System.Windows.Forms.Label
    Friend WithEvents LabTotalD As System.Windows.Forms.Label
    Friend WithEvents LabTotalGastosDesc As System.Windows.Forms.Label
    Friend WithEvents LabTotal As System.Windows.Forms.Label
    Friend WithEvents labTotalGastos As System.Windows.Forms.Label
    Friend WithEvents DGV_TPVs As System.Windows.Forms.DataGridView
    Friend WithEvents DGVoperarios As System.Windows.Forms.DataGridView
    Friend WithEvents operario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Facturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gastos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnCaja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnVaciarCajaCentral As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DGVdocumentos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnMas As System.Windows.Forms.Button
    Friend WithEvents BtnMenos As System.Windows.Forms.Button
    Friend WithEvents NumDoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Forma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheACUE As System.Windows.Forms.CheckBox
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents PDcierreCaja As System.Drawing.Printing.PrintDocument
    Friend WithEvents tpv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_Cierre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalgastos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalcaja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents efec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tarj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents talo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tran As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents reci As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbCierres As System.Windows.Forms.ComboBox
End Class
