<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFrmEntregasAcuentaTraspasos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFrmEntregasAcuentaTraspasos))
        Me.BtnClientesOrigen = New System.Windows.Forms.Button
        Me.LabNombreOrigen = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.BtnClientesDestino = New System.Windows.Forms.Button
        Me.LabNombreDestino = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TexImporte = New System.Windows.Forms.TextBox
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.LabDisponible = New System.Windows.Forms.Label
        Me.PanFormas = New System.Windows.Forms.Panel
        Me.BtnRECI = New System.Windows.Forms.Button
        Me.BtnTecladoRECI = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TexRECI = New System.Windows.Forms.TextBox
        Me.BtnTRAN = New System.Windows.Forms.Button
        Me.BtnTecladoTRAN = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TexTRAN = New System.Windows.Forms.TextBox
        Me.BtnTALO = New System.Windows.Forms.Button
        Me.BtnTecladoTALO = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TexTALO = New System.Windows.Forms.TextBox
        Me.BtnTARJ = New System.Windows.Forms.Button
        Me.BtnTecladoTARJ = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TexTARJ = New System.Windows.Forms.TextBox
        Me.BtnEFEC = New System.Windows.Forms.Button
        Me.BtnTecladoEFEC = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TexEFEC = New System.Windows.Forms.TextBox
        Me.PanFormas.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnClientesOrigen
        '
        Me.BtnClientesOrigen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnClientesOrigen.FlatAppearance.BorderSize = 0
        Me.BtnClientesOrigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClientesOrigen.Image = CType(resources.GetObject("BtnClientesOrigen.Image"), System.Drawing.Image)
        Me.BtnClientesOrigen.Location = New System.Drawing.Point(556, 47)
        Me.BtnClientesOrigen.Name = "BtnClientesOrigen"
        Me.BtnClientesOrigen.Size = New System.Drawing.Size(40, 40)
        Me.BtnClientesOrigen.TabIndex = 62
        Me.BtnClientesOrigen.UseVisualStyleBackColor = False
        '
        'LabNombreOrigen
        '
        Me.LabNombreOrigen.BackColor = System.Drawing.Color.GreenYellow
        Me.LabNombreOrigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabNombreOrigen.Location = New System.Drawing.Point(126, 53)
        Me.LabNombreOrigen.Name = "LabNombreOrigen"
        Me.LabNombreOrigen.Size = New System.Drawing.Size(425, 22)
        Me.LabNombreOrigen.TabIndex = 64
        Me.LabNombreOrigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 16)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "De Cliente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnClientesDestino
        '
        Me.BtnClientesDestino.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnClientesDestino.FlatAppearance.BorderSize = 0
        Me.BtnClientesDestino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClientesDestino.Image = CType(resources.GetObject("BtnClientesDestino.Image"), System.Drawing.Image)
        Me.BtnClientesDestino.Location = New System.Drawing.Point(556, 114)
        Me.BtnClientesDestino.Name = "BtnClientesDestino"
        Me.BtnClientesDestino.Size = New System.Drawing.Size(40, 40)
        Me.BtnClientesDestino.TabIndex = 65
        Me.BtnClientesDestino.UseVisualStyleBackColor = False
        '
        'LabNombreDestino
        '
        Me.LabNombreDestino.BackColor = System.Drawing.Color.GreenYellow
        Me.LabNombreDestino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabNombreDestino.Location = New System.Drawing.Point(126, 120)
        Me.LabNombreDestino.Name = "LabNombreDestino"
        Me.LabNombreDestino.Size = New System.Drawing.Size(425, 22)
        Me.LabNombreDestino.TabIndex = 67
        Me.LabNombreDestino.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 16)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "A Cliente"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(36, 260)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Importe a traspasar"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexImporte
        '
        Me.TexImporte.Location = New System.Drawing.Point(255, 257)
        Me.TexImporte.MaxLength = 9
        Me.TexImporte.Name = "TexImporte"
        Me.TexImporte.ReadOnly = True
        Me.TexImporte.Size = New System.Drawing.Size(81, 22)
        Me.TexImporte.TabIndex = 69
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(478, 488)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(118, 44)
        Me.BtnAceptar.TabIndex = 73
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(346, 488)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(118, 44)
        Me.BtnCancelar.TabIndex = 72
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'LabDisponible
        '
        Me.LabDisponible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDisponible.Location = New System.Drawing.Point(130, 78)
        Me.LabDisponible.Name = "LabDisponible"
        Me.LabDisponible.Size = New System.Drawing.Size(200, 16)
        Me.LabDisponible.TabIndex = 74
        Me.LabDisponible.Text = "..."
        Me.LabDisponible.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanFormas
        '
        Me.PanFormas.BackColor = System.Drawing.Color.OliveDrab
        Me.PanFormas.Controls.Add(Me.BtnRECI)
        Me.PanFormas.Controls.Add(Me.BtnTecladoRECI)
        Me.PanFormas.Controls.Add(Me.Label7)
        Me.PanFormas.Controls.Add(Me.TexRECI)
        Me.PanFormas.Controls.Add(Me.BtnTRAN)
        Me.PanFormas.Controls.Add(Me.Label3)
        Me.PanFormas.Controls.Add(Me.BtnTecladoTRAN)
        Me.PanFormas.Controls.Add(Me.TexImporte)
        Me.PanFormas.Controls.Add(Me.Label6)
        Me.PanFormas.Controls.Add(Me.TexTRAN)
        Me.PanFormas.Controls.Add(Me.BtnTALO)
        Me.PanFormas.Controls.Add(Me.BtnTecladoTALO)
        Me.PanFormas.Controls.Add(Me.Label5)
        Me.PanFormas.Controls.Add(Me.TexTALO)
        Me.PanFormas.Controls.Add(Me.BtnTARJ)
        Me.PanFormas.Controls.Add(Me.BtnTecladoTARJ)
        Me.PanFormas.Controls.Add(Me.Label4)
        Me.PanFormas.Controls.Add(Me.TexTARJ)
        Me.PanFormas.Controls.Add(Me.BtnEFEC)
        Me.PanFormas.Controls.Add(Me.BtnTecladoEFEC)
        Me.PanFormas.Controls.Add(Me.Label1)
        Me.PanFormas.Controls.Add(Me.TexEFEC)
        Me.PanFormas.Location = New System.Drawing.Point(114, 168)
        Me.PanFormas.Name = "PanFormas"
        Me.PanFormas.Size = New System.Drawing.Size(482, 293)
        Me.PanFormas.TabIndex = 75
        '
        'BtnRECI
        '
        Me.BtnRECI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnRECI.Enabled = False
        Me.BtnRECI.FlatAppearance.BorderSize = 0
        Me.BtnRECI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRECI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRECI.Location = New System.Drawing.Point(341, 200)
        Me.BtnRECI.Name = "BtnRECI"
        Me.BtnRECI.Size = New System.Drawing.Size(61, 40)
        Me.BtnRECI.TabIndex = 91
        Me.BtnRECI.TabStop = False
        Me.BtnRECI.UseVisualStyleBackColor = False
        '
        'BtnTecladoRECI
        '
        Me.BtnTecladoRECI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoRECI.Enabled = False
        Me.BtnTecladoRECI.FlatAppearance.BorderSize = 0
        Me.BtnTecladoRECI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoRECI.Image = CType(resources.GetObject("BtnTecladoRECI.Image"), System.Drawing.Image)
        Me.BtnTecladoRECI.Location = New System.Drawing.Point(408, 200)
        Me.BtnTecladoRECI.Name = "BtnTecladoRECI"
        Me.BtnTecladoRECI.Size = New System.Drawing.Size(40, 40)
        Me.BtnTecladoRECI.TabIndex = 90
        Me.BtnTecladoRECI.TabStop = False
        Me.BtnTecladoRECI.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(161, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 16)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Recibo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexRECI
        '
        Me.TexRECI.Enabled = False
        Me.TexRECI.Location = New System.Drawing.Point(254, 209)
        Me.TexRECI.MaxLength = 9
        Me.TexRECI.Name = "TexRECI"
        Me.TexRECI.Size = New System.Drawing.Size(81, 22)
        Me.TexRECI.TabIndex = 88
        '
        'BtnTRAN
        '
        Me.BtnTRAN.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTRAN.Enabled = False
        Me.BtnTRAN.FlatAppearance.BorderSize = 0
        Me.BtnTRAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTRAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTRAN.Location = New System.Drawing.Point(342, 154)
        Me.BtnTRAN.Name = "BtnTRAN"
        Me.BtnTRAN.Size = New System.Drawing.Size(61, 40)
        Me.BtnTRAN.TabIndex = 87
        Me.BtnTRAN.TabStop = False
        Me.BtnTRAN.UseVisualStyleBackColor = False
        '
        'BtnTecladoTRAN
        '
        Me.BtnTecladoTRAN.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoTRAN.Enabled = False
        Me.BtnTecladoTRAN.FlatAppearance.BorderSize = 0
        Me.BtnTecladoTRAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoTRAN.Image = CType(resources.GetObject("BtnTecladoTRAN.Image"), System.Drawing.Image)
        Me.BtnTecladoTRAN.Location = New System.Drawing.Point(409, 154)
        Me.BtnTecladoTRAN.Name = "BtnTecladoTRAN"
        Me.BtnTecladoTRAN.Size = New System.Drawing.Size(40, 40)
        Me.BtnTecladoTRAN.TabIndex = 86
        Me.BtnTecladoTRAN.TabStop = False
        Me.BtnTecladoTRAN.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(137, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Transferencia"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexTRAN
        '
        Me.TexTRAN.Enabled = False
        Me.TexTRAN.Location = New System.Drawing.Point(255, 163)
        Me.TexTRAN.MaxLength = 9
        Me.TexTRAN.Name = "TexTRAN"
        Me.TexTRAN.Size = New System.Drawing.Size(81, 22)
        Me.TexTRAN.TabIndex = 84
        '
        'BtnTALO
        '
        Me.BtnTALO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTALO.Enabled = False
        Me.BtnTALO.FlatAppearance.BorderSize = 0
        Me.BtnTALO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTALO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTALO.Location = New System.Drawing.Point(341, 108)
        Me.BtnTALO.Name = "BtnTALO"
        Me.BtnTALO.Size = New System.Drawing.Size(61, 40)
        Me.BtnTALO.TabIndex = 83
        Me.BtnTALO.TabStop = False
        Me.BtnTALO.UseVisualStyleBackColor = False
        '
        'BtnTecladoTALO
        '
        Me.BtnTecladoTALO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoTALO.Enabled = False
        Me.BtnTecladoTALO.FlatAppearance.BorderSize = 0
        Me.BtnTecladoTALO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoTALO.Image = CType(resources.GetObject("BtnTecladoTALO.Image"), System.Drawing.Image)
        Me.BtnTecladoTALO.Location = New System.Drawing.Point(408, 108)
        Me.BtnTecladoTALO.Name = "BtnTecladoTALO"
        Me.BtnTecladoTALO.Size = New System.Drawing.Size(40, 40)
        Me.BtnTecladoTALO.TabIndex = 82
        Me.BtnTecladoTALO.TabStop = False
        Me.BtnTecladoTALO.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(161, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "Talon"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexTALO
        '
        Me.TexTALO.Enabled = False
        Me.TexTALO.Location = New System.Drawing.Point(254, 117)
        Me.TexTALO.MaxLength = 9
        Me.TexTALO.Name = "TexTALO"
        Me.TexTALO.Size = New System.Drawing.Size(81, 22)
        Me.TexTALO.TabIndex = 80
        '
        'BtnTARJ
        '
        Me.BtnTARJ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTARJ.Enabled = False
        Me.BtnTARJ.FlatAppearance.BorderSize = 0
        Me.BtnTARJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTARJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTARJ.Location = New System.Drawing.Point(342, 62)
        Me.BtnTARJ.Name = "BtnTARJ"
        Me.BtnTARJ.Size = New System.Drawing.Size(61, 40)
        Me.BtnTARJ.TabIndex = 79
        Me.BtnTARJ.TabStop = False
        Me.BtnTARJ.UseVisualStyleBackColor = False
        '
        'BtnTecladoTARJ
        '
        Me.BtnTecladoTARJ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoTARJ.Enabled = False
        Me.BtnTecladoTARJ.FlatAppearance.BorderSize = 0
        Me.BtnTecladoTARJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoTARJ.Image = CType(resources.GetObject("BtnTecladoTARJ.Image"), System.Drawing.Image)
        Me.BtnTecladoTARJ.Location = New System.Drawing.Point(409, 62)
        Me.BtnTecladoTARJ.Name = "BtnTecladoTARJ"
        Me.BtnTecladoTARJ.Size = New System.Drawing.Size(40, 40)
        Me.BtnTecladoTARJ.TabIndex = 78
        Me.BtnTecladoTARJ.TabStop = False
        Me.BtnTecladoTARJ.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(162, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 16)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Tarjeta"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexTARJ
        '
        Me.TexTARJ.Enabled = False
        Me.TexTARJ.Location = New System.Drawing.Point(255, 71)
        Me.TexTARJ.MaxLength = 9
        Me.TexTARJ.Name = "TexTARJ"
        Me.TexTARJ.Size = New System.Drawing.Size(81, 22)
        Me.TexTARJ.TabIndex = 76
        '
        'BtnEFEC
        '
        Me.BtnEFEC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnEFEC.Enabled = False
        Me.BtnEFEC.FlatAppearance.BorderSize = 0
        Me.BtnEFEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEFEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEFEC.Location = New System.Drawing.Point(341, 16)
        Me.BtnEFEC.Name = "BtnEFEC"
        Me.BtnEFEC.Size = New System.Drawing.Size(61, 40)
        Me.BtnEFEC.TabIndex = 75
        Me.BtnEFEC.TabStop = False
        Me.BtnEFEC.UseVisualStyleBackColor = False
        '
        'BtnTecladoEFEC
        '
        Me.BtnTecladoEFEC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnTecladoEFEC.Enabled = False
        Me.BtnTecladoEFEC.FlatAppearance.BorderSize = 0
        Me.BtnTecladoEFEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTecladoEFEC.Image = CType(resources.GetObject("BtnTecladoEFEC.Image"), System.Drawing.Image)
        Me.BtnTecladoEFEC.Location = New System.Drawing.Point(408, 16)
        Me.BtnTecladoEFEC.Name = "BtnTecladoEFEC"
        Me.BtnTecladoEFEC.Size = New System.Drawing.Size(40, 40)
        Me.BtnTecladoEFEC.TabIndex = 74
        Me.BtnTecladoEFEC.TabStop = False
        Me.BtnTecladoEFEC.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(161, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Efectivo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexEFEC
        '
        Me.TexEFEC.Enabled = False
        Me.TexEFEC.Location = New System.Drawing.Point(254, 25)
        Me.TexEFEC.MaxLength = 9
        Me.TexEFEC.Name = "TexEFEC"
        Me.TexEFEC.Size = New System.Drawing.Size(81, 22)
        Me.TexEFEC.TabIndex = 72
        '
        'FrmFrmEntregasAcuentaTraspasos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.YellowGreen
        Me.ClientSize = New System.Drawing.Size(626, 543)
        Me.Controls.Add(Me.PanFormas)
        Me.Controls.Add(Me.LabDisponible)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnClientesDestino)
        Me.Controls.Add(Me.LabNombreDestino)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnClientesOrigen)
        Me.Controls.Add(Me.LabNombreOrigen)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFrmEntregasAcuentaTraspasos"
        Me.Text = "Traspaso de entregas a cuenta"
        Me.PanFormas.ResumeLayout(False)
        Me.PanFormas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnClientesOrigen As System.Windows.Forms.Button
    Friend WithEvents LabNombreOrigen As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnClientesDestino As System.Windows.Forms.Button
    Friend WithEvents LabNombreDestino As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TexImporte As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabDisponible As System.Windows.Forms.Label
    Friend WithEvents PanFormas As System.Windows.Forms.Panel
    Friend WithEvents BtnEFEC As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoEFEC As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TexEFEC As System.Windows.Forms.TextBox
    Friend WithEvents BtnRECI As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoRECI As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TexRECI As System.Windows.Forms.TextBox
    Friend WithEvents BtnTRAN As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoTRAN As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TexTRAN As System.Windows.Forms.TextBox
    Friend WithEvents BtnTALO As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoTALO As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TexTALO As System.Windows.Forms.TextBox
    Friend WithEvents BtnTARJ As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoTARJ As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TexTARJ As System.Windows.Forms.TextBox
End Class
