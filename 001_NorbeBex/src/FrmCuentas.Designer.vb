<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCuentas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCuentas))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabMsg = New System.Windows.Forms.Label
        Me.BtnNuevo = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabFecha = New System.Windows.Forms.Label
        Me.TexNombre1 = New System.Windows.Forms.TextBox
        Me.TexNombre2 = New System.Windows.Forms.TextBox
        Me.TexNombre3 = New System.Windows.Forms.TextBox
        Me.TexNombre4 = New System.Windows.Forms.TextBox
        Me.TexNIF = New System.Windows.Forms.TextBox
        Me.LabNIF = New System.Windows.Forms.Label
        Me.LabDireccion = New System.Windows.Forms.Label
        Me.Texdireccion = New System.Windows.Forms.TextBox
        Me.TexCP = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TexLocalidad = New System.Windows.Forms.TextBox
        Me.LabLocalidad = New System.Windows.Forms.Label
        Me.TexProvincia = New System.Windows.Forms.TextBox
        Me.LabProvincia = New System.Windows.Forms.Label
        Me.TexTelefono = New System.Windows.Forms.TextBox
        Me.TexFax = New System.Windows.Forms.TextBox
        Me.LabTelefono = New System.Windows.Forms.Label
        Me.LabFax = New System.Windows.Forms.Label
        Me.TexMovil = New System.Windows.Forms.TextBox
        Me.LabMovil = New System.Windows.Forms.Label
        Me.TexWww = New System.Windows.Forms.TextBox
        Me.LabWeb = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TexEmail = New System.Windows.Forms.TextBox
        Me.TexUsuario = New System.Windows.Forms.TextBox
        Me.LabUsuario = New System.Windows.Forms.Label
        Me.TexClave = New System.Windows.Forms.TextBox
        Me.LabClave = New System.Windows.Forms.Label
        Me.TexObservaciones = New System.Windows.Forms.TextBox
        Me.CheActivo = New System.Windows.Forms.CheckBox
        Me.TexFormaPago = New System.Windows.Forms.TextBox
        Me.TexCC = New System.Windows.Forms.TextBox
        Me.LabFormaPago = New System.Windows.Forms.Label
        Me.LabCC = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PanAsociados = New System.Windows.Forms.Panel
        Me.BtnCancelarAsociar = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnLocalizarAsociado = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TexDescripcion = New System.Windows.Forms.TextBox
        Me.BtnPegarDoc = New System.Windows.Forms.Button
        Me.TexRuta = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnAsociar = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnVerDor = New System.Windows.Forms.Button
        Me.BtnBorrarAsociado = New System.Windows.Forms.Button
        Me.LisAsociados = New System.Windows.Forms.ListBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.PanLinks = New System.Windows.Forms.Panel
        Me.LabAsociados = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.LabBaja = New System.Windows.Forms.Label
        Me.TexTextoDinA4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabCodigoDesc = New System.Windows.Forms.Label
        Me.TexId_cuenta = New System.Windows.Forms.TextBox
        Me.PicProveedor = New System.Windows.Forms.PictureBox
        Me.PicCliente = New System.Windows.Forms.PictureBox
        Me.BtnPaginaWeb = New System.Windows.Forms.Button
        Me.BtnPacientesAsociados = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.CmbTipoPVP = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanAsociados.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanLinks.SuspendLayout()
        CType(Me.PicProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.LabMsg)
        Me.Panel1.Controls.Add(Me.BtnNuevo)
        Me.Panel1.Controls.Add(Me.BtnAceptar)
        Me.Panel1.Controls.Add(Me.BtnCancelar)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.LabFecha)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 531)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(983, 50)
        Me.Panel1.TabIndex = 55
        '
        'LabMsg
        '
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.White
        Me.LabMsg.Location = New System.Drawing.Point(194, 16)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(92, 16)
        Me.LabMsg.TabIndex = 95
        Me.LabMsg.Text = "Mensajes"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnNuevo
        '
        Me.BtnNuevo.FlatAppearance.BorderSize = 0
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.Location = New System.Drawing.Point(5, 2)
        Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(118, 44)
        Me.BtnNuevo.TabIndex = 56
        Me.BtnNuevo.TabStop = False
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(862, 2)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(118, 44)
        Me.BtnAceptar.TabIndex = 55
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(741, 2)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(118, 44)
        Me.BtnCancelar.TabIndex = 54
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(289, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(165, 16)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Fecha última actualización"
        '
        'LabFecha
        '
        Me.LabFecha.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabFecha.Location = New System.Drawing.Point(457, 13)
        Me.LabFecha.Name = "LabFecha"
        Me.LabFecha.Size = New System.Drawing.Size(100, 22)
        Me.LabFecha.TabIndex = 34
        Me.LabFecha.Text = "F_Modificado"
        '
        'TexNombre1
        '
        Me.TexNombre1.Location = New System.Drawing.Point(77, 62)
        Me.TexNombre1.MaxLength = 45
        Me.TexNombre1.Name = "TexNombre1"
        Me.TexNombre1.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre1.TabIndex = 1
        '
        'TexNombre2
        '
        Me.TexNombre2.Location = New System.Drawing.Point(77, 84)
        Me.TexNombre2.MaxLength = 45
        Me.TexNombre2.Name = "TexNombre2"
        Me.TexNombre2.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre2.TabIndex = 2
        '
        'TexNombre3
        '
        Me.TexNombre3.Location = New System.Drawing.Point(77, 106)
        Me.TexNombre3.MaxLength = 45
        Me.TexNombre3.Name = "TexNombre3"
        Me.TexNombre3.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre3.TabIndex = 3
        '
        'TexNombre4
        '
        Me.TexNombre4.Location = New System.Drawing.Point(77, 128)
        Me.TexNombre4.MaxLength = 45
        Me.TexNombre4.Name = "TexNombre4"
        Me.TexNombre4.Size = New System.Drawing.Size(450, 22)
        Me.TexNombre4.TabIndex = 4
        '
        'TexNIF
        '
        Me.TexNIF.Location = New System.Drawing.Point(77, 30)
        Me.TexNIF.MaxLength = 10
        Me.TexNIF.Name = "TexNIF"
        Me.TexNIF.Size = New System.Drawing.Size(100, 22)
        Me.TexNIF.TabIndex = 0
        '
        'LabNIF
        '
        Me.LabNIF.AutoSize = True
        Me.LabNIF.Location = New System.Drawing.Point(36, 33)
        Me.LabNIF.Name = "LabNIF"
        Me.LabNIF.Size = New System.Drawing.Size(38, 16)
        Me.LabNIF.TabIndex = 68
        Me.LabNIF.Text = "N.I.F."
        '
        'LabDireccion
        '
        Me.LabDireccion.AutoSize = True
        Me.LabDireccion.Location = New System.Drawing.Point(9, 170)
        Me.LabDireccion.Name = "LabDireccion"
        Me.LabDireccion.Size = New System.Drawing.Size(65, 16)
        Me.LabDireccion.TabIndex = 69
        Me.LabDireccion.Text = "Dirección"
        '
        'Texdireccion
        '
        Me.Texdireccion.Location = New System.Drawing.Point(77, 167)
        Me.Texdireccion.MaxLength = 55
        Me.Texdireccion.Name = "Texdireccion"
        Me.Texdireccion.Size = New System.Drawing.Size(550, 22)
        Me.Texdireccion.TabIndex = 8
        '
        'TexCP
        '
        Me.TexCP.Location = New System.Drawing.Point(77, 221)
        Me.TexCP.MaxLength = 5
        Me.TexCP.Name = "TexCP"
        Me.TexCP.Size = New System.Drawing.Size(50, 22)
        Me.TexCP.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "C. Postal"
        '
        'TexLocalidad
        '
        Me.TexLocalidad.Location = New System.Drawing.Point(77, 193)
        Me.TexLocalidad.MaxLength = 45
        Me.TexLocalidad.Name = "TexLocalidad"
        Me.TexLocalidad.Size = New System.Drawing.Size(450, 22)
        Me.TexLocalidad.TabIndex = 9
        '
        'LabLocalidad
        '
        Me.LabLocalidad.AutoSize = True
        Me.LabLocalidad.Location = New System.Drawing.Point(6, 196)
        Me.LabLocalidad.Name = "LabLocalidad"
        Me.LabLocalidad.Size = New System.Drawing.Size(68, 16)
        Me.LabLocalidad.TabIndex = 74
        Me.LabLocalidad.Text = "Localidad"
        '
        'TexProvincia
        '
        Me.TexProvincia.Location = New System.Drawing.Point(228, 221)
        Me.TexProvincia.MaxLength = 25
        Me.TexProvincia.Name = "TexProvincia"
        Me.TexProvincia.Size = New System.Drawing.Size(299, 22)
        Me.TexProvincia.TabIndex = 12
        '
        'LabProvincia
        '
        Me.LabProvincia.AutoSize = True
        Me.LabProvincia.Location = New System.Drawing.Point(158, 224)
        Me.LabProvincia.Name = "LabProvincia"
        Me.LabProvincia.Size = New System.Drawing.Size(64, 16)
        Me.LabProvincia.TabIndex = 76
        Me.LabProvincia.Text = "Provincia"
        '
        'TexTelefono
        '
        Me.TexTelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexTelefono.Location = New System.Drawing.Point(619, 62)
        Me.TexTelefono.MaxLength = 50
        Me.TexTelefono.Name = "TexTelefono"
        Me.TexTelefono.Size = New System.Drawing.Size(314, 22)
        Me.TexTelefono.TabIndex = 5
        '
        'TexFax
        '
        Me.TexFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexFax.Location = New System.Drawing.Point(619, 90)
        Me.TexFax.MaxLength = 50
        Me.TexFax.Name = "TexFax"
        Me.TexFax.Size = New System.Drawing.Size(314, 22)
        Me.TexFax.TabIndex = 6
        '
        'LabTelefono
        '
        Me.LabTelefono.AutoSize = True
        Me.LabTelefono.Location = New System.Drawing.Point(544, 65)
        Me.LabTelefono.Name = "LabTelefono"
        Me.LabTelefono.Size = New System.Drawing.Size(69, 16)
        Me.LabTelefono.TabIndex = 79
        Me.LabTelefono.Text = "Telefonos"
        '
        'LabFax
        '
        Me.LabFax.AutoSize = True
        Me.LabFax.Location = New System.Drawing.Point(568, 93)
        Me.LabFax.Name = "LabFax"
        Me.LabFax.Size = New System.Drawing.Size(45, 16)
        Me.LabFax.TabIndex = 80
        Me.LabFax.Text = "Faxes"
        '
        'TexMovil
        '
        Me.TexMovil.Location = New System.Drawing.Point(619, 118)
        Me.TexMovil.MaxLength = 9
        Me.TexMovil.Name = "TexMovil"
        Me.TexMovil.Size = New System.Drawing.Size(90, 22)
        Me.TexMovil.TabIndex = 7
        '
        'LabMovil
        '
        Me.LabMovil.AutoSize = True
        Me.LabMovil.Location = New System.Drawing.Point(573, 121)
        Me.LabMovil.Name = "LabMovil"
        Me.LabMovil.Size = New System.Drawing.Size(40, 16)
        Me.LabMovil.TabIndex = 82
        Me.LabMovil.Text = "Móvil"
        '
        'TexWww
        '
        Me.TexWww.Location = New System.Drawing.Point(102, 263)
        Me.TexWww.MaxLength = 50
        Me.TexWww.Name = "TexWww"
        Me.TexWww.Size = New System.Drawing.Size(500, 22)
        Me.TexWww.TabIndex = 13
        '
        'LabWeb
        '
        Me.LabWeb.AutoSize = True
        Me.LabWeb.Location = New System.Drawing.Point(17, 266)
        Me.LabWeb.Name = "LabWeb"
        Me.LabWeb.Size = New System.Drawing.Size(79, 16)
        Me.LabWeb.TabIndex = 84
        Me.LabWeb.Text = "Página web"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 294)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "eMail"
        '
        'TexEmail
        '
        Me.TexEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexEmail.Location = New System.Drawing.Point(102, 291)
        Me.TexEmail.MaxLength = 100
        Me.TexEmail.Multiline = True
        Me.TexEmail.Name = "TexEmail"
        Me.TexEmail.Size = New System.Drawing.Size(822, 22)
        Me.TexEmail.TabIndex = 14
        '
        'TexUsuario
        '
        Me.TexUsuario.Location = New System.Drawing.Point(65, 24)
        Me.TexUsuario.MaxLength = 20
        Me.TexUsuario.Name = "TexUsuario"
        Me.TexUsuario.Size = New System.Drawing.Size(200, 22)
        Me.TexUsuario.TabIndex = 18
        '
        'LabUsuario
        '
        Me.LabUsuario.AutoSize = True
        Me.LabUsuario.Location = New System.Drawing.Point(6, 27)
        Me.LabUsuario.Name = "LabUsuario"
        Me.LabUsuario.Size = New System.Drawing.Size(55, 16)
        Me.LabUsuario.TabIndex = 88
        Me.LabUsuario.Text = "Usuario"
        '
        'TexClave
        '
        Me.TexClave.Location = New System.Drawing.Point(65, 52)
        Me.TexClave.MaxLength = 15
        Me.TexClave.Name = "TexClave"
        Me.TexClave.Size = New System.Drawing.Size(150, 22)
        Me.TexClave.TabIndex = 19
        '
        'LabClave
        '
        Me.LabClave.AutoSize = True
        Me.LabClave.Location = New System.Drawing.Point(16, 55)
        Me.LabClave.Name = "LabClave"
        Me.LabClave.Size = New System.Drawing.Size(43, 16)
        Me.LabClave.TabIndex = 90
        Me.LabClave.Text = "Clave"
        '
        'TexObservaciones
        '
        Me.TexObservaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexObservaciones.Location = New System.Drawing.Point(9, 377)
        Me.TexObservaciones.MaxLength = 0
        Me.TexObservaciones.Multiline = True
        Me.TexObservaciones.Name = "TexObservaciones"
        Me.TexObservaciones.Size = New System.Drawing.Size(656, 117)
        Me.TexObservaciones.TabIndex = 17
        '
        'CheActivo
        '
        Me.CheActivo.AutoSize = True
        Me.CheActivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheActivo.Location = New System.Drawing.Point(698, 33)
        Me.CheActivo.Name = "CheActivo"
        Me.CheActivo.Size = New System.Drawing.Size(122, 20)
        Me.CheActivo.TabIndex = 20
        Me.CheActivo.Text = "Cuenta Activa"
        Me.CheActivo.UseVisualStyleBackColor = True
        '
        'TexFormaPago
        '
        Me.TexFormaPago.Location = New System.Drawing.Point(102, 319)
        Me.TexFormaPago.MaxLength = 50
        Me.TexFormaPago.Name = "TexFormaPago"
        Me.TexFormaPago.Size = New System.Drawing.Size(418, 22)
        Me.TexFormaPago.TabIndex = 15
        '
        'TexCC
        '
        Me.TexCC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexCC.Location = New System.Drawing.Point(579, 319)
        Me.TexCC.MaxLength = 75
        Me.TexCC.Name = "TexCC"
        Me.TexCC.Size = New System.Drawing.Size(370, 22)
        Me.TexCC.TabIndex = 16
        '
        'LabFormaPago
        '
        Me.LabFormaPago.AutoSize = True
        Me.LabFormaPago.Location = New System.Drawing.Point(11, 322)
        Me.LabFormaPago.Name = "LabFormaPago"
        Me.LabFormaPago.Size = New System.Drawing.Size(85, 16)
        Me.LabFormaPago.TabIndex = 96
        Me.LabFormaPago.Text = "Forma cobro"
        '
        'LabCC
        '
        Me.LabCC.AutoSize = True
        Me.LabCC.Location = New System.Drawing.Point(541, 322)
        Me.LabCC.Name = "LabCC"
        Me.LabCC.Size = New System.Drawing.Size(32, 16)
        Me.LabCC.TabIndex = 97
        Me.LabCC.Text = "C.C."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(715, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "(Para enviar SMS)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 358)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Observaciones"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TexClave)
        Me.GroupBox1.Controls.Add(Me.TexUsuario)
        Me.GroupBox1.Controls.Add(Me.LabUsuario)
        Me.GroupBox1.Controls.Add(Me.LabClave)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(684, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 91)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PanAsociados
        '
        Me.PanAsociados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanAsociados.BackColor = System.Drawing.Color.Silver
        Me.PanAsociados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanAsociados.Controls.Add(Me.BtnCancelarAsociar)
        Me.PanAsociados.Controls.Add(Me.GroupBox2)
        Me.PanAsociados.Controls.Add(Me.GroupBox3)
        Me.PanAsociados.Location = New System.Drawing.Point(958, 12)
        Me.PanAsociados.Name = "PanAsociados"
        Me.PanAsociados.Size = New System.Drawing.Size(834, 393)
        Me.PanAsociados.TabIndex = 107
        Me.PanAsociados.Visible = False
        '
        'BtnCancelarAsociar
        '
        Me.BtnCancelarAsociar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelarAsociar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelarAsociar.FlatAppearance.BorderSize = 0
        Me.BtnCancelarAsociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelarAsociar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelarAsociar.Location = New System.Drawing.Point(329, 346)
        Me.BtnCancelarAsociar.Name = "BtnCancelarAsociar"
        Me.BtnCancelarAsociar.Size = New System.Drawing.Size(190, 37)
        Me.BtnCancelarAsociar.TabIndex = 70
        Me.BtnCancelarAsociar.Text = "Cancelar"
        Me.BtnCancelarAsociar.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.BtnLocalizarAsociado)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TexDescripcion)
        Me.GroupBox2.Controls.Add(Me.BtnPegarDoc)
        Me.GroupBox2.Controls.Add(Me.TexRuta)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.BtnAsociar)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 223)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(798, 117)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Asociar nuevo"
        '
        'BtnLocalizarAsociado
        '
        Me.BtnLocalizarAsociado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnLocalizarAsociado.FlatAppearance.BorderSize = 0
        Me.BtnLocalizarAsociado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLocalizarAsociado.Image = CType(resources.GetObject("BtnLocalizarAsociado.Image"), System.Drawing.Image)
        Me.BtnLocalizarAsociado.Location = New System.Drawing.Point(734, 31)
        Me.BtnLocalizarAsociado.Name = "BtnLocalizarAsociado"
        Me.BtnLocalizarAsociado.Size = New System.Drawing.Size(22, 22)
        Me.BtnLocalizarAsociado.TabIndex = 9
        Me.BtnLocalizarAsociado.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Descripcion"
        '
        'TexDescripcion
        '
        Me.TexDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexDescripcion.Location = New System.Drawing.Point(100, 73)
        Me.TexDescripcion.Name = "TexDescripcion"
        Me.TexDescripcion.Size = New System.Drawing.Size(582, 22)
        Me.TexDescripcion.TabIndex = 62
        '
        'BtnPegarDoc
        '
        Me.BtnPegarDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPegarDoc.FlatAppearance.BorderSize = 0
        Me.BtnPegarDoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPegarDoc.Image = CType(resources.GetObject("BtnPegarDoc.Image"), System.Drawing.Image)
        Me.BtnPegarDoc.Location = New System.Drawing.Point(762, 29)
        Me.BtnPegarDoc.Name = "BtnPegarDoc"
        Me.BtnPegarDoc.Size = New System.Drawing.Size(22, 26)
        Me.BtnPegarDoc.TabIndex = 6
        Me.BtnPegarDoc.UseVisualStyleBackColor = True
        '
        'TexRuta
        '
        Me.TexRuta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexRuta.Location = New System.Drawing.Point(56, 31)
        Me.TexRuta.Name = "TexRuta"
        Me.TexRuta.Size = New System.Drawing.Size(672, 22)
        Me.TexRuta.TabIndex = 61
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Ruta"
        '
        'BtnAsociar
        '
        Me.BtnAsociar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAsociar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAsociar.FlatAppearance.BorderSize = 0
        Me.BtnAsociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAsociar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAsociar.Location = New System.Drawing.Point(688, 66)
        Me.BtnAsociar.Name = "BtnAsociar"
        Me.BtnAsociar.Size = New System.Drawing.Size(92, 37)
        Me.BtnAsociar.TabIndex = 63
        Me.BtnAsociar.Text = "Asociar!"
        Me.BtnAsociar.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.BtnVerDor)
        Me.GroupBox3.Controls.Add(Me.BtnBorrarAsociado)
        Me.GroupBox3.Controls.Add(Me.LisAsociados)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(14, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(798, 202)
        Me.GroupBox3.TabIndex = 50
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ver documento asociado / Eliminar asociado"
        '
        'BtnVerDor
        '
        Me.BtnVerDor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnVerDor.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnVerDor.FlatAppearance.BorderSize = 0
        Me.BtnVerDor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVerDor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVerDor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnVerDor.Location = New System.Drawing.Point(688, 24)
        Me.BtnVerDor.Name = "BtnVerDor"
        Me.BtnVerDor.Size = New System.Drawing.Size(92, 109)
        Me.BtnVerDor.TabIndex = 52
        Me.BtnVerDor.Text = "Ver / abrir Asociado"
        Me.BtnVerDor.UseVisualStyleBackColor = False
        '
        'BtnBorrarAsociado
        '
        Me.BtnBorrarAsociado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarAsociado.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBorrarAsociado.FlatAppearance.BorderSize = 0
        Me.BtnBorrarAsociado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarAsociado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrarAsociado.Location = New System.Drawing.Point(688, 139)
        Me.BtnBorrarAsociado.Name = "BtnBorrarAsociado"
        Me.BtnBorrarAsociado.Size = New System.Drawing.Size(92, 46)
        Me.BtnBorrarAsociado.TabIndex = 53
        Me.BtnBorrarAsociado.Text = "Eliminar Asociación"
        Me.BtnBorrarAsociado.UseVisualStyleBackColor = False
        '
        'LisAsociados
        '
        Me.LisAsociados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LisAsociados.FormattingEnabled = True
        Me.LisAsociados.ItemHeight = 16
        Me.LisAsociados.Location = New System.Drawing.Point(13, 24)
        Me.LisAsociados.Name = "LisAsociados"
        Me.LisAsociados.Size = New System.Drawing.Size(658, 148)
        Me.LisAsociados.TabIndex = 51
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(958, 114)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 23)
        Me.Button2.TabIndex = 108
        Me.Button2.Text = ">"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'PanLinks
        '
        Me.PanLinks.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanLinks.Controls.Add(Me.LabAsociados)
        Me.PanLinks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanLinks.ForeColor = System.Drawing.Color.Red
        Me.PanLinks.Location = New System.Drawing.Point(0, 508)
        Me.PanLinks.Name = "PanLinks"
        Me.PanLinks.Size = New System.Drawing.Size(983, 23)
        Me.PanLinks.TabIndex = 109
        '
        'LabAsociados
        '
        Me.LabAsociados.AutoSize = True
        Me.LabAsociados.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabAsociados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAsociados.ForeColor = System.Drawing.Color.Blue
        Me.LabAsociados.Location = New System.Drawing.Point(11, 2)
        Me.LabAsociados.Name = "LabAsociados"
        Me.LabAsociados.Size = New System.Drawing.Size(156, 15)
        Me.LabAsociados.TabIndex = 84
        Me.LabAsociados.Text = "Documentos Asociados"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(858, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 23)
        Me.Button1.TabIndex = 110
        Me.Button1.Text = "<"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'LabBaja
        '
        Me.LabBaja.AutoSize = True
        Me.LabBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBaja.ForeColor = System.Drawing.Color.Gray
        Me.LabBaja.Location = New System.Drawing.Point(694, 9)
        Me.LabBaja.Name = "LabBaja"
        Me.LabBaja.Size = New System.Drawing.Size(215, 20)
        Me.LabBaja.TabIndex = 113
        Me.LabBaja.Text = "CUENTA DADA DE BAJA"
        Me.LabBaja.Visible = False
        '
        'TexTextoDinA4
        '
        Me.TexTextoDinA4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexTextoDinA4.Location = New System.Drawing.Point(693, 377)
        Me.TexTextoDinA4.MaxLength = 120
        Me.TexTextoDinA4.Multiline = True
        Me.TexTextoDinA4.Name = "TexTextoDinA4"
        Me.TexTextoDinA4.Size = New System.Drawing.Size(270, 74)
        Me.TexTextoDinA4.TabIndex = 114
        Me.TexTextoDinA4.Text = "ABCD ABCD ABCD ABCD ABCD ABCD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DOS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TRES" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CUATRO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(690, 358)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(264, 16)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Texto a imprimir en recuadro inferior factura"
        '
        'LabCodigoDesc
        '
        Me.LabCodigoDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCodigoDesc.Location = New System.Drawing.Point(314, 33)
        Me.LabCodigoDesc.Name = "LabCodigoDesc"
        Me.LabCodigoDesc.Size = New System.Drawing.Size(121, 16)
        Me.LabCodigoDesc.TabIndex = 117
        Me.LabCodigoDesc.Text = "Cuenta Contable"
        Me.LabCodigoDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexId_cuenta
        '
        Me.TexId_cuenta.Location = New System.Drawing.Point(441, 30)
        Me.TexId_cuenta.MaxLength = 5
        Me.TexId_cuenta.Name = "TexId_cuenta"
        Me.TexId_cuenta.ReadOnly = True
        Me.TexId_cuenta.Size = New System.Drawing.Size(50, 22)
        Me.TexId_cuenta.TabIndex = 118
        '
        'PicProveedor
        '
        Me.PicProveedor.Image = CType(resources.GetObject("PicProveedor.Image"), System.Drawing.Image)
        Me.PicProveedor.Location = New System.Drawing.Point(608, 37)
        Me.PicProveedor.Name = "PicProveedor"
        Me.PicProveedor.Size = New System.Drawing.Size(15, 19)
        Me.PicProveedor.TabIndex = 112
        Me.PicProveedor.TabStop = False
        Me.PicProveedor.Visible = False
        '
        'PicCliente
        '
        Me.PicCliente.Image = CType(resources.GetObject("PicCliente.Image"), System.Drawing.Image)
        Me.PicCliente.Location = New System.Drawing.Point(650, 37)
        Me.PicCliente.Name = "PicCliente"
        Me.PicCliente.Size = New System.Drawing.Size(15, 19)
        Me.PicCliente.TabIndex = 111
        Me.PicCliente.TabStop = False
        Me.PicCliente.Visible = False
        '
        'BtnPaginaWeb
        '
        Me.BtnPaginaWeb.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnPaginaWeb.Image = CType(resources.GetObject("BtnPaginaWeb.Image"), System.Drawing.Image)
        Me.BtnPaginaWeb.Location = New System.Drawing.Point(608, 260)
        Me.BtnPaginaWeb.Name = "BtnPaginaWeb"
        Me.BtnPaginaWeb.Size = New System.Drawing.Size(30, 25)
        Me.BtnPaginaWeb.TabIndex = 60
        Me.BtnPaginaWeb.TabStop = False
        Me.BtnPaginaWeb.UseVisualStyleBackColor = False
        '
        'BtnPacientesAsociados
        '
        Me.BtnPacientesAsociados.Location = New System.Drawing.Point(503, 30)
        Me.BtnPacientesAsociados.Name = "BtnPacientesAsociados"
        Me.BtnPacientesAsociados.Size = New System.Drawing.Size(26, 22)
        Me.BtnPacientesAsociados.TabIndex = 119
        Me.BtnPacientesAsociados.Text = "..."
        Me.ToolTip1.SetToolTip(Me.BtnPacientesAsociados, "Paciente asociado")
        Me.BtnPacientesAsociados.UseVisualStyleBackColor = True
        Me.BtnPacientesAsociados.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 16)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "Nombre"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 16)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "Nombre"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 16)
        Me.Label10.TabIndex = 122
        Me.Label10.Text = "Nombre"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 16)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "Nombre"
        '
        'CmbTipoPVP
        '
        Me.CmbTipoPVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoPVP.FormattingEnabled = True
        Me.CmbTipoPVP.Location = New System.Drawing.Point(213, 30)
        Me.CmbTipoPVP.Name = "CmbTipoPVP"
        Me.CmbTipoPVP.Size = New System.Drawing.Size(81, 24)
        Me.CmbTipoPVP.TabIndex = 124
        '
        'FrmCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(983, 581)
        Me.Controls.Add(Me.CmbTipoPVP)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnPacientesAsociados)
        Me.Controls.Add(Me.TexId_cuenta)
        Me.Controls.Add(Me.LabCodigoDesc)
        Me.Controls.Add(Me.PanAsociados)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TexTextoDinA4)
        Me.Controls.Add(Me.LabBaja)
        Me.Controls.Add(Me.PicProveedor)
        Me.Controls.Add(Me.PicCliente)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanLinks)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabCC)
        Me.Controls.Add(Me.LabFormaPago)
        Me.Controls.Add(Me.TexCC)
        Me.Controls.Add(Me.TexFormaPago)
        Me.Controls.Add(Me.CheActivo)
        Me.Controls.Add(Me.TexObservaciones)
        Me.Controls.Add(Me.TexEmail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabWeb)
        Me.Controls.Add(Me.TexWww)
        Me.Controls.Add(Me.LabMovil)
        Me.Controls.Add(Me.TexMovil)
        Me.Controls.Add(Me.LabFax)
        Me.Controls.Add(Me.LabTelefono)
        Me.Controls.Add(Me.TexFax)
        Me.Controls.Add(Me.TexTelefono)
        Me.Controls.Add(Me.LabProvincia)
        Me.Controls.Add(Me.TexProvincia)
        Me.Controls.Add(Me.LabLocalidad)
        Me.Controls.Add(Me.TexLocalidad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TexCP)
        Me.Controls.Add(Me.Texdireccion)
        Me.Controls.Add(Me.LabDireccion)
        Me.Controls.Add(Me.LabNIF)
        Me.Controls.Add(Me.TexNIF)
        Me.Controls.Add(Me.TexNombre4)
        Me.Controls.Add(Me.TexNombre3)
        Me.Controls.Add(Me.TexNombre2)
        Me.Controls.Add(Me.TexNombre1)
        Me.Controls.Add(Me.BtnPaginaWeb)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCuentas"
        Me.Text = "CUENTAS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanAsociados.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.PanLinks.ResumeLayout(False)
        Me.PanLinks.PerformLayout()
        CType(Me.PicProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents BtnPaginaWeb As System.Windows.Forms.Button
    Friend WithEvents TexNombre1 As System.Windows.Forms.TextBox
    Friend WithEvents TexNombre2 As System.Windows.Forms.TextBox
    Friend WithEvents TexNombre3 As System.Windows.Forms.TextBox
    Friend WithEvents TexNombre4 As System.Windows.Forms.TextBox
    Friend WithEvents TexNIF As System.Windows.Forms.TextBox
    Friend WithEvents LabNIF As System.Windows.Forms.Label
    Friend WithEvents LabDireccion As System.Windows.Forms.Label
    Friend WithEvents Texdireccion As System.Windows.Forms.TextBox
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TexLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents LabLocalidad As System.Windows.Forms.Label
    Friend WithEvents TexProvincia As System.Windows.Forms.TextBox
    Friend WithEvents LabProvincia As System.Windows.Forms.Label
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents TexFax As System.Windows.Forms.TextBox
    Friend WithEvents LabTelefono As System.Windows.Forms.Label
    Friend WithEvents LabFax As System.Windows.Forms.Label
    Friend WithEvents TexMovil As System.Windows.Forms.TextBox
    Friend WithEvents LabMovil As System.Windows.Forms.Label
    Friend WithEvents TexWww As System.Windows.Forms.TextBox
    Friend WithEvents LabWeb As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TexEmail As System.Windows.Forms.TextBox
    Friend WithEvents TexUsuario As System.Windows.Forms.TextBox
    Friend WithEvents LabUsuario As System.Windows.Forms.Label
    Friend WithEvents TexClave As System.Windows.Forms.TextBox
    Friend WithEvents LabClave As System.Windows.Forms.Label
    Friend WithEvents TexObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents CheActivo As System.Windows.Forms.CheckBox
    Friend WithEvents TexFormaPago As System.Windows.Forms.TextBox
    Friend WithEvents TexCC As System.Windows.Forms.TextBox
    Friend WithEvents LabFormaPago As System.Windows.Forms.Label
    Friend WithEvents LabCC As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PanAsociados As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarAsociar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPegarDoc As System.Windows.Forms.Button
    Friend WithEvents TexRuta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnAsociar As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnVerDor As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarAsociado As System.Windows.Forms.Button
    Friend WithEvents LisAsociados As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TexDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents BtnLocalizarAsociado As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PanLinks As System.Windows.Forms.Panel
    Friend WithEvents LabAsociados As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PicCliente As System.Windows.Forms.PictureBox
    Friend WithEvents PicProveedor As System.Windows.Forms.PictureBox
    Friend WithEvents LabBaja As System.Windows.Forms.Label
    Friend WithEvents TexTextoDinA4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabCodigoDesc As System.Windows.Forms.Label
    Friend WithEvents TexId_cuenta As System.Windows.Forms.TextBox
    Friend WithEvents BtnPacientesAsociados As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoPVP As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
