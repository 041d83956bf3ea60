<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImagenes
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImagenes))
        Me.PanNuevo = New System.Windows.Forms.Panel()
        Me.BtnRightPanHo = New System.Windows.Forms.Button()
        Me.PanFondoHor = New System.Windows.Forms.Panel()
        Me.PanFotosHor = New System.Windows.Forms.Panel()
        Me.BtnLeftPanHor = New System.Windows.Forms.Button()
        Me.BtnAceptarNuevo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TexObservacionesInsert = New System.Windows.Forms.TextBox()
        Me.BtnCerrarPanNuevo = New System.Windows.Forms.Button()
        Me.BtnImagen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanExtendidas = New System.Windows.Forms.Panel()
        Me.LabTabla = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnAceptarExtendidas = New System.Windows.Forms.Button()
        Me.TexObservacionesEdit = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabHoraCaptura = New System.Windows.Forms.Label()
        Me.LabFechaCaptura = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtncerrarExtendidas = New System.Windows.Forms.Button()
        Me.LabModelo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabMarca = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnEliminarImagen = New System.Windows.Forms.Button()
        Me.PicImagen = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PicEnBlanco = New System.Windows.Forms.PictureBox()
        Me.BtnFlechaDn = New System.Windows.Forms.Button()
        Me.PanFotosVer = New System.Windows.Forms.Panel()
        Me.PicFlechaRojaRespaldo = New System.Windows.Forms.PictureBox()
        Me.BtnFlechaUp = New System.Windows.Forms.Button()
        Me.PanUp = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnZoonMenos = New System.Windows.Forms.Button()
        Me.BtnZoomMas = New System.Windows.Forms.Button()
        Me.PicflechaFirst = New System.Windows.Forms.PictureBox()
        Me.PicFlechaLast = New System.Windows.Forms.PictureBox()
        Me.BtnNuevaImagen = New System.Windows.Forms.Button()
        Me.BtnMostrarOcultarPanFotos = New System.Windows.Forms.Button()
        Me.BtnCerrarFormulario = New System.Windows.Forms.Button()
        Me.PanDn = New System.Windows.Forms.Panel()
        Me.LabObservaciones = New System.Windows.Forms.Label()
        Me.LabFechaCap = New System.Windows.Forms.Label()
        Me.PanLeft = New System.Windows.Forms.Panel()
        Me.MenFlotanteImagen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomX2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomX2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenAsociarNuevaImagen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenDesasociarImagen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenPropiedadesExtendidas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanWait = New System.Windows.Forms.Panel()
        Me.LabWait = New System.Windows.Forms.Label()
        Me.PanMensaje = New System.Windows.Forms.Panel()
        Me.LabMensaje = New System.Windows.Forms.Label()
        Me.PanNuevo.SuspendLayout()
        Me.PanFondoHor.SuspendLayout()
        Me.PanExtendidas.SuspendLayout()
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEnBlanco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFlechaRojaRespaldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanUp.SuspendLayout()
        CType(Me.PicflechaFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFlechaLast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanDn.SuspendLayout()
        Me.PanLeft.SuspendLayout()
        Me.MenFlotanteImagen.SuspendLayout()
        Me.PanWait.SuspendLayout()
        Me.PanMensaje.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanNuevo
        '
        Me.PanNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanNuevo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanNuevo.Controls.Add(Me.BtnRightPanHo)
        Me.PanNuevo.Controls.Add(Me.PanFondoHor)
        Me.PanNuevo.Controls.Add(Me.BtnLeftPanHor)
        Me.PanNuevo.Controls.Add(Me.BtnAceptarNuevo)
        Me.PanNuevo.Controls.Add(Me.Label3)
        Me.PanNuevo.Controls.Add(Me.TexObservacionesInsert)
        Me.PanNuevo.Controls.Add(Me.BtnCerrarPanNuevo)
        Me.PanNuevo.Controls.Add(Me.BtnImagen)
        Me.PanNuevo.Controls.Add(Me.Label1)
        Me.PanNuevo.Location = New System.Drawing.Point(135, 40)
        Me.PanNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.PanNuevo.Name = "PanNuevo"
        Me.PanNuevo.Size = New System.Drawing.Size(600, 379)
        Me.PanNuevo.TabIndex = 0
        Me.PanNuevo.Visible = False
        '
        'BtnRightPanHo
        '
        Me.BtnRightPanHo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRightPanHo.FlatAppearance.BorderSize = 0
        Me.BtnRightPanHo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRightPanHo.Image = CType(resources.GetObject("BtnRightPanHo.Image"), System.Drawing.Image)
        Me.BtnRightPanHo.Location = New System.Drawing.Point(562, 161)
        Me.BtnRightPanHo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnRightPanHo.Name = "BtnRightPanHo"
        Me.BtnRightPanHo.Size = New System.Drawing.Size(32, 32)
        Me.BtnRightPanHo.TabIndex = 1095
        Me.BtnRightPanHo.TabStop = False
        Me.BtnRightPanHo.UseVisualStyleBackColor = False
        '
        'PanFondoHor
        '
        Me.PanFondoHor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanFondoHor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanFondoHor.Controls.Add(Me.PanFotosHor)
        Me.PanFondoHor.Location = New System.Drawing.Point(-1, 39)
        Me.PanFondoHor.Name = "PanFondoHor"
        Me.PanFondoHor.Size = New System.Drawing.Size(600, 114)
        Me.PanFondoHor.TabIndex = 1094
        '
        'PanFotosHor
        '
        Me.PanFotosHor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanFotosHor.BackColor = System.Drawing.Color.Gray
        Me.PanFotosHor.Location = New System.Drawing.Point(12, 7)
        Me.PanFotosHor.Name = "PanFotosHor"
        Me.PanFotosHor.Size = New System.Drawing.Size(148, 100)
        Me.PanFotosHor.TabIndex = 1091
        '
        'BtnLeftPanHor
        '
        Me.BtnLeftPanHor.FlatAppearance.BorderSize = 0
        Me.BtnLeftPanHor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLeftPanHor.Image = CType(resources.GetObject("BtnLeftPanHor.Image"), System.Drawing.Image)
        Me.BtnLeftPanHor.Location = New System.Drawing.Point(5, 157)
        Me.BtnLeftPanHor.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLeftPanHor.Name = "BtnLeftPanHor"
        Me.BtnLeftPanHor.Size = New System.Drawing.Size(32, 32)
        Me.BtnLeftPanHor.TabIndex = 1092
        Me.BtnLeftPanHor.UseVisualStyleBackColor = True
        '
        'BtnAceptarNuevo
        '
        Me.BtnAceptarNuevo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarNuevo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarNuevo.Image = CType(resources.GetObject("BtnAceptarNuevo.Image"), System.Drawing.Image)
        Me.BtnAceptarNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarNuevo.Location = New System.Drawing.Point(190, 312)
        Me.BtnAceptarNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarNuevo.Name = "BtnAceptarNuevo"
        Me.BtnAceptarNuevo.Size = New System.Drawing.Size(216, 61)
        Me.BtnAceptarNuevo.TabIndex = 1085
        Me.BtnAceptarNuevo.TabStop = False
        Me.BtnAceptarNuevo.Text = "Guardar"
        Me.BtnAceptarNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarNuevo.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 1084
        Me.Label3.Text = "Observaciones"
        '
        'TexObservacionesInsert
        '
        Me.TexObservacionesInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexObservacionesInsert.Location = New System.Drawing.Point(11, 219)
        Me.TexObservacionesInsert.Margin = New System.Windows.Forms.Padding(4)
        Me.TexObservacionesInsert.MaxLength = 255
        Me.TexObservacionesInsert.Multiline = True
        Me.TexObservacionesInsert.Name = "TexObservacionesInsert"
        Me.TexObservacionesInsert.Size = New System.Drawing.Size(575, 82)
        Me.TexObservacionesInsert.TabIndex = 1083
        '
        'BtnCerrarPanNuevo
        '
        Me.BtnCerrarPanNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrarPanNuevo.FlatAppearance.BorderSize = 0
        Me.BtnCerrarPanNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrarPanNuevo.Image = CType(resources.GetObject("BtnCerrarPanNuevo.Image"), System.Drawing.Image)
        Me.BtnCerrarPanNuevo.Location = New System.Drawing.Point(565, 0)
        Me.BtnCerrarPanNuevo.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCerrarPanNuevo.Name = "BtnCerrarPanNuevo"
        Me.BtnCerrarPanNuevo.Size = New System.Drawing.Size(32, 32)
        Me.BtnCerrarPanNuevo.TabIndex = 1079
        Me.BtnCerrarPanNuevo.UseVisualStyleBackColor = False
        '
        'BtnImagen
        '
        Me.BtnImagen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnImagen.FlatAppearance.BorderSize = 0
        Me.BtnImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImagen.Image = CType(resources.GetObject("BtnImagen.Image"), System.Drawing.Image)
        Me.BtnImagen.Location = New System.Drawing.Point(520, 0)
        Me.BtnImagen.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnImagen.Name = "BtnImagen"
        Me.BtnImagen.Size = New System.Drawing.Size(32, 32)
        Me.BtnImagen.TabIndex = 97
        Me.BtnImagen.TabStop = False
        Me.BtnImagen.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(237, 20)
        Me.Label1.TabIndex = 1080
        Me.Label1.Text = "Nueva asociación de imagen"
        '
        'PanExtendidas
        '
        Me.PanExtendidas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanExtendidas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanExtendidas.Controls.Add(Me.LabTabla)
        Me.PanExtendidas.Controls.Add(Me.Label2)
        Me.PanExtendidas.Controls.Add(Me.Label9)
        Me.PanExtendidas.Controls.Add(Me.BtnAceptarExtendidas)
        Me.PanExtendidas.Controls.Add(Me.TexObservacionesEdit)
        Me.PanExtendidas.Controls.Add(Me.Label11)
        Me.PanExtendidas.Controls.Add(Me.LabHoraCaptura)
        Me.PanExtendidas.Controls.Add(Me.LabFechaCaptura)
        Me.PanExtendidas.Controls.Add(Me.Label7)
        Me.PanExtendidas.Controls.Add(Me.Label6)
        Me.PanExtendidas.Controls.Add(Me.BtncerrarExtendidas)
        Me.PanExtendidas.Controls.Add(Me.LabModelo)
        Me.PanExtendidas.Controls.Add(Me.Label8)
        Me.PanExtendidas.Controls.Add(Me.LabMarca)
        Me.PanExtendidas.Controls.Add(Me.Label5)
        Me.PanExtendidas.Location = New System.Drawing.Point(968, 54)
        Me.PanExtendidas.Margin = New System.Windows.Forms.Padding(4)
        Me.PanExtendidas.Name = "PanExtendidas"
        Me.PanExtendidas.Size = New System.Drawing.Size(578, 368)
        Me.PanExtendidas.TabIndex = 1
        Me.PanExtendidas.Visible = False
        '
        'LabTabla
        '
        Me.LabTabla.AutoSize = True
        Me.LabTabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTabla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabTabla.Location = New System.Drawing.Point(115, 169)
        Me.LabTabla.Name = "LabTabla"
        Me.LabTabla.Size = New System.Drawing.Size(16, 16)
        Me.LabTabla.TabIndex = 1091
        Me.LabTabla.Text = "?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(32, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 1090
        Me.Label2.Text = "Asociada a"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(6, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 1089
        Me.Label9.Text = "Observaciones"
        '
        'BtnAceptarExtendidas
        '
        Me.BtnAceptarExtendidas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarExtendidas.FlatAppearance.BorderSize = 0
        Me.BtnAceptarExtendidas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarExtendidas.Image = CType(resources.GetObject("BtnAceptarExtendidas.Image"), System.Drawing.Image)
        Me.BtnAceptarExtendidas.Location = New System.Drawing.Point(7, 324)
        Me.BtnAceptarExtendidas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptarExtendidas.Name = "BtnAceptarExtendidas"
        Me.BtnAceptarExtendidas.Size = New System.Drawing.Size(554, 32)
        Me.BtnAceptarExtendidas.TabIndex = 1087
        Me.BtnAceptarExtendidas.TabStop = False
        Me.BtnAceptarExtendidas.UseVisualStyleBackColor = False
        '
        'TexObservacionesEdit
        '
        Me.TexObservacionesEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexObservacionesEdit.Location = New System.Drawing.Point(7, 247)
        Me.TexObservacionesEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.TexObservacionesEdit.MaxLength = 255
        Me.TexObservacionesEdit.Multiline = True
        Me.TexObservacionesEdit.Name = "TexObservacionesEdit"
        Me.TexObservacionesEdit.Size = New System.Drawing.Size(554, 68)
        Me.TexObservacionesEdit.TabIndex = 1086
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(23, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 16)
        Me.Label11.TabIndex = 1085
        Me.Label11.Text = "Hora captura"
        '
        'LabHoraCaptura
        '
        Me.LabHoraCaptura.AutoSize = True
        Me.LabHoraCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHoraCaptura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabHoraCaptura.Location = New System.Drawing.Point(115, 137)
        Me.LabHoraCaptura.Name = "LabHoraCaptura"
        Me.LabHoraCaptura.Size = New System.Drawing.Size(16, 16)
        Me.LabHoraCaptura.TabIndex = 1084
        Me.LabHoraCaptura.Text = "?"
        '
        'LabFechaCaptura
        '
        Me.LabFechaCaptura.AutoSize = True
        Me.LabFechaCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaCaptura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabFechaCaptura.Location = New System.Drawing.Point(115, 107)
        Me.LabFechaCaptura.Name = "LabFechaCaptura"
        Me.LabFechaCaptura.Size = New System.Drawing.Size(16, 16)
        Me.LabFechaCaptura.TabIndex = 1083
        Me.LabFechaCaptura.Text = "?"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(15, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 16)
        Me.Label7.TabIndex = 1082
        Me.Label7.Text = "Fecha captura"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 20)
        Me.Label6.TabIndex = 1081
        Me.Label6.Text = "Datos de la imagén"
        '
        'BtncerrarExtendidas
        '
        Me.BtncerrarExtendidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtncerrarExtendidas.FlatAppearance.BorderSize = 0
        Me.BtncerrarExtendidas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtncerrarExtendidas.Image = CType(resources.GetObject("BtncerrarExtendidas.Image"), System.Drawing.Image)
        Me.BtncerrarExtendidas.Location = New System.Drawing.Point(540, 5)
        Me.BtncerrarExtendidas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtncerrarExtendidas.Name = "BtncerrarExtendidas"
        Me.BtncerrarExtendidas.Size = New System.Drawing.Size(32, 32)
        Me.BtncerrarExtendidas.TabIndex = 1080
        Me.BtncerrarExtendidas.UseVisualStyleBackColor = False
        '
        'LabModelo
        '
        Me.LabModelo.AutoSize = True
        Me.LabModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabModelo.Location = New System.Drawing.Point(115, 77)
        Me.LabModelo.Name = "LabModelo"
        Me.LabModelo.Size = New System.Drawing.Size(16, 16)
        Me.LabModelo.TabIndex = 3
        Me.LabModelo.Text = "?"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(55, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Modelo"
        '
        'LabMarca
        '
        Me.LabMarca.AutoSize = True
        Me.LabMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMarca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabMarca.Location = New System.Drawing.Point(115, 47)
        Me.LabMarca.Name = "LabMarca"
        Me.LabMarca.Size = New System.Drawing.Size(16, 16)
        Me.LabMarca.TabIndex = 1
        Me.LabMarca.Text = "?"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(14, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Marca cámara"
        '
        'BtnEliminarImagen
        '
        Me.BtnEliminarImagen.FlatAppearance.BorderSize = 0
        Me.BtnEliminarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminarImagen.Image = CType(resources.GetObject("BtnEliminarImagen.Image"), System.Drawing.Image)
        Me.BtnEliminarImagen.Location = New System.Drawing.Point(141, 0)
        Me.BtnEliminarImagen.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEliminarImagen.Name = "BtnEliminarImagen"
        Me.BtnEliminarImagen.Size = New System.Drawing.Size(32, 32)
        Me.BtnEliminarImagen.TabIndex = 99
        Me.BtnEliminarImagen.TabStop = False
        Me.BtnEliminarImagen.UseVisualStyleBackColor = True
        '
        'PicImagen
        '
        Me.PicImagen.BackColor = System.Drawing.Color.Gray
        Me.PicImagen.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicImagen.Location = New System.Drawing.Point(153, 54)
        Me.PicImagen.Margin = New System.Windows.Forms.Padding(4)
        Me.PicImagen.Name = "PicImagen"
        Me.PicImagen.Size = New System.Drawing.Size(305, 180)
        Me.PicImagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicImagen.TabIndex = 101
        Me.PicImagen.TabStop = False
        Me.PicImagen.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Multiselect = True
        '
        'PicEnBlanco
        '
        Me.PicEnBlanco.Image = CType(resources.GetObject("PicEnBlanco.Image"), System.Drawing.Image)
        Me.PicEnBlanco.Location = New System.Drawing.Point(850, 129)
        Me.PicEnBlanco.Margin = New System.Windows.Forms.Padding(4)
        Me.PicEnBlanco.Name = "PicEnBlanco"
        Me.PicEnBlanco.Size = New System.Drawing.Size(227, 242)
        Me.PicEnBlanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicEnBlanco.TabIndex = 1074
        Me.PicEnBlanco.TabStop = False
        Me.PicEnBlanco.Visible = False
        '
        'BtnFlechaDn
        '
        Me.BtnFlechaDn.FlatAppearance.BorderSize = 0
        Me.BtnFlechaDn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFlechaDn.Image = CType(resources.GetObject("BtnFlechaDn.Image"), System.Drawing.Image)
        Me.BtnFlechaDn.Location = New System.Drawing.Point(0, 0)
        Me.BtnFlechaDn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFlechaDn.Name = "BtnFlechaDn"
        Me.BtnFlechaDn.Size = New System.Drawing.Size(32, 32)
        Me.BtnFlechaDn.TabIndex = 1077
        Me.BtnFlechaDn.UseVisualStyleBackColor = True
        '
        'PanFotosVer
        '
        Me.PanFotosVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanFotosVer.Location = New System.Drawing.Point(29, 123)
        Me.PanFotosVer.Margin = New System.Windows.Forms.Padding(4)
        Me.PanFotosVer.Name = "PanFotosVer"
        Me.PanFotosVer.Size = New System.Drawing.Size(140, 123)
        Me.PanFotosVer.TabIndex = 1077
        '
        'PicFlechaRojaRespaldo
        '
        Me.PicFlechaRojaRespaldo.Image = CType(resources.GetObject("PicFlechaRojaRespaldo.Image"), System.Drawing.Image)
        Me.PicFlechaRojaRespaldo.Location = New System.Drawing.Point(576, 32)
        Me.PicFlechaRojaRespaldo.Margin = New System.Windows.Forms.Padding(4)
        Me.PicFlechaRojaRespaldo.Name = "PicFlechaRojaRespaldo"
        Me.PicFlechaRojaRespaldo.Size = New System.Drawing.Size(32, 32)
        Me.PicFlechaRojaRespaldo.TabIndex = 1080
        Me.PicFlechaRojaRespaldo.TabStop = False
        '
        'BtnFlechaUp
        '
        Me.BtnFlechaUp.FlatAppearance.BorderSize = 0
        Me.BtnFlechaUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFlechaUp.Image = CType(resources.GetObject("BtnFlechaUp.Image"), System.Drawing.Image)
        Me.BtnFlechaUp.Location = New System.Drawing.Point(3, 0)
        Me.BtnFlechaUp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFlechaUp.Name = "BtnFlechaUp"
        Me.BtnFlechaUp.Size = New System.Drawing.Size(32, 32)
        Me.BtnFlechaUp.TabIndex = 1076
        Me.BtnFlechaUp.UseVisualStyleBackColor = True
        '
        'PanUp
        '
        Me.PanUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanUp.Controls.Add(Me.Button1)
        Me.PanUp.Controls.Add(Me.BtnZoonMenos)
        Me.PanUp.Controls.Add(Me.BtnZoomMas)
        Me.PanUp.Controls.Add(Me.PicflechaFirst)
        Me.PanUp.Controls.Add(Me.PicFlechaLast)
        Me.PanUp.Controls.Add(Me.BtnNuevaImagen)
        Me.PanUp.Controls.Add(Me.BtnMostrarOcultarPanFotos)
        Me.PanUp.Controls.Add(Me.BtnCerrarFormulario)
        Me.PanUp.Controls.Add(Me.BtnFlechaUp)
        Me.PanUp.Controls.Add(Me.BtnEliminarImagen)
        Me.PanUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanUp.Location = New System.Drawing.Point(0, 0)
        Me.PanUp.Margin = New System.Windows.Forms.Padding(4)
        Me.PanUp.Name = "PanUp"
        Me.PanUp.Size = New System.Drawing.Size(1112, 32)
        Me.PanUp.TabIndex = 1076
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(613, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1085
        Me.Button1.Text = "Espejo"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'BtnZoonMenos
        '
        Me.BtnZoonMenos.FlatAppearance.BorderSize = 0
        Me.BtnZoonMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZoonMenos.Image = CType(resources.GetObject("BtnZoonMenos.Image"), System.Drawing.Image)
        Me.BtnZoonMenos.Location = New System.Drawing.Point(233, 0)
        Me.BtnZoonMenos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnZoonMenos.Name = "BtnZoonMenos"
        Me.BtnZoonMenos.Size = New System.Drawing.Size(32, 32)
        Me.BtnZoonMenos.TabIndex = 1084
        Me.BtnZoonMenos.TabStop = False
        Me.BtnZoonMenos.UseVisualStyleBackColor = True
        '
        'BtnZoomMas
        '
        Me.BtnZoomMas.FlatAppearance.BorderSize = 0
        Me.BtnZoomMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnZoomMas.Image = CType(resources.GetObject("BtnZoomMas.Image"), System.Drawing.Image)
        Me.BtnZoomMas.Location = New System.Drawing.Point(187, 0)
        Me.BtnZoomMas.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnZoomMas.Name = "BtnZoomMas"
        Me.BtnZoomMas.Size = New System.Drawing.Size(32, 32)
        Me.BtnZoomMas.TabIndex = 1083
        Me.BtnZoomMas.TabStop = False
        Me.BtnZoomMas.UseVisualStyleBackColor = True
        '
        'PicflechaFirst
        '
        Me.PicflechaFirst.Image = CType(resources.GetObject("PicflechaFirst.Image"), System.Drawing.Image)
        Me.PicflechaFirst.Location = New System.Drawing.Point(548, 8)
        Me.PicflechaFirst.Name = "PicflechaFirst"
        Me.PicflechaFirst.Size = New System.Drawing.Size(32, 32)
        Me.PicflechaFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicflechaFirst.TabIndex = 1082
        Me.PicflechaFirst.TabStop = False
        Me.PicflechaFirst.Visible = False
        '
        'PicFlechaLast
        '
        Me.PicFlechaLast.Image = CType(resources.GetObject("PicFlechaLast.Image"), System.Drawing.Image)
        Me.PicFlechaLast.Location = New System.Drawing.Point(457, 8)
        Me.PicFlechaLast.Name = "PicFlechaLast"
        Me.PicFlechaLast.Size = New System.Drawing.Size(32, 32)
        Me.PicFlechaLast.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFlechaLast.TabIndex = 1081
        Me.PicFlechaLast.TabStop = False
        Me.PicFlechaLast.Visible = False
        '
        'BtnNuevaImagen
        '
        Me.BtnNuevaImagen.FlatAppearance.BorderSize = 0
        Me.BtnNuevaImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevaImagen.Image = CType(resources.GetObject("BtnNuevaImagen.Image"), System.Drawing.Image)
        Me.BtnNuevaImagen.Location = New System.Drawing.Point(95, 0)
        Me.BtnNuevaImagen.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnNuevaImagen.Name = "BtnNuevaImagen"
        Me.BtnNuevaImagen.Size = New System.Drawing.Size(32, 32)
        Me.BtnNuevaImagen.TabIndex = 1080
        Me.BtnNuevaImagen.TabStop = False
        Me.BtnNuevaImagen.UseVisualStyleBackColor = True
        '
        'BtnMostrarOcultarPanFotos
        '
        Me.BtnMostrarOcultarPanFotos.FlatAppearance.BorderSize = 0
        Me.BtnMostrarOcultarPanFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMostrarOcultarPanFotos.Image = CType(resources.GetObject("BtnMostrarOcultarPanFotos.Image"), System.Drawing.Image)
        Me.BtnMostrarOcultarPanFotos.Location = New System.Drawing.Point(49, 0)
        Me.BtnMostrarOcultarPanFotos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMostrarOcultarPanFotos.Name = "BtnMostrarOcultarPanFotos"
        Me.BtnMostrarOcultarPanFotos.Size = New System.Drawing.Size(32, 32)
        Me.BtnMostrarOcultarPanFotos.TabIndex = 1079
        Me.BtnMostrarOcultarPanFotos.UseVisualStyleBackColor = True
        '
        'BtnCerrarFormulario
        '
        Me.BtnCerrarFormulario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCerrarFormulario.FlatAppearance.BorderSize = 0
        Me.BtnCerrarFormulario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrarFormulario.Image = CType(resources.GetObject("BtnCerrarFormulario.Image"), System.Drawing.Image)
        Me.BtnCerrarFormulario.Location = New System.Drawing.Point(1077, 0)
        Me.BtnCerrarFormulario.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCerrarFormulario.Name = "BtnCerrarFormulario"
        Me.BtnCerrarFormulario.Size = New System.Drawing.Size(32, 32)
        Me.BtnCerrarFormulario.TabIndex = 1078
        Me.BtnCerrarFormulario.UseVisualStyleBackColor = False
        '
        'PanDn
        '
        Me.PanDn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanDn.Controls.Add(Me.LabObservaciones)
        Me.PanDn.Controls.Add(Me.BtnFlechaDn)
        Me.PanDn.Controls.Add(Me.LabFechaCap)
        Me.PanDn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanDn.Location = New System.Drawing.Point(0, 446)
        Me.PanDn.Margin = New System.Windows.Forms.Padding(4)
        Me.PanDn.Name = "PanDn"
        Me.PanDn.Size = New System.Drawing.Size(1112, 32)
        Me.PanDn.TabIndex = 1078
        '
        'LabObservaciones
        '
        Me.LabObservaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabObservaciones.AutoSize = True
        Me.LabObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabObservaciones.Location = New System.Drawing.Point(182, 8)
        Me.LabObservaciones.Name = "LabObservaciones"
        Me.LabObservaciones.Size = New System.Drawing.Size(113, 16)
        Me.LabObservaciones.TabIndex = 1
        Me.LabObservaciones.Text = "Observaciones"
        '
        'LabFechaCap
        '
        Me.LabFechaCap.AutoSize = True
        Me.LabFechaCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaCap.Location = New System.Drawing.Point(88, 8)
        Me.LabFechaCap.Name = "LabFechaCap"
        Me.LabFechaCap.Size = New System.Drawing.Size(82, 16)
        Me.LabFechaCap.TabIndex = 0
        Me.LabFechaCap.Text = "01/02/2003"
        '
        'PanLeft
        '
        Me.PanLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanLeft.Controls.Add(Me.PanFotosVer)
        Me.PanLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanLeft.Location = New System.Drawing.Point(0, 32)
        Me.PanLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.PanLeft.Name = "PanLeft"
        Me.PanLeft.Size = New System.Drawing.Size(124, 414)
        Me.PanLeft.TabIndex = 1079
        Me.PanLeft.Visible = False
        '
        'MenFlotanteImagen
        '
        Me.MenFlotanteImagen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomX2ToolStripMenuItem, Me.ZoomX2ToolStripMenuItem1, Me.ToolStripSeparator2, Me.MenAsociarNuevaImagen, Me.MenDesasociarImagen, Me.ToolStripSeparator1, Me.MenPropiedadesExtendidas})
        Me.MenFlotanteImagen.Name = "MenuImagen"
        Me.MenFlotanteImagen.Size = New System.Drawing.Size(192, 126)
        '
        'ZoomX2ToolStripMenuItem
        '
        Me.ZoomX2ToolStripMenuItem.Image = CType(resources.GetObject("ZoomX2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomX2ToolStripMenuItem.Name = "ZoomX2ToolStripMenuItem"
        Me.ZoomX2ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ZoomX2ToolStripMenuItem.Text = "Zoom +X2"
        '
        'ZoomX2ToolStripMenuItem1
        '
        Me.ZoomX2ToolStripMenuItem1.Image = CType(resources.GetObject("ZoomX2ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ZoomX2ToolStripMenuItem1.Name = "ZoomX2ToolStripMenuItem1"
        Me.ZoomX2ToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.ZoomX2ToolStripMenuItem1.Text = "Zoom -X2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(188, 6)
        '
        'MenAsociarNuevaImagen
        '
        Me.MenAsociarNuevaImagen.Image = CType(resources.GetObject("MenAsociarNuevaImagen.Image"), System.Drawing.Image)
        Me.MenAsociarNuevaImagen.Name = "MenAsociarNuevaImagen"
        Me.MenAsociarNuevaImagen.Size = New System.Drawing.Size(191, 22)
        Me.MenAsociarNuevaImagen.Text = "Asociar nueva imagen"
        '
        'MenDesasociarImagen
        '
        Me.MenDesasociarImagen.Image = CType(resources.GetObject("MenDesasociarImagen.Image"), System.Drawing.Image)
        Me.MenDesasociarImagen.Name = "MenDesasociarImagen"
        Me.MenDesasociarImagen.Size = New System.Drawing.Size(191, 22)
        Me.MenDesasociarImagen.Text = "Desasociar imagen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'MenPropiedadesExtendidas
        '
        Me.MenPropiedadesExtendidas.Image = CType(resources.GetObject("MenPropiedadesExtendidas.Image"), System.Drawing.Image)
        Me.MenPropiedadesExtendidas.Name = "MenPropiedadesExtendidas"
        Me.MenPropiedadesExtendidas.Size = New System.Drawing.Size(191, 22)
        Me.MenPropiedadesExtendidas.Text = "Datos de la imagen"
        '
        'PanWait
        '
        Me.PanWait.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanWait.Controls.Add(Me.LabWait)
        Me.PanWait.Location = New System.Drawing.Point(479, 183)
        Me.PanWait.Name = "PanWait"
        Me.PanWait.Size = New System.Drawing.Size(392, 99)
        Me.PanWait.TabIndex = 1093
        Me.PanWait.Visible = False
        '
        'LabWait
        '
        Me.LabWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWait.Location = New System.Drawing.Point(14, 40)
        Me.LabWait.Name = "LabWait"
        Me.LabWait.Size = New System.Drawing.Size(365, 20)
        Me.LabWait.TabIndex = 0
        Me.LabWait.Text = "Un momento..."
        Me.LabWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanMensaje
        '
        Me.PanMensaje.Controls.Add(Me.LabMensaje)
        Me.PanMensaje.Location = New System.Drawing.Point(140, 294)
        Me.PanMensaje.Name = "PanMensaje"
        Me.PanMensaje.Size = New System.Drawing.Size(330, 51)
        Me.PanMensaje.TabIndex = 1094
        Me.PanMensaje.Visible = False
        '
        'LabMensaje
        '
        Me.LabMensaje.AutoSize = True
        Me.LabMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMensaje.ForeColor = System.Drawing.Color.Teal
        Me.LabMensaje.Location = New System.Drawing.Point(106, 17)
        Me.LabMensaje.Name = "LabMensaje"
        Me.LabMensaje.Size = New System.Drawing.Size(126, 20)
        Me.LabMensaje.TabIndex = 0
        Me.LabMensaje.Text = "Un momento..."
        '
        'FrmImagenes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1112, 478)
        Me.Controls.Add(Me.PanMensaje)
        Me.Controls.Add(Me.PanExtendidas)
        Me.Controls.Add(Me.PicFlechaRojaRespaldo)
        Me.Controls.Add(Me.PanLeft)
        Me.Controls.Add(Me.PanNuevo)
        Me.Controls.Add(Me.PanWait)
        Me.Controls.Add(Me.PicEnBlanco)
        Me.Controls.Add(Me.PanDn)
        Me.Controls.Add(Me.PanUp)
        Me.Controls.Add(Me.PicImagen)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmImagenes"
        Me.Text = "FrmImagenes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanNuevo.ResumeLayout(False)
        Me.PanNuevo.PerformLayout()
        Me.PanFondoHor.ResumeLayout(False)
        Me.PanExtendidas.ResumeLayout(False)
        Me.PanExtendidas.PerformLayout()
        CType(Me.PicImagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEnBlanco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFlechaRojaRespaldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanUp.ResumeLayout(False)
        Me.PanUp.PerformLayout()
        CType(Me.PicflechaFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFlechaLast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanDn.ResumeLayout(False)
        Me.PanDn.PerformLayout()
        Me.PanLeft.ResumeLayout(False)
        Me.MenFlotanteImagen.ResumeLayout(False)
        Me.PanWait.ResumeLayout(False)
        Me.PanMensaje.ResumeLayout(False)
        Me.PanMensaje.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanNuevo As System.Windows.Forms.Panel
    Friend WithEvents PanExtendidas As System.Windows.Forms.Panel
    Friend WithEvents BtnEliminarImagen As System.Windows.Forms.Button
    Friend WithEvents BtnImagen As System.Windows.Forms.Button
    Friend WithEvents PicImagen As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PicEnBlanco As System.Windows.Forms.PictureBox
    Friend WithEvents PanFotosVer As System.Windows.Forms.Panel
    Friend WithEvents BtnFlechaUp As System.Windows.Forms.Button
    Friend WithEvents BtnFlechaDn As System.Windows.Forms.Button
    Friend WithEvents PanUp As System.Windows.Forms.Panel
    Friend WithEvents PanDn As System.Windows.Forms.Panel
    Friend WithEvents PanLeft As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrarFormulario As System.Windows.Forms.Button
    Friend WithEvents PicFlechaRojaRespaldo As System.Windows.Forms.PictureBox
    Friend WithEvents MenFlotanteImagen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenPropiedadesExtendidas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomX2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomX2ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnMostrarOcultarPanFotos As System.Windows.Forms.Button
    Friend WithEvents BtnNuevaImagen As System.Windows.Forms.Button
    Friend WithEvents BtnCerrarPanNuevo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TexObservacionesInsert As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptarNuevo As System.Windows.Forms.Button
    Friend WithEvents LabObservaciones As System.Windows.Forms.Label
    Friend WithEvents LabFechaCap As System.Windows.Forms.Label
    Friend WithEvents PicflechaFirst As System.Windows.Forms.PictureBox
    Friend WithEvents PicFlechaLast As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtncerrarExtendidas As System.Windows.Forms.Button
    Friend WithEvents LabModelo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabMarca As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabHoraCaptura As System.Windows.Forms.Label
    Friend WithEvents LabFechaCaptura As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnAceptarExtendidas As System.Windows.Forms.Button
    Friend WithEvents TexObservacionesEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanWait As System.Windows.Forms.Panel
    Friend WithEvents LabWait As System.Windows.Forms.Label
    Friend WithEvents PanFotosHor As System.Windows.Forms.Panel
    Friend WithEvents MenDesasociarImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenAsociarNuevaImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnZoonMenos As System.Windows.Forms.Button
    Friend WithEvents BtnZoomMas As System.Windows.Forms.Button
    Friend WithEvents BtnLeftPanHor As System.Windows.Forms.Button
    Friend WithEvents PanFondoHor As System.Windows.Forms.Panel
    Friend WithEvents BtnRightPanHo As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PanMensaje As System.Windows.Forms.Panel
    Friend WithEvents LabMensaje As System.Windows.Forms.Label
    Friend WithEvents LabTabla As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
