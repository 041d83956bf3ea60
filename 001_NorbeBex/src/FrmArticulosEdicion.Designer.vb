Partial Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArticulosEdicion))
        Me.LabCodArtTitulo = New System.Windows.Forms.Label
        Me.CheObsoleto = New System.Windows.Forms.CheckBox
        Me.TexCodArt = New System.Windows.Forms.TextBox
        Me.LisCB = New System.Windows.Forms.ListBox
        Me.TexDescripcion = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TexFamilia = New System.Windows.Forms.TextBox
        Me.TexSubFamilia = New System.Windows.Forms.TextBox
        Me.TexDetalles = New System.Windows.Forms.TextBox
        Me.TexUbicacion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TexMarca = New System.Windows.Forms.TextBox
        Me.TexImagen = New System.Windows.Forms.TextBox
        Me.TexHttp = New System.Windows.Forms.TextBox
        Me.TexCodArtPro = New System.Windows.Forms.TextBox
        Me.TexSimilares = New System.Windows.Forms.TextBox
        Me.LabMarca = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabId_articulo = New System.Windows.Forms.Label
        Me.TexPVP = New System.Windows.Forms.TextBox
        Me.TexPC = New System.Windows.Forms.TextBox
        Me.TexIGIC = New System.Windows.Forms.TextBox
        Me.TexIGICcompra = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabPCdesc = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabF_Modificado = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabBeneficioTanto = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabID_Cuenta = New System.Windows.Forms.Label
        Me.LabProveedor = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.PicImagen = New System.Windows.Forms.PictureBox
        Me.GroupCB = New System.Windows.Forms.GroupBox
        Me.BtnNuevoCB = New System.Windows.Forms.Button
        Me.BtnBorrarCB = New System.Windows.Forms.Button
        Me.TexCB = New System.Windows.Forms.TextBox
        Me.BtnProveedores = New System.Windows.Forms.Button
        Me.BtnHttp = New System.Windows.Forms.Button
        Me.BtnMarca = New System.Windows.Forms.Button
        Me.BtnUbicacion = New System.Windows.Forms.Button
        Me.BtnSubFamilia = New System.Windows.Forms.Button
        Me.BtnFamilia = New System.Windows.Forms.Button
        Me.BtnDescripcion = New System.Windows.Forms.Button
        Me.BtnImagen = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabMsg = New System.Windows.Forms.Label
        Me.BtnNuevo = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.BtnCortarImagen = New System.Windows.Forms.Button
        Me.BtnPegar = New System.Windows.Forms.Button
        Me.BtnEliminarImagen = New System.Windows.Forms.Button
        Me.CheControlStock = New System.Windows.Forms.CheckBox
        Me.TexCantMinima = New System.Windows.Forms.TextBox
        Me.LabCantidadmin = New System.Windows.Forms.Label
        Me.DTPfechaC = New System.Windows.Forms.DateTimePicker
        Me.LabfechaC = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnTamaño = New System.Windows.Forms.Button
        Me.BtnCodigo = New System.Windows.Forms.Button
        Me.LabObsoleto = New System.Windows.Forms.Label
        Me.TexCantidad = New System.Windows.Forms.TextBox
        Me.LabExistencias = New System.Windows.Forms.Label
        Me.CmbAlmacen = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.PicEnBlanco = New System.Windows.Forms.PictureBox
        Me.LabImagen = New System.Windows.Forms.Label
        Me.ContextMenuStripImagen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PegarImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.LocalizarImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EliminarImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ZoomImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuatroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MostrarRutaImagenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LabPCconIGICdesc = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TexPVPconIGIC = New System.Windows.Forms.TextBox
        Me.TexPCconIGIC = New System.Windows.Forms.TextBox
        Me.LabIGICincluido = New System.Windows.Forms.Label
        Me.TexPVP1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TexPVP2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TexPVP3 = New System.Windows.Forms.TextBox
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupCB.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicEnBlanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripImagen.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabCodArtTitulo
        '
        Me.LabCodArtTitulo.AutoSize = True
        Me.LabCodArtTitulo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabCodArtTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCodArtTitulo.Location = New System.Drawing.Point(51, 37)
        Me.LabCodArtTitulo.Name = "LabCodArtTitulo"
        Me.LabCodArtTitulo.Size = New System.Drawing.Size(52, 16)
        Me.LabCodArtTitulo.TabIndex = 0
        Me.LabCodArtTitulo.Text = "Código"
        '
        'CheObsoleto
        '
        Me.CheObsoleto.AutoSize = True
        Me.CheObsoleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheObsoleto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheObsoleto.Location = New System.Drawing.Point(555, 35)
        Me.CheObsoleto.Name = "CheObsoleto"
        Me.CheObsoleto.Size = New System.Drawing.Size(185, 22)
        Me.CheObsoleto.TabIndex = 999
        Me.CheObsoleto.TabStop = False
        Me.CheObsoleto.Text = "Artículo dado de baja"
        Me.ToolTip1.SetToolTip(Me.CheObsoleto, "Equivale a borrar el artículo")
        Me.CheObsoleto.UseVisualStyleBackColor = True
        '
        'TexCodArt
        '
        Me.TexCodArt.Location = New System.Drawing.Point(106, 34)
        Me.TexCodArt.MaxLength = 16
        Me.TexCodArt.Name = "TexCodArt"
        Me.TexCodArt.Size = New System.Drawing.Size(160, 22)
        Me.TexCodArt.TabIndex = 0
        '
        'LisCB
        '
        Me.LisCB.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.LisCB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LisCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LisCB.FormattingEnabled = True
        Me.LisCB.ItemHeight = 16
        Me.LisCB.Location = New System.Drawing.Point(17, 49)
        Me.LisCB.Name = "LisCB"
        Me.LisCB.Size = New System.Drawing.Size(278, 194)
        Me.LisCB.TabIndex = 3
        '
        'TexDescripcion
        '
        Me.TexDescripcion.Location = New System.Drawing.Point(106, 68)
        Me.TexDescripcion.MaxLength = 50
        Me.TexDescripcion.Name = "TexDescripcion"
        Me.TexDescripcion.Size = New System.Drawing.Size(473, 22)
        Me.TexDescripcion.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Artículo"
        '
        'TexFamilia
        '
        Me.TexFamilia.Location = New System.Drawing.Point(106, 190)
        Me.TexFamilia.MaxLength = 17
        Me.TexFamilia.Name = "TexFamilia"
        Me.TexFamilia.Size = New System.Drawing.Size(180, 22)
        Me.TexFamilia.TabIndex = 9
        '
        'TexSubFamilia
        '
        Me.TexSubFamilia.Location = New System.Drawing.Point(411, 189)
        Me.TexSubFamilia.MaxLength = 17
        Me.TexSubFamilia.Name = "TexSubFamilia"
        Me.TexSubFamilia.Size = New System.Drawing.Size(180, 22)
        Me.TexSubFamilia.TabIndex = 10
        '
        'TexDetalles
        '
        Me.TexDetalles.Location = New System.Drawing.Point(12, 305)
        Me.TexDetalles.Multiline = True
        Me.TexDetalles.Name = "TexDetalles"
        Me.TexDetalles.Size = New System.Drawing.Size(603, 54)
        Me.TexDetalles.TabIndex = 13
        '
        'TexUbicacion
        '
        Me.TexUbicacion.Location = New System.Drawing.Point(106, 365)
        Me.TexUbicacion.MaxLength = 10
        Me.TexUbicacion.Name = "TexUbicacion"
        Me.TexUbicacion.Size = New System.Drawing.Size(100, 22)
        Me.TexUbicacion.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Familia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(329, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "SubFamilia"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 286)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Detalles del artículo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 368)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Ubicación"
        '
        'TexMarca
        '
        Me.TexMarca.Location = New System.Drawing.Point(106, 396)
        Me.TexMarca.MaxLength = 30
        Me.TexMarca.Name = "TexMarca"
        Me.TexMarca.Size = New System.Drawing.Size(300, 22)
        Me.TexMarca.TabIndex = 16
        '
        'TexImagen
        '
        Me.TexImagen.Location = New System.Drawing.Point(106, 8)
        Me.TexImagen.Name = "TexImagen"
        Me.TexImagen.Size = New System.Drawing.Size(862, 22)
        Me.TexImagen.TabIndex = 16
        Me.TexImagen.Visible = False
        '
        'TexHttp
        '
        Me.TexHttp.Location = New System.Drawing.Point(106, 426)
        Me.TexHttp.MaxLength = 250
        Me.TexHttp.Name = "TexHttp"
        Me.TexHttp.Size = New System.Drawing.Size(473, 22)
        Me.TexHttp.TabIndex = 17
        '
        'TexCodArtPro
        '
        Me.TexCodArtPro.Location = New System.Drawing.Point(154, 497)
        Me.TexCodArtPro.Name = "TexCodArtPro"
        Me.TexCodArtPro.Size = New System.Drawing.Size(300, 22)
        Me.TexCodArtPro.TabIndex = 19
        '
        'TexSimilares
        '
        Me.TexSimilares.Location = New System.Drawing.Point(12, 552)
        Me.TexSimilares.Multiline = True
        Me.TexSimilares.Name = "TexSimilares"
        Me.TexSimilares.Size = New System.Drawing.Size(603, 35)
        Me.TexSimilares.TabIndex = 20
        '
        'LabMarca
        '
        Me.LabMarca.Location = New System.Drawing.Point(5, 399)
        Me.LabMarca.Name = "LabMarca"
        Me.LabMarca.Size = New System.Drawing.Size(95, 16)
        Me.LabMarca.TabIndex = 20
        Me.LabMarca.Text = "Marca"
        Me.LabMarca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 432)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 16)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Página web"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 533)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(290, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Palabras similares para flexibilizar la búsqueda"
        '
        'LabId_articulo
        '
        Me.LabId_articulo.AutoSize = True
        Me.LabId_articulo.BackColor = System.Drawing.Color.Red
        Me.LabId_articulo.Location = New System.Drawing.Point(9, 37)
        Me.LabId_articulo.Name = "LabId_articulo"
        Me.LabId_articulo.Size = New System.Drawing.Size(69, 16)
        Me.LabId_articulo.TabIndex = 25
        Me.LabId_articulo.Text = "Id_articulo"
        Me.LabId_articulo.Visible = False
        '
        'TexPVP
        '
        Me.TexPVP.Location = New System.Drawing.Point(106, 103)
        Me.TexPVP.MaxLength = 10
        Me.TexPVP.Name = "TexPVP"
        Me.TexPVP.Size = New System.Drawing.Size(100, 22)
        Me.TexPVP.TabIndex = 3
        Me.TexPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexPC
        '
        Me.TexPC.Location = New System.Drawing.Point(106, 131)
        Me.TexPC.MaxLength = 10
        Me.TexPC.Name = "TexPC"
        Me.TexPC.Size = New System.Drawing.Size(100, 22)
        Me.TexPC.TabIndex = 6
        Me.TexPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexIGIC
        '
        Me.TexIGIC.Location = New System.Drawing.Point(302, 103)
        Me.TexIGIC.MaxLength = 3
        Me.TexIGIC.Name = "TexIGIC"
        Me.TexIGIC.Size = New System.Drawing.Size(42, 22)
        Me.TexIGIC.TabIndex = 4
        Me.TexIGIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexIGICcompra
        '
        Me.TexIGICcompra.Location = New System.Drawing.Point(302, 131)
        Me.TexIGICcompra.MaxLength = 3
        Me.TexIGICcompra.Name = "TexIGICcompra"
        Me.TexIGICcompra.Size = New System.Drawing.Size(42, 22)
        Me.TexIGICcompra.TabIndex = 7
        Me.TexIGICcompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(59, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 16)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "P.V.P."
        '
        'LabPCdesc
        '
        Me.LabPCdesc.AutoSize = True
        Me.LabPCdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPCdesc.Location = New System.Drawing.Point(45, 134)
        Me.LabPCdesc.Name = "LabPCdesc"
        Me.LabPCdesc.Size = New System.Drawing.Size(58, 16)
        Me.LabPCdesc.TabIndex = 31
        Me.LabPCdesc.Text = "P. Costo"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(222, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 16)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "I.G.I.C. Venta"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(209, 134)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "I.G.I.C. Compra"
        '
        'LabF_Modificado
        '
        Me.LabF_Modificado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabF_Modificado.Location = New System.Drawing.Point(457, 15)
        Me.LabF_Modificado.Name = "LabF_Modificado"
        Me.LabF_Modificado.Size = New System.Drawing.Size(100, 22)
        Me.LabF_Modificado.TabIndex = 34
        Me.LabF_Modificado.Text = "F_Modificado"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(289, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(165, 16)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Fecha última actualización"
        '
        'LabBeneficioTanto
        '
        Me.LabBeneficioTanto.AutoSize = True
        Me.LabBeneficioTanto.Location = New System.Drawing.Point(561, 120)
        Me.LabBeneficioTanto.Name = "LabBeneficioTanto"
        Me.LabBeneficioTanto.Size = New System.Drawing.Size(54, 16)
        Me.LabBeneficioTanto.TabIndex = 36
        Me.LabBeneficioTanto.Text = "% bene"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(48, 500)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 16)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Código artículo"
        '
        'LabID_Cuenta
        '
        Me.LabID_Cuenta.AutoSize = True
        Me.LabID_Cuenta.BackColor = System.Drawing.Color.Red
        Me.LabID_Cuenta.Location = New System.Drawing.Point(9, 470)
        Me.LabID_Cuenta.Name = "LabID_Cuenta"
        Me.LabID_Cuenta.Size = New System.Drawing.Size(70, 16)
        Me.LabID_Cuenta.TabIndex = 37
        Me.LabID_Cuenta.Text = "ID_Cuenta"
        Me.LabID_Cuenta.Visible = False
        '
        'LabProveedor
        '
        Me.LabProveedor.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.LabProveedor.Location = New System.Drawing.Point(154, 466)
        Me.LabProveedor.Name = "LabProveedor"
        Me.LabProveedor.Size = New System.Drawing.Size(425, 22)
        Me.LabProveedor.TabIndex = 38
        Me.LabProveedor.Text = "ULTIMO PROVEEDOR"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 467)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 16)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Último Proveedor"
        '
        'PicImagen
        '
        Me.PicImagen.BackColor = System.Drawing.Color.Gray
        Me.PicImagen.Location = New System.Drawing.Point(630, 65)
        Me.PicImagen.Name = "PicImagen"
        Me.PicImagen.Size = New System.Drawing.Size(342, 257)
        Me.PicImagen.TabIndex = 40
        Me.PicImagen.TabStop = False
        '
        'GroupCB
        '
        Me.GroupCB.Controls.Add(Me.BtnNuevoCB)
        Me.GroupCB.Controls.Add(Me.BtnBorrarCB)
        Me.GroupCB.Controls.Add(Me.TexCB)
        Me.GroupCB.Controls.Add(Me.LisCB)
        Me.GroupCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCB.Location = New System.Drawing.Point(630, 333)
        Me.GroupCB.Name = "GroupCB"
        Me.GroupCB.Size = New System.Drawing.Size(342, 254)
        Me.GroupCB.TabIndex = 21
        Me.GroupCB.TabStop = False
        Me.GroupCB.Text = "Códigos de barra asociados"
        '
        'BtnNuevoCB
        '
        Me.BtnNuevoCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevoCB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnNuevoCB.FlatAppearance.BorderSize = 0
        Me.BtnNuevoCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevoCB.Image = CType(resources.GetObject("BtnNuevoCB.Image"), System.Drawing.Image)
        Me.BtnNuevoCB.Location = New System.Drawing.Point(303, 19)
        Me.BtnNuevoCB.Name = "BtnNuevoCB"
        Me.BtnNuevoCB.Size = New System.Drawing.Size(30, 25)
        Me.BtnNuevoCB.TabIndex = 38
        Me.BtnNuevoCB.TabStop = False
        Me.BtnNuevoCB.UseVisualStyleBackColor = False
        '
        'BtnBorrarCB
        '
        Me.BtnBorrarCB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrarCB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnBorrarCB.FlatAppearance.BorderSize = 0
        Me.BtnBorrarCB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrarCB.Image = CType(resources.GetObject("BtnBorrarCB.Image"), System.Drawing.Image)
        Me.BtnBorrarCB.Location = New System.Drawing.Point(303, 50)
        Me.BtnBorrarCB.Name = "BtnBorrarCB"
        Me.BtnBorrarCB.Size = New System.Drawing.Size(30, 195)
        Me.BtnBorrarCB.TabIndex = 37
        Me.BtnBorrarCB.TabStop = False
        Me.BtnBorrarCB.UseVisualStyleBackColor = False
        '
        'TexCB
        '
        Me.TexCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexCB.Location = New System.Drawing.Point(17, 21)
        Me.TexCB.MaxLength = 16
        Me.TexCB.Name = "TexCB"
        Me.TexCB.Size = New System.Drawing.Size(278, 22)
        Me.TexCB.TabIndex = 0
        '
        'BtnProveedores
        '
        Me.BtnProveedores.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnProveedores.FlatAppearance.BorderSize = 0
        Me.BtnProveedores.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProveedores.Image = CType(resources.GetObject("BtnProveedores.Image"), System.Drawing.Image)
        Me.BtnProveedores.Location = New System.Drawing.Point(585, 466)
        Me.BtnProveedores.Name = "BtnProveedores"
        Me.BtnProveedores.Size = New System.Drawing.Size(30, 25)
        Me.BtnProveedores.TabIndex = 18
        Me.BtnProveedores.TabStop = False
        Me.BtnProveedores.UseVisualStyleBackColor = False
        '
        'BtnHttp
        '
        Me.BtnHttp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnHttp.FlatAppearance.BorderSize = 0
        Me.BtnHttp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHttp.Image = CType(resources.GetObject("BtnHttp.Image"), System.Drawing.Image)
        Me.BtnHttp.Location = New System.Drawing.Point(585, 422)
        Me.BtnHttp.Name = "BtnHttp"
        Me.BtnHttp.Size = New System.Drawing.Size(30, 25)
        Me.BtnHttp.TabIndex = 44
        Me.BtnHttp.TabStop = False
        Me.BtnHttp.UseVisualStyleBackColor = False
        '
        'BtnMarca
        '
        Me.BtnMarca.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnMarca.FlatAppearance.BorderSize = 0
        Me.BtnMarca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMarca.Image = CType(resources.GetObject("BtnMarca.Image"), System.Drawing.Image)
        Me.BtnMarca.Location = New System.Drawing.Point(411, 393)
        Me.BtnMarca.Name = "BtnMarca"
        Me.BtnMarca.Size = New System.Drawing.Size(30, 25)
        Me.BtnMarca.TabIndex = 45
        Me.BtnMarca.TabStop = False
        Me.BtnMarca.UseVisualStyleBackColor = False
        '
        'BtnUbicacion
        '
        Me.BtnUbicacion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnUbicacion.FlatAppearance.BorderSize = 0
        Me.BtnUbicacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUbicacion.Image = CType(resources.GetObject("BtnUbicacion.Image"), System.Drawing.Image)
        Me.BtnUbicacion.Location = New System.Drawing.Point(212, 365)
        Me.BtnUbicacion.Name = "BtnUbicacion"
        Me.BtnUbicacion.Size = New System.Drawing.Size(30, 25)
        Me.BtnUbicacion.TabIndex = 46
        Me.BtnUbicacion.TabStop = False
        Me.BtnUbicacion.UseVisualStyleBackColor = False
        '
        'BtnSubFamilia
        '
        Me.BtnSubFamilia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnSubFamilia.FlatAppearance.BorderSize = 0
        Me.BtnSubFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSubFamilia.Image = CType(resources.GetObject("BtnSubFamilia.Image"), System.Drawing.Image)
        Me.BtnSubFamilia.Location = New System.Drawing.Point(597, 188)
        Me.BtnSubFamilia.Name = "BtnSubFamilia"
        Me.BtnSubFamilia.Size = New System.Drawing.Size(30, 25)
        Me.BtnSubFamilia.TabIndex = 47
        Me.BtnSubFamilia.TabStop = False
        Me.BtnSubFamilia.UseVisualStyleBackColor = False
        '
        'BtnFamilia
        '
        Me.BtnFamilia.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnFamilia.FlatAppearance.BorderSize = 0
        Me.BtnFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFamilia.Image = CType(resources.GetObject("BtnFamilia.Image"), System.Drawing.Image)
        Me.BtnFamilia.Location = New System.Drawing.Point(292, 189)
        Me.BtnFamilia.Name = "BtnFamilia"
        Me.BtnFamilia.Size = New System.Drawing.Size(30, 25)
        Me.BtnFamilia.TabIndex = 48
        Me.BtnFamilia.TabStop = False
        Me.BtnFamilia.UseVisualStyleBackColor = False
        '
        'BtnDescripcion
        '
        Me.BtnDescripcion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnDescripcion.FlatAppearance.BorderSize = 0
        Me.BtnDescripcion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDescripcion.Image = CType(resources.GetObject("BtnDescripcion.Image"), System.Drawing.Image)
        Me.BtnDescripcion.Location = New System.Drawing.Point(585, 67)
        Me.BtnDescripcion.Name = "BtnDescripcion"
        Me.BtnDescripcion.Size = New System.Drawing.Size(30, 25)
        Me.BtnDescripcion.TabIndex = 49
        Me.BtnDescripcion.TabStop = False
        Me.BtnDescripcion.UseVisualStyleBackColor = False
        '
        'BtnImagen
        '
        Me.BtnImagen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnImagen.FlatAppearance.BorderSize = 0
        Me.BtnImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImagen.Image = CType(resources.GetObject("BtnImagen.Image"), System.Drawing.Image)
        Me.BtnImagen.Location = New System.Drawing.Point(872, 34)
        Me.BtnImagen.Name = "BtnImagen"
        Me.BtnImagen.Size = New System.Drawing.Size(30, 25)
        Me.BtnImagen.TabIndex = 51
        Me.BtnImagen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnImagen, "Obtener imagen desde una carpeta")
        Me.BtnImagen.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.LabMsg)
        Me.Panel1.Controls.Add(Me.BtnNuevo)
        Me.Panel1.Controls.Add(Me.BtnAceptar)
        Me.Panel1.Controls.Add(Me.BtnCancelar)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.LabF_Modificado)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 609)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(980, 50)
        Me.Panel1.TabIndex = 54
        '
        'LabMsg
        '
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.White
        Me.LabMsg.Location = New System.Drawing.Point(194, 15)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(92, 16)
        Me.LabMsg.TabIndex = 95
        Me.LabMsg.Text = "Mensajes"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnNuevo
        '
        Me.BtnNuevo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnNuevo.FlatAppearance.BorderSize = 0
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnNuevo.Location = New System.Drawing.Point(5, 3)
        Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(118, 44)
        Me.BtnNuevo.TabIndex = 56
        Me.BtnNuevo.TabStop = False
        Me.BtnNuevo.Text = "Nuevo"
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(859, 3)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(118, 44)
        Me.BtnAceptar.TabIndex = 55
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.Text = "Guardar"
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(738, 3)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(118, 44)
        Me.BtnCancelar.TabIndex = 54
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(460, 500)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 16)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "del proveedor"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BtnCortarImagen
        '
        Me.BtnCortarImagen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCortarImagen.FlatAppearance.BorderSize = 0
        Me.BtnCortarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCortarImagen.Image = CType(resources.GetObject("BtnCortarImagen.Image"), System.Drawing.Image)
        Me.BtnCortarImagen.Location = New System.Drawing.Point(802, 34)
        Me.BtnCortarImagen.Name = "BtnCortarImagen"
        Me.BtnCortarImagen.Size = New System.Drawing.Size(30, 25)
        Me.BtnCortarImagen.TabIndex = 86
        Me.BtnCortarImagen.TabStop = False
        Me.BtnCortarImagen.UseVisualStyleBackColor = False
        Me.BtnCortarImagen.Visible = False
        '
        'BtnPegar
        '
        Me.BtnPegar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnPegar.FlatAppearance.BorderSize = 0
        Me.BtnPegar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPegar.Image = CType(resources.GetObject("BtnPegar.Image"), System.Drawing.Image)
        Me.BtnPegar.Location = New System.Drawing.Point(837, 34)
        Me.BtnPegar.Name = "BtnPegar"
        Me.BtnPegar.Size = New System.Drawing.Size(30, 25)
        Me.BtnPegar.TabIndex = 85
        Me.BtnPegar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnPegar, "Pegar imagen desde el portapapeles")
        Me.BtnPegar.UseVisualStyleBackColor = False
        '
        'BtnEliminarImagen
        '
        Me.BtnEliminarImagen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEliminarImagen.FlatAppearance.BorderSize = 0
        Me.BtnEliminarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminarImagen.Image = CType(resources.GetObject("BtnEliminarImagen.Image"), System.Drawing.Image)
        Me.BtnEliminarImagen.Location = New System.Drawing.Point(907, 34)
        Me.BtnEliminarImagen.Name = "BtnEliminarImagen"
        Me.BtnEliminarImagen.Size = New System.Drawing.Size(30, 25)
        Me.BtnEliminarImagen.TabIndex = 87
        Me.BtnEliminarImagen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnEliminarImagen, " Quitar imagen")
        Me.BtnEliminarImagen.UseVisualStyleBackColor = False
        '
        'CheControlStock
        '
        Me.CheControlStock.AutoSize = True
        Me.CheControlStock.Location = New System.Drawing.Point(19, 241)
        Me.CheControlStock.Name = "CheControlStock"
        Me.CheControlStock.Size = New System.Drawing.Size(224, 20)
        Me.CheControlStock.TabIndex = 911
        Me.CheControlStock.TabStop = False
        Me.CheControlStock.Text = "Controlar el stock de este artículo"
        Me.CheControlStock.UseVisualStyleBackColor = True
        '
        'TexCantMinima
        '
        Me.TexCantMinima.Location = New System.Drawing.Point(400, 240)
        Me.TexCantMinima.MaxLength = 3
        Me.TexCantMinima.Name = "TexCantMinima"
        Me.TexCantMinima.Size = New System.Drawing.Size(48, 22)
        Me.TexCantMinima.TabIndex = 12
        Me.TexCantMinima.TabStop = False
        Me.TexCantMinima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabCantidadmin
        '
        Me.LabCantidadmin.AutoSize = True
        Me.LabCantidadmin.Location = New System.Drawing.Point(251, 243)
        Me.LabCantidadmin.Name = "LabCantidadmin"
        Me.LabCantidadmin.Size = New System.Drawing.Size(143, 16)
        Me.LabCantidadmin.TabIndex = 91
        Me.LabCantidadmin.Text = "Avisar cuando queden"
        '
        'DTPfechaC
        '
        Me.DTPfechaC.CustomFormat = "dd/MM/yyyy"
        Me.DTPfechaC.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPfechaC.Location = New System.Drawing.Point(326, 365)
        Me.DTPfechaC.MinDate = New Date(2009, 7, 1, 0, 0, 0, 0)
        Me.DTPfechaC.Name = "DTPfechaC"
        Me.DTPfechaC.Size = New System.Drawing.Size(115, 22)
        Me.DTPfechaC.TabIndex = 15
        Me.DTPfechaC.Value = New Date(2009, 7, 1, 0, 0, 0, 0)
        '
        'LabfechaC
        '
        Me.LabfechaC.AutoSize = True
        Me.LabfechaC.Location = New System.Drawing.Point(251, 369)
        Me.LabfechaC.Name = "LabfechaC"
        Me.LabfechaC.Size = New System.Drawing.Size(74, 16)
        Me.LabfechaC.TabIndex = 94
        Me.LabfechaC.Text = "Caducidad"
        '
        'BtnTamaño
        '
        Me.BtnTamaño.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTamaño.FlatAppearance.BorderSize = 0
        Me.BtnTamaño.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTamaño.Image = CType(resources.GetObject("BtnTamaño.Image"), System.Drawing.Image)
        Me.BtnTamaño.Location = New System.Drawing.Point(942, 34)
        Me.BtnTamaño.Name = "BtnTamaño"
        Me.BtnTamaño.Size = New System.Drawing.Size(30, 25)
        Me.BtnTamaño.TabIndex = 96
        Me.BtnTamaño.TabStop = False
        Me.BtnTamaño.Text = "0"
        Me.ToolTip1.SetToolTip(Me.BtnTamaño, "Zoom imagen")
        Me.BtnTamaño.UseVisualStyleBackColor = False
        '
        'BtnCodigo
        '
        Me.BtnCodigo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCodigo.FlatAppearance.BorderSize = 0
        Me.BtnCodigo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCodigo.Location = New System.Drawing.Point(268, 33)
        Me.BtnCodigo.Name = "BtnCodigo"
        Me.BtnCodigo.Size = New System.Drawing.Size(30, 25)
        Me.BtnCodigo.TabIndex = 0
        Me.BtnCodigo.TabStop = False
        Me.BtnCodigo.Text = "A"
        Me.ToolTip1.SetToolTip(Me.BtnCodigo, "Auto generador de código")
        Me.BtnCodigo.UseVisualStyleBackColor = False
        '
        'LabObsoleto
        '
        Me.LabObsoleto.AutoSize = True
        Me.LabObsoleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabObsoleto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabObsoleto.Location = New System.Drawing.Point(295, 280)
        Me.LabObsoleto.Name = "LabObsoleto"
        Me.LabObsoleto.Size = New System.Drawing.Size(511, 42)
        Me.LabObsoleto.TabIndex = 97
        Me.LabObsoleto.Text = "ARTICULO DADO DE BAJA"
        Me.LabObsoleto.Visible = False
        '
        'TexCantidad
        '
        Me.TexCantidad.BackColor = System.Drawing.Color.GreenYellow
        Me.TexCantidad.Location = New System.Drawing.Point(551, 240)
        Me.TexCantidad.MaxLength = 6
        Me.TexCantidad.Name = "TexCantidad"
        Me.TexCantidad.Size = New System.Drawing.Size(64, 22)
        Me.TexCantidad.TabIndex = 11
        Me.TexCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabExistencias
        '
        Me.LabExistencias.AutoSize = True
        Me.LabExistencias.Location = New System.Drawing.Point(466, 243)
        Me.LabExistencias.Name = "LabExistencias"
        Me.LabExistencias.Size = New System.Drawing.Size(79, 16)
        Me.LabExistencias.TabIndex = 1001
        Me.LabExistencias.Text = "Existencias:"
        '
        'CmbAlmacen
        '
        Me.CmbAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAlmacen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbAlmacen.FormattingEnabled = True
        Me.CmbAlmacen.Location = New System.Drawing.Point(372, 33)
        Me.CmbAlmacen.Name = "CmbAlmacen"
        Me.CmbAlmacen.Size = New System.Drawing.Size(163, 24)
        Me.CmbAlmacen.TabIndex = 1
        Me.CmbAlmacen.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(311, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 16)
        Me.Label20.TabIndex = 1003
        Me.Label20.Text = "Almacén"
        '
        'PicEnBlanco
        '
        Me.PicEnBlanco.Image = CType(resources.GetObject("PicEnBlanco.Image"), System.Drawing.Image)
        Me.PicEnBlanco.Location = New System.Drawing.Point(463, 382)
        Me.PicEnBlanco.Name = "PicEnBlanco"
        Me.PicEnBlanco.Size = New System.Drawing.Size(201, 217)
        Me.PicEnBlanco.TabIndex = 1073
        Me.PicEnBlanco.TabStop = False
        Me.PicEnBlanco.Visible = False
        '
        'LabImagen
        '
        Me.LabImagen.AutoSize = True
        Me.LabImagen.Location = New System.Drawing.Point(19, 14)
        Me.LabImagen.Name = "LabImagen"
        Me.LabImagen.Size = New System.Drawing.Size(84, 16)
        Me.LabImagen.TabIndex = 1077
        Me.LabImagen.Text = "Ruta Imagen"
        Me.LabImagen.Visible = False
        '
        'ContextMenuStripImagen
        '
        Me.ContextMenuStripImagen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PegarImagenToolStripMenuItem, Me.ToolStripSeparator1, Me.LocalizarImagenToolStripMenuItem, Me.ToolStripSeparator2, Me.EliminarImagenToolStripMenuItem, Me.ToolStripSeparator3, Me.ZoomImagenToolStripMenuItem, Me.ToolStripSeparator4, Me.MostrarRutaImagenToolStripMenuItem})
        Me.ContextMenuStripImagen.Name = "ContextMenuStripImagen"
        Me.ContextMenuStripImagen.Size = New System.Drawing.Size(265, 138)
        '
        'PegarImagenToolStripMenuItem
        '
        Me.PegarImagenToolStripMenuItem.Name = "PegarImagenToolStripMenuItem"
        Me.PegarImagenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.PegarImagenToolStripMenuItem.Text = "Pegar imagen desde el portapapeles"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(261, 6)
        '
        'LocalizarImagenToolStripMenuItem
        '
        Me.LocalizarImagenToolStripMenuItem.Name = "LocalizarImagenToolStripMenuItem"
        Me.LocalizarImagenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.LocalizarImagenToolStripMenuItem.Text = "Pegar imagen desde el disco duro"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(261, 6)
        '
        'EliminarImagenToolStripMenuItem
        '
        Me.EliminarImagenToolStripMenuItem.Name = "EliminarImagenToolStripMenuItem"
        Me.EliminarImagenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EliminarImagenToolStripMenuItem.Text = "Eliminar imagen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(261, 6)
        '
        'ZoomImagenToolStripMenuItem
        '
        Me.ZoomImagenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnoToolStripMenuItem, Me.CuatroToolStripMenuItem, Me.TresToolStripMenuItem, Me.CeroToolStripMenuItem, Me.DosToolStripMenuItem})
        Me.ZoomImagenToolStripMenuItem.Name = "ZoomImagenToolStripMenuItem"
        Me.ZoomImagenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ZoomImagenToolStripMenuItem.Text = "Zoom imagen"
        '
        'UnoToolStripMenuItem
        '
        Me.UnoToolStripMenuItem.Name = "UnoToolStripMenuItem"
        Me.UnoToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.UnoToolStripMenuItem.Text = "Adaptada al contenedor (ambos lados)"
        '
        'CuatroToolStripMenuItem
        '
        Me.CuatroToolStripMenuItem.Name = "CuatroToolStripMenuItem"
        Me.CuatroToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.CuatroToolStripMenuItem.Text = "Adaptada al contenedor (solo 1  lado)"
        '
        'TresToolStripMenuItem
        '
        Me.TresToolStripMenuItem.Name = "TresToolStripMenuItem"
        Me.TresToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.TresToolStripMenuItem.Text = "Tamaño real dentro del contenedor centrado"
        '
        'CeroToolStripMenuItem
        '
        Me.CeroToolStripMenuItem.Name = "CeroToolStripMenuItem"
        Me.CeroToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.CeroToolStripMenuItem.Text = "Tamaño real dentro del contenedo esquina superior"
        '
        'DosToolStripMenuItem
        '
        Me.DosToolStripMenuItem.Name = "DosToolStripMenuItem"
        Me.DosToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.DosToolStripMenuItem.Text = "Tamaño real (fuera del contenedor)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(261, 6)
        '
        'MostrarRutaImagenToolStripMenuItem
        '
        Me.MostrarRutaImagenToolStripMenuItem.Name = "MostrarRutaImagenToolStripMenuItem"
        Me.MostrarRutaImagenToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.MostrarRutaImagenToolStripMenuItem.Text = "Mostrar ruta imagen"
        '
        'LabPCconIGICdesc
        '
        Me.LabPCconIGICdesc.AutoSize = True
        Me.LabPCconIGICdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPCconIGICdesc.Location = New System.Drawing.Point(350, 134)
        Me.LabPCconIGICdesc.Name = "LabPCconIGICdesc"
        Me.LabPCconIGICdesc.Size = New System.Drawing.Size(92, 16)
        Me.LabPCconIGICdesc.TabIndex = 1079
        Me.LabPCconIGICdesc.Text = "P. Costo Total"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(363, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 1078
        Me.Label1.Text = "P.V.P. Total"
        '
        'TexPVPconIGIC
        '
        Me.TexPVPconIGIC.Location = New System.Drawing.Point(445, 103)
        Me.TexPVPconIGIC.MaxLength = 10
        Me.TexPVPconIGIC.Name = "TexPVPconIGIC"
        Me.TexPVPconIGIC.Size = New System.Drawing.Size(100, 22)
        Me.TexPVPconIGIC.TabIndex = 5
        Me.TexPVPconIGIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TexPCconIGIC
        '
        Me.TexPCconIGIC.Location = New System.Drawing.Point(445, 131)
        Me.TexPCconIGIC.MaxLength = 10
        Me.TexPCconIGIC.Name = "TexPCconIGIC"
        Me.TexPCconIGIC.Size = New System.Drawing.Size(100, 22)
        Me.TexPCconIGIC.TabIndex = 8
        Me.TexPCconIGIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabIGICincluido
        '
        Me.LabIGICincluido.AutoSize = True
        Me.LabIGICincluido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabIGICincluido.ForeColor = System.Drawing.Color.DimGray
        Me.LabIGICincluido.Location = New System.Drawing.Point(164, 289)
        Me.LabIGICincluido.Name = "LabIGICincluido"
        Me.LabIGICincluido.Size = New System.Drawing.Size(125, 13)
        Me.LabIGICincluido.TabIndex = 1084
        Me.LabIGICincluido.Text = "IGIC incluido en el precio"
        '
        'TexPVP1
        '
        Me.TexPVP1.Location = New System.Drawing.Point(106, 161)
        Me.TexPVP1.MaxLength = 10
        Me.TexPVP1.Name = "TexPVP1"
        Me.TexPVP1.Size = New System.Drawing.Size(100, 22)
        Me.TexPVP1.TabIndex = 1085
        Me.TexPVP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(49, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 16)
        Me.Label7.TabIndex = 1086
        Me.Label7.Text = "P.V.P.1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(215, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 16)
        Me.Label8.TabIndex = 1088
        Me.Label8.Text = "P.V.P.2"
        '
        'TexPVP2
        '
        Me.TexPVP2.Location = New System.Drawing.Point(272, 161)
        Me.TexPVP2.MaxLength = 10
        Me.TexPVP2.Name = "TexPVP2"
        Me.TexPVP2.Size = New System.Drawing.Size(100, 22)
        Me.TexPVP2.TabIndex = 1086
        Me.TexPVP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(378, 164)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 16)
        Me.Label13.TabIndex = 1090
        Me.Label13.Text = "P.V.P.3"
        '
        'TexPVP3
        '
        Me.TexPVP3.Location = New System.Drawing.Point(435, 161)
        Me.TexPVP3.MaxLength = 10
        Me.TexPVP3.Name = "TexPVP3"
        Me.TexPVP3.Size = New System.Drawing.Size(100, 22)
        Me.TexPVP3.TabIndex = 1087
        Me.TexPVP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmArticulosEdicion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.YellowGreen
        Me.ClientSize = New System.Drawing.Size(980, 659)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TexPVP3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TexPVP2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TexPVP1)
        Me.Controls.Add(Me.LabIGICincluido)
        Me.Controls.Add(Me.TexPCconIGIC)
        Me.Controls.Add(Me.TexPVPconIGIC)
        Me.Controls.Add(Me.TexIGIC)
        Me.Controls.Add(Me.LabPCconIGICdesc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabImagen)
        Me.Controls.Add(Me.BtnCodigo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CmbAlmacen)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TexPVP)
        Me.Controls.Add(Me.LabObsoleto)
        Me.Controls.Add(Me.TexPC)
        Me.Controls.Add(Me.BtnTamaño)
        Me.Controls.Add(Me.LabExistencias)
        Me.Controls.Add(Me.TexCantidad)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TexIGICcompra)
        Me.Controls.Add(Me.LabPCdesc)
        Me.Controls.Add(Me.LabfechaC)
        Me.Controls.Add(Me.LabBeneficioTanto)
        Me.Controls.Add(Me.DTPfechaC)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.BtnEliminarImagen)
        Me.Controls.Add(Me.BtnCortarImagen)
        Me.Controls.Add(Me.BtnPegar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CheControlStock)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LabCantidadmin)
        Me.Controls.Add(Me.BtnImagen)
        Me.Controls.Add(Me.TexCantMinima)
        Me.Controls.Add(Me.BtnDescripcion)
        Me.Controls.Add(Me.GroupCB)
        Me.Controls.Add(Me.BtnUbicacion)
        Me.Controls.Add(Me.BtnFamilia)
        Me.Controls.Add(Me.BtnSubFamilia)
        Me.Controls.Add(Me.BtnMarca)
        Me.Controls.Add(Me.BtnHttp)
        Me.Controls.Add(Me.BtnProveedores)
        Me.Controls.Add(Me.PicImagen)
        Me.Controls.Add(Me.LabId_articulo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LabProveedor)
        Me.Controls.Add(Me.LabID_Cuenta)
        Me.Controls.Add(Me.TexImagen)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabMarca)
        Me.Controls.Add(Me.TexSimilares)
        Me.Controls.Add(Me.TexCodArtPro)
        Me.Controls.Add(Me.TexHttp)
        Me.Controls.Add(Me.TexMarca)
        Me.Controls.Add(Me.TexDetalles)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TexUbicacion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TexDescripcion)
        Me.Controls.Add(Me.TexSubFamilia)
        Me.Controls.Add(Me.TexFamilia)
        Me.Controls.Add(Me.TexCodArt)
        Me.Controls.Add(Me.CheObsoleto)
        Me.Controls.Add(Me.LabCodArtTitulo)
        Me.Controls.Add(Me.PicEnBlanco)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MaximizeBox = False
        Me.Name = "FrmArticulosEdicion"
        Me.Tag = "0"
        Me.Text = "Edición de artículos"
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupCB.ResumeLayout(False)
        Me.GroupCB.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicEnBlanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripImagen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
