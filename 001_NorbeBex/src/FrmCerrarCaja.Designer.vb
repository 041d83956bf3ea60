<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCerrarCaja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCerrarCaja))
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.LabEfectivoD = New System.Windows.Forms.Label()
        Me.LabEfectivo = New System.Windows.Forms.Label()
        Me.LabTarjeta = New System.Windows.Forms.Label()
        Me.LabTarjetaD = New System.Windows.Forms.Label()
        Me.LabTransferencia = New System.Windows.Forms.Label()
        Me.LabTalon = New System.Windows.Forms.Label()
        Me.LabRecibo = New System.Windows.Forms.Label()
        Me.LabTotalGastosEFECTIVO = New System.Windows.Forms.Label()
        Me.LabTalonD = New System.Windows.Forms.Label()
        Me.LabTransferenciaD = New System.Windows.Forms.Label()
        Me.LabReciboD = New System.Windows.Forms.Label()
        Me.LabTotalGastosDesc = New System.Windows.Forms.Label()
        Me.LabTotal = New System.Windows.Forms.Label()
        Me.LabTotalD = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabOculto = New System.Windows.Forms.Label()
        Me.LabOcultoD = New System.Windows.Forms.Label()
        Me.BtnCerrarCaja = New System.Windows.Forms.Button()
        Me.LabContra = New System.Windows.Forms.Label()
        Me.LabContraO = New System.Windows.Forms.Label()
        Me.LabPendiente = New System.Windows.Forms.Label()
        Me.GroupContra = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabTotalCaja = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabTotalCajaD = New System.Windows.Forms.Label()
        Me.PDarqueo = New System.Drawing.Printing.PrintDocument()
        Me.LabFrase = New System.Windows.Forms.Label()
        Me.LabCajaCerrada = New System.Windows.Forms.Label()
        Me.PDcierreCaja = New System.Drawing.Printing.PrintDocument()
        Me.GroupEfectivo = New System.Windows.Forms.GroupBox()
        Me.LabTotalEfectivoEnCaja = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabEfectivoG = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabEfectivoBis = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabSaldoInicialCaja = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.GroupOperarios = New System.Windows.Forms.GroupBox()
        Me.LabCheSum = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupContra.SuspendLayout()
        Me.GroupEfectivo.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupOperarios.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(722, 526)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Size = New System.Drawing.Size(136, 52)
        Me.BtnCancelar.TabIndex = 8
        Me.BtnCancelar.Text = "Cancelar ESC"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'LabEfectivoD
        '
        Me.LabEfectivoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEfectivoD.Location = New System.Drawing.Point(9, 39)
        Me.LabEfectivoD.Name = "LabEfectivoD"
        Me.LabEfectivoD.Size = New System.Drawing.Size(127, 16)
        Me.LabEfectivoD.TabIndex = 10
        Me.LabEfectivoD.Text = "Efectivo"
        Me.LabEfectivoD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabEfectivo
        '
        Me.LabEfectivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEfectivo.ForeColor = System.Drawing.Color.Black
        Me.LabEfectivo.Location = New System.Drawing.Point(144, 35)
        Me.LabEfectivo.Name = "LabEfectivo"
        Me.LabEfectivo.Size = New System.Drawing.Size(99, 22)
        Me.LabEfectivo.TabIndex = 11
        Me.LabEfectivo.Text = "0.00"
        Me.LabEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTarjeta
        '
        Me.LabTarjeta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTarjeta.ForeColor = System.Drawing.Color.Black
        Me.LabTarjeta.Location = New System.Drawing.Point(144, 61)
        Me.LabTarjeta.Name = "LabTarjeta"
        Me.LabTarjeta.Size = New System.Drawing.Size(99, 22)
        Me.LabTarjeta.TabIndex = 12
        Me.LabTarjeta.Text = "0.00"
        Me.LabTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTarjetaD
        '
        Me.LabTarjetaD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTarjetaD.Location = New System.Drawing.Point(9, 65)
        Me.LabTarjetaD.Name = "LabTarjetaD"
        Me.LabTarjetaD.Size = New System.Drawing.Size(127, 16)
        Me.LabTarjetaD.TabIndex = 13
        Me.LabTarjetaD.Text = "Tarjeta"
        Me.LabTarjetaD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTransferencia
        '
        Me.LabTransferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTransferencia.ForeColor = System.Drawing.Color.Black
        Me.LabTransferencia.Location = New System.Drawing.Point(144, 111)
        Me.LabTransferencia.Name = "LabTransferencia"
        Me.LabTransferencia.Size = New System.Drawing.Size(99, 22)
        Me.LabTransferencia.TabIndex = 14
        Me.LabTransferencia.Text = "0.00"
        Me.LabTransferencia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTalon
        '
        Me.LabTalon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTalon.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTalon.ForeColor = System.Drawing.Color.Black
        Me.LabTalon.Location = New System.Drawing.Point(144, 86)
        Me.LabTalon.Name = "LabTalon"
        Me.LabTalon.Size = New System.Drawing.Size(99, 22)
        Me.LabTalon.TabIndex = 15
        Me.LabTalon.Text = "0.00"
        Me.LabTalon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabRecibo
        '
        Me.LabRecibo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRecibo.ForeColor = System.Drawing.Color.Black
        Me.LabRecibo.Location = New System.Drawing.Point(144, 137)
        Me.LabRecibo.Name = "LabRecibo"
        Me.LabRecibo.Size = New System.Drawing.Size(99, 22)
        Me.LabRecibo.TabIndex = 16
        Me.LabRecibo.Text = "0.00"
        Me.LabRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalGastosEFECTIVO
        '
        Me.LabTotalGastosEFECTIVO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotalGastosEFECTIVO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalGastosEFECTIVO.ForeColor = System.Drawing.Color.DarkRed
        Me.LabTotalGastosEFECTIVO.Location = New System.Drawing.Point(203, 91)
        Me.LabTotalGastosEFECTIVO.Name = "LabTotalGastosEFECTIVO"
        Me.LabTotalGastosEFECTIVO.Size = New System.Drawing.Size(104, 21)
        Me.LabTotalGastosEFECTIVO.TabIndex = 17
        Me.LabTotalGastosEFECTIVO.Text = "0.00"
        Me.LabTotalGastosEFECTIVO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTalonD
        '
        Me.LabTalonD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTalonD.Location = New System.Drawing.Point(6, 90)
        Me.LabTalonD.Name = "LabTalonD"
        Me.LabTalonD.Size = New System.Drawing.Size(130, 16)
        Me.LabTalonD.TabIndex = 19
        Me.LabTalonD.Text = "Talón / Pagaré"
        Me.LabTalonD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTransferenciaD
        '
        Me.LabTransferenciaD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTransferenciaD.Location = New System.Drawing.Point(9, 115)
        Me.LabTransferenciaD.Name = "LabTransferenciaD"
        Me.LabTransferenciaD.Size = New System.Drawing.Size(127, 16)
        Me.LabTransferenciaD.TabIndex = 20
        Me.LabTransferenciaD.Text = "Transferencia"
        Me.LabTransferenciaD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabReciboD
        '
        Me.LabReciboD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabReciboD.Location = New System.Drawing.Point(9, 141)
        Me.LabReciboD.Name = "LabReciboD"
        Me.LabReciboD.Size = New System.Drawing.Size(127, 16)
        Me.LabReciboD.TabIndex = 21
        Me.LabReciboD.Text = "Recibo"
        Me.LabReciboD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalGastosDesc
        '
        Me.LabTotalGastosDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalGastosDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotalGastosDesc.Location = New System.Drawing.Point(64, 87)
        Me.LabTotalGastosDesc.Name = "LabTotalGastosDesc"
        Me.LabTotalGastosDesc.Size = New System.Drawing.Size(133, 25)
        Me.LabTotalGastosDesc.TabIndex = 22
        Me.LabTotalGastosDesc.Text = "- Total Pagos"
        Me.LabTotalGastosDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotal
        '
        Me.LabTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotal.Location = New System.Drawing.Point(203, 65)
        Me.LabTotal.Name = "LabTotal"
        Me.LabTotal.Size = New System.Drawing.Size(104, 21)
        Me.LabTotal.TabIndex = 24
        Me.LabTotal.Text = "0.00"
        Me.LabTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalD
        '
        Me.LabTotalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalD.ForeColor = System.Drawing.Color.White
        Me.LabTotalD.Location = New System.Drawing.Point(37, 65)
        Me.LabTotalD.Name = "LabTotalD"
        Me.LabTotalD.Size = New System.Drawing.Size(160, 21)
        Me.LabTotalD.TabIndex = 25
        Me.LabTotalD.Text = "Total Cobros"
        Me.LabTotalD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabTransferencia)
        Me.GroupBox1.Controls.Add(Me.LabEfectivoD)
        Me.GroupBox1.Controls.Add(Me.LabEfectivo)
        Me.GroupBox1.Controls.Add(Me.LabTarjeta)
        Me.GroupBox1.Controls.Add(Me.LabTarjetaD)
        Me.GroupBox1.Controls.Add(Me.LabTalon)
        Me.GroupBox1.Controls.Add(Me.LabReciboD)
        Me.GroupBox1.Controls.Add(Me.LabRecibo)
        Me.GroupBox1.Controls.Add(Me.LabTransferenciaD)
        Me.GroupBox1.Controls.Add(Me.LabTalonD)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(10, 161)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 202)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Desglose de Cobros"
        '
        'LabOculto
        '
        Me.LabOculto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabOculto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabOculto.ForeColor = System.Drawing.Color.Black
        Me.LabOculto.Location = New System.Drawing.Point(114, 27)
        Me.LabOculto.Name = "LabOculto"
        Me.LabOculto.Size = New System.Drawing.Size(99, 20)
        Me.LabOculto.TabIndex = 12
        Me.LabOculto.Text = "0.00"
        Me.LabOculto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabOculto.Visible = False
        '
        'LabOcultoD
        '
        Me.LabOcultoD.Location = New System.Drawing.Point(6, 27)
        Me.LabOcultoD.Name = "LabOcultoD"
        Me.LabOcultoD.Size = New System.Drawing.Size(102, 16)
        Me.LabOcultoD.TabIndex = 11
        Me.LabOcultoD.Text = "pepe"
        Me.LabOcultoD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabOcultoD.Visible = False
        '
        'BtnCerrarCaja
        '
        Me.BtnCerrarCaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrarCaja.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCerrarCaja.FlatAppearance.BorderSize = 0
        Me.BtnCerrarCaja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrarCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrarCaja.Image = CType(resources.GetObject("BtnCerrarCaja.Image"), System.Drawing.Image)
        Me.BtnCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrarCaja.Location = New System.Drawing.Point(10, 526)
        Me.BtnCerrarCaja.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCerrarCaja.Name = "BtnCerrarCaja"
        Me.BtnCerrarCaja.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnCerrarCaja.Size = New System.Drawing.Size(136, 52)
        Me.BtnCerrarCaja.TabIndex = 29
        Me.BtnCerrarCaja.TabStop = False
        Me.BtnCerrarCaja.Text = "Cerrar Caja"
        Me.BtnCerrarCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrarCaja.UseVisualStyleBackColor = False
        '
        'LabContra
        '
        Me.LabContra.AutoSize = True
        Me.LabContra.Location = New System.Drawing.Point(185, 35)
        Me.LabContra.Name = "LabContra"
        Me.LabContra.Size = New System.Drawing.Size(15, 16)
        Me.LabContra.TabIndex = 24
        Me.LabContra.Text = "0"
        '
        'LabContraO
        '
        Me.LabContraO.AutoSize = True
        Me.LabContraO.Location = New System.Drawing.Point(185, 56)
        Me.LabContraO.Name = "LabContraO"
        Me.LabContraO.Size = New System.Drawing.Size(15, 16)
        Me.LabContraO.TabIndex = 30
        Me.LabContraO.Text = "0"
        '
        'LabPendiente
        '
        Me.LabPendiente.AutoSize = True
        Me.LabPendiente.Location = New System.Drawing.Point(185, 78)
        Me.LabPendiente.Name = "LabPendiente"
        Me.LabPendiente.Size = New System.Drawing.Size(15, 16)
        Me.LabPendiente.TabIndex = 31
        Me.LabPendiente.Text = "0"
        '
        'GroupContra
        '
        Me.GroupContra.Controls.Add(Me.LabContra)
        Me.GroupContra.Controls.Add(Me.Label10)
        Me.GroupContra.Controls.Add(Me.LabContraO)
        Me.GroupContra.Controls.Add(Me.LabPendiente)
        Me.GroupContra.Controls.Add(Me.Label8)
        Me.GroupContra.Controls.Add(Me.Label7)
        Me.GroupContra.ForeColor = System.Drawing.Color.White
        Me.GroupContra.Location = New System.Drawing.Point(427, 87)
        Me.GroupContra.Name = "GroupContra"
        Me.GroupContra.Size = New System.Drawing.Size(257, 116)
        Me.GroupContra.TabIndex = 32
        Me.GroupContra.TabStop = False
        Me.GroupContra.Text = "Contra Calculos"
        Me.GroupContra.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Pendiente definir forma"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Suma Desglose Operarios"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Suma Desglose Caja"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalCaja
        '
        Me.LabTotalCaja.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotalCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalCaja.Location = New System.Drawing.Point(203, 120)
        Me.LabTotalCaja.Name = "LabTotalCaja"
        Me.LabTotalCaja.Size = New System.Drawing.Size(104, 21)
        Me.LabTotalCaja.TabIndex = 34
        Me.LabTotalCaja.Text = "0.00"
        Me.LabTotalCaja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(65, 115)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(242, 2)
        Me.Panel1.TabIndex = 35
        '
        'LabTotalCajaD
        '
        Me.LabTotalCajaD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalCajaD.ForeColor = System.Drawing.Color.White
        Me.LabTotalCajaD.Location = New System.Drawing.Point(71, 120)
        Me.LabTotalCajaD.Name = "LabTotalCajaD"
        Me.LabTotalCajaD.Size = New System.Drawing.Size(126, 21)
        Me.LabTotalCajaD.TabIndex = 36
        Me.LabTotalCajaD.Text = "Total en caja"
        Me.LabTotalCajaD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PDarqueo
        '
        '
        'LabFrase
        '
        Me.LabFrase.AutoSize = True
        Me.LabFrase.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFrase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFrase.Location = New System.Drawing.Point(29, 25)
        Me.LabFrase.Name = "LabFrase"
        Me.LabFrase.Size = New System.Drawing.Size(247, 24)
        Me.LabFrase.TabIndex = 37
        Me.LabFrase.Text = "Cierre de caja xx/xx/xxxx"
        Me.LabFrase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabCajaCerrada
        '
        Me.LabCajaCerrada.AutoSize = True
        Me.LabCajaCerrada.BackColor = System.Drawing.Color.Transparent
        Me.LabCajaCerrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCajaCerrada.ForeColor = System.Drawing.Color.Red
        Me.LabCajaCerrada.Location = New System.Drawing.Point(311, 7)
        Me.LabCajaCerrada.Name = "LabCajaCerrada"
        Me.LabCajaCerrada.Size = New System.Drawing.Size(307, 42)
        Me.LabCajaCerrada.TabIndex = 40
        Me.LabCajaCerrada.Text = "CAJA CERRADA"
        Me.LabCajaCerrada.Visible = False
        '
        'PDcierreCaja
        '
        '
        'GroupEfectivo
        '
        Me.GroupEfectivo.Controls.Add(Me.LabTotalEfectivoEnCaja)
        Me.GroupEfectivo.Controls.Add(Me.Label3)
        Me.GroupEfectivo.Controls.Add(Me.LabEfectivoG)
        Me.GroupEfectivo.Controls.Add(Me.Panel2)
        Me.GroupEfectivo.Controls.Add(Me.LabEfectivoBis)
        Me.GroupEfectivo.Controls.Add(Me.Label5)
        Me.GroupEfectivo.Controls.Add(Me.Label4)
        Me.GroupEfectivo.Controls.Add(Me.LabSaldoInicialCaja)
        Me.GroupEfectivo.Controls.Add(Me.Label11)
        Me.GroupEfectivo.ForeColor = System.Drawing.Color.White
        Me.GroupEfectivo.Location = New System.Drawing.Point(10, 369)
        Me.GroupEfectivo.Name = "GroupEfectivo"
        Me.GroupEfectivo.Size = New System.Drawing.Size(248, 150)
        Me.GroupEfectivo.TabIndex = 42
        Me.GroupEfectivo.TabStop = False
        Me.GroupEfectivo.Text = "Total Efectivo en caja"
        '
        'LabTotalEfectivoEnCaja
        '
        Me.LabTotalEfectivoEnCaja.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotalEfectivoEnCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalEfectivoEnCaja.ForeColor = System.Drawing.Color.Black
        Me.LabTotalEfectivoEnCaja.Location = New System.Drawing.Point(144, 114)
        Me.LabTotalEfectivoEnCaja.Name = "LabTotalEfectivoEnCaja"
        Me.LabTotalEfectivoEnCaja.Size = New System.Drawing.Size(99, 22)
        Me.LabTotalEfectivoEnCaja.TabIndex = 37
        Me.LabTotalEfectivoEnCaja.Text = "0.00"
        Me.LabTotalEfectivoEnCaja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Gastos efectivo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabEfectivoG
        '
        Me.LabEfectivoG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabEfectivoG.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEfectivoG.ForeColor = System.Drawing.Color.Black
        Me.LabEfectivoG.Location = New System.Drawing.Point(144, 70)
        Me.LabEfectivoG.Name = "LabEfectivoG"
        Me.LabEfectivoG.Size = New System.Drawing.Size(99, 22)
        Me.LabEfectivoG.TabIndex = 44
        Me.LabEfectivoG.Text = "0.00"
        Me.LabEfectivoG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(9, 105)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 2)
        Me.Panel2.TabIndex = 36
        '
        'LabEfectivoBis
        '
        Me.LabEfectivoBis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabEfectivoBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEfectivoBis.ForeColor = System.Drawing.Color.Black
        Me.LabEfectivoBis.Location = New System.Drawing.Point(144, 45)
        Me.LabEfectivoBis.Name = "LabEfectivoBis"
        Me.LabEfectivoBis.Size = New System.Drawing.Size(99, 22)
        Me.LabEfectivoBis.TabIndex = 15
        Me.LabEfectivoBis.Text = "0.00"
        Me.LabEfectivoBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Cobros efectivo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Fondo inicial"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabSaldoInicialCaja
        '
        Me.LabSaldoInicialCaja.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabSaldoInicialCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaldoInicialCaja.ForeColor = System.Drawing.Color.Black
        Me.LabSaldoInicialCaja.Location = New System.Drawing.Point(144, 20)
        Me.LabSaldoInicialCaja.Name = "LabSaldoInicialCaja"
        Me.LabSaldoInicialCaja.Size = New System.Drawing.Size(99, 22)
        Me.LabSaldoInicialCaja.TabIndex = 12
        Me.LabSaldoInicialCaja.Text = "0.00"
        Me.LabSaldoInicialCaja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 16)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Total Efectivo Caja"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(347, 526)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(87, 52)
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "Ver Entradas"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(452, 526)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(87, 52)
        Me.Button4.TabIndex = 48
        Me.Button4.Text = "Ver  Salidas"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.Location = New System.Drawing.Point(264, 167)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.Size = New System.Drawing.Size(597, 352)
        Me.DGV.TabIndex = 50
        '
        'GroupOperarios
        '
        Me.GroupOperarios.Controls.Add(Me.LabOculto)
        Me.GroupOperarios.Controls.Add(Me.LabOcultoD)
        Me.GroupOperarios.ForeColor = System.Drawing.Color.White
        Me.GroupOperarios.Location = New System.Drawing.Point(633, 3)
        Me.GroupOperarios.Name = "GroupOperarios"
        Me.GroupOperarios.Size = New System.Drawing.Size(225, 159)
        Me.GroupOperarios.TabIndex = 28
        Me.GroupOperarios.TabStop = False
        Me.GroupOperarios.Text = "Desglose por Operarios"
        '
        'LabCheSum
        '
        Me.LabCheSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCheSum.AutoSize = True
        Me.LabCheSum.Location = New System.Drawing.Point(651, 544)
        Me.LabCheSum.Name = "LabCheSum"
        Me.LabCheSum.Size = New System.Drawing.Size(15, 16)
        Me.LabCheSum.TabIndex = 51
        Me.LabCheSum.Text = "0"
        '
        'FrmCerrarCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Purple
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(868, 582)
        Me.Controls.Add(Me.LabCheSum)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupContra)
        Me.Controls.Add(Me.GroupEfectivo)
        Me.Controls.Add(Me.LabCajaCerrada)
        Me.Controls.Add(Me.LabFrase)
        Me.Controls.Add(Me.LabTotalCajaD)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabTotalCaja)
        Me.Controls.Add(Me.BtnCerrarCaja)
        Me.Controls.Add(Me.GroupOperarios)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabTotalD)
        Me.Controls.Add(Me.LabTotalGastosDesc)
        Me.Controls.Add(Me.LabTotal)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.LabTotalGastosEFECTIVO)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCerrarCaja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cierre de Caja"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupContra.ResumeLayout(False)
        Me.GroupContra.PerformLayout()
        Me.GroupEfectivo.ResumeLayout(False)
        Me.GroupEfectivo.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupOperarios.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabEfectivoD As System.Windows.Forms.Label
    Friend WithEvents LabEfectivo As System.Windows.Forms.Label
    Friend WithEvents LabTarjeta As System.Windows.Forms.Label
    Friend WithEvents LabTarjetaD As System.Windows.Forms.Label
    Friend WithEvents LabTransferencia As System.Windows.Forms.Label
    Friend WithEvents LabTalon As System.Windows.Forms.Label
    Friend WithEvents LabRecibo As System.Windows.Forms.Label
    Friend WithEvents LabTotalGastosEFECTIVO As System.Windows.Forms.Label
    Friend WithEvents LabTalonD As System.Windows.Forms.Label
    Friend WithEvents LabTransferenciaD As System.Windows.Forms.Label
    Friend WithEvents LabReciboD As System.Windows.Forms.Label
    Friend WithEvents LabTotalGastosDesc As System.Windows.Forms.Label
    Friend WithEvents LabTotal As System.Windows.Forms.Label
    Friend WithEvents LabTotalD As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabOculto As System.Windows.Forms.Label
    Friend WithEvents LabOcultoD As System.Windows.Forms.Label
    Friend WithEvents BtnCerrarCaja As System.Windows.Forms.Button
    Friend WithEvents LabContra As System.Windows.Forms.Label
    Friend WithEvents LabContraO As System.Windows.Forms.Label
    Friend WithEvents LabPendiente As System.Windows.Forms.Label
    Friend WithEvents GroupContra As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabTotalCaja As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabTotalCajaD As System.Windows.Forms.Label
    Friend WithEvents PDarqueo As System.Drawing.Printing.PrintDocument
    Friend WithEvents LabFrase As System.Windows.Forms.Label
    Friend WithEvents LabCajaCerrada As System.Windows.Forms.Label
    Friend WithEvents PDcierreCaja As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupEfectivo As System.Windows.Forms.GroupBox
    Friend WithEvents LabSaldoInicialCaja As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabTotalEfectivoEnCaja As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabEfectivoBis As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabEfectivoG As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents GroupOperarios As System.Windows.Forms.GroupBox
    Friend WithEvents LabCheSum As System.Windows.Forms.Label
End Class
