<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTecladoQ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTecladoQ))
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
        Me.ButtonQ = New System.Windows.Forms.Button
        Me.ButtonW = New System.Windows.Forms.Button
        Me.ButtonE = New System.Windows.Forms.Button
        Me.ButtonR = New System.Windows.Forms.Button
        Me.ButtonT = New System.Windows.Forms.Button
        Me.ButtonY = New System.Windows.Forms.Button
        Me.ButtonU = New System.Windows.Forms.Button
        Me.ButtonI = New System.Windows.Forms.Button
        Me.ButtonO = New System.Windows.Forms.Button
        Me.ButtonP = New System.Windows.Forms.Button
        Me.ButtonA = New System.Windows.Forms.Button
        Me.ButtonS = New System.Windows.Forms.Button
        Me.ButtonD = New System.Windows.Forms.Button
        Me.ButtonF = New System.Windows.Forms.Button
        Me.ButtonG = New System.Windows.Forms.Button
        Me.ButtonH = New System.Windows.Forms.Button
        Me.ButtonJ = New System.Windows.Forms.Button
        Me.ButtonK = New System.Windows.Forms.Button
        Me.ButtonL = New System.Windows.Forms.Button
        Me.ButtonÑ = New System.Windows.Forms.Button
        Me.ButtonZ = New System.Windows.Forms.Button
        Me.ButtonX = New System.Windows.Forms.Button
        Me.ButtonC = New System.Windows.Forms.Button
        Me.ButtonV = New System.Windows.Forms.Button
        Me.ButtonB = New System.Windows.Forms.Button
        Me.ButtonN = New System.Windows.Forms.Button
        Me.ButtonM = New System.Windows.Forms.Button
        Me.ButtonPunto = New System.Windows.Forms.Button
        Me.ButtonComa = New System.Windows.Forms.Button
        Me.ButtonPrimero = New System.Windows.Forms.Button
        Me.ButtonPrimera = New System.Windows.Forms.Button
        Me.ButtonBarra7 = New System.Windows.Forms.Button
        Me.ButtonDosPuntos = New System.Windows.Forms.Button
        Me.ButtonBarraEspaciadora = New System.Windows.Forms.Button
        Me.BtnBorrar = New System.Windows.Forms.Button
        Me.BtnBack = New System.Windows.Forms.Button
        Me.TexTexto = New System.Windows.Forms.TextBox
        Me.LabDescripcion = New System.Windows.Forms.Label
        Me.BtnEsc = New System.Windows.Forms.Button
        Me.BtnIntro = New System.Windows.Forms.Button
        Me.CheMayusculas = New System.Windows.Forms.CheckBox
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(77, 92)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 60)
        Me.Button1.TabIndex = 0
        Me.Button1.TabStop = False
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(143, 92)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 60)
        Me.Button2.TabIndex = 1
        Me.Button2.TabStop = False
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(209, 92)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 60)
        Me.Button3.TabIndex = 2
        Me.Button3.TabStop = False
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(275, 92)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 60)
        Me.Button4.TabIndex = 3
        Me.Button4.TabStop = False
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(341, 92)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 60)
        Me.Button5.TabIndex = 4
        Me.Button5.TabStop = False
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(407, 92)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 60)
        Me.Button6.TabIndex = 5
        Me.Button6.TabStop = False
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(473, 92)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 60)
        Me.Button7.TabIndex = 6
        Me.Button7.TabStop = False
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(539, 92)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 60)
        Me.Button8.TabIndex = 7
        Me.Button8.TabStop = False
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(605, 92)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 60)
        Me.Button9.TabIndex = 8
        Me.Button9.TabStop = False
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(671, 92)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 60)
        Me.Button10.TabIndex = 9
        Me.Button10.TabStop = False
        Me.Button10.Text = "0"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'ButtonQ
        '
        Me.ButtonQ.BackColor = System.Drawing.Color.White
        Me.ButtonQ.FlatAppearance.BorderSize = 0
        Me.ButtonQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQ.Location = New System.Drawing.Point(52, 158)
        Me.ButtonQ.Name = "ButtonQ"
        Me.ButtonQ.Size = New System.Drawing.Size(60, 60)
        Me.ButtonQ.TabIndex = 10
        Me.ButtonQ.TabStop = False
        Me.ButtonQ.Text = "Q"
        Me.ButtonQ.UseVisualStyleBackColor = False
        '
        'ButtonW
        '
        Me.ButtonW.BackColor = System.Drawing.Color.White
        Me.ButtonW.FlatAppearance.BorderSize = 0
        Me.ButtonW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonW.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonW.Location = New System.Drawing.Point(118, 158)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(60, 60)
        Me.ButtonW.TabIndex = 11
        Me.ButtonW.TabStop = False
        Me.ButtonW.Text = "W"
        Me.ButtonW.UseVisualStyleBackColor = False
        '
        'ButtonE
        '
        Me.ButtonE.BackColor = System.Drawing.Color.White
        Me.ButtonE.FlatAppearance.BorderSize = 0
        Me.ButtonE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonE.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonE.Location = New System.Drawing.Point(184, 158)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(60, 60)
        Me.ButtonE.TabIndex = 12
        Me.ButtonE.TabStop = False
        Me.ButtonE.Text = "E"
        Me.ButtonE.UseVisualStyleBackColor = False
        '
        'ButtonR
        '
        Me.ButtonR.BackColor = System.Drawing.Color.White
        Me.ButtonR.FlatAppearance.BorderSize = 0
        Me.ButtonR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonR.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonR.Location = New System.Drawing.Point(250, 158)
        Me.ButtonR.Name = "ButtonR"
        Me.ButtonR.Size = New System.Drawing.Size(60, 60)
        Me.ButtonR.TabIndex = 13
        Me.ButtonR.TabStop = False
        Me.ButtonR.Text = "R"
        Me.ButtonR.UseVisualStyleBackColor = False
        '
        'ButtonT
        '
        Me.ButtonT.BackColor = System.Drawing.Color.White
        Me.ButtonT.FlatAppearance.BorderSize = 0
        Me.ButtonT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonT.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonT.Location = New System.Drawing.Point(316, 158)
        Me.ButtonT.Name = "ButtonT"
        Me.ButtonT.Size = New System.Drawing.Size(60, 60)
        Me.ButtonT.TabIndex = 14
        Me.ButtonT.TabStop = False
        Me.ButtonT.Text = "T"
        Me.ButtonT.UseVisualStyleBackColor = False
        '
        'ButtonY
        '
        Me.ButtonY.BackColor = System.Drawing.Color.White
        Me.ButtonY.FlatAppearance.BorderSize = 0
        Me.ButtonY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonY.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonY.Location = New System.Drawing.Point(382, 158)
        Me.ButtonY.Name = "ButtonY"
        Me.ButtonY.Size = New System.Drawing.Size(60, 60)
        Me.ButtonY.TabIndex = 15
        Me.ButtonY.TabStop = False
        Me.ButtonY.Text = "Y"
        Me.ButtonY.UseVisualStyleBackColor = False
        '
        'ButtonU
        '
        Me.ButtonU.BackColor = System.Drawing.Color.White
        Me.ButtonU.FlatAppearance.BorderSize = 0
        Me.ButtonU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonU.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonU.Location = New System.Drawing.Point(448, 158)
        Me.ButtonU.Name = "ButtonU"
        Me.ButtonU.Size = New System.Drawing.Size(60, 60)
        Me.ButtonU.TabIndex = 16
        Me.ButtonU.TabStop = False
        Me.ButtonU.Text = "U"
        Me.ButtonU.UseVisualStyleBackColor = False
        '
        'ButtonI
        '
        Me.ButtonI.BackColor = System.Drawing.Color.White
        Me.ButtonI.FlatAppearance.BorderSize = 0
        Me.ButtonI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonI.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonI.Location = New System.Drawing.Point(514, 158)
        Me.ButtonI.Name = "ButtonI"
        Me.ButtonI.Size = New System.Drawing.Size(60, 60)
        Me.ButtonI.TabIndex = 17
        Me.ButtonI.TabStop = False
        Me.ButtonI.Text = "I"
        Me.ButtonI.UseVisualStyleBackColor = False
        '
        'ButtonO
        '
        Me.ButtonO.BackColor = System.Drawing.Color.White
        Me.ButtonO.FlatAppearance.BorderSize = 0
        Me.ButtonO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonO.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonO.Location = New System.Drawing.Point(580, 158)
        Me.ButtonO.Name = "ButtonO"
        Me.ButtonO.Size = New System.Drawing.Size(60, 60)
        Me.ButtonO.TabIndex = 18
        Me.ButtonO.TabStop = False
        Me.ButtonO.Text = "O"
        Me.ButtonO.UseVisualStyleBackColor = False
        '
        'ButtonP
        '
        Me.ButtonP.BackColor = System.Drawing.Color.White
        Me.ButtonP.FlatAppearance.BorderSize = 0
        Me.ButtonP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonP.Location = New System.Drawing.Point(646, 158)
        Me.ButtonP.Name = "ButtonP"
        Me.ButtonP.Size = New System.Drawing.Size(60, 60)
        Me.ButtonP.TabIndex = 19
        Me.ButtonP.TabStop = False
        Me.ButtonP.Text = "P"
        Me.ButtonP.UseVisualStyleBackColor = False
        '
        'ButtonA
        '
        Me.ButtonA.BackColor = System.Drawing.Color.White
        Me.ButtonA.FlatAppearance.BorderSize = 0
        Me.ButtonA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonA.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonA.Location = New System.Drawing.Point(77, 224)
        Me.ButtonA.Name = "ButtonA"
        Me.ButtonA.Size = New System.Drawing.Size(60, 60)
        Me.ButtonA.TabIndex = 20
        Me.ButtonA.TabStop = False
        Me.ButtonA.Text = "A"
        Me.ButtonA.UseVisualStyleBackColor = False
        '
        'ButtonS
        '
        Me.ButtonS.BackColor = System.Drawing.Color.White
        Me.ButtonS.FlatAppearance.BorderSize = 0
        Me.ButtonS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonS.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS.Location = New System.Drawing.Point(143, 224)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(60, 60)
        Me.ButtonS.TabIndex = 21
        Me.ButtonS.TabStop = False
        Me.ButtonS.Text = "S"
        Me.ButtonS.UseVisualStyleBackColor = False
        '
        'ButtonD
        '
        Me.ButtonD.BackColor = System.Drawing.Color.White
        Me.ButtonD.FlatAppearance.BorderSize = 0
        Me.ButtonD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonD.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonD.Location = New System.Drawing.Point(209, 224)
        Me.ButtonD.Name = "ButtonD"
        Me.ButtonD.Size = New System.Drawing.Size(60, 60)
        Me.ButtonD.TabIndex = 22
        Me.ButtonD.TabStop = False
        Me.ButtonD.Text = "D"
        Me.ButtonD.UseVisualStyleBackColor = False
        '
        'ButtonF
        '
        Me.ButtonF.BackColor = System.Drawing.Color.White
        Me.ButtonF.FlatAppearance.BorderSize = 0
        Me.ButtonF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonF.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonF.Location = New System.Drawing.Point(275, 224)
        Me.ButtonF.Name = "ButtonF"
        Me.ButtonF.Size = New System.Drawing.Size(60, 60)
        Me.ButtonF.TabIndex = 23
        Me.ButtonF.TabStop = False
        Me.ButtonF.Text = "F"
        Me.ButtonF.UseVisualStyleBackColor = False
        '
        'ButtonG
        '
        Me.ButtonG.BackColor = System.Drawing.Color.White
        Me.ButtonG.FlatAppearance.BorderSize = 0
        Me.ButtonG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonG.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonG.Location = New System.Drawing.Point(341, 224)
        Me.ButtonG.Name = "ButtonG"
        Me.ButtonG.Size = New System.Drawing.Size(60, 60)
        Me.ButtonG.TabIndex = 24
        Me.ButtonG.TabStop = False
        Me.ButtonG.Text = "G"
        Me.ButtonG.UseVisualStyleBackColor = False
        '
        'ButtonH
        '
        Me.ButtonH.BackColor = System.Drawing.Color.White
        Me.ButtonH.FlatAppearance.BorderSize = 0
        Me.ButtonH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonH.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonH.Location = New System.Drawing.Point(407, 224)
        Me.ButtonH.Name = "ButtonH"
        Me.ButtonH.Size = New System.Drawing.Size(60, 60)
        Me.ButtonH.TabIndex = 25
        Me.ButtonH.TabStop = False
        Me.ButtonH.Text = "H"
        Me.ButtonH.UseVisualStyleBackColor = False
        '
        'ButtonJ
        '
        Me.ButtonJ.BackColor = System.Drawing.Color.White
        Me.ButtonJ.FlatAppearance.BorderSize = 0
        Me.ButtonJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonJ.Location = New System.Drawing.Point(473, 224)
        Me.ButtonJ.Name = "ButtonJ"
        Me.ButtonJ.Size = New System.Drawing.Size(60, 60)
        Me.ButtonJ.TabIndex = 26
        Me.ButtonJ.TabStop = False
        Me.ButtonJ.Text = "J"
        Me.ButtonJ.UseVisualStyleBackColor = False
        '
        'ButtonK
        '
        Me.ButtonK.BackColor = System.Drawing.Color.White
        Me.ButtonK.FlatAppearance.BorderSize = 0
        Me.ButtonK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonK.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonK.Location = New System.Drawing.Point(539, 224)
        Me.ButtonK.Name = "ButtonK"
        Me.ButtonK.Size = New System.Drawing.Size(60, 60)
        Me.ButtonK.TabIndex = 27
        Me.ButtonK.TabStop = False
        Me.ButtonK.Text = "K"
        Me.ButtonK.UseVisualStyleBackColor = False
        '
        'ButtonL
        '
        Me.ButtonL.BackColor = System.Drawing.Color.White
        Me.ButtonL.FlatAppearance.BorderSize = 0
        Me.ButtonL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL.Location = New System.Drawing.Point(605, 224)
        Me.ButtonL.Name = "ButtonL"
        Me.ButtonL.Size = New System.Drawing.Size(60, 60)
        Me.ButtonL.TabIndex = 28
        Me.ButtonL.TabStop = False
        Me.ButtonL.Text = "L"
        Me.ButtonL.UseVisualStyleBackColor = False
        '
        'ButtonÑ
        '
        Me.ButtonÑ.BackColor = System.Drawing.Color.White
        Me.ButtonÑ.FlatAppearance.BorderSize = 0
        Me.ButtonÑ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonÑ.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonÑ.Location = New System.Drawing.Point(671, 224)
        Me.ButtonÑ.Name = "ButtonÑ"
        Me.ButtonÑ.Size = New System.Drawing.Size(60, 60)
        Me.ButtonÑ.TabIndex = 29
        Me.ButtonÑ.TabStop = False
        Me.ButtonÑ.Text = "Ñ"
        Me.ButtonÑ.UseVisualStyleBackColor = False
        '
        'ButtonZ
        '
        Me.ButtonZ.BackColor = System.Drawing.Color.White
        Me.ButtonZ.FlatAppearance.BorderSize = 0
        Me.ButtonZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonZ.Location = New System.Drawing.Point(118, 290)
        Me.ButtonZ.Name = "ButtonZ"
        Me.ButtonZ.Size = New System.Drawing.Size(60, 60)
        Me.ButtonZ.TabIndex = 30
        Me.ButtonZ.TabStop = False
        Me.ButtonZ.Text = "Z"
        Me.ButtonZ.UseVisualStyleBackColor = False
        '
        'ButtonX
        '
        Me.ButtonX.BackColor = System.Drawing.Color.White
        Me.ButtonX.FlatAppearance.BorderSize = 0
        Me.ButtonX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonX.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX.Location = New System.Drawing.Point(184, 290)
        Me.ButtonX.Name = "ButtonX"
        Me.ButtonX.Size = New System.Drawing.Size(60, 60)
        Me.ButtonX.TabIndex = 31
        Me.ButtonX.TabStop = False
        Me.ButtonX.Text = "X"
        Me.ButtonX.UseVisualStyleBackColor = False
        '
        'ButtonC
        '
        Me.ButtonC.BackColor = System.Drawing.Color.White
        Me.ButtonC.FlatAppearance.BorderSize = 0
        Me.ButtonC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonC.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonC.Location = New System.Drawing.Point(250, 290)
        Me.ButtonC.Name = "ButtonC"
        Me.ButtonC.Size = New System.Drawing.Size(60, 60)
        Me.ButtonC.TabIndex = 32
        Me.ButtonC.TabStop = False
        Me.ButtonC.Text = "C"
        Me.ButtonC.UseVisualStyleBackColor = False
        '
        'ButtonV
        '
        Me.ButtonV.BackColor = System.Drawing.Color.White
        Me.ButtonV.FlatAppearance.BorderSize = 0
        Me.ButtonV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonV.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonV.Location = New System.Drawing.Point(316, 290)
        Me.ButtonV.Name = "ButtonV"
        Me.ButtonV.Size = New System.Drawing.Size(60, 60)
        Me.ButtonV.TabIndex = 33
        Me.ButtonV.TabStop = False
        Me.ButtonV.Text = "V"
        Me.ButtonV.UseVisualStyleBackColor = False
        '
        'ButtonB
        '
        Me.ButtonB.BackColor = System.Drawing.Color.White
        Me.ButtonB.FlatAppearance.BorderSize = 0
        Me.ButtonB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonB.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonB.Location = New System.Drawing.Point(382, 290)
        Me.ButtonB.Name = "ButtonB"
        Me.ButtonB.Size = New System.Drawing.Size(60, 60)
        Me.ButtonB.TabIndex = 34
        Me.ButtonB.TabStop = False
        Me.ButtonB.Text = "B"
        Me.ButtonB.UseVisualStyleBackColor = False
        '
        'ButtonN
        '
        Me.ButtonN.BackColor = System.Drawing.Color.White
        Me.ButtonN.FlatAppearance.BorderSize = 0
        Me.ButtonN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonN.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonN.Location = New System.Drawing.Point(448, 290)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(60, 60)
        Me.ButtonN.TabIndex = 35
        Me.ButtonN.TabStop = False
        Me.ButtonN.Text = "N"
        Me.ButtonN.UseVisualStyleBackColor = False
        '
        'ButtonM
        '
        Me.ButtonM.BackColor = System.Drawing.Color.White
        Me.ButtonM.FlatAppearance.BorderSize = 0
        Me.ButtonM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonM.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonM.Location = New System.Drawing.Point(514, 290)
        Me.ButtonM.Name = "ButtonM"
        Me.ButtonM.Size = New System.Drawing.Size(60, 60)
        Me.ButtonM.TabIndex = 36
        Me.ButtonM.TabStop = False
        Me.ButtonM.Text = "M"
        Me.ButtonM.UseVisualStyleBackColor = False
        '
        'ButtonPunto
        '
        Me.ButtonPunto.BackColor = System.Drawing.Color.White
        Me.ButtonPunto.FlatAppearance.BorderSize = 0
        Me.ButtonPunto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPunto.Location = New System.Drawing.Point(580, 290)
        Me.ButtonPunto.Name = "ButtonPunto"
        Me.ButtonPunto.Size = New System.Drawing.Size(60, 60)
        Me.ButtonPunto.TabIndex = 37
        Me.ButtonPunto.TabStop = False
        Me.ButtonPunto.Text = "."
        Me.ButtonPunto.UseVisualStyleBackColor = False
        '
        'ButtonComa
        '
        Me.ButtonComa.BackColor = System.Drawing.Color.White
        Me.ButtonComa.FlatAppearance.BorderSize = 0
        Me.ButtonComa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonComa.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonComa.Location = New System.Drawing.Point(646, 290)
        Me.ButtonComa.Name = "ButtonComa"
        Me.ButtonComa.Size = New System.Drawing.Size(60, 60)
        Me.ButtonComa.TabIndex = 38
        Me.ButtonComa.TabStop = False
        Me.ButtonComa.Text = ","
        Me.ButtonComa.UseVisualStyleBackColor = False
        '
        'ButtonPrimero
        '
        Me.ButtonPrimero.BackColor = System.Drawing.Color.White
        Me.ButtonPrimero.FlatAppearance.BorderSize = 0
        Me.ButtonPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrimero.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrimero.Location = New System.Drawing.Point(77, 356)
        Me.ButtonPrimero.Name = "ButtonPrimero"
        Me.ButtonPrimero.Size = New System.Drawing.Size(60, 60)
        Me.ButtonPrimero.TabIndex = 39
        Me.ButtonPrimero.TabStop = False
        Me.ButtonPrimero.Text = "º"
        Me.ButtonPrimero.UseVisualStyleBackColor = False
        '
        'ButtonPrimera
        '
        Me.ButtonPrimera.BackColor = System.Drawing.Color.White
        Me.ButtonPrimera.FlatAppearance.BorderSize = 0
        Me.ButtonPrimera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrimera.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrimera.Location = New System.Drawing.Point(143, 356)
        Me.ButtonPrimera.Name = "ButtonPrimera"
        Me.ButtonPrimera.Size = New System.Drawing.Size(60, 60)
        Me.ButtonPrimera.TabIndex = 40
        Me.ButtonPrimera.TabStop = False
        Me.ButtonPrimera.Text = "ª"
        Me.ButtonPrimera.UseVisualStyleBackColor = False
        '
        'ButtonBarra7
        '
        Me.ButtonBarra7.BackColor = System.Drawing.Color.White
        Me.ButtonBarra7.FlatAppearance.BorderSize = 0
        Me.ButtonBarra7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBarra7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBarra7.Location = New System.Drawing.Point(671, 356)
        Me.ButtonBarra7.Name = "ButtonBarra7"
        Me.ButtonBarra7.Size = New System.Drawing.Size(60, 60)
        Me.ButtonBarra7.TabIndex = 41
        Me.ButtonBarra7.TabStop = False
        Me.ButtonBarra7.Text = "/"
        Me.ButtonBarra7.UseVisualStyleBackColor = False
        '
        'ButtonDosPuntos
        '
        Me.ButtonDosPuntos.BackColor = System.Drawing.Color.White
        Me.ButtonDosPuntos.FlatAppearance.BorderSize = 0
        Me.ButtonDosPuntos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDosPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDosPuntos.Location = New System.Drawing.Point(605, 356)
        Me.ButtonDosPuntos.Name = "ButtonDosPuntos"
        Me.ButtonDosPuntos.Size = New System.Drawing.Size(60, 60)
        Me.ButtonDosPuntos.TabIndex = 42
        Me.ButtonDosPuntos.TabStop = False
        Me.ButtonDosPuntos.Text = ":"
        Me.ButtonDosPuntos.UseVisualStyleBackColor = False
        '
        'ButtonBarraEspaciadora
        '
        Me.ButtonBarraEspaciadora.BackColor = System.Drawing.Color.White
        Me.ButtonBarraEspaciadora.FlatAppearance.BorderSize = 0
        Me.ButtonBarraEspaciadora.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBarraEspaciadora.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBarraEspaciadora.Location = New System.Drawing.Point(209, 356)
        Me.ButtonBarraEspaciadora.Name = "ButtonBarraEspaciadora"
        Me.ButtonBarraEspaciadora.Size = New System.Drawing.Size(390, 60)
        Me.ButtonBarraEspaciadora.TabIndex = 43
        Me.ButtonBarraEspaciadora.TabStop = False
        Me.ButtonBarraEspaciadora.Text = " "
        Me.ButtonBarraEspaciadora.UseVisualStyleBackColor = False
        '
        'BtnBorrar
        '
        Me.BtnBorrar.BackColor = System.Drawing.Color.White
        Me.BtnBorrar.FlatAppearance.BorderSize = 0
        Me.BtnBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBorrar.Image = CType(resources.GetObject("BtnBorrar.Image"), System.Drawing.Image)
        Me.BtnBorrar.Location = New System.Drawing.Point(737, 158)
        Me.BtnBorrar.Name = "BtnBorrar"
        Me.BtnBorrar.Size = New System.Drawing.Size(60, 60)
        Me.BtnBorrar.TabIndex = 44
        Me.BtnBorrar.TabStop = False
        Me.BtnBorrar.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.Color.White
        Me.BtnBack.FlatAppearance.BorderSize = 0
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBack.Image = CType(resources.GetObject("BtnBack.Image"), System.Drawing.Image)
        Me.BtnBack.Location = New System.Drawing.Point(737, 92)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(60, 60)
        Me.BtnBack.TabIndex = 45
        Me.BtnBack.TabStop = False
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'TexTexto
        '
        Me.TexTexto.BackColor = System.Drawing.Color.White
        Me.TexTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexTexto.Location = New System.Drawing.Point(12, 39)
        Me.TexTexto.Name = "TexTexto"
        Me.TexTexto.ReadOnly = True
        Me.TexTexto.Size = New System.Drawing.Size(785, 47)
        Me.TexTexto.TabIndex = 46
        '
        'LabDescripcion
        '
        Me.LabDescripcion.AutoSize = True
        Me.LabDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDescripcion.Location = New System.Drawing.Point(12, 5)
        Me.LabDescripcion.Name = "LabDescripcion"
        Me.LabDescripcion.Size = New System.Drawing.Size(157, 31)
        Me.LabDescripcion.TabIndex = 47
        Me.LabDescripcion.Text = "Descripcion"
        '
        'BtnEsc
        '
        Me.BtnEsc.BackColor = System.Drawing.Color.White
        Me.BtnEsc.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsc.FlatAppearance.BorderSize = 0
        Me.BtnEsc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEsc.Location = New System.Drawing.Point(11, 92)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.Size = New System.Drawing.Size(60, 60)
        Me.BtnEsc.TabIndex = 48
        Me.BtnEsc.TabStop = False
        Me.BtnEsc.Text = "Esc"
        Me.BtnEsc.UseVisualStyleBackColor = False
        '
        'BtnIntro
        '
        Me.BtnIntro.BackColor = System.Drawing.Color.White
        Me.BtnIntro.FlatAppearance.BorderSize = 0
        Me.BtnIntro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnIntro.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIntro.Image = CType(resources.GetObject("BtnIntro.Image"), System.Drawing.Image)
        Me.BtnIntro.Location = New System.Drawing.Point(737, 224)
        Me.BtnIntro.Name = "BtnIntro"
        Me.BtnIntro.Size = New System.Drawing.Size(60, 126)
        Me.BtnIntro.TabIndex = 49
        Me.BtnIntro.TabStop = False
        Me.BtnIntro.UseVisualStyleBackColor = False
        '
        'CheMayusculas
        '
        Me.CheMayusculas.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheMayusculas.BackColor = System.Drawing.Color.White
        Me.CheMayusculas.Checked = True
        Me.CheMayusculas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheMayusculas.FlatAppearance.BorderSize = 0
        Me.CheMayusculas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.CheMayusculas.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.CheMayusculas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheMayusculas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheMayusculas.Location = New System.Drawing.Point(11, 290)
        Me.CheMayusculas.Name = "CheMayusculas"
        Me.CheMayusculas.Size = New System.Drawing.Size(101, 60)
        Me.CheMayusculas.TabIndex = 50
        Me.CheMayusculas.TabStop = False
        Me.CheMayusculas.Text = "ABC abc"
        Me.CheMayusculas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheMayusculas.UseVisualStyleBackColor = False
        Me.CheMayusculas.Visible = False
        '
        'BtnAceptar
        '
        Me.BtnAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAceptar.FlatAppearance.BorderSize = 0
        Me.BtnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAceptar.Image = CType(resources.GetObject("BtnAceptar.Image"), System.Drawing.Image)
        Me.BtnAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAceptar.Location = New System.Drawing.Point(666, 4)
        Me.BtnAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(132, 44)
        Me.BtnAceptar.TabIndex = 51
        Me.BtnAceptar.TabStop = False
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAceptar.UseVisualStyleBackColor = False
        '
        'BtnCancelar
        '
        Me.BtnCancelar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancelar.Location = New System.Drawing.Point(526, 4)
        Me.BtnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(132, 44)
        Me.BtnCancelar.TabIndex = 52
        Me.BtnCancelar.TabStop = False
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancelar.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.BtnAceptar)
        Me.Panel1.Controls.Add(Me.BtnCancelar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 50)
        Me.Panel1.TabIndex = 53
        '
        'FrmTecladoQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CadetBlue
        Me.CancelButton = Me.BtnEsc
        Me.ClientSize = New System.Drawing.Size(804, 474)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CheMayusculas)
        Me.Controls.Add(Me.BtnIntro)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.LabDescripcion)
        Me.Controls.Add(Me.TexTexto)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnBorrar)
        Me.Controls.Add(Me.ButtonBarraEspaciadora)
        Me.Controls.Add(Me.ButtonDosPuntos)
        Me.Controls.Add(Me.ButtonBarra7)
        Me.Controls.Add(Me.ButtonPrimera)
        Me.Controls.Add(Me.ButtonPrimero)
        Me.Controls.Add(Me.ButtonComa)
        Me.Controls.Add(Me.ButtonPunto)
        Me.Controls.Add(Me.ButtonM)
        Me.Controls.Add(Me.ButtonN)
        Me.Controls.Add(Me.ButtonB)
        Me.Controls.Add(Me.ButtonV)
        Me.Controls.Add(Me.ButtonC)
        Me.Controls.Add(Me.ButtonX)
        Me.Controls.Add(Me.ButtonZ)
        Me.Controls.Add(Me.ButtonÑ)
        Me.Controls.Add(Me.ButtonL)
        Me.Controls.Add(Me.ButtonK)
        Me.Controls.Add(Me.ButtonJ)
        Me.Controls.Add(Me.ButtonH)
        Me.Controls.Add(Me.ButtonG)
        Me.Controls.Add(Me.ButtonF)
        Me.Controls.Add(Me.ButtonD)
        Me.Controls.Add(Me.ButtonS)
        Me.Controls.Add(Me.ButtonA)
        Me.Controls.Add(Me.ButtonP)
        Me.Controls.Add(Me.ButtonO)
        Me.Controls.Add(Me.ButtonI)
        Me.Controls.Add(Me.ButtonU)
        Me.Controls.Add(Me.ButtonY)
        Me.Controls.Add(Me.ButtonT)
        Me.Controls.Add(Me.ButtonR)
        Me.Controls.Add(Me.ButtonE)
        Me.Controls.Add(Me.ButtonW)
        Me.Controls.Add(Me.ButtonQ)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmTecladoQ"
        Me.Text = "Teclado"
        Me.Panel1.ResumeLayout(False)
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
    Friend WithEvents ButtonQ As System.Windows.Forms.Button
    Friend WithEvents ButtonW As System.Windows.Forms.Button
    Friend WithEvents ButtonE As System.Windows.Forms.Button
    Friend WithEvents ButtonR As System.Windows.Forms.Button
    Friend WithEvents ButtonT As System.Windows.Forms.Button
    Friend WithEvents ButtonY As System.Windows.Forms.Button
    Friend WithEvents ButtonU As System.Windows.Forms.Button
    Friend WithEvents ButtonI As System.Windows.Forms.Button
    Friend WithEvents ButtonO As System.Windows.Forms.Button
    Friend WithEvents ButtonP As System.Windows.Forms.Button
    Friend WithEvents ButtonA As System.Windows.Forms.Button
    Friend WithEvents ButtonS As System.Windows.Forms.Button
    Friend WithEvents ButtonD As System.Windows.Forms.Button
    Friend WithEvents ButtonF As System.Windows.Forms.Button
    Friend WithEvents ButtonG As System.Windows.Forms.Button
    Friend WithEvents ButtonH As System.Windows.Forms.Button
    Friend WithEvents ButtonJ As System.Windows.Forms.Button
    Friend WithEvents ButtonK As System.Windows.Forms.Button
    Friend WithEvents ButtonL As System.Windows.Forms.Button
    Friend WithEvents ButtonÑ As System.Windows.Forms.Button
    Friend WithEvents ButtonZ As System.Windows.Forms.Button
    Friend WithEvents ButtonX As System.Windows.Forms.Button
    Friend WithEvents ButtonC As System.Windows.Forms.Button
    Friend WithEvents ButtonV As System.Windows.Forms.Button
    Friend WithEvents ButtonB As System.Windows.Forms.Button
    Friend WithEvents ButtonN As System.Windows.Forms.Button
    Friend WithEvents ButtonM As System.Windows.Forms.Button
    Friend WithEvents ButtonPunto As System.Windows.Forms.Button
    Friend WithEvents ButtonComa As System.Windows.Forms.Button
    Friend WithEvents ButtonPrimero As System.Windows.Forms.Button
    Friend WithEvents ButtonPrimera As System.Windows.Forms.Button
    Friend WithEvents ButtonBarra7 As System.Windows.Forms.Button
    Friend WithEvents ButtonDosPuntos As System.Windows.Forms.Button
    Friend WithEvents ButtonBarraEspaciadora As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TexTexto As System.Windows.Forms.TextBox
    Friend WithEvents LabDescripcion As System.Windows.Forms.Label
    Friend WithEvents BtnEsc As System.Windows.Forms.Button
    Friend WithEvents BtnIntro As System.Windows.Forms.Button
    Friend WithEvents CheMayusculas As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
