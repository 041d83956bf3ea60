<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlmanaque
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlmanaque))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button38 = New System.Windows.Forms.Button
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Button41 = New System.Windows.Forms.Button
        Me.Button42 = New System.Windows.Forms.Button
        Me.LabLunes = New System.Windows.Forms.Label
        Me.LabMartes = New System.Windows.Forms.Label
        Me.LabMiercoles = New System.Windows.Forms.Label
        Me.LabJueves = New System.Windows.Forms.Label
        Me.LabViernes = New System.Windows.Forms.Label
        Me.LabSabado = New System.Windows.Forms.Label
        Me.LabDomingo = New System.Windows.Forms.Label
        Me.LisMeses = New System.Windows.Forms.ListBox
        Me.LisAños = New System.Windows.Forms.ListBox
        Me.LabFechaLarga = New System.Windows.Forms.Label
        Me.BtnHoy = New System.Windows.Forms.Button
        Me.LabFechaCorta = New System.Windows.Forms.Label
        Me.LabHoy = New System.Windows.Forms.Label
        Me.BtnFestivo = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnMesMas = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.BtnAñoMas = New System.Windows.Forms.Button
        Me.BtnAñoMenos = New System.Windows.Forms.Button
        Me.BtnMesMenos = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Pink
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(169, 62)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 39)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "31"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(215, 62)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(40, 39)
        Me.Button2.TabIndex = 2
        Me.Button2.TabStop = False
        Me.Button2.Text = "31"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(261, 62)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 39)
        Me.Button3.TabIndex = 3
        Me.Button3.TabStop = False
        Me.Button3.Text = "31"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(308, 62)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 39)
        Me.Button4.TabIndex = 4
        Me.Button4.TabStop = False
        Me.Button4.Text = "31"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(353, 62)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 39)
        Me.Button5.TabIndex = 5
        Me.Button5.TabStop = False
        Me.Button5.Text = "31"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(399, 62)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(40, 39)
        Me.Button6.TabIndex = 6
        Me.Button6.TabStop = False
        Me.Button6.Text = "31"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(445, 62)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 39)
        Me.Button7.TabIndex = 7
        Me.Button7.TabStop = False
        Me.Button7.Text = "31"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(169, 108)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(40, 39)
        Me.Button8.TabIndex = 8
        Me.Button8.TabStop = False
        Me.Button8.Text = "31"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(215, 108)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(40, 39)
        Me.Button9.TabIndex = 9
        Me.Button9.TabStop = False
        Me.Button9.Text = "31"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(261, 108)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(40, 39)
        Me.Button10.TabIndex = 10
        Me.Button10.TabStop = False
        Me.Button10.Text = "31"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(308, 108)
        Me.Button11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(40, 39)
        Me.Button11.TabIndex = 11
        Me.Button11.TabStop = False
        Me.Button11.Text = "31"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(353, 108)
        Me.Button12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(40, 39)
        Me.Button12.TabIndex = 12
        Me.Button12.TabStop = False
        Me.Button12.Text = "31"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.White
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(399, 108)
        Me.Button13.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(40, 39)
        Me.Button13.TabIndex = 13
        Me.Button13.TabStop = False
        Me.Button13.Text = "31"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(445, 108)
        Me.Button14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(40, 39)
        Me.Button14.TabIndex = 14
        Me.Button14.TabStop = False
        Me.Button14.Text = "31"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(169, 154)
        Me.Button15.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(40, 39)
        Me.Button15.TabIndex = 15
        Me.Button15.TabStop = False
        Me.Button15.Text = "31"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.White
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(215, 154)
        Me.Button16.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(40, 39)
        Me.Button16.TabIndex = 16
        Me.Button16.TabStop = False
        Me.Button16.Text = "31"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.White
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(261, 154)
        Me.Button17.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(40, 39)
        Me.Button17.TabIndex = 17
        Me.Button17.TabStop = False
        Me.Button17.Text = "31"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.White
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(308, 154)
        Me.Button18.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(40, 39)
        Me.Button18.TabIndex = 18
        Me.Button18.TabStop = False
        Me.Button18.Text = "31"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.White
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(353, 154)
        Me.Button19.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(40, 39)
        Me.Button19.TabIndex = 19
        Me.Button19.TabStop = False
        Me.Button19.Text = "31"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.White
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(399, 154)
        Me.Button20.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(40, 39)
        Me.Button20.TabIndex = 20
        Me.Button20.TabStop = False
        Me.Button20.Text = "31"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.White
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(445, 154)
        Me.Button21.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(40, 39)
        Me.Button21.TabIndex = 21
        Me.Button21.TabStop = False
        Me.Button21.Text = "31"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.White
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(169, 199)
        Me.Button22.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(40, 39)
        Me.Button22.TabIndex = 22
        Me.Button22.TabStop = False
        Me.Button22.Text = "31"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.White
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(215, 199)
        Me.Button23.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(40, 39)
        Me.Button23.TabIndex = 23
        Me.Button23.TabStop = False
        Me.Button23.Text = "31"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.White
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(261, 199)
        Me.Button24.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(40, 39)
        Me.Button24.TabIndex = 24
        Me.Button24.TabStop = False
        Me.Button24.Text = "31"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.White
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(308, 199)
        Me.Button25.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(40, 39)
        Me.Button25.TabIndex = 25
        Me.Button25.TabStop = False
        Me.Button25.Text = "31"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.White
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(353, 199)
        Me.Button26.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(40, 39)
        Me.Button26.TabIndex = 26
        Me.Button26.TabStop = False
        Me.Button26.Text = "31"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.White
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(399, 199)
        Me.Button27.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(40, 39)
        Me.Button27.TabIndex = 27
        Me.Button27.TabStop = False
        Me.Button27.Text = "31"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.White
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(445, 199)
        Me.Button28.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(40, 39)
        Me.Button28.TabIndex = 28
        Me.Button28.TabStop = False
        Me.Button28.Text = "31"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.White
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(169, 246)
        Me.Button29.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(40, 39)
        Me.Button29.TabIndex = 29
        Me.Button29.TabStop = False
        Me.Button29.Text = "31"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.White
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(215, 246)
        Me.Button30.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(40, 39)
        Me.Button30.TabIndex = 30
        Me.Button30.TabStop = False
        Me.Button30.Text = "31"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.White
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(261, 246)
        Me.Button31.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(40, 39)
        Me.Button31.TabIndex = 31
        Me.Button31.TabStop = False
        Me.Button31.Text = "31"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.White
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(308, 246)
        Me.Button32.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(40, 39)
        Me.Button32.TabIndex = 32
        Me.Button32.TabStop = False
        Me.Button32.Text = "31"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.White
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(353, 246)
        Me.Button33.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(40, 39)
        Me.Button33.TabIndex = 33
        Me.Button33.TabStop = False
        Me.Button33.Text = "31"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.White
        Me.Button34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(399, 246)
        Me.Button34.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(40, 39)
        Me.Button34.TabIndex = 34
        Me.Button34.TabStop = False
        Me.Button34.Text = "31"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.White
        Me.Button35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(445, 246)
        Me.Button35.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(40, 39)
        Me.Button35.TabIndex = 35
        Me.Button35.TabStop = False
        Me.Button35.Text = "31"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.White
        Me.Button36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(169, 292)
        Me.Button36.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(40, 39)
        Me.Button36.TabIndex = 36
        Me.Button36.TabStop = False
        Me.Button36.Text = "31"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.White
        Me.Button37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Location = New System.Drawing.Point(215, 292)
        Me.Button37.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(40, 39)
        Me.Button37.TabIndex = 37
        Me.Button37.TabStop = False
        Me.Button37.Text = "31"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.White
        Me.Button38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(261, 292)
        Me.Button38.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(40, 39)
        Me.Button38.TabIndex = 38
        Me.Button38.TabStop = False
        Me.Button38.Text = "31"
        Me.Button38.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.White
        Me.Button39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Location = New System.Drawing.Point(308, 292)
        Me.Button39.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(40, 39)
        Me.Button39.TabIndex = 39
        Me.Button39.TabStop = False
        Me.Button39.Text = "31"
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.White
        Me.Button40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(353, 292)
        Me.Button40.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(40, 39)
        Me.Button40.TabIndex = 40
        Me.Button40.TabStop = False
        Me.Button40.Text = "31"
        Me.Button40.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.White
        Me.Button41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(399, 292)
        Me.Button41.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(40, 39)
        Me.Button41.TabIndex = 41
        Me.Button41.TabStop = False
        Me.Button41.Text = "31"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.White
        Me.Button42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(445, 292)
        Me.Button42.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(40, 39)
        Me.Button42.TabIndex = 42
        Me.Button42.TabStop = False
        Me.Button42.Text = "31"
        Me.Button42.UseVisualStyleBackColor = False
        '
        'LabLunes
        '
        Me.LabLunes.Location = New System.Drawing.Point(169, 46)
        Me.LabLunes.Name = "LabLunes"
        Me.LabLunes.Size = New System.Drawing.Size(40, 14)
        Me.LabLunes.TabIndex = 43
        Me.LabLunes.Text = "Lun"
        Me.LabLunes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMartes
        '
        Me.LabMartes.Location = New System.Drawing.Point(215, 46)
        Me.LabMartes.Name = "LabMartes"
        Me.LabMartes.Size = New System.Drawing.Size(40, 14)
        Me.LabMartes.TabIndex = 44
        Me.LabMartes.Text = "Mar"
        Me.LabMartes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMiercoles
        '
        Me.LabMiercoles.Location = New System.Drawing.Point(261, 46)
        Me.LabMiercoles.Name = "LabMiercoles"
        Me.LabMiercoles.Size = New System.Drawing.Size(40, 14)
        Me.LabMiercoles.TabIndex = 45
        Me.LabMiercoles.Text = "Mie"
        Me.LabMiercoles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabJueves
        '
        Me.LabJueves.Location = New System.Drawing.Point(308, 46)
        Me.LabJueves.Name = "LabJueves"
        Me.LabJueves.Size = New System.Drawing.Size(40, 14)
        Me.LabJueves.TabIndex = 46
        Me.LabJueves.Text = "Jue"
        Me.LabJueves.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabViernes
        '
        Me.LabViernes.Location = New System.Drawing.Point(353, 46)
        Me.LabViernes.Name = "LabViernes"
        Me.LabViernes.Size = New System.Drawing.Size(40, 14)
        Me.LabViernes.TabIndex = 47
        Me.LabViernes.Text = "Vie"
        Me.LabViernes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSabado
        '
        Me.LabSabado.Location = New System.Drawing.Point(399, 46)
        Me.LabSabado.Name = "LabSabado"
        Me.LabSabado.Size = New System.Drawing.Size(40, 14)
        Me.LabSabado.TabIndex = 48
        Me.LabSabado.Text = "Sab"
        Me.LabSabado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabDomingo
        '
        Me.LabDomingo.Location = New System.Drawing.Point(445, 46)
        Me.LabDomingo.Name = "LabDomingo"
        Me.LabDomingo.Size = New System.Drawing.Size(40, 14)
        Me.LabDomingo.TabIndex = 49
        Me.LabDomingo.Text = "Dom"
        Me.LabDomingo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LisMeses
        '
        Me.LisMeses.FormattingEnabled = True
        Me.LisMeses.ItemHeight = 16
        Me.LisMeses.Location = New System.Drawing.Point(11, 121)
        Me.LisMeses.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LisMeses.Name = "LisMeses"
        Me.LisMeses.Size = New System.Drawing.Size(102, 212)
        Me.LisMeses.TabIndex = 50
        '
        'LisAños
        '
        Me.LisAños.FormattingEnabled = True
        Me.LisAños.ItemHeight = 16
        Me.LisAños.Location = New System.Drawing.Point(11, 62)
        Me.LisAños.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LisAños.Name = "LisAños"
        Me.LisAños.Size = New System.Drawing.Size(102, 52)
        Me.LisAños.TabIndex = 52
        '
        'LabFechaLarga
        '
        Me.LabFechaLarga.AutoSize = True
        Me.LabFechaLarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaLarga.Location = New System.Drawing.Point(87, 9)
        Me.LabFechaLarga.Name = "LabFechaLarga"
        Me.LabFechaLarga.Size = New System.Drawing.Size(266, 24)
        Me.LabFechaLarga.TabIndex = 53
        Me.LabFechaLarga.Text = "Lunes 17 de enero de 2009"
        '
        'BtnHoy
        '
        Me.BtnHoy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnHoy.Location = New System.Drawing.Point(13, 338)
        Me.BtnHoy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnHoy.Name = "BtnHoy"
        Me.BtnHoy.Size = New System.Drawing.Size(56, 38)
        Me.BtnHoy.TabIndex = 54
        Me.BtnHoy.Text = "Hoy"
        Me.BtnHoy.UseVisualStyleBackColor = False
        '
        'LabFechaCorta
        '
        Me.LabFechaCorta.AutoSize = True
        Me.LabFechaCorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFechaCorta.Location = New System.Drawing.Point(139, 349)
        Me.LabFechaCorta.Name = "LabFechaCorta"
        Me.LabFechaCorta.Size = New System.Drawing.Size(101, 20)
        Me.LabFechaCorta.TabIndex = 59
        Me.LabFechaCorta.Text = "00-00-0000"
        '
        'LabHoy
        '
        Me.LabHoy.AutoSize = True
        Me.LabHoy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHoy.ForeColor = System.Drawing.Color.Teal
        Me.LabHoy.Location = New System.Drawing.Point(28, 9)
        Me.LabHoy.Name = "LabHoy"
        Me.LabHoy.Size = New System.Drawing.Size(53, 24)
        Me.LabHoy.TabIndex = 61
        Me.LabHoy.Text = "Hoy,"
        Me.LabHoy.Visible = False
        '
        'BtnFestivo
        '
        Me.BtnFestivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnFestivo.Location = New System.Drawing.Point(261, 338)
        Me.BtnFestivo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnFestivo.Name = "BtnFestivo"
        Me.BtnFestivo.Size = New System.Drawing.Size(39, 39)
        Me.BtnFestivo.TabIndex = 62
        Me.BtnFestivo.Text = "F"
        Me.ToolTip1.SetToolTip(Me.BtnFestivo, "Festivos y días inhábiles")
        Me.BtnFestivo.UseVisualStyleBackColor = False
        '
        'BtnMesMas
        '
        Me.BtnMesMas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnMesMas.Image = CType(resources.GetObject("BtnMesMas.Image"), System.Drawing.Image)
        Me.BtnMesMas.Location = New System.Drawing.Point(115, 228)
        Me.BtnMesMas.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnMesMas.Name = "BtnMesMas"
        Me.BtnMesMas.Size = New System.Drawing.Size(39, 103)
        Me.BtnMesMas.TabIndex = 63
        Me.BtnMesMas.TabStop = False
        Me.BtnMesMas.UseVisualStyleBackColor = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(308, 338)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnCancelar.Size = New System.Drawing.Size(89, 39)
        Me.BtnCancelar.TabIndex = 56
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'BtnAñoMas
        '
        Me.BtnAñoMas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnAñoMas.Image = CType(resources.GetObject("BtnAñoMas.Image"), System.Drawing.Image)
        Me.BtnAñoMas.Location = New System.Drawing.Point(115, 90)
        Me.BtnAñoMas.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAñoMas.Name = "BtnAñoMas"
        Me.BtnAñoMas.Size = New System.Drawing.Size(39, 24)
        Me.BtnAñoMas.TabIndex = 66
        Me.BtnAñoMas.TabStop = False
        Me.BtnAñoMas.UseVisualStyleBackColor = False
        '
        'BtnAñoMenos
        '
        Me.BtnAñoMenos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnAñoMenos.Image = CType(resources.GetObject("BtnAñoMenos.Image"), System.Drawing.Image)
        Me.BtnAñoMenos.Location = New System.Drawing.Point(115, 62)
        Me.BtnAñoMenos.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAñoMenos.Name = "BtnAñoMenos"
        Me.BtnAñoMenos.Size = New System.Drawing.Size(39, 24)
        Me.BtnAñoMenos.TabIndex = 65
        Me.BtnAñoMenos.TabStop = False
        Me.BtnAñoMenos.UseVisualStyleBackColor = False
        '
        'BtnMesMenos
        '
        Me.BtnMesMenos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnMesMenos.Image = CType(resources.GetObject("BtnMesMenos.Image"), System.Drawing.Image)
        Me.BtnMesMenos.Location = New System.Drawing.Point(115, 121)
        Me.BtnMesMenos.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnMesMenos.Name = "BtnMesMenos"
        Me.BtnMesMenos.Size = New System.Drawing.Size(39, 103)
        Me.BtnMesMenos.TabIndex = 64
        Me.BtnMesMenos.TabStop = False
        Me.BtnMesMenos.UseVisualStyleBackColor = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.Location = New System.Drawing.Point(402, 338)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Padding = New System.Windows.Forms.Padding(2)
        Me.BtnAceptar.Size = New System.Drawing.Size(83, 39)
        Me.BtnAceptar.TabIndex = 55
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'FrmAlmanaque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(498, 389)
        Me.Controls.Add(Me.BtnAñoMas)
        Me.Controls.Add(Me.BtnAñoMenos)
        Me.Controls.Add(Me.BtnMesMenos)
        Me.Controls.Add(Me.BtnMesMas)
        Me.Controls.Add(Me.BtnFestivo)
        Me.Controls.Add(Me.LabHoy)
        Me.Controls.Add(Me.LabFechaCorta)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnHoy)
        Me.Controls.Add(Me.LabFechaLarga)
        Me.Controls.Add(Me.LisAños)
        Me.Controls.Add(Me.LisMeses)
        Me.Controls.Add(Me.LabDomingo)
        Me.Controls.Add(Me.LabSabado)
        Me.Controls.Add(Me.LabViernes)
        Me.Controls.Add(Me.LabJueves)
        Me.Controls.Add(Me.LabMiercoles)
        Me.Controls.Add(Me.LabMartes)
        Me.Controls.Add(Me.LabLunes)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.Name = "FrmAlmanaque"
        Me.Text = "Almanaque"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents LabLunes As System.Windows.Forms.Label
    Friend WithEvents LabMartes As System.Windows.Forms.Label
    Friend WithEvents LabMiercoles As System.Windows.Forms.Label
    Friend WithEvents LabJueves As System.Windows.Forms.Label
    Friend WithEvents LabViernes As System.Windows.Forms.Label
    Friend WithEvents LabSabado As System.Windows.Forms.Label
    Friend WithEvents LabDomingo As System.Windows.Forms.Label
    Friend WithEvents LisMeses As System.Windows.Forms.ListBox
    Friend WithEvents LisAños As System.Windows.Forms.ListBox
    Friend WithEvents LabFechaLarga As System.Windows.Forms.Label
    Friend WithEvents BtnHoy As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabFechaCorta As System.Windows.Forms.Label
    Friend WithEvents LabHoy As System.Windows.Forms.Label
    Friend WithEvents BtnFestivo As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnMesMas As System.Windows.Forms.Button
    Friend WithEvents BtnMesMenos As System.Windows.Forms.Button
    Friend WithEvents BtnAñoMenos As System.Windows.Forms.Button
    Friend WithEvents BtnAñoMas As System.Windows.Forms.Button

End Class
