<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCerrarCajaFinal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCerrarCajaFinal))
        Me.LabTotalEfectivoCaja = New System.Windows.Forms.Label
        Me.LabTotalD = New System.Windows.Forms.Label
        Me.TexEntrega = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabResto = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.PDarqueo = New System.Drawing.Printing.PrintDocument
        Me.Button1 = New System.Windows.Forms.Button
        Me.BtnTeclado = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabTotalEfectivoCaja
        '
        Me.LabTotalEfectivoCaja.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTotalEfectivoCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalEfectivoCaja.Location = New System.Drawing.Point(231, 55)
        Me.LabTotalEfectivoCaja.Name = "LabTotalEfectivoCaja"
        Me.LabTotalEfectivoCaja.Size = New System.Drawing.Size(104, 21)
        Me.LabTotalEfectivoCaja.TabIndex = 25
        Me.LabTotalEfectivoCaja.Text = "0.00"
        Me.LabTotalEfectivoCaja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTotalD
        '
        Me.LabTotalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalD.ForeColor = System.Drawing.Color.White
        Me.LabTotalD.Location = New System.Drawing.Point(4, 97)
        Me.LabTotalD.Name = "LabTotalD"
        Me.LabTotalD.Size = New System.Drawing.Size(221, 21)
        Me.LabTotalD.TabIndex = 26
        Me.LabTotalD.Text = "Retirada Efectivo de Caja"
        Me.LabTotalD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TexEntrega
        '
        Me.TexEntrega.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TexEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexEntrega.Location = New System.Drawing.Point(231, 94)
        Me.TexEntrega.Name = "TexEntrega"
        Me.TexEntrega.Size = New System.Drawing.Size(104, 26)
        Me.TexEntrega.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(26, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 21)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Total Efectivo en Caja"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(26, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 21)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Queda en caja"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabResto
        '
        Me.LabResto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabResto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabResto.Location = New System.Drawing.Point(231, 152)
        Me.LabResto.Name = "LabResto"
        Me.LabResto.Size = New System.Drawing.Size(104, 21)
        Me.LabResto.TabIndex = 30
        Me.LabResto.Text = "0.00"
        Me.LabResto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(30, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 4)
        Me.Panel1.TabIndex = 31
        '
        'BtnAceptar
        '
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAceptar.Enabled = False
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(143, 226)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Size = New System.Drawing.Size(240, 52)
        Me.BtnAceptar.TabIndex = 32
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'PDarqueo
        '
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(358, 83)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Padding = New System.Windows.Forms.Padding(4)
        Me.Button1.Size = New System.Drawing.Size(48, 48)
        Me.Button1.TabIndex = 33
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnTeclado
        '
        Me.BtnTeclado.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTeclado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTeclado.Image = CType(resources.GetObject("BtnTeclado.Image"), System.Drawing.Image)
        Me.BtnTeclado.Location = New System.Drawing.Point(431, 83)
        Me.BtnTeclado.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTeclado.Name = "BtnTeclado"
        Me.BtnTeclado.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnTeclado.Size = New System.Drawing.Size(48, 48)
        Me.BtnTeclado.TabIndex = 34
        Me.BtnTeclado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnTeclado.UseVisualStyleBackColor = False
        '
        'FrmCerrarCajaFinal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Maroon
        Me.ClientSize = New System.Drawing.Size(506, 291)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnTeclado)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabResto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TexEntrega)
        Me.Controls.Add(Me.LabTotalD)
        Me.Controls.Add(Me.LabTotalEfectivoCaja)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCerrarCajaFinal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fondo de caja"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabTotalEfectivoCaja As System.Windows.Forms.Label
    Friend WithEvents LabTotalD As System.Windows.Forms.Label
    Friend WithEvents TexEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabResto As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents PDarqueo As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado As System.Windows.Forms.Button
End Class
