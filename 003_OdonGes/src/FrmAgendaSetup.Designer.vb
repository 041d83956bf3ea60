<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgendaSetup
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
        Me.LabAgendas = New System.Windows.Forms.Label
        Me.CmbAgendas = New System.Windows.Forms.ComboBox
        Me.BtnNueva = New System.Windows.Forms.Button
        Me.LabNombre = New System.Windows.Forms.Label
        Me.TexAgenda = New System.Windows.Forms.TextBox
        Me.GrupoTurno1 = New System.Windows.Forms.GroupBox
        Me.LabComienzo1 = New System.Windows.Forms.Label
        Me.TexHoraC1 = New System.Windows.Forms.TextBox
        Me.LabFin1 = New System.Windows.Forms.Label
        Me.TexHoraF1 = New System.Windows.Forms.TextBox
        Me.LabIntervalo1 = New System.Windows.Forms.Label
        Me.NumIntervalo1 = New System.Windows.Forms.NumericUpDown
        Me.LabExcluidas1 = New System.Windows.Forms.Label
        Me.TexHoraExcluida11 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida12 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida13 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida14 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida15 = New System.Windows.Forms.TextBox
        Me.GrupoTurno2 = New System.Windows.Forms.GroupBox
        Me.LabComienzo2 = New System.Windows.Forms.Label
        Me.TexHoraC2 = New System.Windows.Forms.TextBox
        Me.LabFin2 = New System.Windows.Forms.Label
        Me.TexHoraF2 = New System.Windows.Forms.TextBox
        Me.LabIntervalo2 = New System.Windows.Forms.Label
        Me.NumIntervalo2 = New System.Windows.Forms.NumericUpDown
        Me.LabExcluidas2 = New System.Windows.Forms.Label
        Me.TexHoraExcluida21 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida22 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida23 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida24 = New System.Windows.Forms.TextBox
        Me.TexHoraExcluida25 = New System.Windows.Forms.TextBox
        Me.GrupoFranjas = New System.Windows.Forms.GroupBox
        Me.TexFranja1 = New System.Windows.Forms.TextBox
        Me.TexFranja2 = New System.Windows.Forms.TextBox
        Me.TexFranja3 = New System.Windows.Forms.TextBox
        Me.GrupoSaltar = New System.Windows.Forms.GroupBox
        Me.CheSaltarLunes = New System.Windows.Forms.CheckBox
        Me.CheSaltarMartes = New System.Windows.Forms.CheckBox
        Me.CheSaltarMiercoles = New System.Windows.Forms.CheckBox
        Me.CheSaltarJueves = New System.Windows.Forms.CheckBox
        Me.CheSaltarViernes = New System.Windows.Forms.CheckBox
        Me.CheSaltarSabados = New System.Windows.Forms.CheckBox
        Me.CheSaltarDomingos = New System.Windows.Forms.CheckBox
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        CType(Me.NumIntervalo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumIntervalo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoTurno1.SuspendLayout()
        Me.GrupoTurno2.SuspendLayout()
        Me.GrupoFranjas.SuspendLayout()
        Me.GrupoSaltar.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabAgendas
        '
        Me.LabAgendas.AutoSize = True
        Me.LabAgendas.Text = "Agenda"
        Me.LabAgendas.Location = New System.Drawing.Point(12, 15)
        Me.LabAgendas.Name = "LabAgendas"
        Me.LabAgendas.Size = New System.Drawing.Size(60, 16)
        Me.LabAgendas.TabIndex = 0
        '
        'CmbAgendas
        '
        Me.CmbAgendas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAgendas.Location = New System.Drawing.Point(110, 12)
        Me.CmbAgendas.Name = "CmbAgendas"
        Me.CmbAgendas.Size = New System.Drawing.Size(250, 24)
        Me.CmbAgendas.TabIndex = 1
        '
        'BtnNueva
        '
        Me.BtnNueva.Text = "Nueva agenda"
        Me.BtnNueva.Location = New System.Drawing.Point(372, 8)
        Me.BtnNueva.Name = "BtnNueva"
        Me.BtnNueva.Size = New System.Drawing.Size(150, 32)
        Me.BtnNueva.TabIndex = 2
        Me.BtnNueva.UseVisualStyleBackColor = True
        '
        'LabNombre
        '
        Me.LabNombre.AutoSize = True
        Me.LabNombre.Text = "Nombre"
        Me.LabNombre.Location = New System.Drawing.Point(12, 51)
        Me.LabNombre.Name = "LabNombre"
        Me.LabNombre.Size = New System.Drawing.Size(60, 16)
        Me.LabNombre.TabIndex = 3
        '
        'TexAgenda
        '
        Me.TexAgenda.Tag = "Agenda"
        Me.TexAgenda.Location = New System.Drawing.Point(110, 48)
        Me.TexAgenda.Name = "TexAgenda"
        Me.TexAgenda.Size = New System.Drawing.Size(250, 22)
        Me.TexAgenda.TabIndex = 4
        '
        'GrupoTurno1
        '
        Me.GrupoTurno1.Controls.Add(Me.TexHoraExcluida15)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraExcluida14)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraExcluida13)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraExcluida12)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraExcluida11)
        Me.GrupoTurno1.Controls.Add(Me.LabExcluidas1)
        Me.GrupoTurno1.Controls.Add(Me.NumIntervalo1)
        Me.GrupoTurno1.Controls.Add(Me.LabIntervalo1)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraF1)
        Me.GrupoTurno1.Controls.Add(Me.LabFin1)
        Me.GrupoTurno1.Controls.Add(Me.TexHoraC1)
        Me.GrupoTurno1.Controls.Add(Me.LabComienzo1)
        Me.GrupoTurno1.Text = "Horario 1 (mañana)"
        Me.GrupoTurno1.Location = New System.Drawing.Point(12, 84)
        Me.GrupoTurno1.Name = "GrupoTurno1"
        Me.GrupoTurno1.Size = New System.Drawing.Size(260, 200)
        Me.GrupoTurno1.TabIndex = 5
        Me.GrupoTurno1.TabStop = False
        '
        'LabComienzo1
        '
        Me.LabComienzo1.AutoSize = True
        Me.LabComienzo1.Text = "Comienzo"
        Me.LabComienzo1.Location = New System.Drawing.Point(10, 28)
        Me.LabComienzo1.Name = "LabComienzo1"
        Me.LabComienzo1.Size = New System.Drawing.Size(70, 16)
        Me.LabComienzo1.TabIndex = 6
        '
        'TexHoraC1
        '
        Me.TexHoraC1.Tag = "HoraC1"
        Me.TexHoraC1.Location = New System.Drawing.Point(130, 25)
        Me.TexHoraC1.Name = "TexHoraC1"
        Me.TexHoraC1.Size = New System.Drawing.Size(60, 22)
        Me.TexHoraC1.TabIndex = 7
        '
        'LabFin1
        '
        Me.LabFin1.AutoSize = True
        Me.LabFin1.Text = "Fin"
        Me.LabFin1.Location = New System.Drawing.Point(10, 58)
        Me.LabFin1.Name = "LabFin1"
        Me.LabFin1.Size = New System.Drawing.Size(30, 16)
        Me.LabFin1.TabIndex = 8
        '
        'TexHoraF1
        '
        Me.TexHoraF1.Tag = "HoraF1"
        Me.TexHoraF1.Location = New System.Drawing.Point(130, 55)
        Me.TexHoraF1.Name = "TexHoraF1"
        Me.TexHoraF1.Size = New System.Drawing.Size(60, 22)
        Me.TexHoraF1.TabIndex = 9
        '
        'LabIntervalo1
        '
        Me.LabIntervalo1.AutoSize = True
        Me.LabIntervalo1.Text = "Intervalo (min)"
        Me.LabIntervalo1.Location = New System.Drawing.Point(10, 88)
        Me.LabIntervalo1.Name = "LabIntervalo1"
        Me.LabIntervalo1.Size = New System.Drawing.Size(110, 16)
        Me.LabIntervalo1.TabIndex = 10
        '
        'NumIntervalo1
        '
        Me.NumIntervalo1.Tag = "Intervalo1"
        Me.NumIntervalo1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumIntervalo1.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.NumIntervalo1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumIntervalo1.Location = New System.Drawing.Point(130, 85)
        Me.NumIntervalo1.Name = "NumIntervalo1"
        Me.NumIntervalo1.Size = New System.Drawing.Size(60, 22)
        Me.NumIntervalo1.TabIndex = 11
        '
        'LabExcluidas1
        '
        Me.LabExcluidas1.AutoSize = True
        Me.LabExcluidas1.Text = "Horas excluidas"
        Me.LabExcluidas1.Location = New System.Drawing.Point(10, 118)
        Me.LabExcluidas1.Name = "LabExcluidas1"
        Me.LabExcluidas1.Size = New System.Drawing.Size(110, 16)
        Me.LabExcluidas1.TabIndex = 12
        '
        'TexHoraExcluida11
        '
        Me.TexHoraExcluida11.Tag = "HoraExcluida11"
        Me.TexHoraExcluida11.Location = New System.Drawing.Point(10, 145)
        Me.TexHoraExcluida11.Name = "TexHoraExcluida11"
        Me.TexHoraExcluida11.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida11.TabIndex = 13
        '
        'TexHoraExcluida12
        '
        Me.TexHoraExcluida12.Tag = "HoraExcluida12"
        Me.TexHoraExcluida12.Location = New System.Drawing.Point(58, 145)
        Me.TexHoraExcluida12.Name = "TexHoraExcluida12"
        Me.TexHoraExcluida12.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida12.TabIndex = 14
        '
        'TexHoraExcluida13
        '
        Me.TexHoraExcluida13.Tag = "HoraExcluida13"
        Me.TexHoraExcluida13.Location = New System.Drawing.Point(106, 145)
        Me.TexHoraExcluida13.Name = "TexHoraExcluida13"
        Me.TexHoraExcluida13.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida13.TabIndex = 15
        '
        'TexHoraExcluida14
        '
        Me.TexHoraExcluida14.Tag = "HoraExcluida14"
        Me.TexHoraExcluida14.Location = New System.Drawing.Point(154, 145)
        Me.TexHoraExcluida14.Name = "TexHoraExcluida14"
        Me.TexHoraExcluida14.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida14.TabIndex = 16
        '
        'TexHoraExcluida15
        '
        Me.TexHoraExcluida15.Tag = "HoraExcluida15"
        Me.TexHoraExcluida15.Location = New System.Drawing.Point(202, 145)
        Me.TexHoraExcluida15.Name = "TexHoraExcluida15"
        Me.TexHoraExcluida15.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida15.TabIndex = 17
        '
        'GrupoTurno2
        '
        Me.GrupoTurno2.Controls.Add(Me.TexHoraExcluida25)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraExcluida24)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraExcluida23)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraExcluida22)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraExcluida21)
        Me.GrupoTurno2.Controls.Add(Me.LabExcluidas2)
        Me.GrupoTurno2.Controls.Add(Me.NumIntervalo2)
        Me.GrupoTurno2.Controls.Add(Me.LabIntervalo2)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraF2)
        Me.GrupoTurno2.Controls.Add(Me.LabFin2)
        Me.GrupoTurno2.Controls.Add(Me.TexHoraC2)
        Me.GrupoTurno2.Controls.Add(Me.LabComienzo2)
        Me.GrupoTurno2.Text = "Horario 2 (tarde)"
        Me.GrupoTurno2.Location = New System.Drawing.Point(282, 84)
        Me.GrupoTurno2.Name = "GrupoTurno2"
        Me.GrupoTurno2.Size = New System.Drawing.Size(260, 200)
        Me.GrupoTurno2.TabIndex = 18
        Me.GrupoTurno2.TabStop = False
        '
        'LabComienzo2
        '
        Me.LabComienzo2.AutoSize = True
        Me.LabComienzo2.Text = "Comienzo"
        Me.LabComienzo2.Location = New System.Drawing.Point(10, 28)
        Me.LabComienzo2.Name = "LabComienzo2"
        Me.LabComienzo2.Size = New System.Drawing.Size(70, 16)
        Me.LabComienzo2.TabIndex = 19
        '
        'TexHoraC2
        '
        Me.TexHoraC2.Tag = "HoraC2"
        Me.TexHoraC2.Location = New System.Drawing.Point(130, 25)
        Me.TexHoraC2.Name = "TexHoraC2"
        Me.TexHoraC2.Size = New System.Drawing.Size(60, 22)
        Me.TexHoraC2.TabIndex = 20
        '
        'LabFin2
        '
        Me.LabFin2.AutoSize = True
        Me.LabFin2.Text = "Fin"
        Me.LabFin2.Location = New System.Drawing.Point(10, 58)
        Me.LabFin2.Name = "LabFin2"
        Me.LabFin2.Size = New System.Drawing.Size(30, 16)
        Me.LabFin2.TabIndex = 21
        '
        'TexHoraF2
        '
        Me.TexHoraF2.Tag = "HoraF2"
        Me.TexHoraF2.Location = New System.Drawing.Point(130, 55)
        Me.TexHoraF2.Name = "TexHoraF2"
        Me.TexHoraF2.Size = New System.Drawing.Size(60, 22)
        Me.TexHoraF2.TabIndex = 22
        '
        'LabIntervalo2
        '
        Me.LabIntervalo2.AutoSize = True
        Me.LabIntervalo2.Text = "Intervalo (min)"
        Me.LabIntervalo2.Location = New System.Drawing.Point(10, 88)
        Me.LabIntervalo2.Name = "LabIntervalo2"
        Me.LabIntervalo2.Size = New System.Drawing.Size(110, 16)
        Me.LabIntervalo2.TabIndex = 23
        '
        'NumIntervalo2
        '
        Me.NumIntervalo2.Tag = "Intervalo2"
        Me.NumIntervalo2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumIntervalo2.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.NumIntervalo2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumIntervalo2.Location = New System.Drawing.Point(130, 85)
        Me.NumIntervalo2.Name = "NumIntervalo2"
        Me.NumIntervalo2.Size = New System.Drawing.Size(60, 22)
        Me.NumIntervalo2.TabIndex = 24
        '
        'LabExcluidas2
        '
        Me.LabExcluidas2.AutoSize = True
        Me.LabExcluidas2.Text = "Horas excluidas"
        Me.LabExcluidas2.Location = New System.Drawing.Point(10, 118)
        Me.LabExcluidas2.Name = "LabExcluidas2"
        Me.LabExcluidas2.Size = New System.Drawing.Size(110, 16)
        Me.LabExcluidas2.TabIndex = 25
        '
        'TexHoraExcluida21
        '
        Me.TexHoraExcluida21.Tag = "HoraExcluida21"
        Me.TexHoraExcluida21.Location = New System.Drawing.Point(10, 145)
        Me.TexHoraExcluida21.Name = "TexHoraExcluida21"
        Me.TexHoraExcluida21.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida21.TabIndex = 26
        '
        'TexHoraExcluida22
        '
        Me.TexHoraExcluida22.Tag = "HoraExcluida22"
        Me.TexHoraExcluida22.Location = New System.Drawing.Point(58, 145)
        Me.TexHoraExcluida22.Name = "TexHoraExcluida22"
        Me.TexHoraExcluida22.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida22.TabIndex = 27
        '
        'TexHoraExcluida23
        '
        Me.TexHoraExcluida23.Tag = "HoraExcluida23"
        Me.TexHoraExcluida23.Location = New System.Drawing.Point(106, 145)
        Me.TexHoraExcluida23.Name = "TexHoraExcluida23"
        Me.TexHoraExcluida23.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida23.TabIndex = 28
        '
        'TexHoraExcluida24
        '
        Me.TexHoraExcluida24.Tag = "HoraExcluida24"
        Me.TexHoraExcluida24.Location = New System.Drawing.Point(154, 145)
        Me.TexHoraExcluida24.Name = "TexHoraExcluida24"
        Me.TexHoraExcluida24.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida24.TabIndex = 29
        '
        'TexHoraExcluida25
        '
        Me.TexHoraExcluida25.Tag = "HoraExcluida25"
        Me.TexHoraExcluida25.Location = New System.Drawing.Point(202, 145)
        Me.TexHoraExcluida25.Name = "TexHoraExcluida25"
        Me.TexHoraExcluida25.Size = New System.Drawing.Size(44, 22)
        Me.TexHoraExcluida25.TabIndex = 30
        '
        'GrupoFranjas
        '
        Me.GrupoFranjas.Controls.Add(Me.TexFranja3)
        Me.GrupoFranjas.Controls.Add(Me.TexFranja2)
        Me.GrupoFranjas.Controls.Add(Me.TexFranja1)
        Me.GrupoFranjas.Text = "Franjas (botones 1, 2 y 3)"
        Me.GrupoFranjas.Location = New System.Drawing.Point(12, 292)
        Me.GrupoFranjas.Name = "GrupoFranjas"
        Me.GrupoFranjas.Size = New System.Drawing.Size(260, 66)
        Me.GrupoFranjas.TabIndex = 31
        Me.GrupoFranjas.TabStop = False
        '
        'TexFranja1
        '
        Me.TexFranja1.Tag = "Franja1"
        Me.TexFranja1.Location = New System.Drawing.Point(10, 28)
        Me.TexFranja1.Name = "TexFranja1"
        Me.TexFranja1.Size = New System.Drawing.Size(60, 22)
        Me.TexFranja1.TabIndex = 32
        '
        'TexFranja2
        '
        Me.TexFranja2.Tag = "Franja2"
        Me.TexFranja2.Location = New System.Drawing.Point(80, 28)
        Me.TexFranja2.Name = "TexFranja2"
        Me.TexFranja2.Size = New System.Drawing.Size(60, 22)
        Me.TexFranja2.TabIndex = 33
        '
        'TexFranja3
        '
        Me.TexFranja3.Tag = "Franja3"
        Me.TexFranja3.Location = New System.Drawing.Point(150, 28)
        Me.TexFranja3.Name = "TexFranja3"
        Me.TexFranja3.Size = New System.Drawing.Size(60, 22)
        Me.TexFranja3.TabIndex = 34
        '
        'GrupoSaltar
        '
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarDomingos)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarSabados)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarViernes)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarJueves)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarMiercoles)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarMartes)
        Me.GrupoSaltar.Controls.Add(Me.CheSaltarLunes)
        Me.GrupoSaltar.Text = "Días sin consulta"
        Me.GrupoSaltar.Location = New System.Drawing.Point(282, 292)
        Me.GrupoSaltar.Name = "GrupoSaltar"
        Me.GrupoSaltar.Size = New System.Drawing.Size(260, 136)
        Me.GrupoSaltar.TabIndex = 35
        Me.GrupoSaltar.TabStop = False
        '
        'CheSaltarLunes
        '
        Me.CheSaltarLunes.AutoSize = True
        Me.CheSaltarLunes.Text = "Lunes"
        Me.CheSaltarLunes.Tag = "SaltarLunes"
        Me.CheSaltarLunes.Location = New System.Drawing.Point(10, 24)
        Me.CheSaltarLunes.Name = "CheSaltarLunes"
        Me.CheSaltarLunes.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarLunes.TabIndex = 36
        Me.CheSaltarLunes.UseVisualStyleBackColor = True
        '
        'CheSaltarMartes
        '
        Me.CheSaltarMartes.AutoSize = True
        Me.CheSaltarMartes.Text = "Martes"
        Me.CheSaltarMartes.Tag = "SaltarMartes"
        Me.CheSaltarMartes.Location = New System.Drawing.Point(10, 50)
        Me.CheSaltarMartes.Name = "CheSaltarMartes"
        Me.CheSaltarMartes.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarMartes.TabIndex = 37
        Me.CheSaltarMartes.UseVisualStyleBackColor = True
        '
        'CheSaltarMiercoles
        '
        Me.CheSaltarMiercoles.AutoSize = True
        Me.CheSaltarMiercoles.Text = "Miércoles"
        Me.CheSaltarMiercoles.Tag = "SaltarMiercoles"
        Me.CheSaltarMiercoles.Location = New System.Drawing.Point(10, 76)
        Me.CheSaltarMiercoles.Name = "CheSaltarMiercoles"
        Me.CheSaltarMiercoles.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarMiercoles.TabIndex = 38
        Me.CheSaltarMiercoles.UseVisualStyleBackColor = True
        '
        'CheSaltarJueves
        '
        Me.CheSaltarJueves.AutoSize = True
        Me.CheSaltarJueves.Text = "Jueves"
        Me.CheSaltarJueves.Tag = "SaltarJueves"
        Me.CheSaltarJueves.Location = New System.Drawing.Point(10, 102)
        Me.CheSaltarJueves.Name = "CheSaltarJueves"
        Me.CheSaltarJueves.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarJueves.TabIndex = 39
        Me.CheSaltarJueves.UseVisualStyleBackColor = True
        '
        'CheSaltarViernes
        '
        Me.CheSaltarViernes.AutoSize = True
        Me.CheSaltarViernes.Text = "Viernes"
        Me.CheSaltarViernes.Tag = "SaltarViernes"
        Me.CheSaltarViernes.Location = New System.Drawing.Point(135, 24)
        Me.CheSaltarViernes.Name = "CheSaltarViernes"
        Me.CheSaltarViernes.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarViernes.TabIndex = 40
        Me.CheSaltarViernes.UseVisualStyleBackColor = True
        '
        'CheSaltarSabados
        '
        Me.CheSaltarSabados.AutoSize = True
        Me.CheSaltarSabados.Text = "Sábados"
        Me.CheSaltarSabados.Tag = "SaltarSabados"
        Me.CheSaltarSabados.Location = New System.Drawing.Point(135, 50)
        Me.CheSaltarSabados.Name = "CheSaltarSabados"
        Me.CheSaltarSabados.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarSabados.TabIndex = 41
        Me.CheSaltarSabados.UseVisualStyleBackColor = True
        '
        'CheSaltarDomingos
        '
        Me.CheSaltarDomingos.AutoSize = True
        Me.CheSaltarDomingos.Text = "Domingos"
        Me.CheSaltarDomingos.Tag = "SaltarDomingos"
        Me.CheSaltarDomingos.Location = New System.Drawing.Point(135, 76)
        Me.CheSaltarDomingos.Name = "CheSaltarDomingos"
        Me.CheSaltarDomingos.Size = New System.Drawing.Size(110, 20)
        Me.CheSaltarDomingos.TabIndex = 42
        Me.CheSaltarDomingos.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Text = "Guardar"
        Me.BtnAceptar.Location = New System.Drawing.Point(312, 440)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(110, 36)
        Me.BtnAceptar.TabIndex = 43
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.Location = New System.Drawing.Point(432, 440)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(110, 36)
        Me.BtnCancelar.TabIndex = 44
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'FrmAgendaSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 488)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.GrupoSaltar)
        Me.Controls.Add(Me.GrupoFranjas)
        Me.Controls.Add(Me.GrupoTurno2)
        Me.Controls.Add(Me.GrupoTurno1)
        Me.Controls.Add(Me.TexAgenda)
        Me.Controls.Add(Me.LabNombre)
        Me.Controls.Add(Me.BtnNueva)
        Me.Controls.Add(Me.CmbAgendas)
        Me.Controls.Add(Me.LabAgendas)
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmAgendaSetup"
        Me.Text = "Configuración de agenda"
        CType(Me.NumIntervalo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumIntervalo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoTurno1.ResumeLayout(False)
        Me.GrupoTurno1.PerformLayout()
        Me.GrupoTurno2.ResumeLayout(False)
        Me.GrupoTurno2.PerformLayout()
        Me.GrupoFranjas.ResumeLayout(False)
        Me.GrupoFranjas.PerformLayout()
        Me.GrupoSaltar.ResumeLayout(False)
        Me.GrupoSaltar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabAgendas As System.Windows.Forms.Label
    Friend WithEvents CmbAgendas As System.Windows.Forms.ComboBox
    Friend WithEvents BtnNueva As System.Windows.Forms.Button
    Friend WithEvents LabNombre As System.Windows.Forms.Label
    Friend WithEvents TexAgenda As System.Windows.Forms.TextBox
    Friend WithEvents GrupoTurno1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabComienzo1 As System.Windows.Forms.Label
    Friend WithEvents TexHoraC1 As System.Windows.Forms.TextBox
    Friend WithEvents LabFin1 As System.Windows.Forms.Label
    Friend WithEvents TexHoraF1 As System.Windows.Forms.TextBox
    Friend WithEvents LabIntervalo1 As System.Windows.Forms.Label
    Friend WithEvents NumIntervalo1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabExcluidas1 As System.Windows.Forms.Label
    Friend WithEvents TexHoraExcluida11 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida12 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida13 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida14 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida15 As System.Windows.Forms.TextBox
    Friend WithEvents GrupoTurno2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabComienzo2 As System.Windows.Forms.Label
    Friend WithEvents TexHoraC2 As System.Windows.Forms.TextBox
    Friend WithEvents LabFin2 As System.Windows.Forms.Label
    Friend WithEvents TexHoraF2 As System.Windows.Forms.TextBox
    Friend WithEvents LabIntervalo2 As System.Windows.Forms.Label
    Friend WithEvents NumIntervalo2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabExcluidas2 As System.Windows.Forms.Label
    Friend WithEvents TexHoraExcluida21 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida22 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida23 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida24 As System.Windows.Forms.TextBox
    Friend WithEvents TexHoraExcluida25 As System.Windows.Forms.TextBox
    Friend WithEvents GrupoFranjas As System.Windows.Forms.GroupBox
    Friend WithEvents TexFranja1 As System.Windows.Forms.TextBox
    Friend WithEvents TexFranja2 As System.Windows.Forms.TextBox
    Friend WithEvents TexFranja3 As System.Windows.Forms.TextBox
    Friend WithEvents GrupoSaltar As System.Windows.Forms.GroupBox
    Friend WithEvents CheSaltarLunes As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarMartes As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarJueves As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarViernes As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarSabados As System.Windows.Forms.CheckBox
    Friend WithEvents CheSaltarDomingos As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class
