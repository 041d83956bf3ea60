Partial Class MDI
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenCompras = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenComprasGatosPendientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirEtiquetasPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenAlmacen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenArticulosBajoMinimo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenArticulosBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirEtiquetasDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenClientesDadosDeBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenProveedores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenProveedoresDadosDeBaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenExplotacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenDiarioCorto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenMovimientos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenDePagosRealizados = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeCobrosRealizadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenDeCobrosYPagos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenFacturacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoPorAñoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoPorAñoOperarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoPorAñoTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoPorMesOperario = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorOperariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoMesTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoPorDiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoDiaPorOprarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenFacturadoDiaTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenDesgloceDeFacturas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenMedicos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenBancosYcajas = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentaCorreoElectronicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenConfiguracionTecnicaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenConfiguracionLocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenBorradoDeLaBaseDeDatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenCompactarLaBaseDeDatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModuloMontoroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PonerCerosIzquierdaFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimeraLineaFacturaComoConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasarDeNombreExtraAConceptoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorreoElectronicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnFac347 = New System.Windows.Forms.Button()
        Me.BtnListadoFacNumeradas = New System.Windows.Forms.Button()
        Me.BtnListadoMov = New System.Windows.Forms.Button()
        Me.BtnBuscarDocumento = New System.Windows.Forms.Button()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.BtnPendientesPago = New System.Windows.Forms.Button()
        Me.BtnDocumentos = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.BtnAcercaDe = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LabPP = New System.Windows.Forms.Label()
        Me.BtnConfiguración = New System.Windows.Forms.Button()
        Me.BtnExplotacion = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnCerrarCaja = New System.Windows.Forms.Button()
        Me.BtnPanic = New System.Windows.Forms.Button()
        Me.BtnAcceso = New System.Windows.Forms.Button()
        Me.BtnAlmacen = New System.Windows.Forms.Button()
        Me.BtnProveedores = New System.Windows.Forms.Button()
        Me.BtnClientes = New System.Windows.Forms.Button()
        Me.LisDocumentos = New System.Windows.Forms.ListBox()
        Me.PDtickets = New System.Drawing.Printing.PrintDocument()
        Me.PanTipoDoc = New System.Windows.Forms.Panel()
        Me.LisDoc = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TexNumDoc = New System.Windows.Forms.TextBox()
        Me.BtnentregasAcuentaTraspasos = New System.Windows.Forms.Button()
        Me.BtnTipoAlbTodos = New System.Windows.Forms.Button()
        Me.BtnTipoAlb = New System.Windows.Forms.Button()
        Me.BtnEntregaAcuentaTodas = New System.Windows.Forms.Button()
        Me.BtnEntregaAcuenta = New System.Windows.Forms.Button()
        Me.BtnTipoGasTodas = New System.Windows.Forms.Button()
        Me.BtnTipoComTodas = New System.Windows.Forms.Button()
        Me.BtnTipoPreTodos = New System.Windows.Forms.Button()
        Me.BtnTipoFacTodas = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancelarTipoDoc = New System.Windows.Forms.Button()
        Me.BtnTipoGas = New System.Windows.Forms.Button()
        Me.BtnTipoCom = New System.Windows.Forms.Button()
        Me.BtnTipoPre = New System.Windows.Forms.Button()
        Me.BtnTipoFac = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanContador = New System.Windows.Forms.Panel()
        Me.LabContador = New System.Windows.Forms.Label()
        Me.ContextMenuStripDocumento = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeGeneranAutomaticamenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripCuenta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CincoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripArticulo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.Timer2Sgs = New System.Windows.Forms.Timer(Me.components)
        Me.PanCliente = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TexId_cuentaC = New System.Windows.Forms.TextBox()
        Me.BtnCancelarCliente = New System.Windows.Forms.Button()
        Me.BtnClientesTodos = New System.Windows.Forms.Button()
        Me.BtnNuevoCliente = New System.Windows.Forms.Button()
        Me.PanProveedor = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TexId_cuentaP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnCancelarProveedor = New System.Windows.Forms.Button()
        Me.BtnProveeedoresTodos = New System.Windows.Forms.Button()
        Me.BtnNuevoProveedor = New System.Windows.Forms.Button()
        Me.PanAlmacen = New System.Windows.Forms.Panel()
        Me.BtnEtiquetasPrecios = New System.Windows.Forms.Button()
        Me.BtnArticulosDadosBaja = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnCancelarArticulos = New System.Windows.Forms.Button()
        Me.BtnTodosArticulos = New System.Windows.Forms.Button()
        Me.BtnNuevoArticulo = New System.Windows.Forms.Button()
        Me.PanSelPaciente = New System.Windows.Forms.Panel()
        Me.BtnExplotacionClientesBis = New System.Windows.Forms.Button()
        Me.TexCP = New System.Windows.Forms.TextBox()
        Me.BtnCalendarioFechaFinalPaciente = New System.Windows.Forms.Button()
        Me.BtnCalendarioFechaIniPaciente = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TexFechaFpaciente = New System.Windows.Forms.TextBox()
        Me.TexFechaIpaciente = New System.Windows.Forms.TextBox()
        Me.BtnAceptarPaciente = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnCancelarPaciente = New System.Windows.Forms.Button()
        Me.PanExplotacion = New System.Windows.Forms.Panel()
        Me.BtnExplotacionCliente = New System.Windows.Forms.Button()
        Me.BtnListados = New System.Windows.Forms.Button()
        Me.BtnCierresCaja = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnMedicos = New System.Windows.Forms.Button()
        Me.BtnCancelarExplotacion = New System.Windows.Forms.Button()
        Me.BtnPaciente = New System.Windows.Forms.Button()
        Me.PanMedicos = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtncancelarMedicos = New System.Windows.Forms.Button()
        Me.BtnMedicoTodos = New System.Windows.Forms.Button()
        Me.PanListados = New System.Windows.Forms.Panel()
        Me.BtnListadoFacturas = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnCancelarListado = New System.Windows.Forms.Button()
        Me.BtnListadoCierres = New System.Windows.Forms.Button()
        Me.PanListadoFacturas = New System.Windows.Forms.Panel()
        Me.BtnCancelarListadoFacturas = New System.Windows.Forms.Button()
        Me.BtnListadoFacNoNumeradas = New System.Windows.Forms.Button()
        Me.BtnListadoFacTodas = New System.Windows.Forms.Button()
        Me.PanConfiguracion = New System.Windows.Forms.Panel()
        Me.BtnOperarios = New System.Windows.Forms.Button()
        Me.BtnConfiguracionHorizontal = New System.Windows.Forms.Button()
        Me.BtnConfiguracionVertical = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnCancelarConfiguracion = New System.Windows.Forms.Button()
        Me.BtnEliminarDocumento = New System.Windows.Forms.Button()
        Me.PanSelCliente = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BtnCalendarioFechaFinalCliente = New System.Windows.Forms.Button()
        Me.BtnCalendarioFechaIniCliente = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabId_cliente = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TexFechaFcliente = New System.Windows.Forms.TextBox()
        Me.TexFechaIcliente = New System.Windows.Forms.TextBox()
        Me.BtnAceptarSelCliente = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TexNombreCliente = New System.Windows.Forms.TextBox()
        Me.BtnCancelarSelCliente = New System.Windows.Forms.Button()
        Me.PanFecha = New System.Windows.Forms.Panel()
        Me.LabFechaSel = New System.Windows.Forms.Label()
        Me.BtnCancelarFecha = New System.Windows.Forms.Button()
        Me.BtnAceptarFecha = New System.Windows.Forms.Button()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.MenuStrip.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.PanTipoDoc.SuspendLayout()
        Me.PanContador.SuspendLayout()
        Me.ContextMenuStripDocumento.SuspendLayout()
        Me.ContextMenuStripCuenta.SuspendLayout()
        Me.ContextMenuStripArticulo.SuspendLayout()
        Me.PanCliente.SuspendLayout()
        Me.PanProveedor.SuspendLayout()
        Me.PanAlmacen.SuspendLayout()
        Me.PanSelPaciente.SuspendLayout()
        Me.PanExplotacion.SuspendLayout()
        Me.PanMedicos.SuspendLayout()
        Me.PanListados.SuspendLayout()
        Me.PanListadoFacturas.SuspendLayout()
        Me.PanConfiguracion.SuspendLayout()
        Me.PanSelCliente.SuspendLayout()
        Me.PanFecha.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenCompras, Me.MenAlmacen, Me.MenClientes, Me.MenProveedores, Me.MenExplotacion, Me.MenuHerramientas, Me.WindowsMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1444, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'MenCompras
        '
        Me.MenCompras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenComprasGatosPendientes, Me.ToolStripSeparator24, Me.ImprimirEtiquetasPreciosToolStripMenuItem})
        Me.MenCompras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenCompras.Image = CType(resources.GetObject("MenCompras.Image"), System.Drawing.Image)
        Me.MenCompras.Name = "MenCompras"
        Me.MenCompras.Size = New System.Drawing.Size(91, 20)
        Me.MenCompras.Text = "&Compras"
        '
        'MenComprasGatosPendientes
        '
        Me.MenComprasGatosPendientes.Image = CType(resources.GetObject("MenComprasGatosPendientes.Image"), System.Drawing.Image)
        Me.MenComprasGatosPendientes.Name = "MenComprasGatosPendientes"
        Me.MenComprasGatosPendientes.Size = New System.Drawing.Size(229, 22)
        Me.MenComprasGatosPendientes.Text = "Pendientes de pago"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(226, 6)
        Me.ToolStripSeparator24.Visible = False
        '
        'ImprimirEtiquetasPreciosToolStripMenuItem
        '
        Me.ImprimirEtiquetasPreciosToolStripMenuItem.Name = "ImprimirEtiquetasPreciosToolStripMenuItem"
        Me.ImprimirEtiquetasPreciosToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ImprimirEtiquetasPreciosToolStripMenuItem.Text = "Imprimir etiquetas precios"
        '
        'MenAlmacen
        '
        Me.MenAlmacen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenArticulosBajoMinimo, Me.MenArticulosBaja, Me.ToolStripSeparator1, Me.ImprimirEtiquetasDePreciosToolStripMenuItem})
        Me.MenAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenAlmacen.Image = CType(resources.GetObject("MenAlmacen.Image"), System.Drawing.Image)
        Me.MenAlmacen.Name = "MenAlmacen"
        Me.MenAlmacen.Size = New System.Drawing.Size(89, 20)
        Me.MenAlmacen.Text = "&Almacén"
        '
        'MenArticulosBajoMinimo
        '
        Me.MenArticulosBajoMinimo.Image = CType(resources.GetObject("MenArticulosBajoMinimo.Image"), System.Drawing.Image)
        Me.MenArticulosBajoMinimo.Name = "MenArticulosBajoMinimo"
        Me.MenArticulosBajoMinimo.Size = New System.Drawing.Size(248, 22)
        Me.MenArticulosBajoMinimo.Text = "Artículos bajo mínimo"
        '
        'MenArticulosBaja
        '
        Me.MenArticulosBaja.Image = CType(resources.GetObject("MenArticulosBaja.Image"), System.Drawing.Image)
        Me.MenArticulosBaja.Name = "MenArticulosBaja"
        Me.MenArticulosBaja.Size = New System.Drawing.Size(248, 22)
        Me.MenArticulosBaja.Text = "Articulos de baja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(245, 6)
        '
        'ImprimirEtiquetasDePreciosToolStripMenuItem
        '
        Me.ImprimirEtiquetasDePreciosToolStripMenuItem.Name = "ImprimirEtiquetasDePreciosToolStripMenuItem"
        Me.ImprimirEtiquetasDePreciosToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ImprimirEtiquetasDePreciosToolStripMenuItem.Text = "Imprimir etiquetas de precios"
        '
        'MenClientes
        '
        Me.MenClientes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator30, Me.MenClientesDadosDeBaja})
        Me.MenClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenClientes.Image = CType(resources.GetObject("MenClientes.Image"), System.Drawing.Image)
        Me.MenClientes.Name = "MenClientes"
        Me.MenClientes.Size = New System.Drawing.Size(84, 20)
        Me.MenClientes.Text = "Clientes"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(163, 6)
        '
        'MenClientesDadosDeBaja
        '
        Me.MenClientesDadosDeBaja.Name = "MenClientesDadosDeBaja"
        Me.MenClientesDadosDeBaja.Size = New System.Drawing.Size(166, 22)
        Me.MenClientesDadosDeBaja.Text = "Dados de baja"
        '
        'MenProveedores
        '
        Me.MenProveedores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator32, Me.MenProveedoresDadosDeBaja})
        Me.MenProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenProveedores.Image = CType(resources.GetObject("MenProveedores.Image"), System.Drawing.Image)
        Me.MenProveedores.Name = "MenProveedores"
        Me.MenProveedores.Size = New System.Drawing.Size(115, 20)
        Me.MenProveedores.Text = "&Proveedores"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(163, 6)
        '
        'MenProveedoresDadosDeBaja
        '
        Me.MenProveedoresDadosDeBaja.Name = "MenProveedoresDadosDeBaja"
        Me.MenProveedoresDadosDeBaja.Size = New System.Drawing.Size(166, 22)
        Me.MenProveedoresDadosDeBaja.Text = "Dados de baja"
        '
        'MenExplotacion
        '
        Me.MenExplotacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenDiarioCorto, Me.MenMovimientos, Me.ToolStripSeparator26, Me.MenFacturacion})
        Me.MenExplotacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenExplotacion.Image = CType(resources.GetObject("MenExplotacion.Image"), System.Drawing.Image)
        Me.MenExplotacion.Name = "MenExplotacion"
        Me.MenExplotacion.Size = New System.Drawing.Size(106, 20)
        Me.MenExplotacion.Text = "Explotación"
        '
        'MenDiarioCorto
        '
        Me.MenDiarioCorto.Name = "MenDiarioCorto"
        Me.MenDiarioCorto.Size = New System.Drawing.Size(232, 22)
        Me.MenDiarioCorto.Text = "Diario"
        '
        'MenMovimientos
        '
        Me.MenMovimientos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenDePagosRealizados, Me.DeCobrosRealizadosToolStripMenuItem, Me.ToolStripSeparator25, Me.MenDeCobrosYPagos})
        Me.MenMovimientos.Name = "MenMovimientos"
        Me.MenMovimientos.Size = New System.Drawing.Size(232, 22)
        Me.MenMovimientos.Text = "Movimientos cobro / pago"
        '
        'MenDePagosRealizados
        '
        Me.MenDePagosRealizados.Name = "MenDePagosRealizados"
        Me.MenDePagosRealizados.Size = New System.Drawing.Size(205, 22)
        Me.MenDePagosRealizados.Text = "de Pagos realizados"
        '
        'DeCobrosRealizadosToolStripMenuItem
        '
        Me.DeCobrosRealizadosToolStripMenuItem.Name = "DeCobrosRealizadosToolStripMenuItem"
        Me.DeCobrosRealizadosToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeCobrosRealizadosToolStripMenuItem.Text = "de Cobros realizados"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(202, 6)
        '
        'MenDeCobrosYPagos
        '
        Me.MenDeCobrosYPagos.Name = "MenDeCobrosYPagos"
        Me.MenDeCobrosYPagos.Size = New System.Drawing.Size(205, 22)
        Me.MenDeCobrosYPagos.Text = "de Cobros y Pagos"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(229, 6)
        '
        'MenFacturacion
        '
        Me.MenFacturacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturadoPorAñoToolStripMenuItem, Me.MenFacturadoPorMesOperario, Me.FacturadoPorDiaToolStripMenuItem, Me.MenDesgloceDeFacturas})
        Me.MenFacturacion.Name = "MenFacturacion"
        Me.MenFacturacion.Size = New System.Drawing.Size(232, 22)
        Me.MenFacturacion.Text = "Facturación"
        '
        'FacturadoPorAñoToolStripMenuItem
        '
        Me.FacturadoPorAñoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenFacturadoPorAñoOperarios, Me.MenFacturadoPorAñoTotal})
        Me.FacturadoPorAñoToolStripMenuItem.Name = "FacturadoPorAñoToolStripMenuItem"
        Me.FacturadoPorAñoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.FacturadoPorAñoToolStripMenuItem.Text = "Facturado por años"
        '
        'MenFacturadoPorAñoOperarios
        '
        Me.MenFacturadoPorAñoOperarios.Name = "MenFacturadoPorAñoOperarios"
        Me.MenFacturadoPorAñoOperarios.Size = New System.Drawing.Size(158, 22)
        Me.MenFacturadoPorAñoOperarios.Text = "Por operarios"
        '
        'MenFacturadoPorAñoTotal
        '
        Me.MenFacturadoPorAñoTotal.Name = "MenFacturadoPorAñoTotal"
        Me.MenFacturadoPorAñoTotal.Size = New System.Drawing.Size(158, 22)
        Me.MenFacturadoPorAñoTotal.Text = "Total"
        '
        'MenFacturadoPorMesOperario
        '
        Me.MenFacturadoPorMesOperario.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorOperariosToolStripMenuItem, Me.MenFacturadoMesTotal})
        Me.MenFacturadoPorMesOperario.Name = "MenFacturadoPorMesOperario"
        Me.MenFacturadoPorMesOperario.Size = New System.Drawing.Size(204, 22)
        Me.MenFacturadoPorMesOperario.Text = "Facturado por meses"
        '
        'PorOperariosToolStripMenuItem
        '
        Me.PorOperariosToolStripMenuItem.Name = "PorOperariosToolStripMenuItem"
        Me.PorOperariosToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PorOperariosToolStripMenuItem.Text = "Por operarios"
        '
        'MenFacturadoMesTotal
        '
        Me.MenFacturadoMesTotal.Name = "MenFacturadoMesTotal"
        Me.MenFacturadoMesTotal.Size = New System.Drawing.Size(158, 22)
        Me.MenFacturadoMesTotal.Text = "Total"
        '
        'FacturadoPorDiaToolStripMenuItem
        '
        Me.FacturadoPorDiaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenFacturadoDiaPorOprarios, Me.MenFacturadoDiaTotal})
        Me.FacturadoPorDiaToolStripMenuItem.Name = "FacturadoPorDiaToolStripMenuItem"
        Me.FacturadoPorDiaToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.FacturadoPorDiaToolStripMenuItem.Text = "Facturado por dia"
        '
        'MenFacturadoDiaPorOprarios
        '
        Me.MenFacturadoDiaPorOprarios.Name = "MenFacturadoDiaPorOprarios"
        Me.MenFacturadoDiaPorOprarios.Size = New System.Drawing.Size(158, 22)
        Me.MenFacturadoDiaPorOprarios.Text = "Por operarios"
        '
        'MenFacturadoDiaTotal
        '
        Me.MenFacturadoDiaTotal.Name = "MenFacturadoDiaTotal"
        Me.MenFacturadoDiaTotal.Size = New System.Drawing.Size(158, 22)
        Me.MenFacturadoDiaTotal.Text = "Total"
        '
        'MenDesgloceDeFacturas
        '
        Me.MenDesgloceDeFacturas.Name = "MenDesgloceDeFacturas"
        Me.MenDesgloceDeFacturas.Size = New System.Drawing.Size(204, 22)
        Me.MenDesgloceDeFacturas.Text = "Desglose de facturas"
        '
        'MenuHerramientas
        '
        Me.MenuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenConfiguracion, Me.ToolStripSeparator17, Me.CalculadoraToolStripMenuItem, Me.CorreoElectronicoToolStripMenuItem, Me.RegistroToolStripMenuItem, Me.ColorToolStripMenuItem})
        Me.MenuHerramientas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuHerramientas.Image = CType(resources.GetObject("MenuHerramientas.Image"), System.Drawing.Image)
        Me.MenuHerramientas.Name = "MenuHerramientas"
        Me.MenuHerramientas.Size = New System.Drawing.Size(117, 20)
        Me.MenuHerramientas.Text = "&Herramientas"
        '
        'MenConfiguracion
        '
        Me.MenConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenMedicos, Me.MenBancosYcajas, Me.CuentaCorreoElectronicoToolStripMenuItem, Me.ToolStripSeparator31, Me.MenConfiguracionTecnicaaToolStripMenuItem})
        Me.MenConfiguracion.Name = "MenConfiguracion"
        Me.MenConfiguracion.Size = New System.Drawing.Size(225, 22)
        Me.MenConfiguracion.Text = "Configuración"
        '
        'MenMedicos
        '
        Me.MenMedicos.Name = "MenMedicos"
        Me.MenMedicos.Size = New System.Drawing.Size(229, 22)
        Me.MenMedicos.Text = "Médicos"
        '
        'MenBancosYcajas
        '
        Me.MenBancosYcajas.Name = "MenBancosYcajas"
        Me.MenBancosYcajas.Size = New System.Drawing.Size(229, 22)
        Me.MenBancosYcajas.Text = "Bancos y Cajas"
        '
        'CuentaCorreoElectronicoToolStripMenuItem
        '
        Me.CuentaCorreoElectronicoToolStripMenuItem.Name = "CuentaCorreoElectronicoToolStripMenuItem"
        Me.CuentaCorreoElectronicoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CuentaCorreoElectronicoToolStripMenuItem.Text = "Cuenta correo electronico"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(226, 6)
        '
        'MenConfiguracionTecnicaaToolStripMenuItem
        '
        Me.MenConfiguracionTecnicaaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenConfiguracionLocal, Me.MenBorradoDeLaBaseDeDatos, Me.MenCompactarLaBaseDeDatos, Me.ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem, Me.ModuloMontoroToolStripMenuItem, Me.PonerCerosIzquierdaFacturaToolStripMenuItem, Me.PrimeraLineaFacturaComoConceptoToolStripMenuItem, Me.PasarDeNombreExtraAConceptoToolStripMenuItem})
        Me.MenConfiguracionTecnicaaToolStripMenuItem.Name = "MenConfiguracionTecnicaaToolStripMenuItem"
        Me.MenConfiguracionTecnicaaToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.MenConfiguracionTecnicaaToolStripMenuItem.Text = "Operaciones delicadas"
        '
        'MenConfiguracionLocal
        '
        Me.MenConfiguracionLocal.Name = "MenConfiguracionLocal"
        Me.MenConfiguracionLocal.Size = New System.Drawing.Size(399, 22)
        Me.MenConfiguracionLocal.Text = "Ruta a la base de datos"
        '
        'MenBorradoDeLaBaseDeDatos
        '
        Me.MenBorradoDeLaBaseDeDatos.Name = "MenBorradoDeLaBaseDeDatos"
        Me.MenBorradoDeLaBaseDeDatos.Size = New System.Drawing.Size(399, 22)
        Me.MenBorradoDeLaBaseDeDatos.Text = "Borrado de la base de datos"
        '
        'MenCompactarLaBaseDeDatos
        '
        Me.MenCompactarLaBaseDeDatos.Name = "MenCompactarLaBaseDeDatos"
        Me.MenCompactarLaBaseDeDatos.Size = New System.Drawing.Size(399, 22)
        Me.MenCompactarLaBaseDeDatos.Text = "Compactar la base de datos"
        '
        'ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem
        '
        Me.ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem.Name = "ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem"
        Me.ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem.Size = New System.Drawing.Size(399, 22)
        Me.ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem.Text = "Activar todas las formas de cobro a todos los usuarios"
        '
        'ModuloMontoroToolStripMenuItem
        '
        Me.ModuloMontoroToolStripMenuItem.Name = "ModuloMontoroToolStripMenuItem"
        Me.ModuloMontoroToolStripMenuItem.Size = New System.Drawing.Size(399, 22)
        Me.ModuloMontoroToolStripMenuItem.Text = "Modulo Reajustes"
        '
        'PonerCerosIzquierdaFacturaToolStripMenuItem
        '
        Me.PonerCerosIzquierdaFacturaToolStripMenuItem.Name = "PonerCerosIzquierdaFacturaToolStripMenuItem"
        Me.PonerCerosIzquierdaFacturaToolStripMenuItem.Size = New System.Drawing.Size(399, 22)
        Me.PonerCerosIzquierdaFacturaToolStripMenuItem.Text = "Poner ceros izquierda factura"
        '
        'PrimeraLineaFacturaComoConceptoToolStripMenuItem
        '
        Me.PrimeraLineaFacturaComoConceptoToolStripMenuItem.Name = "PrimeraLineaFacturaComoConceptoToolStripMenuItem"
        Me.PrimeraLineaFacturaComoConceptoToolStripMenuItem.Size = New System.Drawing.Size(399, 22)
        Me.PrimeraLineaFacturaComoConceptoToolStripMenuItem.Text = "Primera linea factura como concepto"
        '
        'PasarDeNombreExtraAConceptoToolStripMenuItem
        '
        Me.PasarDeNombreExtraAConceptoToolStripMenuItem.Name = "PasarDeNombreExtraAConceptoToolStripMenuItem"
        Me.PasarDeNombreExtraAConceptoToolStripMenuItem.Size = New System.Drawing.Size(399, 22)
        Me.PasarDeNombreExtraAConceptoToolStripMenuItem.Text = "Pasar de Nombre Extra  a Concepto "
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(222, 6)
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CalculadoraToolStripMenuItem.Text = "Calculadora"
        '
        'CorreoElectronicoToolStripMenuItem
        '
        Me.CorreoElectronicoToolStripMenuItem.Name = "CorreoElectronicoToolStripMenuItem"
        Me.CorreoElectronicoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CorreoElectronicoToolStripMenuItem.Text = "Enviar correo electronico"
        '
        'RegistroToolStripMenuItem
        '
        Me.RegistroToolStripMenuItem.Name = "RegistroToolStripMenuItem"
        Me.RegistroToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.RegistroToolStripMenuItem.Text = "Panel Tecnico"
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(77, 20)
        Me.WindowsMenu.Text = "&Ventanas"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascada"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Mosaico &vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Mosaico &horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&errar todo"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Organizar iconos"
        '
        'BtnFac347
        '
        Me.BtnFac347.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFac347.FlatAppearance.BorderSize = 0
        Me.BtnFac347.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFac347.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFac347.Location = New System.Drawing.Point(18, 195)
        Me.BtnFac347.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFac347.Name = "BtnFac347"
        Me.BtnFac347.Size = New System.Drawing.Size(167, 50)
        Me.BtnFac347.TabIndex = 49
        Me.BtnFac347.Text = "Facturas 347"
        Me.ToolTip.SetToolTip(Me.BtnFac347, "Listado factura modelo 347")
        Me.BtnFac347.UseVisualStyleBackColor = False
        '
        'BtnListadoFacNumeradas
        '
        Me.BtnListadoFacNumeradas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoFacNumeradas.FlatAppearance.BorderSize = 0
        Me.BtnListadoFacNumeradas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoFacNumeradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoFacNumeradas.Location = New System.Drawing.Point(18, 77)
        Me.BtnListadoFacNumeradas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoFacNumeradas.Name = "BtnListadoFacNumeradas"
        Me.BtnListadoFacNumeradas.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoFacNumeradas.TabIndex = 47
        Me.BtnListadoFacNumeradas.Text = "Fact. X Número"
        Me.ToolTip.SetToolTip(Me.BtnListadoFacNumeradas, "Facturas por número de factura")
        Me.BtnListadoFacNumeradas.UseVisualStyleBackColor = False
        '
        'BtnListadoMov
        '
        Me.BtnListadoMov.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoMov.FlatAppearance.BorderSize = 0
        Me.BtnListadoMov.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoMov.Location = New System.Drawing.Point(18, 135)
        Me.BtnListadoMov.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoMov.Name = "BtnListadoMov"
        Me.BtnListadoMov.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoMov.TabIndex = 50
        Me.BtnListadoMov.Text = "Fact. X Forma"
        Me.ToolTip.SetToolTip(Me.BtnListadoMov, "Facturas por forrma de pago")
        Me.BtnListadoMov.UseVisualStyleBackColor = False
        '
        'BtnBuscarDocumento
        '
        Me.BtnBuscarDocumento.FlatAppearance.BorderSize = 0
        Me.BtnBuscarDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarDocumento.Image = CType(resources.GetObject("BtnBuscarDocumento.Image"), System.Drawing.Image)
        Me.BtnBuscarDocumento.Location = New System.Drawing.Point(526, 36)
        Me.BtnBuscarDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarDocumento.Name = "BtnBuscarDocumento"
        Me.BtnBuscarDocumento.Size = New System.Drawing.Size(32, 32)
        Me.BtnBuscarDocumento.TabIndex = 95
        Me.ToolTip.SetToolTip(Me.BtnBuscarDocumento, "Busca paciente por nombre o código de paciente")
        Me.BtnBuscarDocumento.UseVisualStyleBackColor = False
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.FlatAppearance.BorderSize = 0
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(480, 43)
        Me.BtnBuscarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(32, 32)
        Me.BtnBuscarCliente.TabIndex = 94
        Me.ToolTip.SetToolTip(Me.BtnBuscarCliente, "Busca paciente por nombre o código de paciente")
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'BtnPendientesPago
        '
        Me.BtnPendientesPago.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPendientesPago.FlatAppearance.BorderSize = 0
        Me.BtnPendientesPago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPendientesPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPendientesPago.ForeColor = System.Drawing.Color.Black
        Me.BtnPendientesPago.Image = CType(resources.GetObject("BtnPendientesPago.Image"), System.Drawing.Image)
        Me.BtnPendientesPago.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPendientesPago.Location = New System.Drawing.Point(3, 226)
        Me.BtnPendientesPago.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnPendientesPago.Name = "BtnPendientesPago"
        Me.BtnPendientesPago.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnPendientesPago.Size = New System.Drawing.Size(107, 50)
        Me.BtnPendientesPago.TabIndex = 19
        Me.BtnPendientesPago.Text = "Pendientes"
        Me.BtnPendientesPago.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip.SetToolTip(Me.BtnPendientesPago, "Facturas Pendientes de Pago")
        Me.BtnPendientesPago.UseVisualStyleBackColor = False
        '
        'BtnDocumentos
        '
        Me.BtnDocumentos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDocumentos.FlatAppearance.BorderSize = 0
        Me.BtnDocumentos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDocumentos.Image = CType(resources.GetObject("BtnDocumentos.Image"), System.Drawing.Image)
        Me.BtnDocumentos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnDocumentos.Location = New System.Drawing.Point(3, 6)
        Me.BtnDocumentos.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnDocumentos.Name = "BtnDocumentos"
        Me.BtnDocumentos.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnDocumentos.Size = New System.Drawing.Size(107, 50)
        Me.BtnDocumentos.TabIndex = 2
        Me.BtnDocumentos.Text = "Documento"
        Me.BtnDocumentos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip.SetToolTip(Me.BtnDocumentos, "Presupuestos,Albaranes, etc. F1: Factura")
        Me.BtnDocumentos.UseVisualStyleBackColor = False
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
        Me.ImageList1.Images.SetKeyName(6, "Buscar256.ico")
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelLeft.Controls.Add(Me.BtnAcercaDe)
        Me.PanelLeft.Controls.Add(Me.Button3)
        Me.PanelLeft.Controls.Add(Me.LabPP)
        Me.PanelLeft.Controls.Add(Me.BtnConfiguración)
        Me.PanelLeft.Controls.Add(Me.BtnExplotacion)
        Me.PanelLeft.Controls.Add(Me.BtnPendientesPago)
        Me.PanelLeft.Controls.Add(Me.Button1)
        Me.PanelLeft.Controls.Add(Me.BtnCerrarCaja)
        Me.PanelLeft.Controls.Add(Me.BtnPanic)
        Me.PanelLeft.Controls.Add(Me.BtnAcceso)
        Me.PanelLeft.Controls.Add(Me.BtnAlmacen)
        Me.PanelLeft.Controls.Add(Me.BtnProveedores)
        Me.PanelLeft.Controls.Add(Me.BtnClientes)
        Me.PanelLeft.Controls.Add(Me.BtnDocumentos)
        Me.PanelLeft.Controls.Add(Me.LisDocumentos)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeft.Location = New System.Drawing.Point(0, 24)
        Me.PanelLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(112, 718)
        Me.PanelLeft.TabIndex = 9
        Me.PanelLeft.Visible = False
        '
        'BtnAcercaDe
        '
        Me.BtnAcercaDe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnAcercaDe.FlatAppearance.BorderSize = 0
        Me.BtnAcercaDe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAcercaDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAcercaDe.ForeColor = System.Drawing.Color.White
        Me.BtnAcercaDe.Location = New System.Drawing.Point(0, 686)
        Me.BtnAcercaDe.Name = "BtnAcercaDe"
        Me.BtnAcercaDe.Size = New System.Drawing.Size(112, 32)
        Me.BtnAcercaDe.TabIndex = 59
        Me.BtnAcercaDe.Text = "Acerca de..."
        Me.BtnAcercaDe.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(35, 549)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 56
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'LabPP
        '
        Me.LabPP.AutoSize = True
        Me.LabPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPP.ForeColor = System.Drawing.Color.DimGray
        Me.LabPP.Location = New System.Drawing.Point(4, 552)
        Me.LabPP.Name = "LabPP"
        Me.LabPP.Size = New System.Drawing.Size(80, 16)
        Me.LabPP.TabIndex = 58
        Me.LabPP.Text = "000000000"
        '
        'BtnConfiguración
        '
        Me.BtnConfiguración.BackColor = System.Drawing.SystemColors.Control
        Me.BtnConfiguración.FlatAppearance.BorderSize = 0
        Me.BtnConfiguración.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnConfiguración.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfiguración.Image = CType(resources.GetObject("BtnConfiguración.Image"), System.Drawing.Image)
        Me.BtnConfiguración.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnConfiguración.Location = New System.Drawing.Point(2, 496)
        Me.BtnConfiguración.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnConfiguración.Name = "BtnConfiguración"
        Me.BtnConfiguración.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnConfiguración.Size = New System.Drawing.Size(107, 50)
        Me.BtnConfiguración.TabIndex = 24
        Me.BtnConfiguración.Text = "Configuración"
        Me.BtnConfiguración.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnConfiguración.UseVisualStyleBackColor = False
        '
        'BtnExplotacion
        '
        Me.BtnExplotacion.BackColor = System.Drawing.SystemColors.Control
        Me.BtnExplotacion.FlatAppearance.BorderSize = 0
        Me.BtnExplotacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExplotacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExplotacion.ForeColor = System.Drawing.Color.Black
        Me.BtnExplotacion.Image = CType(resources.GetObject("BtnExplotacion.Image"), System.Drawing.Image)
        Me.BtnExplotacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExplotacion.Location = New System.Drawing.Point(3, 334)
        Me.BtnExplotacion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnExplotacion.Name = "BtnExplotacion"
        Me.BtnExplotacion.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnExplotacion.Size = New System.Drawing.Size(107, 50)
        Me.BtnExplotacion.TabIndex = 23
        Me.BtnExplotacion.Text = "Explotación"
        Me.BtnExplotacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExplotacion.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(4, 868)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'BtnCerrarCaja
        '
        Me.BtnCerrarCaja.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCerrarCaja.FlatAppearance.BorderSize = 0
        Me.BtnCerrarCaja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrarCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrarCaja.ForeColor = System.Drawing.Color.Black
        Me.BtnCerrarCaja.Image = CType(resources.GetObject("BtnCerrarCaja.Image"), System.Drawing.Image)
        Me.BtnCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCerrarCaja.Location = New System.Drawing.Point(2, 280)
        Me.BtnCerrarCaja.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnCerrarCaja.Name = "BtnCerrarCaja"
        Me.BtnCerrarCaja.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnCerrarCaja.Size = New System.Drawing.Size(107, 50)
        Me.BtnCerrarCaja.TabIndex = 17
        Me.BtnCerrarCaja.Text = "Cerrar Caja"
        Me.BtnCerrarCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCerrarCaja.UseVisualStyleBackColor = False
        '
        'BtnPanic
        '
        Me.BtnPanic.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPanic.FlatAppearance.BorderSize = 0
        Me.BtnPanic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPanic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPanic.Image = CType(resources.GetObject("BtnPanic.Image"), System.Drawing.Image)
        Me.BtnPanic.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPanic.Location = New System.Drawing.Point(2, 442)
        Me.BtnPanic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnPanic.Name = "BtnPanic"
        Me.BtnPanic.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnPanic.Size = New System.Drawing.Size(107, 50)
        Me.BtnPanic.TabIndex = 20
        Me.BtnPanic.Text = "Defragmentar"
        Me.BtnPanic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPanic.UseVisualStyleBackColor = False
        '
        'BtnAcceso
        '
        Me.BtnAcceso.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAcceso.FlatAppearance.BorderSize = 0
        Me.BtnAcceso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAcceso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAcceso.Image = CType(resources.GetObject("BtnAcceso.Image"), System.Drawing.Image)
        Me.BtnAcceso.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAcceso.Location = New System.Drawing.Point(2, 388)
        Me.BtnAcceso.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAcceso.Name = "BtnAcceso"
        Me.BtnAcceso.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAcceso.Size = New System.Drawing.Size(107, 50)
        Me.BtnAcceso.TabIndex = 7
        Me.BtnAcceso.Text = "Acceso"
        Me.BtnAcceso.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAcceso.UseVisualStyleBackColor = False
        '
        'BtnAlmacen
        '
        Me.BtnAlmacen.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAlmacen.FlatAppearance.BorderSize = 0
        Me.BtnAlmacen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAlmacen.Image = CType(resources.GetObject("BtnAlmacen.Image"), System.Drawing.Image)
        Me.BtnAlmacen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAlmacen.Location = New System.Drawing.Point(3, 61)
        Me.BtnAlmacen.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAlmacen.Name = "BtnAlmacen"
        Me.BtnAlmacen.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAlmacen.Size = New System.Drawing.Size(107, 50)
        Me.BtnAlmacen.TabIndex = 6
        Me.BtnAlmacen.Text = "Almacen"
        Me.BtnAlmacen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAlmacen.UseVisualStyleBackColor = False
        '
        'BtnProveedores
        '
        Me.BtnProveedores.BackColor = System.Drawing.SystemColors.Control
        Me.BtnProveedores.FlatAppearance.BorderSize = 0
        Me.BtnProveedores.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProveedores.Image = CType(resources.GetObject("BtnProveedores.Image"), System.Drawing.Image)
        Me.BtnProveedores.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnProveedores.Location = New System.Drawing.Point(3, 171)
        Me.BtnProveedores.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnProveedores.Name = "BtnProveedores"
        Me.BtnProveedores.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnProveedores.Size = New System.Drawing.Size(107, 50)
        Me.BtnProveedores.TabIndex = 4
        Me.BtnProveedores.Text = "Proveedores"
        Me.BtnProveedores.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnProveedores.UseVisualStyleBackColor = False
        '
        'BtnClientes
        '
        Me.BtnClientes.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClientes.FlatAppearance.BorderSize = 0
        Me.BtnClientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClientes.Image = CType(resources.GetObject("BtnClientes.Image"), System.Drawing.Image)
        Me.BtnClientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnClientes.Location = New System.Drawing.Point(3, 116)
        Me.BtnClientes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnClientes.Name = "BtnClientes"
        Me.BtnClientes.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnClientes.Size = New System.Drawing.Size(107, 50)
        Me.BtnClientes.TabIndex = 3
        Me.BtnClientes.Text = "Clientes"
        Me.BtnClientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnClientes.UseVisualStyleBackColor = False
        '
        'LisDocumentos
        '
        Me.LisDocumentos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LisDocumentos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LisDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LisDocumentos.FormattingEnabled = True
        Me.LisDocumentos.ItemHeight = 16
        Me.LisDocumentos.Location = New System.Drawing.Point(4, 571)
        Me.LisDocumentos.Name = "LisDocumentos"
        Me.LisDocumentos.Size = New System.Drawing.Size(105, 96)
        Me.LisDocumentos.TabIndex = 57
        '
        'PanTipoDoc
        '
        Me.PanTipoDoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanTipoDoc.Controls.Add(Me.LisDoc)
        Me.PanTipoDoc.Controls.Add(Me.Label15)
        Me.PanTipoDoc.Controls.Add(Me.BtnBuscarDocumento)
        Me.PanTipoDoc.Controls.Add(Me.TexNumDoc)
        Me.PanTipoDoc.Controls.Add(Me.BtnentregasAcuentaTraspasos)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoAlbTodos)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoAlb)
        Me.PanTipoDoc.Controls.Add(Me.BtnEntregaAcuentaTodas)
        Me.PanTipoDoc.Controls.Add(Me.BtnEntregaAcuenta)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoGasTodas)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoComTodas)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoPreTodos)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoFacTodas)
        Me.PanTipoDoc.Controls.Add(Me.Label1)
        Me.PanTipoDoc.Controls.Add(Me.BtnCancelarTipoDoc)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoGas)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoCom)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoPre)
        Me.PanTipoDoc.Controls.Add(Me.BtnTipoFac)
        Me.PanTipoDoc.Location = New System.Drawing.Point(969, 120)
        Me.PanTipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.PanTipoDoc.Name = "PanTipoDoc"
        Me.PanTipoDoc.Size = New System.Drawing.Size(578, 437)
        Me.PanTipoDoc.TabIndex = 34
        Me.PanTipoDoc.Visible = False
        '
        'LisDoc
        '
        Me.LisDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LisDoc.FormattingEnabled = True
        Me.LisDoc.ItemHeight = 16
        Me.LisDoc.Location = New System.Drawing.Point(418, 75)
        Me.LisDoc.Name = "LisDoc"
        Me.LisDoc.Size = New System.Drawing.Size(90, 178)
        Me.LisDoc.TabIndex = 97
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(418, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 16)
        Me.Label15.TabIndex = 96
        Me.Label15.Text = "Documento"
        '
        'TexNumDoc
        '
        Me.TexNumDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNumDoc.Location = New System.Drawing.Point(418, 42)
        Me.TexNumDoc.MaxLength = 10
        Me.TexNumDoc.Name = "TexNumDoc"
        Me.TexNumDoc.Size = New System.Drawing.Size(90, 22)
        Me.TexNumDoc.TabIndex = 90
        '
        'BtnentregasAcuentaTraspasos
        '
        Me.BtnentregasAcuentaTraspasos.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnentregasAcuentaTraspasos.FlatAppearance.BorderSize = 0
        Me.BtnentregasAcuentaTraspasos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnentregasAcuentaTraspasos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnentregasAcuentaTraspasos.Location = New System.Drawing.Point(390, 313)
        Me.BtnentregasAcuentaTraspasos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnentregasAcuentaTraspasos.Name = "BtnentregasAcuentaTraspasos"
        Me.BtnentregasAcuentaTraspasos.Size = New System.Drawing.Size(167, 50)
        Me.BtnentregasAcuentaTraspasos.TabIndex = 50
        Me.BtnentregasAcuentaTraspasos.Text = "Traspasos Entrega a cuenta"
        Me.BtnentregasAcuentaTraspasos.UseVisualStyleBackColor = False
        '
        'BtnTipoAlbTodos
        '
        Me.BtnTipoAlbTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoAlbTodos.FlatAppearance.BorderSize = 0
        Me.BtnTipoAlbTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoAlbTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoAlbTodos.Location = New System.Drawing.Point(203, 142)
        Me.BtnTipoAlbTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoAlbTodos.Name = "BtnTipoAlbTodos"
        Me.BtnTipoAlbTodos.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoAlbTodos.TabIndex = 49
        Me.BtnTipoAlbTodos.Text = "Ver Todos"
        Me.BtnTipoAlbTodos.UseVisualStyleBackColor = False
        '
        'BtnTipoAlb
        '
        Me.BtnTipoAlb.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoAlb.FlatAppearance.BorderSize = 0
        Me.BtnTipoAlb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoAlb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoAlb.Location = New System.Drawing.Point(16, 141)
        Me.BtnTipoAlb.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoAlb.Name = "BtnTipoAlb"
        Me.BtnTipoAlb.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoAlb.TabIndex = 48
        Me.BtnTipoAlb.Text = "Nuevo Albarán"
        Me.BtnTipoAlb.UseVisualStyleBackColor = False
        '
        'BtnEntregaAcuentaTodas
        '
        Me.BtnEntregaAcuentaTodas.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnEntregaAcuentaTodas.FlatAppearance.BorderSize = 0
        Me.BtnEntregaAcuentaTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEntregaAcuentaTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntregaAcuentaTodas.Location = New System.Drawing.Point(203, 313)
        Me.BtnEntregaAcuentaTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEntregaAcuentaTodas.Name = "BtnEntregaAcuentaTodas"
        Me.BtnEntregaAcuentaTodas.Size = New System.Drawing.Size(167, 50)
        Me.BtnEntregaAcuentaTodas.TabIndex = 47
        Me.BtnEntregaAcuentaTodas.Text = "Ver Todas"
        Me.BtnEntregaAcuentaTodas.UseVisualStyleBackColor = False
        '
        'BtnEntregaAcuenta
        '
        Me.BtnEntregaAcuenta.BackColor = System.Drawing.Color.YellowGreen
        Me.BtnEntregaAcuenta.FlatAppearance.BorderSize = 0
        Me.BtnEntregaAcuenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEntregaAcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntregaAcuenta.Location = New System.Drawing.Point(16, 312)
        Me.BtnEntregaAcuenta.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEntregaAcuenta.Name = "BtnEntregaAcuenta"
        Me.BtnEntregaAcuenta.Size = New System.Drawing.Size(167, 50)
        Me.BtnEntregaAcuenta.TabIndex = 46
        Me.BtnEntregaAcuenta.Text = "Nueva Entrega a cuenta"
        Me.BtnEntregaAcuenta.UseVisualStyleBackColor = False
        '
        'BtnTipoGasTodas
        '
        Me.BtnTipoGasTodas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoGasTodas.FlatAppearance.BorderSize = 0
        Me.BtnTipoGasTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoGasTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoGasTodas.Location = New System.Drawing.Point(203, 256)
        Me.BtnTipoGasTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoGasTodas.Name = "BtnTipoGasTodas"
        Me.BtnTipoGasTodas.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoGasTodas.TabIndex = 45
        Me.BtnTipoGasTodas.Text = "Ver Todos"
        Me.BtnTipoGasTodas.UseVisualStyleBackColor = False
        '
        'BtnTipoComTodas
        '
        Me.BtnTipoComTodas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoComTodas.FlatAppearance.BorderSize = 0
        Me.BtnTipoComTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoComTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoComTodas.Location = New System.Drawing.Point(203, 198)
        Me.BtnTipoComTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoComTodas.Name = "BtnTipoComTodas"
        Me.BtnTipoComTodas.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoComTodas.TabIndex = 44
        Me.BtnTipoComTodas.Text = "Ver Todas"
        Me.BtnTipoComTodas.UseVisualStyleBackColor = False
        '
        'BtnTipoPreTodos
        '
        Me.BtnTipoPreTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoPreTodos.FlatAppearance.BorderSize = 0
        Me.BtnTipoPreTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoPreTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoPreTodos.Location = New System.Drawing.Point(203, 84)
        Me.BtnTipoPreTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoPreTodos.Name = "BtnTipoPreTodos"
        Me.BtnTipoPreTodos.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoPreTodos.TabIndex = 43
        Me.BtnTipoPreTodos.Text = "Ver Todos"
        Me.BtnTipoPreTodos.UseVisualStyleBackColor = False
        '
        'BtnTipoFacTodas
        '
        Me.BtnTipoFacTodas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoFacTodas.FlatAppearance.BorderSize = 0
        Me.BtnTipoFacTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoFacTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoFacTodas.Location = New System.Drawing.Point(203, 27)
        Me.BtnTipoFacTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoFacTodas.Name = "BtnTipoFacTodas"
        Me.BtnTipoFacTodas.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoFacTodas.TabIndex = 42
        Me.BtnTipoFacTodas.Text = "Ver Todas"
        Me.BtnTipoFacTodas.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "DOCUMENTO"
        '
        'BtnCancelarTipoDoc
        '
        Me.BtnCancelarTipoDoc.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarTipoDoc.FlatAppearance.BorderSize = 0
        Me.BtnCancelarTipoDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarTipoDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarTipoDoc.Image = CType(resources.GetObject("BtnCancelarTipoDoc.Image"), System.Drawing.Image)
        Me.BtnCancelarTipoDoc.Location = New System.Drawing.Point(16, 375)
        Me.BtnCancelarTipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarTipoDoc.Name = "BtnCancelarTipoDoc"
        Me.BtnCancelarTipoDoc.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarTipoDoc.TabIndex = 40
        Me.BtnCancelarTipoDoc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarTipoDoc.UseVisualStyleBackColor = False
        '
        'BtnTipoGas
        '
        Me.BtnTipoGas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoGas.FlatAppearance.BorderSize = 0
        Me.BtnTipoGas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoGas.Location = New System.Drawing.Point(16, 255)
        Me.BtnTipoGas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoGas.Name = "BtnTipoGas"
        Me.BtnTipoGas.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoGas.TabIndex = 38
        Me.BtnTipoGas.Text = "Nuevo Gasto"
        Me.BtnTipoGas.UseVisualStyleBackColor = False
        '
        'BtnTipoCom
        '
        Me.BtnTipoCom.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoCom.FlatAppearance.BorderSize = 0
        Me.BtnTipoCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoCom.Location = New System.Drawing.Point(16, 198)
        Me.BtnTipoCom.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoCom.Name = "BtnTipoCom"
        Me.BtnTipoCom.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoCom.TabIndex = 37
        Me.BtnTipoCom.Text = "Nueva Compra"
        Me.BtnTipoCom.UseVisualStyleBackColor = False
        '
        'BtnTipoPre
        '
        Me.BtnTipoPre.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoPre.FlatAppearance.BorderSize = 0
        Me.BtnTipoPre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoPre.Location = New System.Drawing.Point(16, 84)
        Me.BtnTipoPre.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoPre.Name = "BtnTipoPre"
        Me.BtnTipoPre.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoPre.TabIndex = 35
        Me.BtnTipoPre.Text = "Nuevo Presupuesto"
        Me.BtnTipoPre.UseVisualStyleBackColor = False
        '
        'BtnTipoFac
        '
        Me.BtnTipoFac.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTipoFac.FlatAppearance.BorderSize = 0
        Me.BtnTipoFac.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTipoFac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTipoFac.Location = New System.Drawing.Point(16, 27)
        Me.BtnTipoFac.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTipoFac.Name = "BtnTipoFac"
        Me.BtnTipoFac.Size = New System.Drawing.Size(167, 50)
        Me.BtnTipoFac.TabIndex = 16
        Me.BtnTipoFac.Text = "Nueva Factura"
        Me.BtnTipoFac.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PanContador
        '
        Me.PanContador.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanContador.Controls.Add(Me.LabContador)
        Me.PanContador.Location = New System.Drawing.Point(500, 315)
        Me.PanContador.Margin = New System.Windows.Forms.Padding(4)
        Me.PanContador.Name = "PanContador"
        Me.PanContador.Size = New System.Drawing.Size(267, 123)
        Me.PanContador.TabIndex = 36
        Me.PanContador.Visible = False
        '
        'LabContador
        '
        Me.LabContador.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabContador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabContador.Location = New System.Drawing.Point(41, 42)
        Me.LabContador.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabContador.Name = "LabContador"
        Me.LabContador.Size = New System.Drawing.Size(184, 28)
        Me.LabContador.TabIndex = 0
        Me.LabContador.Text = "0"
        Me.LabContador.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ContextMenuStripDocumento
        '
        Me.ContextMenuStripDocumento.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnoToolStripMenuItem, Me.DosToolStripMenuItem, Me.TreesToolStripMenuItem, Me.SeGeneranAutomaticamenteToolStripMenuItem})
        Me.ContextMenuStripDocumento.Name = "ContextMenuStripDocumento"
        Me.ContextMenuStripDocumento.Size = New System.Drawing.Size(230, 92)
        '
        'UnoToolStripMenuItem
        '
        Me.UnoToolStripMenuItem.Image = Global.NorbeBex.My.Resources.Resources.Traspasar
        Me.UnoToolStripMenuItem.Name = "UnoToolStripMenuItem"
        Me.UnoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.UnoToolStripMenuItem.Text = "Uno"
        '
        'DosToolStripMenuItem
        '
        Me.DosToolStripMenuItem.Name = "DosToolStripMenuItem"
        Me.DosToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.DosToolStripMenuItem.Text = "Dos"
        '
        'TreesToolStripMenuItem
        '
        Me.TreesToolStripMenuItem.Name = "TreesToolStripMenuItem"
        Me.TreesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.TreesToolStripMenuItem.Text = "Trees"
        '
        'SeGeneranAutomaticamenteToolStripMenuItem
        '
        Me.SeGeneranAutomaticamenteToolStripMenuItem.Name = "SeGeneranAutomaticamenteToolStripMenuItem"
        Me.SeGeneranAutomaticamenteToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SeGeneranAutomaticamenteToolStripMenuItem.Text = "Se generan automaticamente"
        '
        'ContextMenuStripCuenta
        '
        Me.ContextMenuStripCuenta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.CincoToolStripMenuItem})
        Me.ContextMenuStripCuenta.Name = "ContextMenuStripDocumento"
        Me.ContextMenuStripCuenta.Size = New System.Drawing.Size(109, 48)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(108, 22)
        Me.ToolStripMenuItem3.Text = "cuatro"
        '
        'CincoToolStripMenuItem
        '
        Me.CincoToolStripMenuItem.Name = "CincoToolStripMenuItem"
        Me.CincoToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.CincoToolStripMenuItem.Text = "Cinco"
        '
        'ContextMenuStripArticulo
        '
        Me.ContextMenuStripArticulo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStripArticulo.Name = "ContextMenuStripDocumento"
        Me.ContextMenuStripArticulo.Size = New System.Drawing.Size(103, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem1.Text = "seis"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem2.Text = "sietre"
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabMsg.Location = New System.Drawing.Point(1094, 62)
        Me.LabMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(67, 16)
        Me.LabMsg.TabIndex = 38
        Me.LabMsg.Text = "Mensaje"
        Me.LabMsg.Visible = False
        '
        'Timer2Sgs
        '
        Me.Timer2Sgs.Interval = 2000
        '
        'PanCliente
        '
        Me.PanCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanCliente.Controls.Add(Me.Label2)
        Me.PanCliente.Controls.Add(Me.Label20)
        Me.PanCliente.Controls.Add(Me.TexId_cuentaC)
        Me.PanCliente.Controls.Add(Me.BtnCancelarCliente)
        Me.PanCliente.Controls.Add(Me.BtnClientesTodos)
        Me.PanCliente.Controls.Add(Me.BtnNuevoCliente)
        Me.PanCliente.Location = New System.Drawing.Point(397, 40)
        Me.PanCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.PanCliente.Name = "PanCliente"
        Me.PanCliente.Size = New System.Drawing.Size(199, 262)
        Me.PanCliente.TabIndex = 40
        Me.PanCliente.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "CLIENTE"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(31, 157)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 16)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "Código Cliente"
        '
        'TexId_cuentaC
        '
        Me.TexId_cuentaC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexId_cuentaC.Location = New System.Drawing.Point(134, 154)
        Me.TexId_cuentaC.MaxLength = 10
        Me.TexId_cuentaC.Name = "TexId_cuentaC"
        Me.TexId_cuentaC.Size = New System.Drawing.Size(49, 22)
        Me.TexId_cuentaC.TabIndex = 91
        '
        'BtnCancelarCliente
        '
        Me.BtnCancelarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarCliente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarCliente.FlatAppearance.BorderSize = 0
        Me.BtnCancelarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarCliente.Image = CType(resources.GetObject("BtnCancelarCliente.Image"), System.Drawing.Image)
        Me.BtnCancelarCliente.Location = New System.Drawing.Point(16, 196)
        Me.BtnCancelarCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarCliente.Name = "BtnCancelarCliente"
        Me.BtnCancelarCliente.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarCliente.TabIndex = 41
        Me.BtnCancelarCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarCliente.UseVisualStyleBackColor = False
        '
        'BtnClientesTodos
        '
        Me.BtnClientesTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClientesTodos.FlatAppearance.BorderSize = 0
        Me.BtnClientesTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClientesTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClientesTodos.Location = New System.Drawing.Point(16, 90)
        Me.BtnClientesTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnClientesTodos.Name = "BtnClientesTodos"
        Me.BtnClientesTodos.Size = New System.Drawing.Size(167, 50)
        Me.BtnClientesTodos.TabIndex = 37
        Me.BtnClientesTodos.Text = "Todos"
        Me.BtnClientesTodos.UseVisualStyleBackColor = False
        '
        'BtnNuevoCliente
        '
        Me.BtnNuevoCliente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNuevoCliente.FlatAppearance.BorderSize = 0
        Me.BtnNuevoCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevoCliente.Location = New System.Drawing.Point(16, 32)
        Me.BtnNuevoCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevoCliente.Name = "BtnNuevoCliente"
        Me.BtnNuevoCliente.Size = New System.Drawing.Size(167, 50)
        Me.BtnNuevoCliente.TabIndex = 16
        Me.BtnNuevoCliente.Text = "Nuevo"
        Me.BtnNuevoCliente.UseVisualStyleBackColor = False
        '
        'PanProveedor
        '
        Me.PanProveedor.BackColor = System.Drawing.Color.SandyBrown
        Me.PanProveedor.Controls.Add(Me.Label21)
        Me.PanProveedor.Controls.Add(Me.TexId_cuentaP)
        Me.PanProveedor.Controls.Add(Me.Label3)
        Me.PanProveedor.Controls.Add(Me.BtnCancelarProveedor)
        Me.PanProveedor.Controls.Add(Me.BtnProveeedoresTodos)
        Me.PanProveedor.Controls.Add(Me.BtnNuevoProveedor)
        Me.PanProveedor.Location = New System.Drawing.Point(548, 30)
        Me.PanProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.PanProveedor.Name = "PanProveedor"
        Me.PanProveedor.Size = New System.Drawing.Size(196, 262)
        Me.PanProveedor.TabIndex = 41
        Me.PanProveedor.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 157)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(119, 16)
        Me.Label21.TabIndex = 93
        Me.Label21.Text = "Código Proveedor"
        '
        'TexId_cuentaP
        '
        Me.TexId_cuentaP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexId_cuentaP.Location = New System.Drawing.Point(134, 154)
        Me.TexId_cuentaP.MaxLength = 10
        Me.TexId_cuentaP.Name = "TexId_cuentaP"
        Me.TexId_cuentaP.Size = New System.Drawing.Size(49, 22)
        Me.TexId_cuentaP.TabIndex = 92
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "PROVEEDOR"
        '
        'BtnCancelarProveedor
        '
        Me.BtnCancelarProveedor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarProveedor.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarProveedor.FlatAppearance.BorderSize = 0
        Me.BtnCancelarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarProveedor.Image = CType(resources.GetObject("BtnCancelarProveedor.Image"), System.Drawing.Image)
        Me.BtnCancelarProveedor.Location = New System.Drawing.Point(16, 196)
        Me.BtnCancelarProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarProveedor.Name = "BtnCancelarProveedor"
        Me.BtnCancelarProveedor.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarProveedor.TabIndex = 41
        Me.BtnCancelarProveedor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarProveedor.UseVisualStyleBackColor = False
        '
        'BtnProveeedoresTodos
        '
        Me.BtnProveeedoresTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnProveeedoresTodos.FlatAppearance.BorderSize = 0
        Me.BtnProveeedoresTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProveeedoresTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProveeedoresTodos.Location = New System.Drawing.Point(16, 90)
        Me.BtnProveeedoresTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnProveeedoresTodos.Name = "BtnProveeedoresTodos"
        Me.BtnProveeedoresTodos.Size = New System.Drawing.Size(167, 50)
        Me.BtnProveeedoresTodos.TabIndex = 37
        Me.BtnProveeedoresTodos.Text = "Todos"
        Me.BtnProveeedoresTodos.UseVisualStyleBackColor = False
        '
        'BtnNuevoProveedor
        '
        Me.BtnNuevoProveedor.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNuevoProveedor.FlatAppearance.BorderSize = 0
        Me.BtnNuevoProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevoProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevoProveedor.Location = New System.Drawing.Point(16, 32)
        Me.BtnNuevoProveedor.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevoProveedor.Name = "BtnNuevoProveedor"
        Me.BtnNuevoProveedor.Size = New System.Drawing.Size(167, 50)
        Me.BtnNuevoProveedor.TabIndex = 16
        Me.BtnNuevoProveedor.Text = "Nuevo"
        Me.BtnNuevoProveedor.UseVisualStyleBackColor = False
        '
        'PanAlmacen
        '
        Me.PanAlmacen.BackColor = System.Drawing.Color.Gray
        Me.PanAlmacen.Controls.Add(Me.BtnEtiquetasPrecios)
        Me.PanAlmacen.Controls.Add(Me.BtnArticulosDadosBaja)
        Me.PanAlmacen.Controls.Add(Me.Label4)
        Me.PanAlmacen.Controls.Add(Me.BtnCancelarArticulos)
        Me.PanAlmacen.Controls.Add(Me.BtnTodosArticulos)
        Me.PanAlmacen.Controls.Add(Me.BtnNuevoArticulo)
        Me.PanAlmacen.Location = New System.Drawing.Point(1053, 94)
        Me.PanAlmacen.Margin = New System.Windows.Forms.Padding(4)
        Me.PanAlmacen.Name = "PanAlmacen"
        Me.PanAlmacen.Size = New System.Drawing.Size(199, 340)
        Me.PanAlmacen.TabIndex = 43
        Me.PanAlmacen.Visible = False
        '
        'BtnEtiquetasPrecios
        '
        Me.BtnEtiquetasPrecios.BackColor = System.Drawing.SystemColors.Control
        Me.BtnEtiquetasPrecios.FlatAppearance.BorderSize = 0
        Me.BtnEtiquetasPrecios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEtiquetasPrecios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEtiquetasPrecios.Location = New System.Drawing.Point(16, 206)
        Me.BtnEtiquetasPrecios.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEtiquetasPrecios.Name = "BtnEtiquetasPrecios"
        Me.BtnEtiquetasPrecios.Size = New System.Drawing.Size(167, 50)
        Me.BtnEtiquetasPrecios.TabIndex = 44
        Me.BtnEtiquetasPrecios.Text = "Etiquetas de precios"
        Me.BtnEtiquetasPrecios.UseVisualStyleBackColor = False
        '
        'BtnArticulosDadosBaja
        '
        Me.BtnArticulosDadosBaja.BackColor = System.Drawing.SystemColors.Control
        Me.BtnArticulosDadosBaja.FlatAppearance.BorderSize = 0
        Me.BtnArticulosDadosBaja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArticulosDadosBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnArticulosDadosBaja.Location = New System.Drawing.Point(16, 148)
        Me.BtnArticulosDadosBaja.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnArticulosDadosBaja.Name = "BtnArticulosDadosBaja"
        Me.BtnArticulosDadosBaja.Size = New System.Drawing.Size(167, 50)
        Me.BtnArticulosDadosBaja.TabIndex = 43
        Me.BtnArticulosDadosBaja.Text = "Dados de baja"
        Me.BtnArticulosDadosBaja.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 16)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "ARTICULOS"
        '
        'BtnCancelarArticulos
        '
        Me.BtnCancelarArticulos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarArticulos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarArticulos.FlatAppearance.BorderSize = 0
        Me.BtnCancelarArticulos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarArticulos.Image = CType(resources.GetObject("BtnCancelarArticulos.Image"), System.Drawing.Image)
        Me.BtnCancelarArticulos.Location = New System.Drawing.Point(16, 286)
        Me.BtnCancelarArticulos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarArticulos.Name = "BtnCancelarArticulos"
        Me.BtnCancelarArticulos.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarArticulos.TabIndex = 41
        Me.BtnCancelarArticulos.UseVisualStyleBackColor = False
        '
        'BtnTodosArticulos
        '
        Me.BtnTodosArticulos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTodosArticulos.FlatAppearance.BorderSize = 0
        Me.BtnTodosArticulos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTodosArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTodosArticulos.Location = New System.Drawing.Point(16, 90)
        Me.BtnTodosArticulos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTodosArticulos.Name = "BtnTodosArticulos"
        Me.BtnTodosArticulos.Size = New System.Drawing.Size(167, 50)
        Me.BtnTodosArticulos.TabIndex = 37
        Me.BtnTodosArticulos.Text = "Todos"
        Me.BtnTodosArticulos.UseVisualStyleBackColor = False
        '
        'BtnNuevoArticulo
        '
        Me.BtnNuevoArticulo.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNuevoArticulo.FlatAppearance.BorderSize = 0
        Me.BtnNuevoArticulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevoArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevoArticulo.Location = New System.Drawing.Point(16, 32)
        Me.BtnNuevoArticulo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevoArticulo.Name = "BtnNuevoArticulo"
        Me.BtnNuevoArticulo.Size = New System.Drawing.Size(167, 50)
        Me.BtnNuevoArticulo.TabIndex = 16
        Me.BtnNuevoArticulo.Text = "Nuevo"
        Me.BtnNuevoArticulo.UseVisualStyleBackColor = False
        '
        'PanSelPaciente
        '
        Me.PanSelPaciente.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanSelPaciente.Controls.Add(Me.BtnExplotacionClientesBis)
        Me.PanSelPaciente.Controls.Add(Me.TexCP)
        Me.PanSelPaciente.Controls.Add(Me.BtnCalendarioFechaFinalPaciente)
        Me.PanSelPaciente.Controls.Add(Me.BtnCalendarioFechaIniPaciente)
        Me.PanSelPaciente.Controls.Add(Me.Label13)
        Me.PanSelPaciente.Controls.Add(Me.Label8)
        Me.PanSelPaciente.Controls.Add(Me.Label7)
        Me.PanSelPaciente.Controls.Add(Me.TexFechaFpaciente)
        Me.PanSelPaciente.Controls.Add(Me.TexFechaIpaciente)
        Me.PanSelPaciente.Controls.Add(Me.BtnAceptarPaciente)
        Me.PanSelPaciente.Controls.Add(Me.Label5)
        Me.PanSelPaciente.Controls.Add(Me.BtnCancelarPaciente)
        Me.PanSelPaciente.Location = New System.Drawing.Point(345, 310)
        Me.PanSelPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.PanSelPaciente.Name = "PanSelPaciente"
        Me.PanSelPaciente.Size = New System.Drawing.Size(529, 242)
        Me.PanSelPaciente.TabIndex = 45
        Me.PanSelPaciente.Visible = False
        '
        'BtnExplotacionClientesBis
        '
        Me.BtnExplotacionClientesBis.BackColor = System.Drawing.SystemColors.Control
        Me.BtnExplotacionClientesBis.FlatAppearance.BorderSize = 0
        Me.BtnExplotacionClientesBis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExplotacionClientesBis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExplotacionClientesBis.Location = New System.Drawing.Point(20, 119)
        Me.BtnExplotacionClientesBis.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExplotacionClientesBis.Name = "BtnExplotacionClientesBis"
        Me.BtnExplotacionClientesBis.Size = New System.Drawing.Size(167, 50)
        Me.BtnExplotacionClientesBis.TabIndex = 99
        Me.BtnExplotacionClientesBis.Text = "Clientes"
        Me.BtnExplotacionClientesBis.UseVisualStyleBackColor = False
        '
        'TexCP
        '
        Me.TexCP.BackColor = System.Drawing.Color.White
        Me.TexCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexCP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexCP.Location = New System.Drawing.Point(110, 51)
        Me.TexCP.MaxLength = 50
        Me.TexCP.Name = "TexCP"
        Me.TexCP.Size = New System.Drawing.Size(73, 22)
        Me.TexCP.TabIndex = 88
        Me.TexCP.Tag = "0"
        '
        'BtnCalendarioFechaFinalPaciente
        '
        Me.BtnCalendarioFechaFinalPaciente.FlatAppearance.BorderSize = 0
        Me.BtnCalendarioFechaFinalPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCalendarioFechaFinalPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCalendarioFechaFinalPaciente.Image = CType(resources.GetObject("BtnCalendarioFechaFinalPaciente.Image"), System.Drawing.Image)
        Me.BtnCalendarioFechaFinalPaciente.Location = New System.Drawing.Point(444, 71)
        Me.BtnCalendarioFechaFinalPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCalendarioFechaFinalPaciente.Name = "BtnCalendarioFechaFinalPaciente"
        Me.BtnCalendarioFechaFinalPaciente.Size = New System.Drawing.Size(32, 32)
        Me.BtnCalendarioFechaFinalPaciente.TabIndex = 98
        Me.BtnCalendarioFechaFinalPaciente.UseVisualStyleBackColor = False
        '
        'BtnCalendarioFechaIniPaciente
        '
        Me.BtnCalendarioFechaIniPaciente.FlatAppearance.BorderSize = 0
        Me.BtnCalendarioFechaIniPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCalendarioFechaIniPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCalendarioFechaIniPaciente.Image = CType(resources.GetObject("BtnCalendarioFechaIniPaciente.Image"), System.Drawing.Image)
        Me.BtnCalendarioFechaIniPaciente.Location = New System.Drawing.Point(444, 29)
        Me.BtnCalendarioFechaIniPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCalendarioFechaIniPaciente.Name = "BtnCalendarioFechaIniPaciente"
        Me.BtnCalendarioFechaIniPaciente.Size = New System.Drawing.Size(32, 32)
        Me.BtnCalendarioFechaIniPaciente.TabIndex = 97
        Me.BtnCalendarioFechaIniPaciente.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(30, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 16)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "C.Paciente"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(258, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 16)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "Fecha Hasta"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(253, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 16)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Fecha Desde"
        '
        'TexFechaFpaciente
        '
        Me.TexFechaFpaciente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexFechaFpaciente.Location = New System.Drawing.Point(350, 76)
        Me.TexFechaFpaciente.MaxLength = 10
        Me.TexFechaFpaciente.Name = "TexFechaFpaciente"
        Me.TexFechaFpaciente.Size = New System.Drawing.Size(90, 22)
        Me.TexFechaFpaciente.TabIndex = 90
        '
        'TexFechaIpaciente
        '
        Me.TexFechaIpaciente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexFechaIpaciente.Location = New System.Drawing.Point(350, 34)
        Me.TexFechaIpaciente.MaxLength = 10
        Me.TexFechaIpaciente.Name = "TexFechaIpaciente"
        Me.TexFechaIpaciente.Size = New System.Drawing.Size(90, 22)
        Me.TexFechaIpaciente.TabIndex = 89
        '
        'BtnAceptarPaciente
        '
        Me.BtnAceptarPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarPaciente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptarPaciente.FlatAppearance.BorderSize = 0
        Me.BtnAceptarPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarPaciente.Image = CType(resources.GetObject("BtnAceptarPaciente.Image"), System.Drawing.Image)
        Me.BtnAceptarPaciente.Location = New System.Drawing.Point(345, 179)
        Me.BtnAceptarPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarPaciente.Name = "BtnAceptarPaciente"
        Me.BtnAceptarPaciente.Size = New System.Drawing.Size(167, 50)
        Me.BtnAceptarPaciente.TabIndex = 88
        Me.BtnAceptarPaciente.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "CUENTA PACIENTE"
        '
        'BtnCancelarPaciente
        '
        Me.BtnCancelarPaciente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarPaciente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarPaciente.FlatAppearance.BorderSize = 0
        Me.BtnCancelarPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarPaciente.Image = CType(resources.GetObject("BtnCancelarPaciente.Image"), System.Drawing.Image)
        Me.BtnCancelarPaciente.Location = New System.Drawing.Point(20, 179)
        Me.BtnCancelarPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarPaciente.Name = "BtnCancelarPaciente"
        Me.BtnCancelarPaciente.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarPaciente.TabIndex = 41
        Me.BtnCancelarPaciente.UseVisualStyleBackColor = False
        '
        'PanExplotacion
        '
        Me.PanExplotacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanExplotacion.Controls.Add(Me.BtnExplotacionCliente)
        Me.PanExplotacion.Controls.Add(Me.BtnListados)
        Me.PanExplotacion.Controls.Add(Me.BtnCierresCaja)
        Me.PanExplotacion.Controls.Add(Me.Label10)
        Me.PanExplotacion.Controls.Add(Me.BtnMedicos)
        Me.PanExplotacion.Controls.Add(Me.BtnCancelarExplotacion)
        Me.PanExplotacion.Controls.Add(Me.BtnPaciente)
        Me.PanExplotacion.Location = New System.Drawing.Point(119, 238)
        Me.PanExplotacion.Name = "PanExplotacion"
        Me.PanExplotacion.Size = New System.Drawing.Size(200, 420)
        Me.PanExplotacion.TabIndex = 47
        Me.PanExplotacion.Visible = False
        '
        'BtnExplotacionCliente
        '
        Me.BtnExplotacionCliente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnExplotacionCliente.FlatAppearance.BorderSize = 0
        Me.BtnExplotacionCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExplotacionCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExplotacionCliente.Location = New System.Drawing.Point(18, 91)
        Me.BtnExplotacionCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExplotacionCliente.Name = "BtnExplotacionCliente"
        Me.BtnExplotacionCliente.Size = New System.Drawing.Size(167, 50)
        Me.BtnExplotacionCliente.TabIndex = 47
        Me.BtnExplotacionCliente.Text = "Clientes"
        Me.BtnExplotacionCliente.UseVisualStyleBackColor = False
        '
        'BtnListados
        '
        Me.BtnListados.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListados.FlatAppearance.BorderSize = 0
        Me.BtnListados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListados.Location = New System.Drawing.Point(18, 268)
        Me.BtnListados.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListados.Name = "BtnListados"
        Me.BtnListados.Size = New System.Drawing.Size(167, 50)
        Me.BtnListados.TabIndex = 46
        Me.BtnListados.Text = "Listados"
        Me.BtnListados.UseVisualStyleBackColor = False
        '
        'BtnCierresCaja
        '
        Me.BtnCierresCaja.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCierresCaja.FlatAppearance.BorderSize = 0
        Me.BtnCierresCaja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCierresCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCierresCaja.Location = New System.Drawing.Point(18, 209)
        Me.BtnCierresCaja.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCierresCaja.Name = "BtnCierresCaja"
        Me.BtnCierresCaja.Size = New System.Drawing.Size(167, 50)
        Me.BtnCierresCaja.TabIndex = 45
        Me.BtnCierresCaja.Text = "Cierres caja"
        Me.BtnCierresCaja.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "EXPLOTACION"
        '
        'BtnMedicos
        '
        Me.BtnMedicos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMedicos.FlatAppearance.BorderSize = 0
        Me.BtnMedicos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMedicos.Location = New System.Drawing.Point(18, 150)
        Me.BtnMedicos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMedicos.Name = "BtnMedicos"
        Me.BtnMedicos.Size = New System.Drawing.Size(167, 50)
        Me.BtnMedicos.TabIndex = 42
        Me.BtnMedicos.Text = "Médicos"
        Me.BtnMedicos.UseVisualStyleBackColor = False
        '
        'BtnCancelarExplotacion
        '
        Me.BtnCancelarExplotacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarExplotacion.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarExplotacion.FlatAppearance.BorderSize = 0
        Me.BtnCancelarExplotacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarExplotacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarExplotacion.Image = CType(resources.GetObject("BtnCancelarExplotacion.Image"), System.Drawing.Image)
        Me.BtnCancelarExplotacion.Location = New System.Drawing.Point(18, 361)
        Me.BtnCancelarExplotacion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarExplotacion.Name = "BtnCancelarExplotacion"
        Me.BtnCancelarExplotacion.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarExplotacion.TabIndex = 41
        Me.BtnCancelarExplotacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarExplotacion.UseVisualStyleBackColor = False
        '
        'BtnPaciente
        '
        Me.BtnPaciente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPaciente.FlatAppearance.BorderSize = 0
        Me.BtnPaciente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPaciente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPaciente.Location = New System.Drawing.Point(18, 32)
        Me.BtnPaciente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPaciente.Name = "BtnPaciente"
        Me.BtnPaciente.Size = New System.Drawing.Size(167, 50)
        Me.BtnPaciente.TabIndex = 39
        Me.BtnPaciente.Text = "Pacientes"
        Me.BtnPaciente.UseVisualStyleBackColor = False
        '
        'PanMedicos
        '
        Me.PanMedicos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanMedicos.Controls.Add(Me.Label9)
        Me.PanMedicos.Controls.Add(Me.BtncancelarMedicos)
        Me.PanMedicos.Controls.Add(Me.BtnMedicoTodos)
        Me.PanMedicos.Location = New System.Drawing.Point(371, 532)
        Me.PanMedicos.Name = "PanMedicos"
        Me.PanMedicos.Size = New System.Drawing.Size(325, 248)
        Me.PanMedicos.TabIndex = 49
        Me.PanMedicos.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 16)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "MEDICOS"
        '
        'BtncancelarMedicos
        '
        Me.BtncancelarMedicos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtncancelarMedicos.BackColor = System.Drawing.SystemColors.Control
        Me.BtncancelarMedicos.FlatAppearance.BorderSize = 0
        Me.BtncancelarMedicos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtncancelarMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtncancelarMedicos.Image = CType(resources.GetObject("BtncancelarMedicos.Image"), System.Drawing.Image)
        Me.BtncancelarMedicos.Location = New System.Drawing.Point(18, 178)
        Me.BtncancelarMedicos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtncancelarMedicos.Name = "BtncancelarMedicos"
        Me.BtncancelarMedicos.Size = New System.Drawing.Size(287, 50)
        Me.BtncancelarMedicos.TabIndex = 41
        Me.BtncancelarMedicos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtncancelarMedicos.UseVisualStyleBackColor = False
        '
        'BtnMedicoTodos
        '
        Me.BtnMedicoTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMedicoTodos.FlatAppearance.BorderSize = 0
        Me.BtnMedicoTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMedicoTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMedicoTodos.Location = New System.Drawing.Point(18, 32)
        Me.BtnMedicoTodos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMedicoTodos.Name = "BtnMedicoTodos"
        Me.BtnMedicoTodos.Size = New System.Drawing.Size(287, 50)
        Me.BtnMedicoTodos.TabIndex = 39
        Me.BtnMedicoTodos.Tag = "0"
        Me.BtnMedicoTodos.Text = "TODOS"
        Me.BtnMedicoTodos.UseVisualStyleBackColor = False
        '
        'PanListados
        '
        Me.PanListados.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanListados.Controls.Add(Me.BtnListadoFacturas)
        Me.PanListados.Controls.Add(Me.Label11)
        Me.PanListados.Controls.Add(Me.BtnCancelarListado)
        Me.PanListados.Controls.Add(Me.BtnListadoCierres)
        Me.PanListados.Location = New System.Drawing.Point(748, 61)
        Me.PanListados.Name = "PanListados"
        Me.PanListados.Size = New System.Drawing.Size(199, 403)
        Me.PanListados.TabIndex = 51
        Me.PanListados.Visible = False
        '
        'BtnListadoFacturas
        '
        Me.BtnListadoFacturas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoFacturas.FlatAppearance.BorderSize = 0
        Me.BtnListadoFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoFacturas.Location = New System.Drawing.Point(18, 90)
        Me.BtnListadoFacturas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoFacturas.Name = "BtnListadoFacturas"
        Me.BtnListadoFacturas.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoFacturas.TabIndex = 45
        Me.BtnListadoFacturas.Text = "Facturas"
        Me.BtnListadoFacturas.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 4)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 16)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "LISTADOS"
        '
        'BtnCancelarListado
        '
        Me.BtnCancelarListado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarListado.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarListado.FlatAppearance.BorderSize = 0
        Me.BtnCancelarListado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarListado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarListado.Image = CType(resources.GetObject("BtnCancelarListado.Image"), System.Drawing.Image)
        Me.BtnCancelarListado.Location = New System.Drawing.Point(18, 337)
        Me.BtnCancelarListado.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarListado.Name = "BtnCancelarListado"
        Me.BtnCancelarListado.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarListado.TabIndex = 41
        Me.BtnCancelarListado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarListado.UseVisualStyleBackColor = False
        '
        'BtnListadoCierres
        '
        Me.BtnListadoCierres.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoCierres.FlatAppearance.BorderSize = 0
        Me.BtnListadoCierres.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoCierres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoCierres.Location = New System.Drawing.Point(18, 32)
        Me.BtnListadoCierres.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoCierres.Name = "BtnListadoCierres"
        Me.BtnListadoCierres.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoCierres.TabIndex = 39
        Me.BtnListadoCierres.Text = "Cierres de Caja"
        Me.BtnListadoCierres.UseVisualStyleBackColor = False
        '
        'PanListadoFacturas
        '
        Me.PanListadoFacturas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanListadoFacturas.Controls.Add(Me.BtnCancelarListadoFacturas)
        Me.PanListadoFacturas.Controls.Add(Me.BtnListadoMov)
        Me.PanListadoFacturas.Controls.Add(Me.BtnFac347)
        Me.PanListadoFacturas.Controls.Add(Me.BtnListadoFacNumeradas)
        Me.PanListadoFacturas.Controls.Add(Me.BtnListadoFacNoNumeradas)
        Me.PanListadoFacturas.Controls.Add(Me.BtnListadoFacTodas)
        Me.PanListadoFacturas.Location = New System.Drawing.Point(345, 506)
        Me.PanListadoFacturas.Name = "PanListadoFacturas"
        Me.PanListadoFacturas.Size = New System.Drawing.Size(200, 366)
        Me.PanListadoFacturas.TabIndex = 49
        Me.PanListadoFacturas.Visible = False
        '
        'BtnCancelarListadoFacturas
        '
        Me.BtnCancelarListadoFacturas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarListadoFacturas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarListadoFacturas.FlatAppearance.BorderSize = 0
        Me.BtnCancelarListadoFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarListadoFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarListadoFacturas.Image = CType(resources.GetObject("BtnCancelarListadoFacturas.Image"), System.Drawing.Image)
        Me.BtnCancelarListadoFacturas.Location = New System.Drawing.Point(18, 298)
        Me.BtnCancelarListadoFacturas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarListadoFacturas.Name = "BtnCancelarListadoFacturas"
        Me.BtnCancelarListadoFacturas.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarListadoFacturas.TabIndex = 51
        Me.BtnCancelarListadoFacturas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarListadoFacturas.UseVisualStyleBackColor = False
        '
        'BtnListadoFacNoNumeradas
        '
        Me.BtnListadoFacNoNumeradas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoFacNoNumeradas.FlatAppearance.BorderSize = 0
        Me.BtnListadoFacNoNumeradas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoFacNoNumeradas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoFacNoNumeradas.Location = New System.Drawing.Point(98, 97)
        Me.BtnListadoFacNoNumeradas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoFacNoNumeradas.Name = "BtnListadoFacNoNumeradas"
        Me.BtnListadoFacNoNumeradas.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoFacNoNumeradas.TabIndex = 48
        Me.BtnListadoFacNoNumeradas.Text = "Fact. No numeradas"
        Me.BtnListadoFacNoNumeradas.UseVisualStyleBackColor = False
        Me.BtnListadoFacNoNumeradas.Visible = False
        '
        'BtnListadoFacTodas
        '
        Me.BtnListadoFacTodas.BackColor = System.Drawing.SystemColors.Control
        Me.BtnListadoFacTodas.FlatAppearance.BorderSize = 0
        Me.BtnListadoFacTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnListadoFacTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnListadoFacTodas.Location = New System.Drawing.Point(18, 20)
        Me.BtnListadoFacTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnListadoFacTodas.Name = "BtnListadoFacTodas"
        Me.BtnListadoFacTodas.Size = New System.Drawing.Size(167, 50)
        Me.BtnListadoFacTodas.TabIndex = 46
        Me.BtnListadoFacTodas.Text = "Todas las Facturas"
        Me.BtnListadoFacTodas.UseVisualStyleBackColor = False
        '
        'PanConfiguracion
        '
        Me.PanConfiguracion.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanConfiguracion.Controls.Add(Me.BtnOperarios)
        Me.PanConfiguracion.Controls.Add(Me.BtnConfiguracionHorizontal)
        Me.PanConfiguracion.Controls.Add(Me.BtnConfiguracionVertical)
        Me.PanConfiguracion.Controls.Add(Me.Label12)
        Me.PanConfiguracion.Controls.Add(Me.BtnCancelarConfiguracion)
        Me.PanConfiguracion.Controls.Add(Me.BtnEliminarDocumento)
        Me.PanConfiguracion.Location = New System.Drawing.Point(915, 489)
        Me.PanConfiguracion.Name = "PanConfiguracion"
        Me.PanConfiguracion.Size = New System.Drawing.Size(200, 411)
        Me.PanConfiguracion.TabIndex = 54
        Me.PanConfiguracion.Visible = False
        '
        'BtnOperarios
        '
        Me.BtnOperarios.BackColor = System.Drawing.SystemColors.Control
        Me.BtnOperarios.FlatAppearance.BorderSize = 0
        Me.BtnOperarios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOperarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOperarios.Location = New System.Drawing.Point(18, 149)
        Me.BtnOperarios.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOperarios.Name = "BtnOperarios"
        Me.BtnOperarios.Size = New System.Drawing.Size(167, 50)
        Me.BtnOperarios.TabIndex = 47
        Me.BtnOperarios.Text = "Operarios"
        Me.BtnOperarios.UseVisualStyleBackColor = False
        '
        'BtnConfiguracionHorizontal
        '
        Me.BtnConfiguracionHorizontal.BackColor = System.Drawing.SystemColors.Control
        Me.BtnConfiguracionHorizontal.FlatAppearance.BorderSize = 0
        Me.BtnConfiguracionHorizontal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnConfiguracionHorizontal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfiguracionHorizontal.Location = New System.Drawing.Point(18, 91)
        Me.BtnConfiguracionHorizontal.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnConfiguracionHorizontal.Name = "BtnConfiguracionHorizontal"
        Me.BtnConfiguracionHorizontal.Size = New System.Drawing.Size(167, 50)
        Me.BtnConfiguracionHorizontal.TabIndex = 46
        Me.BtnConfiguracionHorizontal.Text = "Configuración Horizontal"
        Me.BtnConfiguracionHorizontal.UseVisualStyleBackColor = False
        '
        'BtnConfiguracionVertical
        '
        Me.BtnConfiguracionVertical.BackColor = System.Drawing.SystemColors.Control
        Me.BtnConfiguracionVertical.FlatAppearance.BorderSize = 0
        Me.BtnConfiguracionVertical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnConfiguracionVertical.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfiguracionVertical.Location = New System.Drawing.Point(18, 33)
        Me.BtnConfiguracionVertical.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnConfiguracionVertical.Name = "BtnConfiguracionVertical"
        Me.BtnConfiguracionVertical.Size = New System.Drawing.Size(167, 50)
        Me.BtnConfiguracionVertical.TabIndex = 45
        Me.BtnConfiguracionVertical.Text = "Configuración Vertical"
        Me.BtnConfiguracionVertical.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 4)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(132, 16)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "CONFIGURACION"
        '
        'BtnCancelarConfiguracion
        '
        Me.BtnCancelarConfiguracion.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarConfiguracion.FlatAppearance.BorderSize = 0
        Me.BtnCancelarConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarConfiguracion.Image = CType(resources.GetObject("BtnCancelarConfiguracion.Image"), System.Drawing.Image)
        Me.BtnCancelarConfiguracion.Location = New System.Drawing.Point(18, 352)
        Me.BtnCancelarConfiguracion.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarConfiguracion.Name = "BtnCancelarConfiguracion"
        Me.BtnCancelarConfiguracion.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarConfiguracion.TabIndex = 41
        Me.BtnCancelarConfiguracion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelarConfiguracion.UseVisualStyleBackColor = False
        '
        'BtnEliminarDocumento
        '
        Me.BtnEliminarDocumento.BackColor = System.Drawing.SystemColors.Control
        Me.BtnEliminarDocumento.FlatAppearance.BorderSize = 0
        Me.BtnEliminarDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminarDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEliminarDocumento.Location = New System.Drawing.Point(18, 292)
        Me.BtnEliminarDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEliminarDocumento.Name = "BtnEliminarDocumento"
        Me.BtnEliminarDocumento.Size = New System.Drawing.Size(167, 50)
        Me.BtnEliminarDocumento.TabIndex = 39
        Me.BtnEliminarDocumento.Text = "Eliminar Documento"
        Me.BtnEliminarDocumento.UseVisualStyleBackColor = False
        '
        'PanSelCliente
        '
        Me.PanSelCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanSelCliente.Controls.Add(Me.Label22)
        Me.PanSelCliente.Controls.Add(Me.Label19)
        Me.PanSelCliente.Controls.Add(Me.BtnCalendarioFechaFinalCliente)
        Me.PanSelCliente.Controls.Add(Me.BtnCalendarioFechaIniCliente)
        Me.PanSelCliente.Controls.Add(Me.Label14)
        Me.PanSelCliente.Controls.Add(Me.BtnBuscarCliente)
        Me.PanSelCliente.Controls.Add(Me.LabId_cliente)
        Me.PanSelCliente.Controls.Add(Me.Label16)
        Me.PanSelCliente.Controls.Add(Me.Label17)
        Me.PanSelCliente.Controls.Add(Me.TexFechaFcliente)
        Me.PanSelCliente.Controls.Add(Me.TexFechaIcliente)
        Me.PanSelCliente.Controls.Add(Me.BtnAceptarSelCliente)
        Me.PanSelCliente.Controls.Add(Me.Label18)
        Me.PanSelCliente.Controls.Add(Me.TexNombreCliente)
        Me.PanSelCliente.Controls.Add(Me.BtnCancelarSelCliente)
        Me.PanSelCliente.Location = New System.Drawing.Point(326, 429)
        Me.PanSelCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.PanSelCliente.Name = "PanSelCliente"
        Me.PanSelCliente.Size = New System.Drawing.Size(529, 300)
        Me.PanSelCliente.TabIndex = 56
        Me.PanSelCliente.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(126, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(347, 15)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "Se puede buscar por apellidos o por número de cuenta cliente"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 9)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(137, 16)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "CUENTA CLIENTE"
        '
        'BtnCalendarioFechaFinalCliente
        '
        Me.BtnCalendarioFechaFinalCliente.FlatAppearance.BorderSize = 0
        Me.BtnCalendarioFechaFinalCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCalendarioFechaFinalCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCalendarioFechaFinalCliente.Image = CType(resources.GetObject("BtnCalendarioFechaFinalCliente.Image"), System.Drawing.Image)
        Me.BtnCalendarioFechaFinalCliente.Location = New System.Drawing.Point(211, 159)
        Me.BtnCalendarioFechaFinalCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCalendarioFechaFinalCliente.Name = "BtnCalendarioFechaFinalCliente"
        Me.BtnCalendarioFechaFinalCliente.Size = New System.Drawing.Size(32, 32)
        Me.BtnCalendarioFechaFinalCliente.TabIndex = 97
        Me.BtnCalendarioFechaFinalCliente.UseVisualStyleBackColor = False
        '
        'BtnCalendarioFechaIniCliente
        '
        Me.BtnCalendarioFechaIniCliente.FlatAppearance.BorderSize = 0
        Me.BtnCalendarioFechaIniCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCalendarioFechaIniCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCalendarioFechaIniCliente.Image = CType(resources.GetObject("BtnCalendarioFechaIniCliente.Image"), System.Drawing.Image)
        Me.BtnCalendarioFechaIniCliente.Location = New System.Drawing.Point(211, 119)
        Me.BtnCalendarioFechaIniCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCalendarioFechaIniCliente.Name = "BtnCalendarioFechaIniCliente"
        Me.BtnCalendarioFechaIniCliente.Size = New System.Drawing.Size(32, 32)
        Me.BtnCalendarioFechaIniCliente.TabIndex = 96
        Me.BtnCalendarioFechaIniCliente.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(43, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "C. Cliente"
        '
        'LabId_cliente
        '
        Me.LabId_cliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabId_cliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabId_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabId_cliente.ForeColor = System.Drawing.Color.DimGray
        Me.LabId_cliente.Location = New System.Drawing.Point(114, 88)
        Me.LabId_cliente.Name = "LabId_cliente"
        Me.LabId_cliente.Size = New System.Drawing.Size(74, 22)
        Me.LabId_cliente.TabIndex = 93
        Me.LabId_cliente.Text = "0"
        Me.LabId_cliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(22, 167)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 16)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Fecha Hasta"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(17, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 16)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Fecha Desde"
        '
        'TexFechaFcliente
        '
        Me.TexFechaFcliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexFechaFcliente.Location = New System.Drawing.Point(114, 164)
        Me.TexFechaFcliente.MaxLength = 10
        Me.TexFechaFcliente.Name = "TexFechaFcliente"
        Me.TexFechaFcliente.Size = New System.Drawing.Size(90, 22)
        Me.TexFechaFcliente.TabIndex = 90
        '
        'TexFechaIcliente
        '
        Me.TexFechaIcliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexFechaIcliente.Location = New System.Drawing.Point(114, 125)
        Me.TexFechaIcliente.MaxLength = 10
        Me.TexFechaIcliente.Name = "TexFechaIcliente"
        Me.TexFechaIcliente.Size = New System.Drawing.Size(90, 22)
        Me.TexFechaIcliente.TabIndex = 89
        '
        'BtnAceptarSelCliente
        '
        Me.BtnAceptarSelCliente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptarSelCliente.FlatAppearance.BorderSize = 0
        Me.BtnAceptarSelCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarSelCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarSelCliente.Image = CType(resources.GetObject("BtnAceptarSelCliente.Image"), System.Drawing.Image)
        Me.BtnAceptarSelCliente.Location = New System.Drawing.Point(345, 237)
        Me.BtnAceptarSelCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarSelCliente.Name = "BtnAceptarSelCliente"
        Me.BtnAceptarSelCliente.Size = New System.Drawing.Size(167, 50)
        Me.BtnAceptarSelCliente.TabIndex = 88
        Me.BtnAceptarSelCliente.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(58, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 16)
        Me.Label18.TabIndex = 87
        Me.Label18.Text = "Cliente"
        '
        'TexNombreCliente
        '
        Me.TexNombreCliente.BackColor = System.Drawing.Color.White
        Me.TexNombreCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexNombreCliente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TexNombreCliente.Location = New System.Drawing.Point(114, 49)
        Me.TexNombreCliente.MaxLength = 50
        Me.TexNombreCliente.Name = "TexNombreCliente"
        Me.TexNombreCliente.Size = New System.Drawing.Size(361, 22)
        Me.TexNombreCliente.TabIndex = 86
        Me.TexNombreCliente.Tag = "0"
        '
        'BtnCancelarSelCliente
        '
        Me.BtnCancelarSelCliente.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCancelarSelCliente.FlatAppearance.BorderSize = 0
        Me.BtnCancelarSelCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarSelCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarSelCliente.Image = CType(resources.GetObject("BtnCancelarSelCliente.Image"), System.Drawing.Image)
        Me.BtnCancelarSelCliente.Location = New System.Drawing.Point(20, 237)
        Me.BtnCancelarSelCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelarSelCliente.Name = "BtnCancelarSelCliente"
        Me.BtnCancelarSelCliente.Size = New System.Drawing.Size(167, 50)
        Me.BtnCancelarSelCliente.TabIndex = 41
        Me.BtnCancelarSelCliente.UseVisualStyleBackColor = False
        '
        'PanFecha
        '
        Me.PanFecha.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanFecha.Controls.Add(Me.LabFechaSel)
        Me.PanFecha.Controls.Add(Me.BtnCancelarFecha)
        Me.PanFecha.Controls.Add(Me.BtnAceptarFecha)
        Me.PanFecha.Controls.Add(Me.MonthCalendar1)
        Me.PanFecha.Location = New System.Drawing.Point(1304, 382)
        Me.PanFecha.Name = "PanFecha"
        Me.PanFecha.Size = New System.Drawing.Size(247, 276)
        Me.PanFecha.TabIndex = 77
        Me.PanFecha.Visible = False
        '
        'LabFechaSel
        '
        Me.LabFechaSel.AutoSize = True
        Me.LabFechaSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaSel.ForeColor = System.Drawing.Color.White
        Me.LabFechaSel.Location = New System.Drawing.Point(147, 201)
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
        Me.BtnCancelarFecha.Location = New System.Drawing.Point(10, 228)
        Me.BtnCancelarFecha.Name = "BtnCancelarFecha"
        Me.BtnCancelarFecha.Size = New System.Drawing.Size(89, 38)
        Me.BtnCancelarFecha.TabIndex = 77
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
        Me.BtnAceptarFecha.Location = New System.Drawing.Point(150, 228)
        Me.BtnAceptarFecha.Name = "BtnAceptarFecha"
        Me.BtnAceptarFecha.Size = New System.Drawing.Size(89, 38)
        Me.BtnAceptarFecha.TabIndex = 76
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
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(120, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 79
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(201, 79)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 81
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(229, 118)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 83
        Me.Button5.Text = "Registro"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1444, 742)
        Me.Controls.Add(Me.PanSelPaciente)
        Me.Controls.Add(Me.PanSelCliente)
        Me.Controls.Add(Me.PanCliente)
        Me.Controls.Add(Me.PanExplotacion)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.PanTipoDoc)
        Me.Controls.Add(Me.PanListadoFacturas)
        Me.Controls.Add(Me.PanFecha)
        Me.Controls.Add(Me.PanListados)
        Me.Controls.Add(Me.PanMedicos)
        Me.Controls.Add(Me.PanAlmacen)
        Me.Controls.Add(Me.PanProveedor)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.PanContador)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.PanConfiguracion)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MDI"
        Me.Text = "CREA Gestion 2013"
        Me.ToolTip.SetToolTip(Me, "Accede a los documentos. Tecla Ctrl+D")
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        Me.PanTipoDoc.ResumeLayout(False)
        Me.PanTipoDoc.PerformLayout()
        Me.PanContador.ResumeLayout(False)
        Me.ContextMenuStripDocumento.ResumeLayout(False)
        Me.ContextMenuStripCuenta.ResumeLayout(False)
        Me.ContextMenuStripArticulo.ResumeLayout(False)
        Me.PanCliente.ResumeLayout(False)
        Me.PanCliente.PerformLayout()
        Me.PanProveedor.ResumeLayout(False)
        Me.PanProveedor.PerformLayout()
        Me.PanAlmacen.ResumeLayout(False)
        Me.PanAlmacen.PerformLayout()
        Me.PanSelPaciente.ResumeLayout(False)
        Me.PanSelPaciente.PerformLayout()
        Me.PanExplotacion.ResumeLayout(False)
        Me.PanExplotacion.PerformLayout()
        Me.PanMedicos.ResumeLayout(False)
        Me.PanMedicos.PerformLayout()
        Me.PanListados.ResumeLayout(False)
        Me.PanListados.PerformLayout()
        Me.PanListadoFacturas.ResumeLayout(False)
        Me.PanConfiguracion.ResumeLayout(False)
        Me.PanConfiguracion.PerformLayout()
        Me.PanSelCliente.ResumeLayout(False)
        Me.PanSelCliente.PerformLayout()
        Me.PanFecha.ResumeLayout(False)
        Me.PanFecha.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
