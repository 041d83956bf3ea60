' Runs the loading, layout, keyboard shortcuts, photo buttons and closing of the psychiatric
' consultation form. On load it sets the localized captions and sizes the form and its seven note
' panels to the MDI client area. It then loads the consultation and the evolution grid and
' positions the boxes. The note boxes share one stamping path: the "Hoy" buttons, Ctrl+F or F2
' append the short date and the user's short name, taken from the MDI status bar. F1 opens an
' options window, waits for it to close, and appends whatever it returns. The HayCambios flag ties
' the Escape key to closing, where pending changes are saved unless a prescription window is still
' present.
Partial Public Class FrmPsiquiatria_Consulta
  Inherits System.Windows.Forms.Form

#Region "Botones"

  ''' <summary>
  ''' Each button is matched to its note box by the sender's Name, so the Case strings must stay
  ''' identical to the designer names.
  ''' </summary>
  Private Sub BtnHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
   BtnHoyTratamiento.Click, BtnHoyMotivo_Consulta.Click,
   BtnHoyDiagnostico.Click, BtnHoyExploracion.Click, BtnHoyPruebas_Complementarias.Click, BtnHoyJuicio_clinico.Click,
   BtnHoyPlan_Terapeutico.Click

    Dim Texi As TextBox = Nothing
    Select Case sender.name

      Case "BtnHoyMotivo_Consulta"
        Texi = TexMotivo_Consulta
      Case "BtnHoyExploracion"
        Texi = TexExploracion_PsicoPatologica
      Case "BtnHoyPruebas_Complementarias"
        Texi = TexPruebas_Complementarias
      Case "BtnHoyJuicio_clinico"
        Texi = TexJuicio_clinico
      Case "BtnHoyDiagnostico"
        Texi = TexDiagnostico
      Case "BtnHoyPlan_Terapeutico"
        Texi = TexPlan_Terapeutico
      Case "BtnHoyTratamiento"
        Texi = TexTratamiento_Farmacologico
    End Select

    ' The caret is moved to the end both before and after replacing Text, because assigning Text
    ' resets the caret. For example, "Nota" becomes "Nota", then the date, ": ", the short name
    ' and ": ".
    Texi.SelectionStart = Texi.Text.Length + 1
    Texi.Text = Texi.Text & Now.ToShortDateString & ": " + MDI.ToolStripStatusLabelNombreCorto.Text & ": "
    Texi.SelectionStart = Texi.Text.Length + 1
    Texi.Focus()
  End Sub

#End Region

  ''' <summary>
  ''' The sender is late-bound as Object, so the same routine serves every note box wired to the
  ''' KeyUp handler.
  ''' </summary>
  Private Sub TratarTecla(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim Texi As Object = sender
    Select Case e.KeyCode
      ' Keys.F And e.Control is a bitwise And with a Boolean. With Control held it is Keys.F And
      ' -1, which equals Keys.F. Without Control it is 0 (Keys.None), so a plain F never matches.
      Case Keys.F And e.Control, Keys.F2
        Texi.SelectionStart = Texi.Text.Length + 1
        Texi.Text = Texi.Text & Now.ToShortDateString & ": " + MDI.ToolStripStatusLabelNombreCorto.Text & ": "
        Texi.SelectionStart = Texi.Text.Length + 1
        e.SuppressKeyPress = True
      Case Keys.F1
        Dim frm As Form = Me
        ' The box's Left and Top are converted to screen coordinates through the form, which
        ' places the options window near the field.
        Dim puntoRelativoFrm As New Point(Texi.Left, Texi.Top)
        Dim puntoAbsolutoFrm As Point
        Dim frmOpciones As FrmOpciones

        puntoAbsolutoFrm = frm.PointToScreen(puntoRelativoFrm)
        frmOpciones = New FrmOpciones
        frmOpciones.Ventana = Me.Name
        ' Mid from position 4 drops the three-letter prefix: "TexDiagnostico" gives "Diagnostico".
        frmOpciones.Campo = Mid(Texi.Name, 4)
        frmOpciones.X = puntoAbsolutoFrm.X
        frmOpciones.Y = puntoAbsolutoFrm.Y
        frmOpciones.Titulo = Texi.Tag
        frmOpciones.Show()
        ' The loop pumps messages until the options window clears Presente. The UI stays
        ' responsive while this handler waits for the result.
        Do While frmOpciones.Presente = True
          Application.DoEvents()
        Loop

        ' An empty return value leaves the text and caret untouched.
        If frmOpciones.ValorRetornado <> "" Then
          Texi.Text = Texi.Text & frmOpciones.ValorRetornado
          Texi.SelectionStart = Texi.Text.Length + 1
        End If

        e.SuppressKeyPress = True

    End Select

  End Sub
  ''' <summary>
  ''' Putting the caret at the end on focus means typing appends to the existing notes rather than
  ''' inserting at the start.
  ''' </summary>
  Private Sub TexDiagnostico_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.GotFocus
    TexDiagnostico.SelectionStart = TexDiagnostico.Text.Length + 1
  End Sub

  Private Sub TexReconocimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMotivo_Consulta.GotFocus
    TexMotivo_Consulta.SelectionStart = TexMotivo_Consulta.Text.Length + 1
  End Sub

  Private Sub TexTratamiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento_Farmacologico.GotFocus
    TexTratamiento_Farmacologico.SelectionStart = TexTratamiento_Farmacologico.Text.Length + 1
  End Sub
  ''' <summary>
  ''' The KeyUp events of all seven note boxes go through TratarTecla.
  ''' </summary>
  Private Sub TexTratamiento_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexTratamiento_Farmacologico.KeyUp, TexMotivo_Consulta.KeyUp,
      TexDiagnostico.KeyUp, TexExploracion_PsicoPatologica.KeyUp,
      TexPruebas_Complementarias.KeyUp,
       TexJuicio_clinico.KeyUp, TexPlan_Terapeutico.KeyUp
    TratarTecla(sender, e)
  End Sub

  ''' <summary>
  ''' After the form has closed, the consultation list is reloaded and the wait cursor set in
  ''' FormClosing is restored.
  ''' </summary>
  Private Sub FrmVisita_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    FrmPsiquiatria_ListaConsultas.CargarConsulta()
    Cursor = Cursors.Default
  End Sub

  Private Sub FrmVisita_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Cursor = Cursors.WaitCursor
    ' Closing is cancelled while a prescription window is still present. The overlay is raised
    ' first and the prescription window over it, so the prescription window stays on top.
    If IsNothing(fRecetas) = False Then
      If fRecetas.Presente = True Then
        MsgBox(My.Resources.Idioma.HayRecetasPendientesconfirmar, vbExclamation, My.Resources.Idioma.Atencion)
        FrmOpaca.BringToFront()
        fRecetas.BringToFront()
        Cursor = Cursors.Default
        e.Cancel = True
        Exit Sub
      End If
    End If

    ' Pending changes are saved on any close. Escape clears the flag beforehand, so this save does
    ' not run twice.
    If HayCambios = True Then
      SalvarConsulta()
    End If

    Dim Cuantos As Integer = 0
    For Each FRM As Form In MDI.MdiChildren
      If FRM.Name = "FrmVisitaPrincipal" Then Cuantos += 1
    Next
    If Cuantos = 1 Then
    End If

  End Sub

  ''' <summary>
  ''' F5 reloads both the consultation fields and the evolution grid. F3 and F8 reuse the button
  ''' click handlers.
  ''' </summary>
  Private Sub FrmVisita_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F5
        CargarConsulta()
        CargarEvo()
      Case Keys.F3
        BtnAntecedentes.PerformClick()
      Case Keys.F8
        BtnRecetas.PerformClick()

      ' The user is asked only when there are changes. The flag is then cleared whatever the
      ' answer, so FormClosing does not save a second time.
      Case Keys.Escape
        If HayCambios = True Then
          If MsgBox(My.Resources.Idioma.SalvarCambios, vbYesNo + vbQuestion, My.Resources.Idioma.Atencion) = vbYes Then
            SalvarConsulta()
          End If
        End If
        HayCambios = False
        Me.Close()
    End Select
  End Sub

#Region "Fotografia"

  ''' <summary>
  ''' The single view reuses the default FrmImagenes instance with an empty Lado.
  ''' </summary>
  Private Sub BtnFotos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotos.Click
    MVcursor(Me, Cursors.WaitCursor)
    FrmImagenesI = Nothing
    FrmImagenesI = FrmImagenes
    FrmImagenesI.Lado = ""
    FrmImagenesI.CP = CP
    FrmImagenesI.NombrPaciente = LabPaciente.Text
    FrmImagenesI.TABLA = "psiquiatria"
    FrmImagenesI.Show()
    FrmImagenesI.BringToFront()
    MVcursor(Me, Cursors.Default)
  End Sub

  ''' <summary>
  ''' The double view always creates two new instances, with Lado "I" and "D", both bound to the
  ''' same patient and table.
  ''' </summary>
  Private Sub BtnFotosDoble_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotosDoble.Click
    FrmImagenesI = Nothing
    FrmImagenesI = New FrmImagenes
    FrmImagenesI.Lado = "I"
    FrmImagenesI.CP = CP
    FrmImagenesI.TABLA = "psiquiatria"
    FrmImagenesI.NombrPaciente = LabPaciente.Text
    FrmImagenesI.Show()
    FrmImagenesI.BringToFront()

    FrmImagenesD = Nothing
    FrmImagenesD = New FrmImagenes
    FrmImagenesD.Lado = "D"
    FrmImagenesD.CP = CP
    FrmImagenesD.TABLA = "psiquiatria"
    FrmImagenesD.NombrPaciente = LabPaciente.Text
    FrmImagenesD.Show()
    FrmImagenesD.BringToFront()
  End Sub


#End Region

#Region "Carga consultas "
  Private Sub FrmVisita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Text = My.Resources.Idioma.ConsultaPsiquiatria

    LabMotivo_Consulta.Text = My.Resources.Idioma.MotivoConsulta
    LabExploracion.Text = My.Resources.Idioma.Exploracion
    LabDiagnostico.Text = My.Resources.Idioma.Diagonostico
    LabPlan_Terapeutico.Text = My.Resources.Idioma.PlanTerapeutico
    LabPruebas_Complementarias.Text = My.Resources.Idioma.PruebasComplementarias
    LabTratamiento.Text = My.Resources.Idioma.TratamientoFarmacologico
    LabJuicio_clinico.Text = My.Resources.Idioma.JuicioClinico

    ToolTip1.SetToolTip(BtnAntecedentes, My.Resources.Idioma.Antecedentes)
    ToolTip1.SetToolTip(BtnInforme, My.Resources.Idioma.Informes)
    ToolTip1.SetToolTip(BtnAsociados, My.Resources.Idioma.DocumentosAsociados)
    ToolTip1.SetToolTip(BtnAsociadosTodos, My.Resources.Idioma.DocumentosAsociados & "(" & My.Resources.Idioma.todos & ")")

    MDI.mdiPaciente.CP = CP

    ' The form fills the MDI client width minus the left panel and 16 pixels. Any exception during
    ' sizing is swallowed and the layout goes on.
    Dim miancho As Integer = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
    Try
      Width = miancho
      ' From here miancho holds the form's resulting client width, not the requested width.
      miancho = ClientRectangle.Width
      Height = MDI.ClientSize.Height - 80
    Catch ex As Exception

    End Try

    ' The stored setting is used as a packed ARGB integer made opaque, and "255" is the fallback.
    BackColor = Color.FromArgb(255, Color.FromArgb(CInt(pConfiguracion.VerticalClave("COLOR FONDO PSIQUIATRIA", "255"))))
    PanMovil.BackColor = BackColor
    Location = New Point(0, 0)

    PanMovil.BackColor = BackColor
    DGVevo.BackgroundColor = PanMovil.BackColor
    ' TopI starts the movable panel 8 pixels below the date picker.
    TopI = DTPfechaC.Top + DTPfechaC.Height + 8

    PanMovil.Left = 0
    ' The movable panel is 36 pixels narrower than the client area, and each note panel is inset 6
    ' on both sides. For a client width of 1000, PanMovil is 964 and each note panel is 952 at
    ' Left 6.
    miancho = miancho - 36
    PanMovil.Width = miancho

    PanMovil.Top = TopI

    PanMotivo_Consulta.Left = 6
    PanMotivo_Consulta.Width = miancho - (PanMotivo_Consulta.Left * 2)

    PanExploracion.Left = 6
    PanExploracion.Width = miancho - (PanMotivo_Consulta.Left * 2)

    PanPruebas_Complementarias.Left = 6
    PanPruebas_Complementarias.Width = miancho - (PanPruebas_Complementarias.Left * 2)

    PanJuicio_clinico.Left = 6
    PanJuicio_clinico.Width = miancho - (PanJuicio_clinico.Left * 2)

    PanDiagnostico.Left = 6
    PanDiagnostico.Width = miancho - (PanDiagnostico.Left * 2)

    PanPlan_Terapeutico.Left = 6
    PanPlan_Terapeutico.Width = miancho - (PanPlan_Terapeutico.Left * 2)

    PanTratamiento.Left = 6
    PanTratamiento.Width = miancho - (PanTratamiento.Left * 2)

    ' The data is loaded and PosicionarCajas(1) is called only after every panel width is set.
    CargarConsulta()
    CargarEvo()
    PosicionarCajas(1)

    ' The anchors are applied after the explicit widths, so later resizes stretch the panels from
    ' the computed layout.
    PanMotivo_Consulta.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanExploracion.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanPruebas_Complementarias.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanJuicio_clinico.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanDiagnostico.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanTratamiento.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    PanPlan_Terapeutico.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

    ' The double photo button is enabled only when verSiHayFotos reports photos for this CP in the
    ' "psiquiatria" table.
    If verSiHayFotos(CP, "psiquiatria") = True Then
      BtnFotosDoble.Enabled = True
    Else
      BtnFotosDoble.Enabled = False
    End If

  End Sub
#End Region

End Class
