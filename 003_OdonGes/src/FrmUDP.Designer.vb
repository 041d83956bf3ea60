<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUDP
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUDP))
        Me.TxtMensaje = New System.Windows.Forms.TextBox()
        Me.TxtDatosRecibidos = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnCopiar = New System.Windows.Forms.Button()
        Me.LabCaption = New System.Windows.Forms.Label()
        Me.LabGrupo = New System.Windows.Forms.Label()
        Me.LabPuesto = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnBorrar = New System.Windows.Forms.Button()
        Me.LabPuerto = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TimerColoreaRecepcion = New System.Windows.Forms.Timer(Me.components)
        Me.BtnTodos = New System.Windows.Forms.Button()
        Me.BtnNiguno = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanDestinatarios = New System.Windows.Forms.Panel()
        Me.Timer5Sg = New System.Windows.Forms.Timer(Me.components)
        Me.Timer500ms = New System.Windows.Forms.Timer(Me.components)
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtMensaje
        '
        Me.TxtMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMensaje.ForeColor = System.Drawing.Color.Gray
        Me.TxtMensaje.Location = New System.Drawing.Point(125, 56)
        Me.TxtMensaje.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMensaje.Name = "TxtMensaje"
        Me.TxtMensaje.Size = New System.Drawing.Size(515, 22)
        Me.TxtMensaje.TabIndex = 0
        Me.TxtMensaje.Text = "dfdfsd"
        '
        'TxtDatosRecibidos
        '
        Me.TxtDatosRecibidos.BackColor = System.Drawing.Color.Thistle
        Me.TxtDatosRecibidos.Location = New System.Drawing.Point(738, 36)
        Me.TxtDatosRecibidos.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDatosRecibidos.Multiline = True
        Me.TxtDatosRecibidos.Name = "TxtDatosRecibidos"
        Me.TxtDatosRecibidos.ReadOnly = True
        Me.TxtDatosRecibidos.Size = New System.Drawing.Size(99, 62)
        Me.TxtDatosRecibidos.TabIndex = 2
        Me.TxtDatosRecibidos.TabStop = False
        Me.TxtDatosRecibidos.Visible = False
        '
        'BtnCopiar
        '
        Me.BtnCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCopiar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCopiar.FlatAppearance.BorderSize = 0
        Me.BtnCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCopiar.Image = CType(resources.GetObject("BtnCopiar.Image"), System.Drawing.Image)
        Me.BtnCopiar.Location = New System.Drawing.Point(654, 384)
        Me.BtnCopiar.Name = "BtnCopiar"
        Me.BtnCopiar.Size = New System.Drawing.Size(32, 32)
        Me.BtnCopiar.TabIndex = 55
        Me.BtnCopiar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BtnCopiar, "Copiar texto seleccionado")
        Me.BtnCopiar.UseVisualStyleBackColor = False
        '
        'LabCaption
        '
        Me.LabCaption.AutoSize = True
        Me.LabCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabCaption.Location = New System.Drawing.Point(234, 36)
        Me.LabCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabCaption.Name = "LabCaption"
        Me.LabCaption.Size = New System.Drawing.Size(60, 16)
        Me.LabCaption.TabIndex = 17
        Me.LabCaption.Text = "Mensaje"
        '
        'LabGrupo
        '
        Me.LabGrupo.AutoSize = True
        Me.LabGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGrupo.ForeColor = System.Drawing.Color.White
        Me.LabGrupo.Location = New System.Drawing.Point(125, 10)
        Me.LabGrupo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabGrupo.Name = "LabGrupo"
        Me.LabGrupo.Size = New System.Drawing.Size(62, 16)
        Me.LabGrupo.TabIndex = 20
        Me.LabGrupo.Text = "GRUPO"
        '
        'LabPuesto
        '
        Me.LabPuesto.AutoSize = True
        Me.LabPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPuesto.ForeColor = System.Drawing.Color.White
        Me.LabPuesto.Location = New System.Drawing.Point(667, 10)
        Me.LabPuesto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabPuesto.Name = "LabPuesto"
        Me.LabPuesto.Size = New System.Drawing.Size(70, 16)
        Me.LabPuesto.TabIndex = 21
        Me.LabPuesto.Text = "PUESTO"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.DarkGreen
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 10)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 68)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(649, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Mensaje para"
        '
        'BtnBorrar
        '
        Me.BtnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnBorrar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBorrar.Location = New System.Drawing.Point(652, 426)
        Me.BtnBorrar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(132, 34)
        Me.BtnBorrar.TabIndex = 27
        Me.BtnBorrar.TabStop = False
        Me.BtnBorrar.Text = "Borrar textos"
        Me.BtnBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'LabPuerto
        '
        Me.LabPuerto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabPuerto.AutoSize = True
        Me.LabPuerto.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabPuerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPuerto.ForeColor = System.Drawing.Color.Teal
        Me.LabPuerto.Location = New System.Drawing.Point(12, 461)
        Me.LabPuerto.Name = "LabPuerto"
        Me.LabPuerto.Size = New System.Drawing.Size(30, 12)
        Me.LabPuerto.TabIndex = 30
        Me.LabPuerto.Text = "65000"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.LavenderBlush
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 85)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(635, 375)
        Me.RichTextBox1.TabIndex = 31
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        '
        'TimerColoreaRecepcion
        '
        Me.TimerColoreaRecepcion.Interval = 300
        '
        'BtnTodos
        '
        Me.BtnTodos.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTodos.FlatAppearance.BorderSize = 0
        Me.BtnTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTodos.Location = New System.Drawing.Point(646, 85)
        Me.BtnTodos.Name = "BtnTodos"
        Me.BtnTodos.Size = New System.Drawing.Size(75, 28)
        Me.BtnTodos.TabIndex = 32
        Me.BtnTodos.Text = "Todos"
        Me.BtnTodos.UseVisualStyleBackColor = False
        '
        'BtnNiguno
        '
        Me.BtnNiguno.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNiguno.FlatAppearance.BorderSize = 0
        Me.BtnNiguno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNiguno.Location = New System.Drawing.Point(724, 85)
        Me.BtnNiguno.Name = "BtnNiguno"
        Me.BtnNiguno.Size = New System.Drawing.Size(74, 28)
        Me.BtnNiguno.TabIndex = 33
        Me.BtnNiguno.Text = "Ninguno"
        Me.BtnNiguno.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(125, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Mensaje para:"
        '
        'PanDestinatarios
        '
        Me.PanDestinatarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanDestinatarios.Location = New System.Drawing.Point(646, 120)
        Me.PanDestinatarios.Name = "PanDestinatarios"
        Me.PanDestinatarios.Size = New System.Drawing.Size(153, 258)
        Me.PanDestinatarios.TabIndex = 35
        '
        'Timer5Sg
        '
        Me.Timer5Sg.Interval = 5000
        '
        'Timer500ms
        '
        Me.Timer500ms.Interval = 500
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.FlatAppearance.BorderSize = 0
        Me.BtnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(767, 2)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(32, 32)
        Me.BtnCerrar.TabIndex = 54
        Me.BtnCerrar.TabStop = False
        Me.BtnCerrar.UseVisualStyleBackColor = False
        '
        'FrmUDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(804, 476)
        Me.Controls.Add(Me.BtnCopiar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.PanDestinatarios)
        Me.Controls.Add(Me.LabCaption)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnNiguno)
        Me.Controls.Add(Me.BtnTodos)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabPuesto)
        Me.Controls.Add(Me.LabGrupo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TxtDatosRecibidos)
        Me.Controls.Add(Me.TxtMensaje)
        Me.Controls.Add(Me.LabPuerto)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FrmUDP"
        Me.ShowInTaskbar = False
        Me.Text = "Mensajería Interna: Dermages"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents TxtDatosRecibidos As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabCaption As System.Windows.Forms.Label
    Friend WithEvents LabGrupo As System.Windows.Forms.Label
    Friend WithEvents LabPuesto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents LabPuerto As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TimerColoreaRecepcion As System.Windows.Forms.Timer
    Friend WithEvents BtnTodos As System.Windows.Forms.Button
    Friend WithEvents BtnNiguno As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanDestinatarios As System.Windows.Forms.Panel
    Friend WithEvents Timer5Sg As System.Windows.Forms.Timer
    Friend WithEvents Timer500ms As System.Windows.Forms.Timer
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents BtnCopiar As System.Windows.Forms.Button

End Class
