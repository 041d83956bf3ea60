<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVistaV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVistaV))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanDatos = New System.Windows.Forms.Panel()
        Me.PanTop = New System.Windows.Forms.Panel()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.PanDown = New System.Windows.Forms.Panel()
        Me.BtnTecladoQ = New System.Windows.Forms.Button()
        Me.PanBotonesMov = New System.Windows.Forms.Panel()
        Me.BtnSiguiente = New System.Windows.Forms.Button()
        Me.LabPos = New System.Windows.Forms.Label()
        Me.BtnUltimo = New System.Windows.Forms.Button()
        Me.BtnPrevio = New System.Windows.Forms.Button()
        Me.BtnAñadir = New System.Windows.Forms.Button()
        Me.BtnPrimero = New System.Windows.Forms.Button()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnAceptarSolo = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.PanRight = New System.Windows.Forms.Panel()
        Me.BtnRefrescar = New System.Windows.Forms.Button()
        Me.BtnLista = New System.Windows.Forms.Button()
        Me.BtnHoy = New System.Windows.Forms.Button()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.PanMaxi = New System.Windows.Forms.Panel()
        Me.BtnAceptarMaxi = New System.Windows.Forms.Button()
        Me.TexMaxi = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.PanTop.SuspendLayout()
        Me.PanDown.SuspendLayout()
        Me.PanBotonesMov.SuspendLayout()
        Me.PanRight.SuspendLayout()
        Me.PanMaxi.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.SalvarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(727, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.NuevoToolStripMenuItem.Text = "Nuevo"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'PanDatos
        '
        Me.PanDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanDatos.Location = New System.Drawing.Point(4, 94)
        Me.PanDatos.Name = "PanDatos"
        Me.PanDatos.Size = New System.Drawing.Size(674, 100)
        Me.PanDatos.TabIndex = 16
        '
        'PanTop
        '
        Me.PanTop.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanTop.Controls.Add(Me.LabMsg)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Location = New System.Drawing.Point(0, 24)
        Me.PanTop.Name = "PanTop"
        Me.PanTop.Size = New System.Drawing.Size(727, 50)
        Me.PanTop.TabIndex = 17
        '
        'LabMsg
        '
        Me.LabMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.Black
        Me.LabMsg.Location = New System.Drawing.Point(0, 31)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(727, 19)
        Me.LabMsg.TabIndex = 16
        Me.LabMsg.Text = "Mensaje"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanDown
        '
        Me.PanDown.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanDown.Controls.Add(Me.BtnTecladoQ)
        Me.PanDown.Controls.Add(Me.PanBotonesMov)
        Me.PanDown.Controls.Add(Me.BtnNuevo)
        Me.PanDown.Controls.Add(Me.BtnAceptarSolo)
        Me.PanDown.Controls.Add(Me.BtnCancelar)
        Me.PanDown.Controls.Add(Me.BtnAceptar)
        Me.PanDown.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanDown.Location = New System.Drawing.Point(0, 314)
        Me.PanDown.Name = "PanDown"
        Me.PanDown.Size = New System.Drawing.Size(727, 52)
        Me.PanDown.TabIndex = 18
        '
        'BtnTecladoQ
        '
        Me.BtnTecladoQ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoQ.FlatAppearance.BorderSize = 0
        Me.BtnTecladoQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTecladoQ.Image = CType(resources.GetObject("BtnTecladoQ.Image"), System.Drawing.Image)
        Me.BtnTecladoQ.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnTecladoQ.Location = New System.Drawing.Point(106, 2)
        Me.BtnTecladoQ.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTecladoQ.Name = "BtnTecladoQ"
        Me.BtnTecladoQ.Size = New System.Drawing.Size(94, 46)
        Me.BtnTecladoQ.TabIndex = 32
        Me.BtnTecladoQ.TabStop = False
        Me.BtnTecladoQ.Text = "Teclado"
        Me.BtnTecladoQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTecladoQ.UseVisualStyleBackColor = False
        '
        'PanBotonesMov
        '
        Me.PanBotonesMov.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanBotonesMov.Controls.Add(Me.BtnSiguiente)
        Me.PanBotonesMov.Controls.Add(Me.LabPos)
        Me.PanBotonesMov.Controls.Add(Me.BtnUltimo)
        Me.PanBotonesMov.Controls.Add(Me.BtnPrevio)
        Me.PanBotonesMov.Controls.Add(Me.BtnAñadir)
        Me.PanBotonesMov.Controls.Add(Me.BtnPrimero)
        Me.PanBotonesMov.Location = New System.Drawing.Point(237, 2)
        Me.PanBotonesMov.Name = "PanBotonesMov"
        Me.PanBotonesMov.Size = New System.Drawing.Size(167, 46)
        Me.PanBotonesMov.TabIndex = 31
        '
        'BtnSiguiente
        '
        Me.BtnSiguiente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSiguiente.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnSiguiente.Image = CType(resources.GetObject("BtnSiguiente.Image"), System.Drawing.Image)
        Me.BtnSiguiente.Location = New System.Drawing.Point(68, 22)
        Me.BtnSiguiente.Name = "BtnSiguiente"
        Me.BtnSiguiente.Size = New System.Drawing.Size(24, 20)
        Me.BtnSiguiente.TabIndex = 25
        Me.BtnSiguiente.UseVisualStyleBackColor = False
        '
        'LabPos
        '
        Me.LabPos.ForeColor = System.Drawing.Color.Black
        Me.LabPos.Location = New System.Drawing.Point(12, 5)
        Me.LabPos.Name = "LabPos"
        Me.LabPos.Size = New System.Drawing.Size(141, 16)
        Me.LabPos.TabIndex = 30
        Me.LabPos.Text = "0"
        Me.LabPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnUltimo
        '
        Me.BtnUltimo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUltimo.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnUltimo.Image = CType(resources.GetObject("BtnUltimo.Image"), System.Drawing.Image)
        Me.BtnUltimo.Location = New System.Drawing.Point(96, 22)
        Me.BtnUltimo.Name = "BtnUltimo"
        Me.BtnUltimo.Size = New System.Drawing.Size(24, 20)
        Me.BtnUltimo.TabIndex = 24
        Me.BtnUltimo.UseVisualStyleBackColor = False
        '
        'BtnPrevio
        '
        Me.BtnPrevio.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnPrevio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrevio.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrevio.Image = CType(resources.GetObject("BtnPrevio.Image"), System.Drawing.Image)
        Me.BtnPrevio.Location = New System.Drawing.Point(40, 22)
        Me.BtnPrevio.Name = "BtnPrevio"
        Me.BtnPrevio.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrevio.TabIndex = 26
        Me.BtnPrevio.UseVisualStyleBackColor = False
        '
        'BtnAñadir
        '
        Me.BtnAñadir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnAñadir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAñadir.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnAñadir.Image = CType(resources.GetObject("BtnAñadir.Image"), System.Drawing.Image)
        Me.BtnAñadir.Location = New System.Drawing.Point(129, 22)
        Me.BtnAñadir.Name = "BtnAñadir"
        Me.BtnAñadir.Size = New System.Drawing.Size(24, 20)
        Me.BtnAñadir.TabIndex = 28
        Me.BtnAñadir.UseVisualStyleBackColor = False
        '
        'BtnPrimero
        '
        Me.BtnPrimero.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrimero.ForeColor = System.Drawing.Color.Gainsboro
        Me.BtnPrimero.Image = CType(resources.GetObject("BtnPrimero.Image"), System.Drawing.Image)
        Me.BtnPrimero.Location = New System.Drawing.Point(12, 22)
        Me.BtnPrimero.Name = "BtnPrimero"
        Me.BtnPrimero.Size = New System.Drawing.Size(24, 20)
        Me.BtnPrimero.TabIndex = 27
        Me.BtnPrimero.UseVisualStyleBackColor = False
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnNuevo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnNuevo.FlatAppearance.BorderSize = 0
        Me.BtnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNuevo.ForeColor = System.Drawing.Color.Black
        Me.BtnNuevo.Image = CType(resources.GetObject("BtnNuevo.Image"), System.Drawing.Image)
        Me.BtnNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnNuevo.Location = New System.Drawing.Point(3, 2)
        Me.BtnNuevo.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(94, 46)
        Me.BtnNuevo.TabIndex = 18
        Me.BtnNuevo.Text = "Nuevo"
        Me.BtnNuevo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnNuevo.UseVisualStyleBackColor = False
        '
        'BtnAceptarSolo
        '
        Me.BtnAceptarSolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptarSolo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarSolo.FlatAppearance.BorderSize = 0
        Me.BtnAceptarSolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarSolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarSolo.ForeColor = System.Drawing.Color.Black
        Me.BtnAceptarSolo.Image = CType(resources.GetObject("BtnAceptarSolo.Image"), System.Drawing.Image)
        Me.BtnAceptarSolo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarSolo.Location = New System.Drawing.Point(468, 2)
        Me.BtnAceptarSolo.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnAceptarSolo.Name = "BtnAceptarSolo"
        Me.BtnAceptarSolo.Size = New System.Drawing.Size(94, 46)
        Me.BtnAceptarSolo.TabIndex = 14
        Me.BtnAceptarSolo.Text = "Aceptar"
        Me.BtnAceptarSolo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarSolo.UseVisualStyleBackColor = False
        Me.BtnAceptarSolo.Visible = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.ForeColor = System.Drawing.Color.Black
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(522, 2)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(94, 46)
        Me.BtnCancelar.TabIndex = 12
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.ForeColor = System.Drawing.Color.Black
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(626, 2)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(94, 46)
        Me.BtnAceptar.TabIndex = 15
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'PanRight
        '
        Me.PanRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanRight.Controls.Add(Me.BtnRefrescar)
        Me.PanRight.Controls.Add(Me.BtnLista)
        Me.PanRight.Controls.Add(Me.BtnHoy)
        Me.PanRight.Controls.Add(Me.VScrollBar1)
        Me.PanRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanRight.Location = New System.Drawing.Point(684, 74)
        Me.PanRight.Name = "PanRight"
        Me.PanRight.Size = New System.Drawing.Size(43, 240)
        Me.PanRight.TabIndex = 19
        '
        'BtnRefrescar
        '
        Me.BtnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRefrescar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnRefrescar.FlatAppearance.BorderSize = 0
        Me.BtnRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRefrescar.Image = CType(resources.GetObject("BtnRefrescar.Image"), System.Drawing.Image)
        Me.BtnRefrescar.Location = New System.Drawing.Point(8, 134)
        Me.BtnRefrescar.Name = "BtnRefrescar"
        Me.BtnRefrescar.Size = New System.Drawing.Size(26, 26)
        Me.BtnRefrescar.TabIndex = 54
        Me.BtnRefrescar.TabStop = False
        Me.BtnRefrescar.UseVisualStyleBackColor = False
        Me.BtnRefrescar.Visible = False
        '
        'BtnLista
        '
        Me.BtnLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnLista.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnLista.FlatAppearance.BorderSize = 0
        Me.BtnLista.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLista.Image = CType(resources.GetObject("BtnLista.Image"), System.Drawing.Image)
        Me.BtnLista.Location = New System.Drawing.Point(8, 166)
        Me.BtnLista.Name = "BtnLista"
        Me.BtnLista.Size = New System.Drawing.Size(26, 26)
        Me.BtnLista.TabIndex = 53
        Me.BtnLista.TabStop = False
        Me.BtnLista.UseVisualStyleBackColor = False
        '
        'BtnHoy
        '
        Me.BtnHoy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHoy.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnHoy.FlatAppearance.BorderSize = 0
        Me.BtnHoy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHoy.Image = CType(resources.GetObject("BtnHoy.Image"), System.Drawing.Image)
        Me.BtnHoy.Location = New System.Drawing.Point(8, 198)
        Me.BtnHoy.Name = "BtnHoy"
        Me.BtnHoy.Size = New System.Drawing.Size(26, 26)
        Me.BtnHoy.TabIndex = 52
        Me.BtnHoy.TabStop = False
        Me.BtnHoy.UseVisualStyleBackColor = False
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(8, 14)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(26, 109)
        Me.VScrollBar1.TabIndex = 47
        '
        'PanMaxi
        '
        Me.PanMaxi.BackColor = System.Drawing.Color.Red
        Me.PanMaxi.Controls.Add(Me.BtnAceptarMaxi)
        Me.PanMaxi.Controls.Add(Me.TexMaxi)
        Me.PanMaxi.Location = New System.Drawing.Point(350, 85)
        Me.PanMaxi.Name = "PanMaxi"
        Me.PanMaxi.Size = New System.Drawing.Size(319, 149)
        Me.PanMaxi.TabIndex = 20
        Me.PanMaxi.Visible = False
        '
        'BtnAceptarMaxi
        '
        Me.BtnAceptarMaxi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnAceptarMaxi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptarMaxi.FlatAppearance.BorderSize = 0
        Me.BtnAceptarMaxi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptarMaxi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptarMaxi.ForeColor = System.Drawing.Color.Black
        Me.BtnAceptarMaxi.Image = CType(resources.GetObject("BtnAceptarMaxi.Image"), System.Drawing.Image)
        Me.BtnAceptarMaxi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptarMaxi.Location = New System.Drawing.Point(196, 93)
        Me.BtnAceptarMaxi.Margin = New System.Windows.Forms.Padding(5)
        Me.BtnAceptarMaxi.Name = "BtnAceptarMaxi"
        Me.BtnAceptarMaxi.Padding = New System.Windows.Forms.Padding(5)
        Me.BtnAceptarMaxi.Size = New System.Drawing.Size(118, 52)
        Me.BtnAceptarMaxi.TabIndex = 15
        Me.BtnAceptarMaxi.Text = "Aceptar"
        Me.BtnAceptarMaxi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptarMaxi.UseVisualStyleBackColor = False
        '
        'TexMaxi
        '
        Me.TexMaxi.Location = New System.Drawing.Point(3, 3)
        Me.TexMaxi.Multiline = True
        Me.TexMaxi.Name = "TexMaxi"
        Me.TexMaxi.Size = New System.Drawing.Size(177, 84)
        Me.TexMaxi.TabIndex = 0
        '
        'FrmVistaV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 366)
        Me.Controls.Add(Me.PanMaxi)
        Me.Controls.Add(Me.PanRight)
        Me.Controls.Add(Me.PanTop)
        Me.Controls.Add(Me.PanDown)
        Me.Controls.Add(Me.PanDatos)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(486, 400)
        Me.Name = "FrmVistaV"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanTop.ResumeLayout(False)
        Me.PanDown.ResumeLayout(False)
        Me.PanBotonesMov.ResumeLayout(False)
        Me.PanRight.ResumeLayout(False)
        Me.PanMaxi.ResumeLayout(False)
        Me.PanMaxi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanDatos As System.Windows.Forms.Panel
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents PanDown As System.Windows.Forms.Panel
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptarSolo As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents PanRight As System.Windows.Forms.Panel
    Friend WithEvents BtnRefrescar As System.Windows.Forms.Button
    Friend WithEvents BtnLista As System.Windows.Forms.Button
    Friend WithEvents BtnHoy As System.Windows.Forms.Button
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnAñadir As System.Windows.Forms.Button
    Friend WithEvents BtnPrimero As System.Windows.Forms.Button
    Friend WithEvents BtnPrevio As System.Windows.Forms.Button
    Friend WithEvents BtnSiguiente As System.Windows.Forms.Button
    Friend WithEvents BtnUltimo As System.Windows.Forms.Button
    Friend WithEvents LabPos As System.Windows.Forms.Label
    Friend WithEvents PanBotonesMov As System.Windows.Forms.Panel
    Friend WithEvents BtnTecladoQ As System.Windows.Forms.Button
    Friend WithEvents PanMaxi As System.Windows.Forms.Panel
    Friend WithEvents TexMaxi As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptarMaxi As System.Windows.Forms.Button
End Class
