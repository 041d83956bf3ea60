' Edits one general-medicine consultation: it loads the medicinaG row chosen by Id_MedicinaG into
' five text boxes and that row's evolution entries from medicinaG_evolucion into a grid, then
' writes edits back when the form closes or on Escape. The TextChanged handlers set the shared
' flag HayCambios, CargarConsulta clears it, and FormClosing reads it to decide whether
' SalvarConsulta runs. Load sizes the form from the MDI parent, and PosicionarCajas stacks the
' five panels inside PanMovil, which the mouse wheel scrolls. Helper windows for options,
' prescriptions and evolutions are opened without blocking, and the calling handler loops on
' Application.DoEvents until the window's Presente flag turns false. Callers set CP and
' Id_MedicinaG before showing the form; a zero Id_MedicinaG makes the first save insert a new row.
Imports System.Data.OleDb
Public Class FrmMedicinaG_Consulta

    ''' <summary>
    ''' Id_MedicinaG is the key of the consultation row, and zero means it has not been stored yet.
    ''' CP is the patient key used by inserts, photos, alerts and associated documents.
    ''' </summary>
    Public Id_MedicinaG As Long, CP As Long
    ''' <summary>
    ''' True once any of the five text boxes changes after the last load; FormClosing saves only
    ''' when it is set.
    ''' </summary>
    Private HayCambios As Boolean

    ''' <summary>
    ''' Panel heights in pixels. These initial values are replaced by configured values each time
    ''' PosicionarCajas runs.
    ''' </summary>
    Private _AltoMotivo_Consulta = 79
    Private _AltoExploracion = 79
    Private _AltoPruebas_Complementarias = 79
    Private _AltoJuicio_Clinico = 79
    Private _AltoDiagnostico = 79
    Private _AltoPlan_Terapeutico = 79
    Private _AltoTratamiento = 79
    Private FactorI As Single
    ''' <summary>
    ''' Running vertical offset. Load first uses it as PanMovil's top in form coordinates, then
    ''' PosicionarCajas reuses it as an offset inside PanMovil.
    ''' </summary>
    Private TopI As UShort
    ''' <summary>
    ''' The last prescription window opened. FormClosing refuses to close the form while this window
    ''' still reports Presente.
    ''' </summary>
    Private fRecetas As FrmReceta
    ''' <summary>
    ''' Table bound to DGVevo. CargarEvo refills this same instance, so the grid binding survives
    ''' reloads.
    ''' </summary>
    Private dtEvo As DataTable


    ''' <summary>
    ''' Finds the text box that matches the clicked button's name and appends a stamp made of the
    ''' short date, the user short name from the MDI status bar and a trailing ": ". For example,
    ''' "abc" becomes "abc" followed by the date, the name and ": ".
    ''' </summary>
    Private Sub BtnHoy_Click(sender As System.Object, e As System.EventArgs) Handles BtnHoyPruebas_Complementarias.Click, BtnHoyMotivo_Consulta.Click, BtnHoyExploracion.Click, BtnHoyDiagnostico.Click, BtnHoyTratamiento.Click
        Dim Texto As TextBox = Nothing
        Dim cual = sender.name
        Select Case cual
            Case "BtnHoyMotivo_Consulta" : Texto = TexMotivo_Consulta
            Case "BtnHoyExploracion" : Texto = TexExploracion
            Case "BtnHoyPruebas_Complementarias" : Texto = TexPruebas_Complementarias
            Case "BtnHoyDiagnostico" : Texto = TexDiagnostico
            Case "BtnHoyTratamiento" : Texto = TexTratamiento
        End Select
        ' Length + 1 is past the end, so the caret lands at the end. The assignment is repeated
        ' after the text is replaced because setting Text moves the caret back to the start.
        Texto.SelectionStart = Texto.Text.Length + 1
        Texto.Text = Texto.Text & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
        Texto.SelectionStart = Texto.Text.Length + 1
        Texto.Focus()
    End Sub

    ''' <summary>
    ''' Key handler shared by the five text boxes through KeyUp. F2 appends the same date and user
    ''' stamp as the Hoy buttons. F1 opens the options list next to the box, waits for it to close
    ''' and appends whatever value it returns.
    ''' </summary>
    Private Sub TratarTecla(sender As Object, e As KeyEventArgs)
        Dim Texto As Object = sender
        Dim Opcion As FrmOpciones
        Dim fp As Form
        Dim ptf As Point, ptt As Point
        Select Case e.KeyCode
            Case 70 And e.Control, Keys.F2
                Texto.SelectionStart = Texto.Text.Length + 1
                Texto.Text = Texto.Text & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
                Texto.SelectionStart = Texto.Text.Length + 1
                e.SuppressKeyPress = True
            Case Keys.F1
                fp = Me
                ptf = New Point(Texto.Left, Texto.Top)
                ptt = fp.PointToScreen(ptf)
                Opcion = New FrmOpciones
                ' Mid(nombre,cuantoquitar)
                Opcion.Ventana = Me.Name
                ' Mid is 1-based, so starting at 4 drops the first three characters:
                ' "TexDiagnostico" gives "Diagnostico", which is passed as the field name.
                Opcion.Campo = Mid(Texto.Name, 4)
                Opcion.X = ptt.X
                Opcion.Y = ptt.Y
                Opcion.Titulo = Texto.Tag
                Opcion.Show()
                ' The handler does not return until the options window clears Presente, and
                ' pumping messages keeps both windows responsive meanwhile.
                While Opcion.Presente
                    Application.DoEvents()
                End While
                ' An empty return value leaves the text untouched.
                If Opcion.ValorRetornado <> "" Then
                    Texto.Text = Texto.Text & Opcion.ValorRetornado
                    Texto.SelectionStart = Texto.Text.Length + 1
                End If
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Moves the caret to the end when the box gains focus, so typing continues after the existing
    ''' notes instead of overwriting from the start.
    ''' </summary>
    Private Sub TexDiagnostico_GotFocus(sender As Object, e As EventArgs) Handles TexDiagnostico.GotFocus
        TexDiagnostico.SelectionStart = TexDiagnostico.Text.Length + 1
    End Sub
    Private Sub TexReconocimiento_GotFocus(sender As Object, e As EventArgs) Handles TexMotivo_Consulta.GotFocus
        TexMotivo_Consulta.SelectionStart = TexMotivo_Consulta.Text.Length + 1
    End Sub
    Private Sub TexTratamiento_GotFocus(sender As Object, e As EventArgs) Handles TexTratamiento.GotFocus
        TexTratamiento.SelectionStart = TexTratamiento.Text.Length + 1
    End Sub
    Private Sub TexTratamiento_KeyUp(sender As Object, e As KeyEventArgs) Handles TexTratamiento.KeyUp, TexPruebas_Complementarias.KeyUp, TexMotivo_Consulta.KeyUp, TexExploracion.KeyUp, TexDiagnostico.KeyUp
        TratarTecla(sender, e)
    End Sub

    ''' <summary>
    ''' Reloads the consultation list after this form closes, so a saved or deleted record shows
    ''' there.
    ''' </summary>
    Private Sub FrmVisita_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FrmMedicinaG_ListaConsulta.CargarConsulta()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Blocks closing while a prescription window is still open. Otherwise it saves pending edits,
    ''' so any way of closing the form persists changes.
    ''' </summary>
    Private Sub FrmVisita_FormClosing(ByVal sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Form, venta As Integer
        Me.Cursor = Cursors.WaitCursor
        ' fRecetas stays Nothing until a prescription window has been opened from the button or
        ' from the grid.
        If Not IsNothing(fRecetas) Then
            If fRecetas.Presente Then
                MsgBox(My.Resources.Idioma.HayRecetasPendientesconfirmar, MsgBoxStyle.Exclamation, My.Resources.Idioma.Atencion)
                ' The overlay and the prescription window are brought forward so the user can
                ' finish the pending prescription.
                FrmOpaca.BringToFront()
                fRecetas.BringToFront()
                e.Cancel = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' Escape and delete clear HayCambios before calling Close, so this save runs only for
        ' edits not already handled there.
        If HayCambios Then SalvarConsulta()
        venta = 0
        For Each i In MDI.MdiChildren
            If i.Name = "FrmVisitaPrincipal" Then
                venta += 1
            End If
        Next
        If venta = 1 Then
        End If
    End Sub

    ''' <summary>
    ''' Form shortcuts. F5 reloads the record and its evolutions, which discards unsaved text
    ''' because CargarConsulta clears HayCambios. F3 and F8 click the antecedents and prescriptions
    ''' buttons. Escape offers to save and then closes.
    ''' </summary>
    Private Sub FrmVisita_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F5 : CargarConsulta() : CargarEvo()
            Case Keys.F3 : BtnAntecedentes.PerformClick()
            Case Keys.F8 : BtnRecetas.PerformClick()
            Case Keys.Escape
                If HayCambios Then
                    If MsgBox(My.Resources.Idioma.SalvarCambios, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.Yes Then SalvarConsulta()
                End If
                ' Cleared whether the user answered Yes or No, so FormClosing neither saves a
                ' second time nor saves what the user declined.
                HayCambios = False
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' FrmImagenes used by its class name is Visual Basic's default form instance, so repeated
    ''' clicks reuse one window, opened with an empty side.
    ''' </summary>
    Private Sub BtnFotos_Click(sender As Object, e As EventArgs) Handles BtnFotos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmImagenesI = Nothing
        FrmImagenesI = FrmImagenes
        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = CP
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.TABLA = "medicinaG"
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Opens two fresh image windows on every click, one with side "I" and one with side "D", both
    ''' for this patient and the medicinaG table.
    ''' </summary>
    Private Sub BtnFotosDoble_Click(sender As Object, e As EventArgs) Handles BtnFotosDoble.Click

        FrmImagenesI = Nothing
        FrmImagenesI = New FrmImagenes
        FrmImagenesI.Lado = "I"
        FrmImagenesI.CP = CP
        FrmImagenesI.TABLA = "medicinaG"
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()

        FrmImagenesD = Nothing
        FrmImagenesD = New FrmImagenes
        FrmImagenesD.Lado = "D"
        FrmImagenesD.CP = CP
        FrmImagenesD.TABLA = "medicinaG"
        FrmImagenesD.NombrPaciente = LabPaciente.Text
        FrmImagenesD.Show()
        FrmImagenesD.BringToFront()
    End Sub

    ''' <summary>
    ''' Sets localized captions, then sizes the form to the MDI client area: the width leaves out
    ''' the left panel and 16 pixels, and the height leaves out 80 pixels. Sizing errors are
    ''' swallowed by the empty Catch. It then loads data, lays out the panels and sets the photo
    ''' button.
    ''' </summary>
    Private Sub FrmVisita_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim anchura As Integer
        ' Idioma
        Me.Text = My.Resources.Idioma.DetalleVisita
        LabMotivo_Consulta.Text = My.Resources.Idioma.MotivoConsulta
        LabExploracion.Text = My.Resources.Idioma.Exploracion
        LabDiagnostico.Text = My.Resources.Idioma.Diagonostico
        LabPruebas_Complementarias.Text = My.Resources.Idioma.PruebasComplementarias
        LabTratamiento.Text = My.Resources.Idioma.Tratamiento
        ToolTip1.SetToolTip(BtnAntecedentes, My.Resources.Idioma.Antecedentes)
        ToolTip1.SetToolTip(BtnInforme, My.Resources.Idioma.Informes)
        ToolTip1.SetToolTip(BtnAsociados, My.Resources.Idioma.DocumentosAsociados)
        ToolTip1.SetToolTip(BtnAsociadosTodos, My.Resources.Idioma.DocumentosAsociados + "(" + My.Resources.Idioma.todos + ")")
        '
        MDI.mdiPaciente.CP = CP
        '
        anchura = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
        Try
            Me.Width = anchura
            anchura = Me.ClientRectangle.Width
            Me.Height = MDI.ClientSize.Height - 80
        Catch ex As Exception
        End Try
        PanMovil.BackColor = Me.BackColor
        With Me
            .Location = New Point(0, 0)
            PanMovil.BackColor = Me.BackColor
            DGVevo.BackgroundColor = PanMovil.BackColor
            ' PanMovil's home top is 8 pixels below the date picker. The mouse wheel handler uses
            ' the same expression as its upper scroll limit.
            TopI = DTPfechaC.Top + DTPfechaC.Height + 8
            PanMovil.Left = 0
            anchura -= 36
            PanMovil.Width = anchura
            PanMovil.Top = TopI
            PanMotivo_Consulta.Left = 6
            PanMotivo_Consulta.Width = anchura - (PanMotivo_Consulta.Left * 2)
            PanExploracion.Left = 6
            PanExploracion.Width = anchura - (PanMotivo_Consulta.Left * 2)
            PanPruebas_Complementarias.Left = 6
            PanPruebas_Complementarias.Width = anchura - (PanPruebas_Complementarias.Left * 2)
            PanDiagnostico.Left = 6
            PanDiagnostico.Width = anchura - (PanDiagnostico.Left * 2)
            PanTratamiento.Left = 6
            PanTratamiento.Width = anchura - (PanTratamiento.Left * 2)
            ' Records are loaded before PosicionarCajas because it binds and sizes the grid only
            ' when dtEvo already holds rows.
            CargarConsulta()
            CargarEvo()
            ' Posiciones
            PosicionarCajas(1.0)
            ' Anclas
            PanMotivo_Consulta.Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right
            PanExploracion.Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right
            PanPruebas_Complementarias.Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right
            PanDiagnostico.Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right
            PanTratamiento.Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right
            ' Habilitar botones
            If verSiHayFotos(CP, "medicinaG") Then
                BtnFotosDoble.Enabled = True
            Else
                BtnFotosDoble.Enabled = False
            End If

        End With
    End Sub

    ''' <summary>
    ''' Reads each panel height from configuration (default "79", or "110" for Tratamiento) and
    ''' stacks the five panels from y = 8 with 6-pixel gaps. With the defaults the tops are 8, 93,
    ''' 178, 263 and 348, and the offset ends at 348 + 110 + 6 = 464, which becomes PanMovil's
    ''' height and the grid's top.
    ''' </summary>
    Private Sub PosicionarCajas(FactorI As Single)
        TopI = 8
        _AltoMotivo_Consulta = pConfiguracion.VerticalClave("MedicinaG_altoMotivo_Consulta", "79")
        _AltoExploracion = pConfiguracion.VerticalClave("MedicinaG_AltoExploracion", "79")
        _AltoPruebas_Complementarias = pConfiguracion.VerticalClave("MedicinaG_AltoPruebas_Complementarias", "79")
        _AltoJuicio_Clinico = pConfiguracion.VerticalClave("MedicinaG_AltoJuicio_Clinico", "79")
        _AltoDiagnostico = pConfiguracion.VerticalClave("MedicinaG_AltoDiagnostico", "79")
        _AltoPlan_Terapeutico = pConfiguracion.VerticalClave("MedicinaG_AltoPlan_Terapeutico", "79")
        _AltoTratamiento = pConfiguracion.VerticalClave("MedicinaG_AltoTratamiento", "110")
        PanMotivo_Consulta.Top = TopI
        PanMotivo_Consulta.Height = _AltoMotivo_Consulta * FactorI
        TopI += _AltoMotivo_Consulta + 6
        PanExploracion.Top = TopI
        PanExploracion.Height = _AltoExploracion * FactorI
        TopI += _AltoExploracion + 6
        PanPruebas_Complementarias.Top = TopI
        PanPruebas_Complementarias.Height = _AltoPruebas_Complementarias * FactorI
        TopI += _AltoPruebas_Complementarias + 6
        PanDiagnostico.Top = TopI
        PanDiagnostico.Height = _AltoDiagnostico * FactorI
        TopI += _AltoDiagnostico + 6
        PanTratamiento.Top = TopI
        PanTratamiento.Height = _AltoTratamiento * FactorI
        TopI += _AltoTratamiento + 6
        PanMovil.Height = TopI
        ' Each panel keeps its home rectangle in Tag, and AmpliarReducirPanel compares against it
        ' and restores from it.
        PanMotivo_Consulta.Tag = New Rectangle(PanMotivo_Consulta.Left, PanMotivo_Consulta.Top, PanMotivo_Consulta.Width, PanMotivo_Consulta.Height)
        PanExploracion.Tag = New Rectangle(PanExploracion.Left, PanExploracion.Top, PanExploracion.Width, PanExploracion.Height)
        PanPruebas_Complementarias.Tag = New Rectangle(PanPruebas_Complementarias.Left, PanPruebas_Complementarias.Top, PanPruebas_Complementarias.Width, PanPruebas_Complementarias.Height)
        PanDiagnostico.Tag = New Rectangle(PanDiagnostico.Left, PanDiagnostico.Top, PanDiagnostico.Width, PanDiagnostico.Height)
        PanTratamiento.Tag = New Rectangle(PanTratamiento.Left, PanTratamiento.Top, PanTratamiento.Width, PanTratamiento.Height)
        ' DGVevo
        DGVevo.Width = PanMotivo_Consulta.Width + 4
        DGVevo.Left = PanMotivo_Consulta.Left
        DGVevo.Top = TopI
        DGVevo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        ' With no evolution rows the grid keeps its designer settings and PanMovil is not
        ' extended.
        If Not IsNothing(dtEvo) Then
            If dtEvo.Rows.Count > 0 Then
                DGVevo.DataSource = dtEvo
                ' The two key columns stay in the bound table for saving and deleting but are
                ' hidden from the user.
                DGVevo.Columns.Item("Id_MedicinaG").Visible = False
                DGVevo.Columns.Item("id_evolucion").Visible = False
                DGVevo.RowHeadersVisible = False
                DGVevo.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                DGVevo.RowTemplate.Height = 66
                ' Evolucion gets half of the width left after the date column, minus 2, and
                ' tratamiento is 32 pixels narrower to make room for the 32-pixel prescription
                ' image column. For a 924-pixel grid and a 100-pixel date column this gives 410
                ' and 378.
                DGVevo.Columns("evolucion").Width = ((DGVevo.Width - DGVevo.Columns("fecha").Width) / 2) - 2

                DGVevo.Columns("tratamiento").Width = DGVevo.Columns("evolucion").Width - 32

                DGVevo.Columns.Item("fecha").DefaultCellStyle.BackColor = Color.LightGray
                DGVevo.Columns.Item("fecha").ReadOnly = True
                ' Clicks on this image column are handled in DGVevo_CellClick, which finds it by
                ' the name colReceta.
                Dim colbut As New DataGridViewImageColumn
                colbut.Name = "colReceta"
                colbut.HeaderText = ""
                colbut.Image = BtnRecetas.Image
                colbut.Width = 32
                colbut.DisplayIndex = 6
                DGVevo.Columns.Add(colbut)

                ' One extra row of height is allowed for the header. For example, 3 rows at 66
                ' pixels give 264. PanMovil then grows by the grid height plus 40 so the wheel can
                ' scroll the grid into view.
                DGVevo.Height = (DGVevo.Rows.Count + 1) * DGVevo.RowTemplate.Height
                PanMovil.Height = PanMovil.Height + DGVevo.Height + 40
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does nothing for an unsaved consultation. Otherwise it queries the evolution rows for this
    ''' key on the shared connection pConexion.
    ''' </summary>
    Private Sub CargarEvo()
        If Id_MedicinaG = 0 Then Exit Sub
        Dim sql As String, comand As OleDbCommand, da As OleDbDataAdapter
        sql = "SELECT * FROM medicinaG_evolucion WHERE Id_MedicinaG=" & Id_MedicinaG
        comand = New OleDbCommand(sql, pConexion)
        da = New OleDbDataAdapter(comand)
        ' A reload refills the table the grid is bound to, so the grid shows the new rows and keeps
        ' its columns.
        If dtEvo Is Nothing Then dtEvo = New DataTable Else dtEvo.Clear()
        da.Fill(dtEvo)
    End Sub

    ''' <summary>
    ''' Resets the date to now and empties all five boxes. It is used when the requested row is not
    ''' found.
    ''' </summary>
    Private Sub BorrarCajas()
        DTPfechaC.Value = Now
        TexMotivo_Consulta.Text = ""
        TexExploracion.Text = ""
        TexPruebas_Complementarias.Text = ""
        TexDiagnostico.Text = ""
        TexTratamiento.Text = ""

    End Sub

    ''' <summary>
    ''' Opens its own connection and reads the consultation row. If the query fails, it logs through
    ''' SalvarError and returns with only some boxes cleared. If a row is found, it fills the boxes,
    ''' shows the patient's name and alerts, and finally marks the form unchanged.
    ''' </summary>
    Private Sub CargarConsulta()
        Dim sql As String, conexion As OleDbConnection, comand As OleDbCommand, dr As OleDbDataReader
        Dim Paciente As ClasePaciente
        ' Fecha
        DTPfechaC.Value = Now.ToShortDateString
        LabAlertas.Text = ""
        TexMotivo_Consulta.Text = ""
        TexDiagnostico.Text = ""
        TexTratamiento.Text = ""
        sql = "SELECT * FROM medicinaG WHERE Id_MedicinaG=" & Id_MedicinaG
        conexion = New OleDbConnection(pCadenaConexion)
        comand = New OleDbCommand
        comand.Connection = conexion
        comand.CommandText = sql
        conexion.Open()
        Try
            dr = comand.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "Cargar Consulta medicinaG")
            conexion.Close()
            Exit Sub
        End Try
        If dr.HasRows Then
            dr.Read()
            DTPfechaC.Value = dr("fecha")
            ' Concatenating with "" turns a DBNull column into an empty string before it reaches
            ' the text box.
            TexMotivo_Consulta.Text = "" & dr("Motivo_Consulta")
            TexExploracion.Text = "" & dr("Exploracion")
            TexPruebas_Complementarias.Text = "" & dr("Pruebas_Complementarias")
            TexDiagnostico.Text = "" & dr("diagnostico")
            TexTratamiento.Text = "" & dr("Tratamiento")
            ' Alertas
            Paciente = New ClasePaciente
            Paciente.CP = dr("cp")
            LabPaciente.Text = Paciente.Nombre
            ' "@" characters in the stored alerts are shown as spaces. An empty result shows a
            ' grey placeholder, and any alert text is shown in red.
            LabAlertas.Text = Trim(Paciente.Alertas.Replace("@", " "))
            If Trim(LabAlertas.Text) = "" Then
                LabAlertas.ForeColor = Color.Gray
                LabAlertas.Text = "[Sin Alertas]"
            Else
                LabAlertas.ForeColor = Color.Red
            End If

            ' Variables publicas
            If Id_MedicinaG = 0 Then Id_MedicinaG = dr("Id_MedicinaG")
        Else
            BorrarCajas()
        End If
        dr.Close()
        conexion.Close()
        ' Reset last, because filling the boxes above raised TextChanged, which had set the flag.
        HayCambios = False
    End Sub

    ''' <summary>
    ''' Replaces apostrophes with an acute accent in the box itself, so the user sees the change and
    ''' TextChanged marks the form changed again.
    ''' </summary>
    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub

    ''' <summary>
    ''' Updates the row when Id_MedicinaG is positive and inserts one otherwise. The command runs
    ''' with ? placeholders bound from the boxes, while Sqlt holds a copy with the text inline,
    ''' which is passed to SalvarSQL at the end.
    ''' </summary>
    Private Sub SalvarConsulta()
        Dim conexion As OleDbConnection, comand As OleDbCommand, Sqlt As String, fechasql As String, dr As OleDbDataReader
        Dim registrosafectados As UShort = 0
        conexion = New OleDbConnection(pCadenaConexion)
        comand = New OleDbCommand
        comand.Connection = conexion
        fechasql = ""
        ' Month, day and year without padding give the order that Access # date literals read,
        ' whatever the machine's culture is.
        fechasql = DTPfechaC.Value.Month & "-" & DTPfechaC.Value.Day & "-" & DTPfechaC.Value.Year
        ' Quitar los ' de las cajas
        QuitaSimbolosProhibidos(TexMotivo_Consulta)
        QuitaSimbolosProhibidos(TexExploracion)
        QuitaSimbolosProhibidos(TexPruebas_Complementarias)
        QuitaSimbolosProhibidos(TexDiagnostico)
        QuitaSimbolosProhibidos(TexTratamiento)
        If Id_MedicinaG > 0 Then
            Sqlt = "UPDATE medicinaG SET fecha= #" & fechasql & "#," _
                   & "Motivo_Consulta='" & TexMotivo_Consulta.Text & "'," _
                   & "Exploracion='" & TexExploracion.Text & "'," _
                   & "Pruebas_Complementarias='" & TexPruebas_Complementarias.Text & "'," _
                   & "Diagnostico='" & TexDiagnostico.Text & "'," _
                   & "Tratamiento='" & TexTratamiento.Text & "' " _
                   & " WHERE Id_MedicinaG=" & Id_MedicinaG
            comand.CommandText = "UPDATE medicinaG SET fecha= #" & fechasql & "#," _
                   & "Motivo_Consulta=?," _
                   & "Exploracion=?," _
                   & "Pruebas_Complementarias=?," _
                   & "Diagnostico=?," _
                   & "Tratamiento=? " _
                   & " WHERE Id_MedicinaG=" & Id_MedicinaG
            ' OLE DB binds ? placeholders by position, so the parameters must be added in the same
            ' column order as the SQL.
            AgregarTextosConsulta(comand)
            Try
                conexion.Open()
                registrosafectados = comand.ExecuteNonQuery
            Catch ex As Exception
                ' A failed update is logged and shown, and the method returns before SalvarSQL.
                ' The Finally block still closes the connection.
                SalvarError(ex, "Salvar Consulta medicinaG")
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            Finally
                conexion.Close()
            End Try
        Else
            conexion.Close()
            Sqlt = "INSERT INTO medicinaG(cp,fecha,Motivo_Consulta,Exploracion,Pruebas_Complementarias,Diagnostico, Tratamiento) VALUES(" _
                   & CP & ",#" & fechasql & "#" _
                   & ",'" & TexMotivo_Consulta.Text & "'" _
                   & ",'" & TexExploracion.Text & "'" _
                   & ",'" & TexPruebas_Complementarias.Text & "'" _
                   & ",'" & TexDiagnostico.Text & "'" _
                   & ",'" & TexTratamiento.Text & "')"
            comand.CommandText = "INSERT INTO medicinaG(cp,fecha,Motivo_Consulta,Exploracion,Pruebas_Complementarias,Diagnostico, Tratamiento) VALUES(" _
                   & CP & ",#" & fechasql & "#" _
                   & ",?,?,?,?,?)"
            AgregarTextosConsulta(comand)
            conexion.Open()
            registrosafectados = comand.ExecuteNonQuery()
            ' Only a single inserted row leads to fetching @@IDENTITY. Storing that key makes
            ' later saves update this row instead of inserting another.
            If registrosafectados = 1 Then
                ' Id insertado
                Sqlt = "SELECT @@IDENTITY AS maximo"
                ' The same command object is reused, so the five text parameters from the INSERT
                ' must be removed before it runs the SELECT. The key is read on the same open
                ' connection that ran the INSERT.
                comand.Parameters.Clear()
                comand.CommandText = Sqlt
                dr = comand.ExecuteReader
                dr.Read()
                Id_MedicinaG = dr("maximo")
                dr.Close()


            End If
            conexion.Close()
        End If
        ' Reached only when no exception escaped earlier. On the update path it receives the
        ' UPDATE text with the values inline.
        SalvarSQL(Sqlt)
    End Sub

    ''' <summary>
    ''' Adds the five box texts in column order. The names given are ignored by OLE DB positional
    ''' binding, so only the order matters.
    ''' </summary>
    Private Sub AgregarTextosConsulta(comand As OleDbCommand)
        comand.Parameters.AddWithValue("@Motivo_Consulta", TexMotivo_Consulta.Text)
        comand.Parameters.AddWithValue("@Exploracion", TexExploracion.Text)
        comand.Parameters.AddWithValue("@Pruebas_Complementarias", TexPruebas_Complementarias.Text)
        comand.Parameters.AddWithValue("@Diagnostico", TexDiagnostico.Text)
        comand.Parameters.AddWithValue("@Tratamiento", TexTratamiento.Text)
    End Sub

    ''' <summary>
    ''' Each wired TextChanged handler only marks the consultation as changed, and saving happens
    ''' later on close or Escape.
    ''' </summary>
    Private Sub TexReconocimiento_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexMotivo_Consulta.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexDiagnostico_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexDiagnostico.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexTratamiento_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexTratamiento.TextChanged
        HayCambios = True
    End Sub

    ''' <summary>
    ''' Button version of the F1 options list in TratarTecla: it focuses the matching box, opens the
    ''' list next to it and appends the returned value.
    ''' </summary>
    Private Sub BtnListaX_Click(sender As Object, e As System.EventArgs) Handles BtnListaExploracion.Click, BtnListaDiagnostico.Click, BtnListaTratamiento.Click, BtnListaPruebas_Complementarias.Click, BtnListaMotivo_Consulta.Click
        Dim boton As Button = CType(sender, Button)
        Dim texto As TextBox = Nothing
        Select Case boton.Name
            Case "BtnListaDiagnostico" : TexDiagnostico.Focus() : texto = TexDiagnostico
            Case "BtnListaExploracion" : TexExploracion.Focus() : texto = TexExploracion
            Case "BtnListaMotivo_Consulta" : TexMotivo_Consulta.Focus() : texto = TexMotivo_Consulta
            Case "BtnListaPruebas_Complementarias" : TexPruebas_Complementarias.Focus() : texto = TexPruebas_Complementarias
            Case "BtnListaTratamiento" : TexTratamiento.Focus() : texto = TexTratamiento
        End Select
        Dim fp As Form = Me
        Dim ptf As New Point(texto.Left, texto.Top)
        Dim ptt As Point = fp.PointToScreen(ptf)
        Dim Opcion As New FrmOpciones
        ' Mid(nombre,cuantoquitar)
        Opcion.Ventana = Me.Name
        Opcion.Campo = Mid(texto.Name, 4)
        Opcion.X = ptt.X
        Opcion.Y = ptt.Y
        Opcion.Titulo = texto.Tag
        Opcion.Show()
        Opcion.BringToFront()
        While Opcion.Presente
            Application.DoEvents()
        End While
        If Opcion.ValorRetornado <> "" Then
            texto.Text = texto.Text & Opcion.ValorRetornado
            texto.SelectionStart = texto.Text.Length + 1
        End If

    End Sub


    ''' <summary>
    ''' Toggles a panel between its home rectangle and full height. If its height still equals the
    ''' Tag rectangle, it is brought to the front and stretched to PanMovil's full height from the
    ''' top; otherwise its Tag top and height are restored. With the defaults, Exploracion goes from
    ''' top 93 and height 79 to top 0 and height 464, and back.
    ''' </summary>
    Private Sub AmpliarReducirPanel(sender As Object)
        Dim Panel As Panel = Nothing
        Dim Alto As Rectangle
        Select Case sender.name
            ' The names match the controls exactly as they are spelled, including
            ' BtnApliarExploracion and BtnAmpliaDiagnostico.
            Case "BtnAmpliarMotivo_Consulta", "TexMotivo_Consulta", "PanMotivo_Consulta"
                Panel = PanMotivo_Consulta
            Case "BtnAmpliarPruebas_Complementarias", "TexPruebas_Complementarias", "PanPruebas_Complementarias"
                Panel = PanPruebas_Complementarias
            Case "BtnApliarExploracion", "TexExploracion", "PanExploracion"
                Panel = PanExploracion
            Case "BtnAmpliaDiagnostico", "TexDiagnostico", "PanDiagnostico"
                Panel = PanDiagnostico
            Case "BtnAmpliarTratamiento", "TexTratamiento", "PanTratamiento"
                Panel = PanTratamiento
        End Select
        ' Tag must already hold the Rectangle stored by PosicionarCajas; it is unboxed here.
        Alto = Panel.Tag
        If Alto.Height = Panel.Height Then
            Panel.BringToFront()
            Panel.Top = 0
            Panel.Height = PanMovil.Height
        Else
            Panel.Top = Alto.Top
            Panel.Height = Alto.Height
        End If

    End Sub

    ''' <summary>
    ''' Opens the generic grid editor as a dialog on the four alert columns of this patient's
    ''' paciente row. Editing is allowed and adding rows is not.
    ''' </summary>
    Private Sub LabAlertas_Click(sender As System.Object, e As System.EventArgs) Handles LabAlertas.Click
        Dim vv As New FrmVistaV
        Dim sql As String
        sql = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & CP
        vv.Titulo = "Alertas"
        vv.NombreTabla = "paciente"
        vv.CampoClave = "CP"
        vv.valorCampoClave = CP
        vv.PermitirModificar = True
        vv.PermitirAñadir = False
        vv.CamposBloqueados = ""
        vv.CamposOcultos = ""
        vv.ValoresPredefinidos = Nothing
        vv.TitulosColumnas = Nothing
        vv.SqlString = sql
        vv.ShowDialog()
    End Sub


    ''' <summary>
    ''' Shows a new prescription window over the FrmOpaca overlay, waits until it is gone, then adds
    ''' the returned medicines to Tratamiento. The configuration key decides the format: with 1, the
    ''' lines are joined with " , " behind a date and user stamp, so "A" CRLF "B" becomes "A , B";
    ''' with any other value, the text is appended as returned.
    ''' </summary>
    Private Sub BtnRecetas_Click(sender As System.Object, e As System.EventArgs) Handles BtnRecetas.Click

        fRecetas = New FrmReceta
        fRecetas.Nombre = LabPaciente.Text
        FrmOpaca.Mostrar(fRecetas)
        While fRecetas.Presente
            Application.DoEvents()
        End While
        FrmOpaca.Close()
        Dim Meds As Integer = pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0")
        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If Meds = 1 Then
                ' añadir con comas
                If Len(TexTratamiento.Text) > 2 Then
                    ' Mid from Len - 1 takes the last two characters. For "abc" CRLF, the length
                    ' is 5 and Mid from 4 gives CRLF, so no extra line break is added before the
                    ' stamp.
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text = TexTratamiento.Text & " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        TexTratamiento.Text = TexTratamiento.Text & vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    TexTratamiento.Text = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(TexTratamiento.Text) > 2 Then
                    If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                        TexTratamiento.Text = TexTratamiento.Text & fRecetas.RetortoMedicamentos
                    Else
                        TexTratamiento.Text = TexTratamiento.Text & fRecetas.RetortoMedicamentos
                    End If
                Else
                    TexTratamiento.Text = fRecetas.RetortoMedicamentos
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A wheel notch usually has a Delta of 120, which moves PanMovil by 60 pixels. Scrolling up
    ''' beeps instead of moving if PanMovil would pass below its home top under the date picker.
    ''' Scrolling down has no limit here.
    ''' </summary>
    Private Sub FrmmedicinaG_Consulta_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel, PanMovil.MouseWheel, TexMotivo_Consulta.MouseWheel, TexExploracion.MouseWheel, TexDiagnostico.MouseWheel, TexTratamiento.MouseWheel
        If PanMovil.Top + (e.Delta / 2) > (DTPfechaC.Top + DTPfechaC.Height + 8) Then
            Beep()
        Else
            PanMovil.Top = PanMovil.Top + (e.Delta / 2)
        End If
    End Sub

    ''' <summary>
    ''' Disposing the default instance first means the next reference creates a fresh antecedents
    ''' window for the current patient.
    ''' </summary>
    Private Sub BtnAntecedentes_Click(sender As System.Object, e As System.EventArgs) Handles BtnAntecedentes.Click
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()
    End Sub

    ''' <summary>
    ''' The enlarge buttons toggle their panel in the same way as a click on the panel itself.
    ''' </summary>
    Private Sub BtnAmpliaReconocimiento_Click(sender As Object, e As EventArgs) Handles BtnApliarExploracion.Click, BtnAmpliarMotivo_Consulta.Click, BtnAmpliarPruebas_Complementarias.Click, BtnAmpliaDiagnostico.Click, BtnAmpliarTratamiento.Click
        AmpliarReducirPanel(sender)
    End Sub


    Private Sub TexPlan_Terapeutico_TextChanged(sender As System.Object, e As System.EventArgs)
        HayCambios = True
    End Sub

    Private Sub TexPruebas_Complementarias_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexPruebas_Complementarias.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexExploracion_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexExploracion.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexJuicio_clinico_TextChanged(sender As System.Object, e As System.EventArgs)
        HayCambios = True
    End Sub

    Private Sub PanMotivo_Consulta_Click(sender As Object, e As EventArgs) Handles PanTratamiento.Click, PanPruebas_Complementarias.Click, PanMotivo_Consulta.Click, PanExploracion.Click, PanDiagnostico.Click
        AmpliarReducirPanel(sender)
    End Sub

    ''' <summary>
    ''' Scrolls PanMovil so that its bottom meets the bottom of the client area, then opens the
    ''' evolution editor for this consultation as an MDI child and waits for it. Only a confirmed
    ''' editor reloads dtEvo, rebinds the grid and makes it 44 pixels taller.
    ''' </summary>
    Private Sub BtnEvolucion_Click(sender As Object, e As EventArgs) Handles BtnEvolucion.Click

        Dim fApu As FrmMedicinaG_Evolucion
        PanMovil.Top = Me.ClientRectangle.Height - PanMovil.Height
        fApu = New FrmMedicinaG_Evolucion
        fApu.Id_MedicinaG = Id_MedicinaG
        fApu.MdiParent = MDI
        fApu.MdiParent = MDI
        fApu.Show()
        While fApu.Presente
            Application.DoEvents()
        End While
        If fApu.SeleccionOK Then
            CargarEvo()
            DGVevo.DataSource = dtEvo
            DGVevo.Height = DGVevo.Height + 44
        End If
        fApu.Dispose()

    End Sub

    ''' <summary>
    ''' Asks for a doctor through a freshly created selection dialog and stops if none is confirmed.
    ''' It then fills the Word report template with the patient, the five texts, every evolution
    ''' row, the doctor, and the locality and date. Finally it records the generated file in
    ''' asociados. Any failure from building the report onward is shown in a message box.
    ''' </summary>
    Private Sub BtnInforme_Click(sender As Object, e As EventArgs) Handles BtnInforme.Click
        MVcursor(Me, Cursors.WaitCursor)
        '
        FrmSelMedico.Dispose()
        FrmSelMedico.ShowDialog()
        If Not FrmSelMedico.SeleccionOK Then
            MVcursor(Me, Cursors.Default)

            Exit Sub
        End If
        '
        Dim Evoluciones As String = ""
        Dim row As DataGridViewRow
        ' Every grid row becomes a block of date, evolution and treatment, followed by a blank
        ' line.
        For Each row In DGVevo.Rows
            Evoluciones &= "Fecha: " & row.Cells("fecha").Value & "  "
            Evoluciones &= "Evolución: " & row.Cells("evolucion").Value & vbCrLf
            Evoluciones &= "Tratamiento: " & row.Cells("tratamiento").Value & vbCrLf
            Evoluciones &= vbCrLf
        Next
        ' Abrir plantilla informe
        Try

            Dim CadB(10) As String
            Dim IB As Integer
            ' Paciente
            CadB(0) = "_xxxnombre;" & "Paciente: " & LabPaciente.Text & vbCrLf & "DNI: " & MDI.mdiPaciente.DNI
            CadB(1) = "_xxxexploracion;" & TexExploracion.Text.Replace(";", ",")
            CadB(2) = "_xxxmotivo_consulta;" & TexMotivo_Consulta.Text.Replace(";", ",")
            CadB(3) = "_xxxpruebas_complementarias;" & TexPruebas_Complementarias.Text.Replace(";", ",")

            CadB(4) = ""
            CadB(5) = "_xxxdiagnostico;" & TexDiagnostico.Text.Replace(";", ",")
            CadB(6) = ""
            CadB(7) = "_xxxTratamiento;" & TexTratamiento.Text.Replace(";", ",")
            CadB(8) = "_xxxevolucion;" & Evoluciones.Replace(";", ",")
            CadB(9) = "_xxxmedico;" & FrmSelMedico.Seleccionado
            CadB(10) = "_xxxfecha;" & pConfiguracion.VerticalClave("LOCALIDAD  CONSULTA", "Las Palmas") & ", " & Now.Day.ToString & " de " & Format(Now, "MMMM") & " de " & Now.Year.ToString

            For IB = 0 To 10
                ' CRLF pairs become a single carriage return in all eleven entries.
                CadB(IB) = CadB(IB).Replace(vbCrLf, vbCr)

            Next

            Dim NombreFichero As String
            ' The timestamp text loses its slashes and colons, and spaces become underscores. A
            ' string shaped like "A/B/C D:E:F" becomes "ABC_DEF", and the final name is
            ' "MG_ABC_DEF_" plus the patient name with underscores, plus ".doc".
            NombreFichero = Now.ToString.Replace("/", "")
            NombreFichero = NombreFichero.Replace(":", "")
            NombreFichero = NombreFichero.Replace(" ", "_")

            NombreFichero = "MG_" & NombreFichero & "_" & LabPaciente.Text.Replace(" ", "_") & ".doc"
            msWord.AbrirWord("Policlinico plantilla informe Medicina General.doc", NombreFichero, CadB)
            '
            Threading.Thread.Sleep(1000)
            Dim cmd2 As OleDbCommand
            '
            ' insertar el registro
            cmd2 = New OleDbCommand("INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES ('" & Now.ToString & "',?,'medicinaG',?, " & CP & ",  " & Id_MedicinaG & " )", pConexion)
            cmd2.Parameters.AddWithValue("@ruta", msWord.pcDirTrabajo & NombreFichero)
            cmd2.Parameters.AddWithValue("@descripcion", NombreFichero)
            cmd2.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Error. " & ex.Message)
        End Try

        '
        MVcursor(Me, Cursors.Default)

    End Sub
    ''' <summary>
    ''' Reacts only to clicks on real cells in the colReceta column. It opens a prescription dialog,
    ''' adds the stamped, comma-joined medicines to that row's tratamiento cell, and saves the row
    ''' through DGVevo_CellEndEdit. This always uses the comma format, whatever the configuration
    ''' says.
    ''' </summary>
    Private Sub DGVevo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVevo.CellClick

        If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 Then
            If DGVevo.Columns(e.ColumnIndex).Name = "colReceta" Then
                Dim celda As DataGridViewCell = DGVevo.Rows(e.RowIndex).Cells.Item("tratamiento")
                fRecetas = New FrmReceta
                fRecetas.Nombre = MDI.mdiPaciente.Nombre
                fRecetas.ShowDialog()
                If Not IsNothing(fRecetas.RetortoMedicamentos) AndAlso Not fRecetas.RetortoMedicamentos.Trim = "" Then
                    ' A DBNull cell gives an empty string from ToString, so the medicines replace
                    ' it instead of being appended.
                    If Len(celda.Value.ToString) > 2 Then
                        If Mid(celda.Value.ToString, Len(celda.Value.ToString) - 1) = vbCrLf Then
                            celda.Value = celda.Value & " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                        Else
                            celda.Value = celda.Value & vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                        End If
                    Else
                        celda.Value = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")

                    End If
                    ' Setting a cell's value in code raises no CellEndEdit, so the save is called
                    ' directly. It relies on the click having made this row the current row.
                    DGVevo_CellEndEdit(sender, e)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the whole current row whenever any of its cells finishes editing. Apostrophes are
    ''' removed, not replaced. The parameters are added as evolucion then tratamiento, matching the
    ''' two ? placeholders, and the inline copy goes to SalvarSQL only after the update succeeds.
    ''' </summary>
    Private Sub DGVevo_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVevo.CellEndEdit
        ' Guardar la fila de las evoluciones 
        Dim evo = DGVevo.CurrentRow.Cells("tratamiento").Value.ToString.Replace("'", "")
        Dim Trat = DGVevo.CurrentRow.Cells("evolucion").Value.ToString.Replace("'", "")
        Dim Sql As String = "UPDATE medicinaG_evolucion SET evolucion='" & Trat & "'"
        Sql += ", tratamiento='" & evo & "'"
        Sql += " WHERE id_evolucion=" & DGVevo.CurrentRow.Cells("id_evolucion").Value
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("UPDATE medicinaG_evolucion SET evolucion=?, tratamiento=? WHERE id_evolucion=" & DGVevo.CurrentRow.Cells("id_evolucion").Value, pConexion)
        cmd.Parameters.AddWithValue("@evolucion", Trat)
        cmd.Parameters.AddWithValue("@tratamiento", evo)
        Try
            cmd.ExecuteNonQuery()
            SalvarSQL(Sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the associated documents for this consultation in a freshly created dialog, filtered
    ''' by table and by Id_MedicinaG.
    ''' </summary>
    Private Sub BtnAsociados_Click(sender As Object, e As EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = Id_MedicinaG
        FrmAsociados.Tabla = "medicinaG"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub


    ''' <summary>
    ''' Same as the button above but passes ID 0, which the tooltip labels as all documents.
    ''' </summary>
    Private Sub BtnAsociadosTodos_Click(sender As Object, e As EventArgs) Handles BtnAsociadosTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = 0
        FrmAsociados.Tabla = "medicinaG"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Two confirmations, both defaulting to No, come before the consultation row and all of its
    ''' evolution rows are deleted on a separate connection. HayCambios is cleared so that
    ''' FormClosing does not write the deleted record back, and the list form is closed afterwards.
    ''' </summary>
    Private Sub BtnBorrar_Click(sender As Object, e As EventArgs) Handles BtnBorrar.Click
        If MsgBox(My.Resources.Idioma.BorrarProcesoActual & CStr(DTPfechaC.Value) & " ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, MsgBoxStyle), "Atención") = MsgBoxResult.No Then Exit Sub
        If MsgBox(My.Resources.Idioma.Confirmar & ": " & My.Resources.Idioma.BorrarProcesoActual & CStr(DTPfechaC.Value) & " ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, MsgBoxStyle), "Confirmar") = MsgBoxResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim Conexion As New OleDbConnection(pCadenaConexion)
        Dim Cmd As New OleDbCommand
        Cmd.Connection = Conexion
        Conexion.Open()
        Cmd.CommandText = "DELETE * FROM medicinaG WHERE Id_MedicinaG=" & Id_MedicinaG
        Cmd.ExecuteNonQuery()
        Cmd.CommandText = "DELETE * FROM medicinaG_evolucion WHERE Id_MedicinaG=" & Id_MedicinaG
        Cmd.ExecuteNonQuery()
        Conexion.Close()
        Me.Cursor = Cursors.Default
        HayCambios = False
        Me.Close()
        FrmMedicinaG_ListaConsulta.Close()
    End Sub

    ''' <summary>
    ''' A right click on a data row, which excludes the header at index -1, asks for confirmation
    ''' and deletes that evolution by its id. Reloading dtEvo refreshes the grid, because the grid
    ''' is bound to that same table.
    ''' </summary>
    Private Sub DGVevo_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVevo.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex > -1 Then
            If MsgBox(My.Resources.Idioma.BorrarEvolucionDia & " " & DGVevo.Rows(e.RowIndex).Cells("fecha").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim Conexion As New OleDbConnection(pCadenaConexion)
            Dim Cmd As New OleDbCommand
            Cmd.Connection = Conexion
            Conexion.Open()
            Cmd.CommandText = "DELETE * FROM medicinaG_evolucion WHERE id_evolucion =" & DGVevo.Rows(e.RowIndex).Cells("id_evolucion").Value
            Cmd.ExecuteNonQuery()
            Conexion.Close()
            CargarEvo()

            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
