<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCorreoE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCorreoE))
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.TexPara = New System.Windows.Forms.TextBox()
        Me.TexDe = New System.Windows.Forms.TextBox()
        Me.TexMensaje = New System.Windows.Forms.TextBox()
        Me.TexAsunto = New System.Windows.Forms.TextBox()
        Me.LabDe = New System.Windows.Forms.Label()
        Me.LabPara = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TexListaMasivos = New System.Windows.Forms.TextBox()
        Me.TexEnviados = New System.Windows.Forms.TextBox()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbIntervalo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PanUnMomento = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnAdjunto = New System.Windows.Forms.Button()
        Me.CheMasivo = New System.Windows.Forms.CheckBox()
        Me.PicWait = New System.Windows.Forms.PictureBox()
        Me.CheCancelarEnviomasivo = New System.Windows.Forms.CheckBox()
        Me.BtnEnviosMasivos = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EdicionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReemplazarRetornoDeCarroPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReemplazarBarra7PorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarLosEspaciosVaciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanUnMomento.SuspendLayout()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEnviar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEnviar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEnviar.Location = New System.Drawing.Point(19, 522)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New System.Drawing.Size(140, 36)
        Me.BtnEnviar.TabIndex = 4
        Me.BtnEnviar.Text = "Enviar este correo"
        Me.BtnEnviar.UseVisualStyleBackColor = False
        '
        'TexPara
        '
        Me.TexPara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexPara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexPara.Location = New System.Drawing.Point(63, 55)
        Me.TexPara.Name = "TexPara"
        Me.TexPara.Size = New System.Drawing.Size(445, 22)
        Me.TexPara.TabIndex = 1
        Me.TexPara.Text = "sucliente@dominio.com"
        '
        'TexDe
        '
        Me.TexDe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexDe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexDe.Location = New System.Drawing.Point(63, 25)
        Me.TexDe.Name = "TexDe"
        Me.TexDe.Size = New System.Drawing.Size(445, 22)
        Me.TexDe.TabIndex = 0
        Me.TexDe.Text = "sucorreo@dominio.com"
        '
        'TexMensaje
        '
        Me.TexMensaje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexMensaje.Location = New System.Drawing.Point(19, 142)
        Me.TexMensaje.Multiline = True
        Me.TexMensaje.Name = "TexMensaje"
        Me.TexMensaje.Size = New System.Drawing.Size(489, 374)
        Me.TexMensaje.TabIndex = 3
        Me.TexMensaje.Text = "Uno"
        '
        'TexAsunto
        '
        Me.TexAsunto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexAsunto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexAsunto.Location = New System.Drawing.Point(63, 85)
        Me.TexAsunto.Name = "TexAsunto"
        Me.TexAsunto.Size = New System.Drawing.Size(445, 22)
        Me.TexAsunto.TabIndex = 2
        Me.TexAsunto.Text = "Asunto"
        '
        'LabDe
        '
        Me.LabDe.AutoSize = True
        Me.LabDe.Location = New System.Drawing.Point(34, 28)
        Me.LabDe.Name = "LabDe"
        Me.LabDe.Size = New System.Drawing.Size(26, 16)
        Me.LabDe.TabIndex = 5
        Me.LabDe.Text = "De"
        Me.LabDe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabPara
        '
        Me.LabPara.AutoSize = True
        Me.LabPara.Location = New System.Drawing.Point(23, 58)
        Me.LabPara.Name = "LabPara"
        Me.LabPara.Size = New System.Drawing.Size(37, 16)
        Me.LabPara.TabIndex = 6
        Me.LabPara.Text = "Para"
        Me.LabPara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Asunto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Mensaje"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexListaMasivos
        '
        Me.TexListaMasivos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexListaMasivos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexListaMasivos.Location = New System.Drawing.Point(17, 77)
        Me.TexListaMasivos.Multiline = True
        Me.TexListaMasivos.Name = "TexListaMasivos"
        Me.TexListaMasivos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TexListaMasivos.Size = New System.Drawing.Size(537, 404)
        Me.TexListaMasivos.TabIndex = 10
        '
        'TexEnviados
        '
        Me.TexEnviados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TexEnviados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexEnviados.Location = New System.Drawing.Point(17, 511)
        Me.TexEnviados.Multiline = True
        Me.TexEnviados.Name = "TexEnviados"
        Me.TexEnviados.ReadOnly = True
        Me.TexEnviados.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TexEnviados.Size = New System.Drawing.Size(422, 50)
        Me.TexEnviados.TabIndex = 17
        '
        'LabMsg
        '
        Me.LabMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabMsg.BackColor = System.Drawing.Color.SeaShell
        Me.LabMsg.Location = New System.Drawing.Point(18, 485)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(360, 23)
        Me.LabMsg.TabIndex = 16
        Me.LabMsg.Text = "Enviados"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(251, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(235, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Intervalo en segundos entre mensajes"
        '
        'CmbIntervalo
        '
        Me.CmbIntervalo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbIntervalo.FormattingEnabled = True
        Me.CmbIntervalo.Location = New System.Drawing.Point(492, 31)
        Me.CmbIntervalo.Name = "CmbIntervalo"
        Me.CmbIntervalo.Size = New System.Drawing.Size(63, 24)
        Me.CmbIntervalo.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.LightGray
        Me.Label4.Location = New System.Drawing.Point(57, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(380, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Poner las direcciones de correo separadas por punto y coma ;"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.NavajoWhite
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanUnMomento)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnAdjunto)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheMasivo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TexMensaje)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TexPara)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TexDe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BtnEnviar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TexAsunto)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabDe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabPara)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Peru
        Me.SplitContainer1.Panel2.Controls.Add(Me.PicWait)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheCancelarEnviomasivo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnEnviosMasivos)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TexEnviados)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TexListaMasivos)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabMsg)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmbIntervalo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MenuStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1095, 571)
        Me.SplitContainer1.SplitterDistance = 523
        Me.SplitContainer1.TabIndex = 13
        '
        'PanUnMomento
        '
        Me.PanUnMomento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanUnMomento.Controls.Add(Me.Label2)
        Me.PanUnMomento.Location = New System.Drawing.Point(97, 234)
        Me.PanUnMomento.Name = "PanUnMomento"
        Me.PanUnMomento.Size = New System.Drawing.Size(327, 100)
        Me.PanUnMomento.TabIndex = 21
        Me.PanUnMomento.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(105, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Un momento..."
        '
        'BtnAdjunto
        '
        Me.BtnAdjunto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAdjunto.AutoSize = True
        Me.BtnAdjunto.FlatAppearance.BorderSize = 0
        Me.BtnAdjunto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdjunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdjunto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdjunto.Location = New System.Drawing.Point(165, 522)
        Me.BtnAdjunto.Name = "BtnAdjunto"
        Me.BtnAdjunto.Size = New System.Drawing.Size(172, 36)
        Me.BtnAdjunto.TabIndex = 20
        Me.BtnAdjunto.Text = "Enviar masivamente"
        Me.BtnAdjunto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdjunto.UseVisualStyleBackColor = False
        Me.BtnAdjunto.Visible = False
        '
        'CheMasivo
        '
        Me.CheMasivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheMasivo.AutoSize = True
        Me.CheMasivo.BackColor = System.Drawing.Color.Peru
        Me.CheMasivo.Location = New System.Drawing.Point(318, 531)
        Me.CheMasivo.Name = "CheMasivo"
        Me.CheMasivo.Size = New System.Drawing.Size(207, 20)
        Me.CheMasivo.TabIndex = 9
        Me.CheMasivo.Text = "Envio masivo de este correo   "
        Me.CheMasivo.UseVisualStyleBackColor = False
        '
        'PicWait
        '
        Me.PicWait.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicWait.BackColor = System.Drawing.Color.SeaShell
        Me.PicWait.Image = CType(resources.GetObject("PicWait.Image"), System.Drawing.Image)
        Me.PicWait.Location = New System.Drawing.Point(360, 487)
        Me.PicWait.Name = "PicWait"
        Me.PicWait.Size = New System.Drawing.Size(16, 16)
        Me.PicWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicWait.TabIndex = 21
        Me.PicWait.TabStop = False
        '
        'CheCancelarEnviomasivo
        '
        Me.CheCancelarEnviomasivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheCancelarEnviomasivo.AutoSize = True
        Me.CheCancelarEnviomasivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheCancelarEnviomasivo.Location = New System.Drawing.Point(393, 487)
        Me.CheCancelarEnviomasivo.Name = "CheCancelarEnviomasivo"
        Me.CheCancelarEnviomasivo.Size = New System.Drawing.Size(161, 20)
        Me.CheCancelarEnviomasivo.TabIndex = 20
        Me.CheCancelarEnviomasivo.Text = "Cancelar envío masivo"
        Me.CheCancelarEnviomasivo.UseVisualStyleBackColor = True
        '
        'BtnEnviosMasivos
        '
        Me.BtnEnviosMasivos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnviosMasivos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEnviosMasivos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEnviosMasivos.Location = New System.Drawing.Point(445, 511)
        Me.BtnEnviosMasivos.Name = "BtnEnviosMasivos"
        Me.BtnEnviosMasivos.Size = New System.Drawing.Size(109, 50)
        Me.BtnEnviosMasivos.TabIndex = 19
        Me.BtnEnviosMasivos.Text = "Enviar masivamente"
        Me.BtnEnviosMasivos.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Para"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EdicionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(566, 24)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EdicionToolStripMenuItem
        '
        Me.EdicionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReemplazarRetornoDeCarroPorToolStripMenuItem, Me.ReemplazarBarra7PorToolStripMenuItem, Me.QuitarLosEspaciosVaciosToolStripMenuItem})
        Me.EdicionToolStripMenuItem.Name = "EdicionToolStripMenuItem"
        Me.EdicionToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EdicionToolStripMenuItem.Text = "Edicion"
        '
        'ReemplazarRetornoDeCarroPorToolStripMenuItem
        '
        Me.ReemplazarRetornoDeCarroPorToolStripMenuItem.Name = "ReemplazarRetornoDeCarroPorToolStripMenuItem"
        Me.ReemplazarRetornoDeCarroPorToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ReemplazarRetornoDeCarroPorToolStripMenuItem.Text = "Reemplazar retorno de carro por ;"
        '
        'ReemplazarBarra7PorToolStripMenuItem
        '
        Me.ReemplazarBarra7PorToolStripMenuItem.Name = "ReemplazarBarra7PorToolStripMenuItem"
        Me.ReemplazarBarra7PorToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ReemplazarBarra7PorToolStripMenuItem.Text = "Reemplazar / por ;"
        '
        'QuitarLosEspaciosVaciosToolStripMenuItem
        '
        Me.QuitarLosEspaciosVaciosToolStripMenuItem.Name = "QuitarLosEspaciosVaciosToolStripMenuItem"
        Me.QuitarLosEspaciosVaciosToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.QuitarLosEspaciosVaciosToolStripMenuItem.Text = "Quitar los espacios vacios"
        '
        'FrmCorreoE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1095, 571)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmCorreoE"
        Me.Text = "Enviar correo electronico"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanUnMomento.ResumeLayout(False)
        Me.PanUnMomento.PerformLayout()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents TexPara As System.Windows.Forms.TextBox
    Friend WithEvents TexDe As System.Windows.Forms.TextBox
    Friend WithEvents TexMensaje As System.Windows.Forms.TextBox
    Friend WithEvents TexAsunto As System.Windows.Forms.TextBox
    Friend WithEvents LabDe As System.Windows.Forms.Label
    Friend WithEvents LabPara As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TexListaMasivos As System.Windows.Forms.TextBox
    Friend WithEvents CmbIntervalo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents TexEnviados As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CheMasivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnEnviosMasivos As System.Windows.Forms.Button
    Friend WithEvents CheCancelarEnviomasivo As System.Windows.Forms.CheckBox
    Friend WithEvents PicWait As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EdicionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReemplazarRetornoDeCarroPorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReemplazarBarra7PorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitarLosEspaciosVaciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAdjunto As System.Windows.Forms.Button
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
