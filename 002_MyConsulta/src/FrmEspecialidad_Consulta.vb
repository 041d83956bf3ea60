' Edits one specialty consultation record, whose tables are picked at run time by NombreTabla,
' together with its dated evolution rows shown in a grid. The caller sets Id, CP, NombreTabla and
' FormListaConsultasLLamante before showing the form. Load sizes the form to the MDI area.
' CargarConsulta and CargarEvo then read the database, and PosicionarCajasConsulta and
' PosicionarEvolucion stack the five text panels and the grid inside the scrolling panel PanMovil.
' Text edits set HayCambios, which the close and Escape paths use to decide whether SalvarConsulta
' runs an UPDATE or, while Id is 0, an INSERT that captures the new key. Grid edits are written
' back row by row, and helper windows are shown and then polled with DoEvents until they report
' they are gone.
Imports MyConsulta.My.Resources

Public Class FrmEspecialidad_Consulta
    ''' <summary>
    ''' Key of the consultation row. 0 means a new consultation: CargarEvo then reads nothing, and
    ''' SalvarConsulta inserts a row and stores its generated key here.
    ''' </summary>
    Public Id As Long
    ''' <summary>
    ''' Patient key. It is written into new rows, passed to the image, history and document forms,
    ''' and copied to MDI.mdiPaciente on load.
    ''' </summary>
    Public CP As Long
    ''' <summary>
    ''' Selects the tables: consultations live in [ESP_name], evolutions in [EVO_name_evolucion],
    ''' and both use the key column [Id_name]. It also prefixes the stored panel-height and
    ''' background-colour settings.
    ''' </summary>
    Public NombreTabla As String
    ''' <summary>
    ''' List form that opened this one. It must be set before this form closes, because FormClosed
    ''' calls its CargarConsulta and BtnBorrar closes it.
    ''' </summary>
    Public FormListaConsultasLLamante As FrmEspecialidad_ListaConsulta
    ''' <summary>
    ''' Set by every TextChanged handler and cleared after each load, Escape and delete, so only
    ''' user edits trigger a save on close.
    ''' </summary>
    Private HayCambios As Boolean
    ''' <summary>
    ''' Panel heights in pixels. PosicionarCajasConsulta overwrites these values with the per-table
    ''' settings before any panel is placed.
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
    ''' Running top used while stacking the panels; it is also the resting top of PanMovil, just
    ''' under the date picker.
    ''' </summary>
    Private TopI As UInt16
    ''' <summary>
    ''' Last prescription window opened from the toolbar or the grid. FormClosing refuses to close
    ''' while it is still present.
    ''' </summary>
    Private fRecetas As FrmReceta
    ''' <summary>
    ''' Evolution rows of this consultation, filled by CargarEvo and bound to DGVevo. It stays
    ''' Nothing while Id is 0.
    ''' </summary>
    Private dtEvo As DataTable

    ''' <summary>
    ''' Each "today" button appends a short-date and user stamp to its own box; the user's short
    ''' name is read from the MDI status bar. The Case strings must match the designer names of the
    ''' buttons in the Handles list.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHoyMotivo_Consulta.Click, BtnHoyExploracion.Click, BtnHoyPruebas_Complementarias.Click, _
    BtnHoyDiagnostico.Click, BtnHoyTratamiento.Click
        Dim cajaTexto As TextBox = Nothing
        Select Case sender.name
            Case "BtnHoyMotivo_Consulta" : cajaTexto = TexMotivo_Consulta
            Case "BtnHoyExploracion" : cajaTexto = TexExploracion
            Case "BtnHoyPruebas_Complementarias" : cajaTexto = TexPruebas_Complementarias
            Case "BtnHoyDiagnostico" : cajaTexto = TexDiagnostico
            Case "BtnHoyTratamiento" : cajaTexto = TexTratamiento
        End Select
        cajaTexto.SelectionStart = cajaTexto.Text.Length + 1
        cajaTexto.Text = cajaTexto.Text + Now.ToShortDateString() + ": " + MDI.ToolStripStatusLabelNombreCorto.Text + ": "
        ' Assigning Text puts the caret back at the start, so SelectionStart is set again. A value
        ' past the end is clamped to the text length, which leaves the caret after the stamp.
        cajaTexto.SelectionStart = cajaTexto.Text.Length + 1
        cajaTexto.Focus()
    End Sub

    ''' <summary>
    ''' Shared key handling for the five text boxes, reached through their KeyUp handler. F1 opens
    ''' the FrmOpciones picker for the box and appends the chosen text. Ctrl+F and F2 append the
    ''' date and user stamp.
    ''' </summary>
    Private Sub TratarTecla(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Cadena, Campo As Object
        Dim FrmOpciones As FrmOpciones
        Dim f2Llamante As Form
        Dim Pos As Point
        Dim PosOpciones As Point

        Cadena = sender
        Select Case e.KeyCode
            ' e.Control is Boolean. With Control held, True And Keys.F evaluates to Keys.F, so
            ' this Case matches Ctrl+F; F2 matches on its own.
            Case e.Control And Keys.F, Keys.F2
                Cadena.SelectionStart = Cadena.Text.Length + 1
                Cadena.Text = Cadena.Text & Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
                Cadena.SelectionStart = Cadena.Text.Length + 1
                e.SuppressKeyPress = True
            Case Keys.F1
                f2Llamante = Me
                Campo = Cadena
                ' The box's Left and Top are converted with the form's PointToScreen and handed to
                ' the picker as X and Y.
                Pos = New Point(Campo.Left, Campo.Top)
                PosOpciones = f2Llamante.PointToScreen(Pos)
                FrmOpciones = New FrmOpciones
                FrmOpciones.Ventana = Me.Name
                ' Mid from position 4 drops the three-letter prefix, so "TexDiagnostico" is passed
                ' as Campo "Diagnostico", together with this form's Name.
                FrmOpciones.Campo = Mid(Campo.Name, 4)
                FrmOpciones.X = PosOpciones.X
                FrmOpciones.Y = PosOpciones.Y
                FrmOpciones.Titulo = Campo.Tag
                FrmOpciones.Show()
                ' The picker is shown modeless, and this loop pumps messages until its Presente
                ' flag drops. The handler therefore waits for the choice while the UI keeps
                ' repainting.
                Do While FrmOpciones.Presente
                    Application.DoEvents()
                Loop
                ' An empty ValorRetornado means nothing was picked, and the box is left as it was.
                If FrmOpciones.ValorRetornado <> "" Then
                    Cadena.Text = Cadena.Text & FrmOpciones.ValorRetornado
                    Cadena.SelectionStart = Cadena.Text.Length + 1
                End If
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' GotFocus handlers move the caret to the end so typing continues after the existing notes.
    ''' </summary>
    Private Sub TexDiagnostico_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.GotFocus
        TexDiagnostico.SelectionStart = TexDiagnostico.Text.Length + 1
    End Sub


    ''' <summary>
    ''' Despite its name, this handles TexMotivo_Consulta.
    ''' </summary>
    Private Sub TexReconocimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMotivo_Consulta.GotFocus
        TexMotivo_Consulta.SelectionStart = TexMotivo_Consulta.Text.Length + 1
    End Sub

    Private Sub TexTratamiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento.GotFocus
        TexTratamiento.SelectionStart = TexTratamiento.Text.Length + 1
    End Sub

    ''' <summary>
    ''' KeyUp from all five text boxes is routed to TratarTecla.
    ''' </summary>
    Private Sub TexTratamiento_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexMotivo_Consulta.KeyUp, TexDiagnostico.KeyUp, TexTratamiento.KeyUp, _
    TexPruebas_Complementarias.KeyUp, TexExploracion.KeyUp

        TratarTecla(sender, e)

    End Sub

    ''' <summary>
    ''' Clicking the form background scrolls PanMovil back to its resting top, 8 pixels below the
    ''' date picker.
    ''' </summary>
    Private Sub FrmEspecialidad_Consulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        TopI = DTPfechaC.Top + DTPfechaC.Height + 8
        PanMovil.Top = TopI
    End Sub

    ''' <summary>
    ''' Refreshes the calling list so it shows the saved or deleted consultation. This runs after
    ''' FormClosing has had its chance to save.
    ''' </summary>
    Private Sub FrmVisita_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormListaConsultasLLamante.CargarConsulta()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FrmVisita_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cont As Integer
        Dim Formulario As Form
        Me.Cursor = Cursors.WaitCursor
        ' While a prescription window opened from this form is still present, the close is
        ' cancelled, and that window and the overlay are brought forward.
        If Not IsNothing(fRecetas) Then
            If fRecetas.Presente Then
                MsgBox(Idioma.HayRecetasPendientesconfirmar, MsgBoxStyle.Exclamation, Idioma.Atencion)
                FrmOpaca.BringToFront()
                fRecetas.BringToFront()
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Pending edits are saved on any close that left HayCambios set. Escape and delete clear
        ' the flag first and decide for themselves.
        If HayCambios = True Then
            SalvarConsulta()
        End If
        Cont = 0
        For Each Formulario In MDI.MdiChildren
            If Formulario.Name = "FrmVisitaPrincipal" Then
                Cont = Cont + 1
            End If
        Next
        If Cont = 1 Then
        End If
    End Sub


    ''' <summary>
    ''' F5 reloads the consultation and evolutions from the database, replacing unsaved text. F3 and
    ''' F8 press the history and prescription buttons.
    ''' </summary>
    Private Sub FrmVisita_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                CargarConsulta()
                CargarEvo()
            Case Keys.F3 : BtnAntecedentes.PerformClick()
            Case Keys.F8 : BtnRecetas.PerformClick()
            Case Keys.Escape
                If HayCambios Then
                    Dim Resp As MsgBoxResult
                    Resp = MsgBox(Idioma.SalvarCambios, vbQuestion + vbYesNo, Idioma.Confirmar)
                    If Resp = vbYes Then SalvarConsulta()
                End If
                ' Cleared before Close so that FormClosing neither saves a second time nor saves
                ' after the user answered No.
                HayCambios = False
                Me.Close()
        End Select
    End Sub

    Private Sub BtnFotos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotos.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' Reuses the FrmImagenes default instance with an empty Lado. Images are looked up by
        ' patient and by the bracketed table name.
        FrmImagenesI = Nothing
        FrmImagenesI = FrmImagenes
        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = CP
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.TABLA = "[ESP_" & NombreTabla & "]"
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Opens two new FrmImagenes instances, one with Lado "I" and one with "D", both for the same
    ''' patient and table. Load enables this button only when verSiHayFotos finds images.
    ''' </summary>
    Private Sub BtnFotosDoble_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotosDoble.Click
        FrmImagenesI = Nothing
        FrmImagenesI = New FrmImagenes
        FrmImagenesI.Lado = "I"
        FrmImagenesI.CP = CP
        FrmImagenesI.TABLA = "[ESP_" & NombreTabla & "]"
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        FrmImagenesD = Nothing
        FrmImagenesD = New FrmImagenes
        FrmImagenesD.Lado = "D"
        FrmImagenesD.CP = CP
        FrmImagenesD.TABLA = "[ESP_" & NombreTabla & "]"
        FrmImagenesD.NombrPaciente = LabPaciente.Text
        FrmImagenesD.Show()
        FrmImagenesD.BringToFront()

    End Sub
    Private Sub FrmVisita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Idioma.DetalleVisita & " " & NombreTabla
        LabMotivo_Consulta.Text = Idioma.MotivoConsulta
        LabExploracion.Text = Idioma.Exploracion
        LabDiagnostico.Text = Idioma.Diagonostico
        LabPruebas_Complementarias.Text = Idioma.PruebasComplementarias
        LabTratamiento.Text = Idioma.Tratamiento

        ToolTip1.SetToolTip(Me.BtnAntecedentes, Idioma.Antecedentes)
        ToolTip1.SetToolTip(Me.BtnInforme, Idioma.Informes)
        ToolTip1.SetToolTip(Me.BtnAsociados, Idioma.DocumentosAsociados)
        ToolTip1.SetToolTip(Me.BtnAsociadosTodos, Idioma.DocumentosAsociados & "(" & Idioma.todos & ")")

        MDI.mdiPaciente.CP = CP

        '' ponemos_ancho del formulario a lo que funciona con MDi izquierda  y derecha con ancho mínimo
        Dim Ancho As Integer = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
        ' A failed resize is ignored, and the form keeps its designer size.
        Try
            Me.Width = Ancho
            Ancho = Me.ClientRectangle.Width

            Me.Height = MDI.ClientSize.Height - 80
        Catch ex As Exception
        End Try

        ' The per-table colour setting is read as an ARGB integer, with the given default string
        ' used when no setting exists.
        Me.BackColor = System.Drawing.Color.FromArgb(pConfiguracion.VerticalClave("COLOR FONDO " & NombreTabla.ToUpper, "-4144960"))
        PanMovil.BackColor = Me.BackColor


        With Me
            .Location = New Point(0, 0)
            DGVevo.BackgroundColor = PanMovil.BackColor

            TopI = (DTPfechaC.Top + DTPfechaC.Height + 8)

            PanMovil.Left = 0

            ' PanMovil is 36 pixels narrower than the client area, and each text panel is inset by
            ' 6 pixels on both sides. For example, a client width of 968 gives PanMovil 932 and
            ' panels 920.
            Ancho = Ancho - 36
            PanMovil.Width = Ancho
            PanMovil.Top = TopI

            PanMotivo_Consulta.Left = 6
            PanMotivo_Consulta.Width = Ancho - PanMotivo_Consulta.Left * 2

            PanExploracion.Left = 6
            PanExploracion.Width = Ancho - PanMotivo_Consulta.Left * 2
            PanPruebas_Complementarias.Left = 6
            PanPruebas_Complementarias.Width = Ancho - PanPruebas_Complementarias.Left * 2
            PanDiagnostico.Left = 6
            PanDiagnostico.Width = Ancho - PanDiagnostico.Left * 2
            PanTratamiento.Left = 6
            PanTratamiento.Width = Ancho - PanTratamiento.Left * 2

            ' Data is loaded before layout because PosicionarEvolucion needs dtEvo and also needs
            ' PanTratamiento already placed by PosicionarCajasConsulta.
            CargarConsulta()
            CargarEvo()

            PosicionarCajasConsulta(1.0)

            PosicionarEvolucion()

            ' Anchors are set only after the explicit sizing, so later resizes stretch the panels
            ' horizontally from the computed widths.
            PanMotivo_Consulta.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            PanExploracion.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            PanPruebas_Complementarias.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            PanDiagnostico.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            PanTratamiento.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            ' The double-photo button is enabled only when this patient has images in this
            ' consultation table.
            If verSiHayFotos(CP, "[ESP_" & NombreTabla & "]") Then
                BtnFotosDoble.Enabled = True
            Else
                BtnFotosDoble.Enabled = False
            End If

        End With
    End Sub

    ''' <summary>
    ''' Stacks the five text panels inside PanMovil from per-table heights and records each panel's
    ''' resting rectangle in its Tag, which AmpliarReducirPanel uses to toggle. The parameter
    ''' shadows the FactorI field.
    ''' </summary>
    Private Sub PosicionarCajasConsulta(ByVal FactorI As Single)

        ' Heights come from settings keyed by "ESP_" plus the table name. They default to 79, or
        ' 110 for Tratamiento.
        _AltoMotivo_Consulta = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_altoMotivo_Consulta", "79")
        _AltoExploracion = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoExploracion", "79")
        _AltoPruebas_Complementarias = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoPruebas_Complementarias", "79")
        _AltoJuicio_Clinico = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoJuicio_Clinico", "79")
        _AltoDiagnostico = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoDiagnostico", "79")
        _AltoPlan_Terapeutico = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoPlan_Terapeutico", "79")
        _AltoTratamiento = pConfiguracion.VerticalClave("ESP_" & NombreTabla & "_AltoTratamiento", "110")

        ' Each panel starts 6 pixels below the previous one, and tops advance by the unscaled
        ' height. With factor 1.0 the defaults give tops 8, 93, 178, 263 and 348, and a PanMovil
        ' height of 348 + 110 + 6 = 464.
        TopI = 8
        PanMotivo_Consulta.Top = TopI
        PanMotivo_Consulta.Height = _AltoMotivo_Consulta * FactorI
        TopI = TopI + _AltoMotivo_Consulta + 6

        PanExploracion.Top = TopI
        PanExploracion.Height = _AltoExploracion * FactorI
        TopI = TopI + _AltoExploracion + 6
        PanPruebas_Complementarias.Top = TopI
        PanPruebas_Complementarias.Height = _AltoPruebas_Complementarias * FactorI
        TopI = TopI + _AltoPruebas_Complementarias + 6
        PanDiagnostico.Top = TopI
        PanDiagnostico.Height = _AltoDiagnostico * FactorI
        TopI = TopI + _AltoDiagnostico + 6
        PanTratamiento.Top = TopI
        PanTratamiento.Height = _AltoTratamiento * FactorI
        TopI = TopI + _AltoTratamiento + 6
        PanMovil.Height = TopI


        ' The Tag keeps the resting bounds. AmpliarReducirPanel compares the current height with
        ' this one to tell an expanded panel from a resting one.
        PanMotivo_Consulta.Tag = New Rectangle(PanMotivo_Consulta.Left, _
                                                PanMotivo_Consulta.Top, PanMotivo_Consulta.Width, PanMotivo_Consulta.Height)

        PanExploracion.Tag = New Rectangle(PanExploracion.Left, _
                                        PanExploracion.Top, PanExploracion.Width, PanExploracion.Height)


        PanPruebas_Complementarias.Tag = New Rectangle(PanPruebas_Complementarias.Left, _
              PanPruebas_Complementarias.Top, PanPruebas_Complementarias.Width, PanPruebas_Complementarias.Height)

        PanDiagnostico.Tag = New Rectangle(PanDiagnostico.Left, _
            PanDiagnostico.Top, PanDiagnostico.Width, PanDiagnostico.Height)

        PanTratamiento.Tag = New Rectangle(PanTratamiento.Left, _
                   PanTratamiento.Top, PanTratamiento.Width, PanTratamiento.Height)
    End Sub

    ''' <summary>
    ''' Places the evolution grid under the Tratamiento panel and grows PanMovil to include it. With
    ''' no rows, the grid stays hidden and PanMovil keeps the height set by PosicionarCajasConsulta.
    ''' </summary>
    Private Sub PosicionarEvolucion()
        DGVevo.Visible = False

        If Not IsNothing(dtEvo) Then
            If dtEvo.Rows.Count > 0 Then
                DGVevo.DataSource = dtEvo
                DGVevo.Width = PanMotivo_Consulta.Width
                DGVevo.Left = PanMotivo_Consulta.Left
                DGVevo.Top = PanTratamiento.Top + PanTratamiento.Height + 8

                ' The evolution table must supply columns Id_ plus the table name, id_evolucion,
                ' evolucion, tratamiento and fecha. The two key columns are hidden here but are
                ' still read by the edit and delete handlers.
                DGVevo.Columns("Id_" & NombreTabla).Visible = False
                DGVevo.Columns("id_evolucion").Visible = False
                DGVevo.RowHeadersVisible = False
                DGVevo.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                DGVevo.RowTemplate.Height = 66
                ' Evolucion gets half of the width left after fecha, minus 2, and tratamiento gets
                ' 32 less to leave room for the 32-pixel prescription column. For example, a width
                ' of 920 with fecha at 100 gives 408 and 376.
                DGVevo.Columns("evolucion").Width = (DGVevo.Width - DGVevo.Columns("fecha").Width) / 2 - 2
                DGVevo.Columns("tratamiento").Width = DGVevo.Columns("evolucion").Width - 32

                DGVevo.Columns("fecha").DefaultCellStyle.BackColor = Color.LightGray
                DGVevo.Columns("fecha").ReadOnly = True
                DGVevo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

                ' The height fits every row at the 66-pixel template height plus one more row, so
                ' 3 rows give 264.
                DGVevo.Height = (DGVevo.Rows.Count + 1) * DGVevo.RowTemplate.Height


                DGVevo.Visible = True
                ' PanMovil is grown to reach the grid's bottom, so the wheel scrolling limits take
                ' the grid into account.
                PanMovil.Height = PanTratamiento.Top + PanTratamiento.Height + 8 + DGVevo.Height
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the evolution rows for Id into a new dtEvo and rebinds the grid. When Id is 0 nothing
    ''' is read, and dtEvo and the grid keep their previous contents.
    ''' </summary>
    Private Sub CargarEvo()
        Dim cmdS As OleDb.OleDbCommand
        Dim dtatS As OleDb.OleDbDataAdapter

        If Id = 0 Then Exit Sub
        Dim SQl As String = "SELECT * FROM [EVO_" & NombreTabla & "_evolucion] WHERE [Id_" & NombreTabla & "] = " & Id
        cmdS = New OleDb.OleDbCommand(SQl, pConexion)
        dtatS = New OleDb.OleDbDataAdapter(cmdS)
        dtEvo = New DataTable
        ' The adapter runs on the shared pConexion; Fill opens and closes the connection itself if
        ' it is closed.
        dtatS.Fill(dtEvo)

        ' Columns are cleared before rebinding so the image column added below is not duplicated
        ' on each reload from F5, evolution edits or deletes.
        DGVevo.Columns.Clear()

        DGVevo.DataSource = dtEvo


        'añadimos columna con imagen recetas.
        Dim colRecetas As New DataGridViewImageColumn
        ' DGVevo_CellClick checks for the name colReceta to open the prescription dialog for a
        ' row.
        colRecetas.Name = "colReceta"
        colRecetas.HeaderText = ""
        colRecetas.Image = BtnRecetas.Image
        colRecetas.Width = 32
        colRecetas.DisplayIndex = 6
        DGVevo.Columns.Add(colRecetas)

    End Sub

    ''' <summary>
    ''' Resets the date to now and empties all five boxes. CargarConsulta calls it when no row
    ''' matches Id.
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
    ''' Loads the consultation row for Id into the date picker and text boxes, and fills the patient
    ''' name and alerts through ClasePaciente. It is also where HayCambios is reset after loading.
    ''' </summary>
    Private Sub CargarConsulta()

        Dim Sql As String
        Dim cn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim Dr As OleDb.OleDbDataReader
        Dim p As ClasePaciente

        ' The value comes from the short date string, so its time part is midnight.
        DTPfechaC.Value = Now.ToShortDateString
        LabAlertas.Text = ""

        TexMotivo_Consulta.Text = ""
        TexDiagnostico.Text = ""
        TexTratamiento.Text = ""

        Sql = "SELECT * FROM [ESP_" & NombreTabla & "] WHERE [Id_" & NombreTabla & "] = " & Id

        cn = New OleDb.OleDbConnection(pCadenaConexion)
        cmd = New OleDb.OleDbCommand
        cmd.Connection = cn
        cmd.CommandText = Sql

        cn.Open()
        ' On a read error the error is logged, the connection is closed and the form keeps the
        ' fields cleared above.
        Try : Dr = cmd.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "Cargar Consulta")
            cn.Close()
            HayCambios = False
            Exit Sub
        End Try

        If Dr.HasRows Then
            Dr.Read()
            DTPfechaC.Value = Dr("fecha")
            ' Prefixing "" turns DBNull fields into empty strings instead of raising a conversion
            ' error.
            TexMotivo_Consulta.Text = "" & Dr("Motivo_Consulta")
            TexExploracion.Text = "" & Dr("Exploracion")
            TexPruebas_Complementarias.Text = "" & Dr("Pruebas_Complementarias")
            TexDiagnostico.Text = "" & Dr("diagnostico")
            TexTratamiento.Text = "" & Dr("Tratamiento")

            ' A ClasePaciente is given the row's cp, and its Nombre and Alertas fill the labels.
            p = New ClasePaciente
            p.CP = Dr("cp")
            LabPaciente.Text = p.Nombre
            ' Alerts arrive joined by "@" and are shown separated by spaces. An empty result shows
            ' a grey placeholder; otherwise the text is red.
            LabAlertas.Text = Trim(p.Alertas.Replace("@", " "))
            If Trim(LabAlertas.Text) = "" Then
                LabAlertas.ForeColor = Color.Gray
                LabAlertas.Text = "[Sin Alertas]"
            Else
                LabAlertas.ForeColor = Color.Red
            End If
            If Id = 0 Then
                Id = Dr("Id_" & NombreTabla)
            End If
        Else
            BorrarCajas()
        End If
        Dr.Close()
        cn.Close()
        ' Filling the boxes fires the TextChanged handlers, which set HayCambios. Clearing it here
        ' keeps a freshly loaded consultation from counting as edited.
        HayCambios = False


    End Sub

    ''' <summary>
    ''' Replaces straight apostrophes with acute accents in the box itself. Because Text changes,
    ''' this also sets HayCambios.
    ''' </summary>
    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub

    ''' <summary>
    ''' Writes the date and the five boxes back. It runs an UPDATE when Id is positive; otherwise it
    ''' runs an INSERT with CP and captures the new key, so the next save updates that row.
    ''' </summary>
    Private Sub SalvarConsulta()
        Dim Cn As OleDb.OleDbConnection
        Dim Cm As OleDb.OleDbCommand
        Cn = New OleDb.OleDbConnection(pCadenaConexion)
        Cm = New OleDb.OleDbCommand
        Cm.Connection = Cn
        Dim Dr As OleDb.OleDbDataReader

        Dim i As UInt16 = 0
        Dim Sql2 As String

        ' Done before the parameters are filled, so the stored text and the boxes both carry
        ' accents instead of apostrophes.
        QuitaSimbolosProhibidos(TexMotivo_Consulta)
        QuitaSimbolosProhibidos(TexExploracion)
        QuitaSimbolosProhibidos(TexPruebas_Complementarias)
        QuitaSimbolosProhibidos(TexDiagnostico)
        QuitaSimbolosProhibidos(TexTratamiento)

        If Id > 0 Then

            ' OleDb parameters are positional: the ? placeholders take the AddWithValue values in
            ' call order, and the names are ignored. Keep the two lists in the same order.
            Sql2 = "UPDATE [ESP_" & NombreTabla & "] SET fecha= ?" _
                & ",Motivo_Consulta=?" _
                & ",Exploracion=?" _
                & ",Pruebas_Complementarias=?" _
                & ",Diagnostico=?" _
                & ",Tratamiento=?" _
                & "  WHERE [Id_" & NombreTabla & "] = " & Id


            Cm.CommandText = Sql2
            ' .Date stores only the day part of the picker value.
            Cm.Parameters.AddWithValue("@fecha", DTPfechaC.Value.Date)
            Cm.Parameters.AddWithValue("@Motivo_Consulta", TexMotivo_Consulta.Text)
            Cm.Parameters.AddWithValue("@Exploracion", TexExploracion.Text)
            Cm.Parameters.AddWithValue("@Pruebas_Complementarias", TexPruebas_Complementarias.Text)
            Cm.Parameters.AddWithValue("@Diagnostico", TexDiagnostico.Text)
            Cm.Parameters.AddWithValue("@Tratamiento", TexTratamiento.Text)
            Cn.Open()
            i = Cm.ExecuteNonQuery()
            Cn.Close()
        Else
            Cn.Close()
            Sql2 = "INSERT INTO [ESP_" & NombreTabla & "] (cp,fecha,Motivo_Consulta,Exploracion," _
            & "Pruebas_Complementarias,Diagnostico, Tratamiento) VALUES" _
            & "(" & CP & ",?,?,?,?,?,?)"

            Cm.CommandText = Sql2
            Cm.Parameters.AddWithValue("@fecha", DTPfechaC.Value.Date)
            Cm.Parameters.AddWithValue("@Motivo_Consulta", TexMotivo_Consulta.Text)
            Cm.Parameters.AddWithValue("@Exploracion", TexExploracion.Text)
            Cm.Parameters.AddWithValue("@Pruebas_Complementarias", TexPruebas_Complementarias.Text)
            Cm.Parameters.AddWithValue("@Diagnostico", TexDiagnostico.Text)
            Cm.Parameters.AddWithValue("@Tratamiento", TexTratamiento.Text)
            Cn.Open()
            i = Cm.ExecuteNonQuery()

            ' The new key is read only when the insert reported one row. Otherwise Id stays 0, and
            ' the next save inserts again.
            If i = 1 Then
                ' The new Id is read with @@IDENTITY on the same open connection that ran the
                ' INSERT, so a row added meanwhile by another workstation is not taken.
                Sql2 = "SELECT @@IDENTITY AS maximo"
                Cm.Parameters.Clear()
                Cm.CommandText = Sql2
                Dr = Cm.ExecuteReader
                Dr.Read()
                Id = Dr("maximo")
                Dr.Close()
            End If
            Cn.Close()
        End If
        ' SalvarSQL receives only the SQL text, not the parameter values.
        SalvarSQL(Sql2)

    End Sub
    ''' <summary>
    ''' Each TextChanged handler marks the consultation as edited; this one handles
    ''' TexMotivo_Consulta despite its name.
    ''' </summary>
    Private Sub TexReconocimiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMotivo_Consulta.TextChanged
        HayCambios = True
    End Sub


    Private Sub TexDiagnostico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexTratamiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento.TextChanged
        HayCambios = True
    End Sub

    ''' <summary>
    ''' Button version of the F1 picker: it focuses the box named by the button and appends the
    ''' chosen option. The Case strings must match the designer button names.
    ''' </summary>
    Private Sub BtnListaX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnListaMotivo_Consulta.Click, _
    BtnListaDiagnostico.Click, BtnListaTratamiento.Click, BtnListaExploracion.Click, BtnListaPruebas_Complementarias.Click
        Dim Cadena As TextBox = Nothing
        Dim Campo As Button
        Dim FrmOpciones As FrmOpciones
        Dim f2Llamante As Form
        Dim Pos As Point
        Dim PosOpciones As Point
        Campo = sender
        Select Case Campo.Name
            Case "BtnListaDiagnostico" : TexDiagnostico.Focus() : Cadena = TexDiagnostico
            Case "BtnListaExploracion" : TexExploracion.Focus() : Cadena = TexExploracion
            Case "BtnListaMotivo_Consulta" : TexMotivo_Consulta.Focus() : Cadena = TexMotivo_Consulta
            Case "BtnListaPruebas_Complementarias" : TexPruebas_Complementarias.Focus() : Cadena = TexPruebas_Complementarias
            Case "BtnListaTratamiento" : TexTratamiento.Focus() : Cadena = TexTratamiento
        End Select
        f2Llamante = Me
        Pos = New Point(Cadena.Left, Cadena.Top)
        PosOpciones = f2Llamante.PointToScreen(Pos)
        FrmOpciones = New FrmOpciones
        FrmOpciones.Ventana = Me.Name
        FrmOpciones.Campo = Mid(Cadena.Name, 4)
        FrmOpciones.X = PosOpciones.X
        FrmOpciones.Y = PosOpciones.Y
        FrmOpciones.Titulo = Cadena.Tag
        FrmOpciones.Show()
        ' The picker is brought forward and then polled exactly as in TratarTecla.
        FrmOpciones.BringToFront()
        Do While FrmOpciones.Presente
            Application.DoEvents()
        Loop
        If FrmOpciones.ValorRetornado <> "" Then
            Cadena.Text = Cadena.Text & FrmOpciones.ValorRetornado
            Cadena.SelectionStart = Cadena.Text.Length + 1
        End If
    End Sub
    ''' <summary>
    ''' Toggles a panel between the resting bounds in its Tag and the full height of PanMovil. For
    ''' example, Diagnostico at top 263 with height 79 expands to top 0 with height 464, covering
    ''' the others through BringToFront; the next click restores 263 and 79.
    ''' </summary>
    Private Sub AmpliarReducirPanel(ByVal sender As Object)
        Dim Panel As Panel = Nothing
        Select Case sender.name
            Case "BtnAmpliarMotivo_Consulta", "TexMotivo_Consulta", "PanMotivo_Consulta" : Panel = PanMotivo_Consulta
            Case "BtnAmpliarPruebas_Complementarias", "TexPruebas_Complementarias", "PanPruebas_Complementarias" : Panel = PanPruebas_Complementarias
            Case "BtnApliarExploracion", "TexExploracion", "PanExploracion" : Panel = PanExploracion
            Case "BtnAmpliaDiagnostico", "TexDiagnostico", "PanDiagnostico" : Panel = PanDiagnostico
            Case "BtnAmpliarTratamiento", "TexTratamiento", "PanTratamiento" : Panel = PanTratamiento

        End Select

        ' The Tag must already hold the Rectangle from PosicionarCajasConsulta, so the layout has
        ' to run before any toggle.
        Dim r As Rectangle = Panel.Tag
        If r.Height = Panel.Height Then
            Panel.BringToFront()
            Panel.Top = 0
            Panel.Height = PanMovil.Height
        Else
            Panel.Top = r.Top
            Panel.Height = r.Height
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmVistaV on the patient's four alert columns, keyed by CP, with edits allowed and
    ''' adding disabled. The alert label shows the changes only after a reload such as F5.
    ''' </summary>
    Private Sub LabAlertas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        Dim f As New FrmVistaV
        Dim Sql As String = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 " _
        & "FROM paciente WHERE cp=" & CP
        f.Titulo = "Alertas"
        f.NombreTabla = "paciente"
        f.CampoClave = "CP"
        f.valorCampoClave = CP
        f.PermitirModificar = True
        f.PermitirAñadir = False
        f.CamposBloqueados = ""
        f.CamposOcultos = ""
        f.ValoresPredefinidos = Nothing
        f.TitulosColumnas = Nothing
        f.SqlString = Sql
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows a new FrmReceta through FrmOpaca, waits by polling Presente, then appends the returned
    ''' medicines to TexTratamiento. Keeping the window in fRecetas lets FormClosing see whether it
    ''' is still open.
    ''' </summary>
    Private Sub BtnRecetas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        fRecetas = New FrmReceta

        fRecetas.Nombre = LabPaciente.Text
        FrmOpaca.Mostrar(fRecetas)
        Do While fRecetas.Presente
            Application.DoEvents()
        Loop
        FrmOpaca.Close()
        ' When this setting is 1, line breaks in the returned list become " , " and a date and
        ' user stamp is prefixed. Any other value appends the list unchanged.
        Dim mon As Integer = pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0")
        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If mon = 1 Then
                ' Texts of two characters or fewer are replaced rather than appended to. If the
                ' text already ends in CRLF, only a space separates the stamp; otherwise a new
                ' line starts. For example, "Reposo" gets CRLF, then the stamp and the medicines.
                If Len(Me.TexTratamiento.Text) > 2 Then
                    If Mid(Me.TexTratamiento.Text, Len(Me.TexTratamiento.Text) - 1) = vbCrLf Then
                        Me.TexTratamiento.Text = Me.TexTratamiento.Text & " " & Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        Me.TexTratamiento.Text = Me.TexTratamiento.Text & vbCrLf & Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    Me.TexTratamiento.Text = Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(Me.TexTratamiento.Text) > 2 Then
                    If Mid(Me.TexTratamiento.Text, Len(Me.TexTratamiento.Text) - 2) = vbCrLf Then
                        Me.TexTratamiento.Text = Me.TexTratamiento.Text & fRecetas.RetortoMedicamentos
                    Else
                        Me.TexTratamiento.Text = Me.TexTratamiento.Text & fRecetas.RetortoMedicamentos
                    End If
                Else
                    Me.TexTratamiento.Text = fRecetas.RetortoMedicamentos
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scrolls PanMovil by half the wheel delta, so one notch of 120 moves 60 pixels; a positive
    ''' delta moves the panel down.
    ''' </summary>
    Private Sub Frm_Consulta_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel, _
    TexMotivo_Consulta.MouseWheel, TexExploracion.MouseWheel, TexDiagnostico.MouseWheel, TexTratamiento.MouseWheel, PanMovil.MouseWheel

        ' The panel may not move below its resting top under the date picker. At rest, an upward
        ' notch therefore exits here.
        If (PanMovil.Top + (e.Delta / 2)) > DTPfechaC.Top + DTPfechaC.Height + 8 Then Exit Sub
        ' The panel's bottom may not rise above 50 pixels short of the client height. A panel
        ' shorter than the window therefore cannot scroll down at all.
        If (PanMovil.Top + PanMovil.Height + (e.Delta / 2)) < Me.ClientRectangle.Height - 50 Then Exit Sub

        PanMovil.Top = PanMovil.Top + (e.Delta / 2)


    End Sub

    ''' <summary>
    ''' Disposing the default instance first makes the next access create a fresh form, which then
    ''' opens with the current CP.
    ''' </summary>
    Private Sub BtnAntecedentes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAntecedentes.Click
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()
    End Sub

    ''' <summary>
    ''' All expand buttons share the toggle. Their names must appear in the Case lists of
    ''' AmpliarReducirPanel.
    ''' </summary>
    Private Sub BtnAmpliaReconocimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    BtnApliarExploracion.Click, BtnAmpliaDiagnostico.Click, BtnAmpliarTratamiento.Click, BtnAmpliarPruebas_Complementarias.Click, BtnAmpliarMotivo_Consulta.Click
        AmpliarReducirPanel(sender)

    End Sub

    Private Sub TexPlan_Terapeutico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        HayCambios = True
    End Sub

    Private Sub TexPruebas_Complementarias_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexPruebas_Complementarias.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexExploracion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexExploracion.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexJuicio_clinico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        HayCambios = True
    End Sub

    ''' <summary>
    ''' Clicking a panel's background toggles it the same way as its expand button.
    ''' </summary>
    Private Sub PanMotivo_Consulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanMotivo_Consulta.Click, _
            PanExploracion.Click, PanPruebas_Complementarias.Click, PanDiagnostico.Click, PanTratamiento.Click
        AmpliarReducirPanel(sender)
    End Sub

    ''' <summary>
    ''' Opens the evolution editor as an MDI child for this Id and waits for it to go. Evolutions
    ''' are reloaded and laid out again only when it reports SeleccionOK, and the editor is then
    ''' disposed.
    ''' </summary>
    Private Sub BtnEvolucion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEvolucion.Click
        Dim f As FrmEspecialidad_Evolucion

        f = New FrmEspecialidad_Evolucion
        f.NombreTabla = NombreTabla
        f.Id = Id
        f.MdiParent = MDI
        f.Show()
        Do While f.Presente
            Application.DoEvents()
        Loop

        If f.SeleccionOK Then
            CargarEvo()
            PosicionarEvolucion()
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a Word report of the visit and its evolutions for a chosen doctor, saves it under a
    ''' timestamped name, and records it in asociados, linked to the patient and to this
    ''' consultation.
    ''' </summary>
    Private Sub BtnInforme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInforme.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' A fresh doctor selector is shown modally. Cancelling restores the cursor and exits.
        FrmSelMedico.Dispose()
        FrmSelMedico.ShowDialog()
        If Not FrmSelMedico.SeleccionOK Then
            MVcursor(Me, Cursors.Default)
            Exit Sub
        End If
        Dim Evoluciones As String
        Dim Sql As String
        Dim cmS As OleDb.OleDbCommand
        Dim i As Integer
        Dim r As DataGridViewRow
        Dim ContenidoObjetos() As String
        Dim NombreFichero, Fecha As String



        Evoluciones = ""
        ' Evolutions are taken from the grid rows, so the report contains what the grid currently
        ' shows.
        For Each r In DGVevo.Rows
            Evoluciones = Evoluciones & "Fecha: " & r.Cells("fecha").Value & "  "
            Evoluciones = Evoluciones & "Evolución: " & r.Cells("evolucion").Value & vbCrLf
            Evoluciones = Evoluciones & "Tratamiento: " & r.Cells("tratamiento").Value & vbCrLf
            Evoluciones = Evoluciones & vbCrLf
        Next

        Try
            ' Eleven entries of the form marker;text. Semicolons inside the text become commas so
            ' each entry keeps a single separator. Entries 4 and 6 stay empty.
            ReDim ContenidoObjetos(10)

            ContenidoObjetos(0) = "_xxxnombre;" & "Paciente: " & LabPaciente.Text & vbCrLf & "DNI: " & MDI.mdiPaciente.DNI
            ContenidoObjetos(1) = "_xxxexploracion;" & Me.TexExploracion.Text.Replace(";", ",")
            ContenidoObjetos(2) = "_xxxmotivo_consulta;" & Me.TexMotivo_Consulta.Text.Replace(";", ",")
            ContenidoObjetos(3) = "_xxxpruebas_complementarias;" & Me.TexPruebas_Complementarias.Text.Replace(";", ",")
            ContenidoObjetos(4) = ""
            ContenidoObjetos(5) = "_xxxdiagnostico;" & Me.TexDiagnostico.Text.Replace(";", ",")
            ContenidoObjetos(6) = ""
            ContenidoObjetos(7) = "_xxxTratamiento;" & Me.TexTratamiento.Text.Replace(";", ",")
            ContenidoObjetos(8) = "_xxxevolucion;" & Evoluciones.Replace(";", ",")
            ContenidoObjetos(9) = "_xxxmedico;" & FrmSelMedico.Seleccionado
            ContenidoObjetos(10) = "_xxxfecha;" & pConfiguracion.VerticalClave("LOCALIDAD  CONSULTA", "Las Palmas") & ", " & Now.Day.ToString & " de " & Format(Now(), "MMMM") & " de " & Now.Year.ToString

            For i = 0 To 10
                ' CRLF line breaks are reduced to a single CR in every entry before the entries go
                ' to Word.
                ContenidoObjetos(i) = ContenidoObjetos(i).Replace(vbCrLf, vbCr)
            Next

            ' The file name is the timestamp from Now.ToString with slashes and colons removed and
            ' spaces turned into underscores, followed by the patient name with underscores. The
            ' timestamp format follows the current culture.
            Fecha = Now.ToString.Replace("/", "")
            Fecha = Fecha.Replace(":", "")
            Fecha = Fecha.Replace(" ", "_")
            NombreFichero = "MG_" & Fecha & "_" & LabPaciente.Text.Replace(" ", "_") & ".doc"
            msWord.AbrirWord("Policlinico plantilla informe Medicina General.doc", NombreFichero, ContenidoObjetos)

            System.Threading.Thread.Sleep(1000)
            ' The asociados row stores the date, the full path under msWord.pcDirTrabajo, "ESP_"
            ' plus the table name, and the file name as description. Cp and id are part of the SQL
            ' text.
            Sql = "INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES (?,?,?,?, " _
                & CP & ",  " & Id & " )"

            cmS = New OleDb.OleDbCommand(Sql, pConexion)
            cmS.Parameters.AddWithValue("@fecha", Now.ToString)
            cmS.Parameters.AddWithValue("@ruta", msWord.pcDirTrabajo & NombreFichero)
            cmS.Parameters.AddWithValue("@tabla", "ESP_" & NombreTabla)
            cmS.Parameters.AddWithValue("@descripcion", NombreFichero)
            i = cmS.ExecuteNonQuery
        Catch ex As Exception
            ' Any error in the report or the insert is shown, and the cursor is restored below.
            MsgBox("Error. " & ex.Message)
        End Try

        MVcursor(Me, Cursors.Default)

    End Sub

    ''' <summary>
    ''' Acts only on the colReceta column of a data row, since header clicks carry index -1. It
    ''' opens the prescription dialog modally and appends a stamped, comma-joined medicine list to
    ''' that row's tratamiento cell. An empty or whitespace result is ignored.
    ''' </summary>
    Private Sub DGVevo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellClick
        If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 Then
            If DGVevo.Columns(e.ColumnIndex).Name = "colReceta" Then
                'obtenemos tratamiento
                Dim celda As DataGridViewCell = DGVevo.Rows(e.RowIndex).Cells("tratamiento")
                fRecetas = New FrmReceta
                fRecetas.Nombre = MDI.mdiPaciente.Nombre
                fRecetas.ShowDialog()
                If Not IsNothing(fRecetas.RetortoMedicamentos) AndAlso Not fRecetas.RetortoMedicamentos.Trim = "" Then
                    If Len(celda.Value.ToString) > 2 Then
                        If Mid(celda.Value.ToString, Len(celda.Value.ToString) - 1) = vbCrLf Then
                            celda.Value = celda.Value & " " & Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                        Else
                            celda.Value = celda.Value & vbCrLf & Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                        End If
                    Else
                        celda.Value = Now.ToShortDateString() & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If

                    ' A value set in code does not raise CellEndEdit, so the handler is called
                    ' directly. It writes the current row, which the click has just selected.
                    DGVevo_CellEndEdit(sender, e)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes evolucion and tratamiento of the current row back to the evolution table by
    ''' id_evolucion, with apostrophes removed. On an error the message is shown and the grid keeps
    ''' the edited value.
    ''' </summary>
    Private Sub DGVevo_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellEndEdit
        Dim cm As OleDb.OleDbCommand
        Dim Sql As String
        Dim exp As String = DGVevo.CurrentRow.Cells("tratamiento").Value.ToString.Replace("'", "")
        Dim eva As String = DGVevo.CurrentRow.Cells("evolucion").Value.ToString.Replace("'", "")

        Sql = "UPDATE [EVO_" & NombreTabla & "_evolucion] SET evolucion=?"
        Sql += ", tratamiento=?"
        Sql += " WHERE id_evolucion=?"

        cm = New OleDb.OleDbCommand(Sql, pConexion)
        cm.Parameters.AddWithValue("@evolucion", eva)
        cm.Parameters.AddWithValue("@tratamiento", exp)
        cm.Parameters.AddWithValue("@id_evolucion", DGVevo.CurrentRow.Cells("id_evolucion").Value)
        Try
            cm.ExecuteNonQuery()
            SalvarSQL(Sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Opens a fresh FrmAsociados modally for this consultation's documents.
    ''' </summary>
    Private Sub BtnAsociados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = Id
        FrmAsociados.Tabla = NombreTabla
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Same as BtnAsociados but with ID 0, which the tooltip labels as all documents.
    ''' </summary>
    Private Sub BtnAsociadosTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAsociadosTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = 0
        FrmAsociados.Tabla = NombreTabla
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Two confirmations, each defaulting to No. The consultation row and every evolution row with
    ''' its key are then deleted on one connection.
    ''' </summary>
    Private Sub BtnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        If MsgBox(Idioma.BorrarProcesoActual & DTPfechaC.Value & " ?", vbQuestion + vbYesNo + vbDefaultButton2, "Atención") = vbNo Then
            Exit Sub
        End If


        If MsgBox(Idioma.Confirmar & ": " & Idioma.BorrarProcesoActual & DTPfechaC.Value & " ?", vbQuestion + vbYesNo + vbDefaultButton2, "Confirmar") = vbNo Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection

        cn = New OleDb.OleDbConnection(pCadenaConexion)
        cmd = New OleDb.OleDbCommand
        cmd.Connection = cn
        cn.Open()
        cmd.CommandText = "DELETE * FROM [ESP_" & NombreTabla & "] WHERE [Id_" & NombreTabla & "] = " & Id
        i = cmd.ExecuteNonQuery()
        cmd.CommandText = "DELETE * FROM [EVO_" & NombreTabla & "_evolucion] WHERE [Id_" & NombreTabla & "] = " & Id
        i = cmd.ExecuteNonQuery()
        cn.Close()
        Me.Cursor = Cursors.Default
        ' Cleared so FormClosing does not save the deleted consultation back. This form then
        ' closes, with FormClosed refreshing the list, and the list itself is closed.
        HayCambios = False

        Me.Close()
        FormListaConsultasLLamante.Close()

    End Sub

    ''' <summary>
    ''' A right-click on a data row asks to delete that evolution by id_evolucion, then reloads and
    ''' lays out again. The reload also replaces the text boxes with the stored values and clears
    ''' HayCambios.
    ''' </summary>
    Private Sub DGVevo_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVevo.CellMouseDown
        Dim i As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection

        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex > -1 Then
            If MsgBox(Idioma.BorrarEvolucionDia & " " & DGVevo.Rows(e.RowIndex).Cells("fecha").Value & "?", vbQuestion + vbYesNo, Nothing) = vbYes Then
                Me.Cursor = Cursors.WaitCursor

                cn = New OleDb.OleDbConnection(pCadenaConexion)
                cmd = New OleDb.OleDbCommand
                cmd.Connection = cn
                cn.Open()
                cmd.CommandText = "DELETE * FROM [EVO_" & NombreTabla & "_evolucion] WHERE id_evolucion =" & DGVevo.Rows(e.RowIndex).Cells("id_evolucion").Value
                i = cmd.ExecuteNonQuery()
                cn.Close()
                CargarConsulta()
                CargarEvo()
                PosicionarEvolucion()
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub PanMovil_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanMovil.Paint
    End Sub


End Class
