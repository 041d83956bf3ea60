''' <summary>
''' Edits one dental visit record from the VisitasG table: CargarConsulta fills the date, the three
''' text boxes (examination, diagnosis, treatment) and the patient's name and alerts, and
''' SalvarConsulta writes them back with an UPDATE or, when no key is known yet, an INSERT. Any text
''' change sets HayCambios, and closing, Escape or the close button route through FormClosing, which
''' saves pending changes unless a prescription form is still open. Load records the initial heights
''' of the three panels so Resize can rescale them proportionally, and each panel's Tag keeps its
''' normal bounds so it can be expanded to full height and restored. Keys F1, F2, Ctrl+F, F4, F5 and
''' F8 and the small buttons beside each box share the same helpers, TratarTecla and
''' AmpliarReducirPanel.
''' </summary>
Public Class FrmVisita

    ''' <summary>
    ''' Key of the VisitasG row being edited; 0 means no visit yet, which makes CargarConsulta
    ''' create one and SalvarConsulta insert instead of update.
    ''' </summary>
    Public C_Vg As Long
    ''' <summary>
    ''' Patient code, used for the new-visit insert, the photo viewers, the alerts query and the
    ''' patient record window.
    ''' </summary>
    Public CP As Long

    ''' <summary>
    ''' Set by every TextChanged of the three boxes and cleared after loading or after Escape, so
    ''' FormClosing saves only when something was edited.
    ''' </summary>
    Private HayCambios As Boolean
    ''' <summary>
    ''' Client height captured in Load; Resize divides the current height by it, and while it is
    ''' still 0 (Resize firing before Load) no layout is done.
    ''' </summary>
    Private HeightI As UShort
    Private HeightImotivoC As UShort
    Private HeightIreconocimiento As UShort
    Private HeightIdiagnostico As UShort
    Private HeightItratamiento As UShort
    ''' <summary>
    ''' Last scale factor computed by Resize; PosicionarCajas takes its own parameter of the same
    ''' name, so this field is not read there.
    ''' </summary>
    Private FactorI As Single
    ''' <summary>
    ''' Top of the first panel at load time; the stacked layout and the expanded panel both start
    ''' here.
    ''' </summary>
    Private TopI As UShort
    ''' <summary>
    ''' Kept after BtnRecetas opens it so FormClosing can refuse to close while that prescription
    ''' form is still present.
    ''' </summary>
    Private fRecetas As FrmReceta

    ''' <summary>
    ''' Maps the clicked date button to its text box by control name, then appends today's short
    ''' date and ": " and leaves the caret after it, the same as F2 inside the box.
    ''' </summary>
    Private Sub BtnHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHoyReconocimiento.Click, BtnHoyTratamiento.Click, BtnHoyDiagnostico.Click
        Dim Campo As TextBox = Nothing
        Select Case sender.name
            Case "BtnHoyReconocimiento"
                Campo = TexReconocimiento
            Case "BtnHoyTratamiento"
                Campo = TexTratamiento
            Case "BtnHoyDiagnostico"
                Campo = TexDiagnostico
        End Select
        ' Caret is moved past the end before and after appending so typing continues after the
        ' inserted date.
        Campo.SelectionStart = Campo.Text.Length + 1
        Campo.Text &= Now.ToShortDateString & ": "
        Campo.SelectionStart = Campo.Text.Length + 1
        Campo.Focus()
    End Sub

    ''' <summary>
    ''' Shared KeyUp handler for the three text boxes; sender is late bound, so Text, Name, Left,
    ''' Top and Tag are resolved at run time.
    ''' </summary>
    Private Sub TratarTecla(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Campo As Object

        Campo = sender
        Select Case e.KeyCode
            ' e.Control is Boolean, so Keys.F And True keeps Keys.F (True is -1, all bits set) and
            ' Ctrl+F matches, while without Control the case value becomes 0 and plain F does not
            ' match; F2 always matches.
            Case Keys.F And e.Control, Keys.F2  'hoy
                Campo.SelectionStart = Campo.Text.Length + 1
                Campo.Text &= Now.ToShortDateString & ": "
                Campo.SelectionStart = Campo.Text.Length + 1
                e.SuppressKeyPress = True
            ' Opens the option picker next to the field and blocks here with DoEvents until its
            ' Presente flag drops, then appends whatever value it returned.
            Case Keys.F1
                Dim Opcion As FrmOpciones
                Dim Formulario As Form = Me
                Dim Posicion As Point = New Point(Campo.Left, Campo.Top)
                ' Left/Top are relative to the control's container, converted to screen
                ' coordinates through this form so the picker can position itself in screen space.
                Dim Ajustado As Point = Formulario.PointToScreen(Posicion)
                Opcion = New FrmOpciones
                Opcion.Ventana = Me.Name
                ' Strips the first three characters of the control name, e.g. "TexDiagnostico"
                ' becomes "Diagnostico", as the field key given to the picker.
                Opcion.Campo = Mid(Campo.Name, 4)
                Opcion.X = Ajustado.X
                Opcion.Y = Ajustado.Y
                Opcion.Titulo = Campo.Tag
                Opcion.Show()
                Do While Opcion.Presente
                    Application.DoEvents()
                Loop
                If Opcion.ValorRetornado <> "" Then
                    Campo.Text = Campo.Text & Opcion.ValorRetornado
                    Campo.SelectionStart = Campo.Text.Length + 1
                End If
                e.SuppressKeyPress = True
            ' F4 passes the matching expand button rather than the box, so AmpliarReducirPanel
            ' toggles the same panel as clicking that button.
            Case Keys.F4
                Select Case Campo.Name
                    Case "TexReconocimiento"
                        AmpliarReducirPanel(BtnAmpliaReconocimiento)
                    Case "TexDiagnostico"
                        AmpliarReducirPanel(BtnAmpliaDiagnostico)
                    Case "TexTratamiento"
                        AmpliarReducirPanel(BtnAmpliaTratamiento)
                End Select
                e.SuppressKeyPress = True
        End Select

    End Sub

    Private Sub TexDiagnostico_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.GotFocus
        ' Places the caret at the end on focus so new notes are appended rather than inserted at
        ' the start.
        TexDiagnostico.SelectionStart = TexDiagnostico.Text.Length + 1
    End Sub
    Private Sub TexDiagnostico_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexDiagnostico.KeyUp
        TratarTecla(sender, e)
    End Sub

    Private Sub TexReconocimiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexReconocimiento.GotFocus
        TexReconocimiento.SelectionStart = TexReconocimiento.Text.Length + 1
    End Sub
    Private Sub TexReconocimiento_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexReconocimiento.KeyUp
        TratarTecla(sender, e)
    End Sub

    Private Sub TexTratamiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento.GotFocus
        TexTratamiento.SelectionStart = TexTratamiento.Text.Length + 1
    End Sub
    Private Sub TexTratamiento_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexTratamiento.KeyUp
        TratarTecla(sender, e)
    End Sub

    Private Sub FrmVisita_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The prescription check runs first and cancels the close entirely, returning before any save,
    ''' so the visit is not saved while a prescription is unconfirmed.
    ''' </summary>
    Private Sub FrmVisita_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(fRecetas) AndAlso fRecetas.Presente Then
            MsgBox("Hay recetas pendientes de confirmar.", MsgBoxStyle.Exclamation, "Atención")
            ' Raises the overlay and then the prescription form above it so the user sees the
            ' pending dialog after the warning.
            FrmOpaca.BringToFront()
            fRecetas.BringToFront()
            Me.Cursor = Cursors.Default
            e.Cancel = True
            Return
        End If
        ' Saves silently on close; Escape clears HayCambios before closing so its own yes/no
        ' choice is not overridden by a second save here.
        If HayCambios Then
            SalvarConsulta()
        End If

        Dim CuantosPaciente As Integer = 0
        For Each Formulario As Form In MDI.MdiChildren
            If Formulario.Name = "FrmVisitaPrincipal" Then
                CuantosPaciente += 1
            End If
        Next
        If CuantosPaciente = 1 Then
        End If

    End Sub

    Private Sub FrmVisita_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' F5 reloads from the database; CargarConsulta clears HayCambios, so unsaved edits are
            ' discarded without asking.
            Case Keys.F5
                CargarConsulta()
            Case Keys.F8
                BtnRecetas.PerformClick()
            Case Keys.Escape
                If HayCambios Then
                    If (MsgBox("Ha habido cambios." & vbCrLf & "¿Desea guardar los cambios?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar")) = MsgBoxResult.Yes Then
                        SalvarConsulta()
                    End If
                End If
                ' Cleared whatever the answer, so FormClosing does not save again after a "No" or
                ' after the save just made.
                HayCambios = False
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Reuses the default FrmImagenes instance with an empty Lado, showing the patient's VisitasG
    ''' images.
    ''' </summary>
    Private Sub BtnFotos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotos.Click
        Dim NombrePaciente As String
        BasOdonGes.MVcursor(Me, Cursors.WaitCursor)
        BasOdonGes.FrmImagenesI = Nothing
        BasOdonGes.FrmImagenesI = FrmImagenes
        BasOdonGes.FrmImagenesI.Lado = ""
        BasOdonGes.FrmImagenesI.CP = CP
        NombrePaciente = LabPaciente.Text
        BasOdonGes.FrmImagenesI.NombrPaciente = NombrePaciente
        BasOdonGes.FrmImagenesI.TABLA = "VisitasG"
        BasOdonGes.FrmImagenesI.Show()
        BasOdonGes.FrmImagenesI.BringToFront()
        BasOdonGes.MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Opens two separate new image viewers for the same patient, one with Lado "I" and one with
    ''' Lado "D", both on VisitasG.
    ''' </summary>
    Private Sub BtnFotosDoble_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFotosDoble.Click
        BasOdonGes.FrmImagenesI = Nothing
        BasOdonGes.FrmImagenesI = New FrmImagenes
        BasOdonGes.FrmImagenesI.Lado = "I"
        BasOdonGes.FrmImagenesI.CP = CP
        BasOdonGes.FrmImagenesI.TABLA = "VisitasG"
        BasOdonGes.FrmImagenesI.NombrPaciente = LabPaciente.Text
        BasOdonGes.FrmImagenesI.Show()
        BasOdonGes.FrmImagenesI.BringToFront()


        BasOdonGes.FrmImagenesD = Nothing
        BasOdonGes.FrmImagenesD = New FrmImagenes
        BasOdonGes.FrmImagenesD.Lado = "D"
        BasOdonGes.FrmImagenesD.CP = CP
        BasOdonGes.FrmImagenesD.TABLA = "VisitasG"
        BasOdonGes.FrmImagenesD.NombrPaciente = LabPaciente.Text
        BasOdonGes.FrmImagenesD.Show()
        BasOdonGes.FrmImagenesD.BringToFront()
    End Sub

    ''' <summary>
    ''' Data is loaded before the sizes are captured; the initial heights are taken from the text
    ''' boxes and later applied to their panels.
    ''' </summary>
    Private Sub FrmVisita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        CargarConsulta()
        HeightI = Me.ClientSize.Height
        HeightIreconocimiento = TexReconocimiento.Height
        HeightIdiagnostico = TexDiagnostico.Height
        HeightItratamiento = TexTratamiento.Height
        TopI = PanReconocimiento.Top
        PosicionarCajas(1)
        ' The double photo button is enabled only when verSiHayFotos reports images for this
        ' patient in visitasG.
        If BasOdonGes.verSiHayFotos(CP, "visitasG") Then
            BtnFotosDoble.Enabled = True
        Else
            BtnFotosDoble.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Stacks the three panels from TopI with 4-pixel gaps, scaling the first two by the factor and
    ''' stretching the last one to 4 pixels above the bottom edge. Example: a load height of 600 and
    ''' a resize to 900 give factor 1.5, so a 100-pixel examination box becomes 150.
    ''' </summary>
    Private Sub PosicionarCajas(ByVal FactorI As Single)
        PanReconocimiento.Height = HeightIreconocimiento * FactorI
        PanDiagnostico.Height = HeightIdiagnostico * FactorI
        PanTratamiento.Height = HeightItratamiento * FactorI
        PanReconocimiento.Top = TopI
        PanDiagnostico.Top = PanReconocimiento.Top + PanReconocimiento.Height + 4
        PanTratamiento.Top = PanDiagnostico.Top + PanDiagnostico.Height + 4
        PanTratamiento.Height = Me.ClientSize.Height - PanTratamiento.Top - 4
        ' Each panel's Tag stores its normal bounds; AmpliarReducirPanel and the panel click
        ' compare against it to tell expanded from normal and to restore.
        PanReconocimiento.Tag = New Rectangle(PanReconocimiento.Left, PanReconocimiento.Top, PanReconocimiento.Width, PanReconocimiento.Height)
        PanDiagnostico.Tag = New Rectangle(PanDiagnostico.Left, PanDiagnostico.Top, PanDiagnostico.Width, PanDiagnostico.Height)
        PanTratamiento.Tag = New Rectangle(PanTratamiento.Left, PanTratamiento.Top, PanTratamiento.Width, PanTratamiento.Height)
    End Sub

    Private Sub CargarConsulta()
        'Cargo los datos de la Consulta
        '===========================================================  

        Dim cm As System.Data.OleDb.OleDbCommand
        Dim cn As System.Data.OleDb.OleDbConnection
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim sql As String

        ' Defaults are set before the query so a missing or failing record still leaves an empty
        ' form dated today.
        DTPfechaC.Value = Now.ToShortDateString
        LabAlertas.Text = ""
        TexReconocimiento.Text = ""
        TexDiagnostico.Text = ""
        TexTratamiento.Text = ""

        ' Loops at most twice in practice: a found row fills the form and exits; a missing row
        ' with C_Vg 0 creates a visit through GenerarPrimeraVista and loops to read it; any other
        ' miss shows a message and exits.
        Do While True
            sql = "SELECT * FROM VisitasG WHERE C_Vg=" & C_Vg
            cn = New System.Data.OleDb.OleDbConnection(BasOdonGes.pCadenaConexion)
            cm = New System.Data.OleDb.OleDbCommand
            cm.Connection = cn

            '****************************
            ' CONSULTA PACIENTE
            '****************************  
            Dim Paciente As ClasePaciente

            cm.CommandText = sql
            cn.Open()
            Try
                dr = cm.ExecuteReader
            Catch ex As Exception
                BasOdonGes.SalvarError(ex, "CalrgarConsulta Frmvisita")
                cn.Close()
                Exit Sub
            End Try

            If dr.HasRows Then
                dr.Read()
                DTPfechaC.Value = dr.Item("fechaC")
                ' Assigning the texts raises TextChanged and sets HayCambios, which is why the
                ' flag is cleared at the end of this method.
                TexReconocimiento.Text = dr.Item("Reconocimiento")
                TexDiagnostico.Text = dr.Item("diagnostico")
                TexTratamiento.Text = dr.Item("tratamiento")
                Paciente = New ClasePaciente
                Paciente.CP = dr.Item("cp")
                ' Name and alerts are read from the patient object after its CP is set; "@"
                ' separators in the alerts are shown as spaces.
                LabPaciente.Text = Paciente.Nombre
                LabAlertas.Text = Trim(Paciente.Alertas.Replace("@", " "))
                ' Empty alerts show a grey "[Sin Alertas]" placeholder; otherwise the text is
                ' drawn in white.
                If Trim(LabAlertas.Text) = "" Then
                    LabAlertas.ForeColor = Color.Gray
                    LabAlertas.Text = "[Sin Alertas]"
                Else
                    LabAlertas.ForeColor = Color.White
                End If
                ' With C_Vg 0 the query found the row whose key is 0, and its own key is then
                ' stored as the current visit.
                If C_Vg = 0 Then
                    C_Vg = dr.Item("c_vg")
                End If
                Exit Do
            Else
                dr.Close()
                cn.Close()
                If C_Vg = 0 Then
                    Dim pPaciente As New ClasePaciente
                    pPaciente.CP = CP
                    ' The new visit key returned by GenerarPrimeraVista is used by the next loop
                    ' pass; a result of 0 stops with a message.
                    C_Vg = BasOdonGes.GenerarPrimeraVista(pPaciente)
                    If C_Vg = 0 Then
                        MsgBox("No se ha creado la nueva visita " & C_Vg)
                        Exit Do
                    End If
                Else
                    MsgBox("No encontrado visita " & C_Vg)
                    Exit Do
                End If
            End If
        Loop

        dr.Close()
        cn.Close()
        HayCambios = False
    End Sub

    ''' <summary>
    ''' Chooses UPDATE when a visit key exists and INSERT otherwise; on a failed statement the SQL
    ''' is kept in pSQLpendiente and the MDI timer is enabled, and the method returns.
    ''' </summary>
    Private Sub SalvarConsulta()

        Dim cm As System.Data.OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection
        Dim dr As OleDb.OleDbDataReader
        Dim QtosRegistros As UShort = 0
        Dim Sql As String = ""
        Dim CampoFecha As String = ""

        cn = New System.Data.OleDb.OleDbConnection(BasOdonGes.pCadenaConexion)
        cm = New System.Data.OleDb.OleDbCommand
        cm.Connection = cn

        '********************************
        ' SALVAR VISITA
        '********************************

        'Obtengo fechas de la primera consulta
        '===========================================================
        CampoFecha = DTPfechaC.Value.ToShortDateString
        ' Apostrophes are replaced by an acute accent because the texts are placed inside
        ' single-quoted SQL literals, where an apostrophe would end the string; the visible text
        ' changes too.
        TexReconocimiento.Text = Replace(TexReconocimiento.Text, "'", "´")
        TexDiagnostico.Text = Replace(TexDiagnostico.Text, "'", "´")
        TexTratamiento.Text = Replace(TexTratamiento.Text, "'", "´")
        If C_Vg > 0 Then
            Sql = "UPDATE VisitasG SET fechaC= '" & CampoFecha & "',Reconocimiento='" & TexReconocimiento.Text & "',Diagnostico='" & TexDiagnostico.Text & "',Tratamiento='" & TexTratamiento.Text & "'  WHERE C_Vg=" & C_Vg
            cm.CommandText = Sql

            ' CONSULTA 
            cn.Open()
            Try
                QtosRegistros = cm.ExecuteNonQuery
            Catch ex As Exception
                BasOdonGes.SalvarError(ex, "SalvarConsulta FrmVisita 2")
                cn.Close()
                Application.DoEvents()
                BasOdonGes.pSQLpendiente = Sql 'pendiente
                MDI.Timer1.Enabled = True
                Exit Sub
            End Try
            cn.Close()
        Else
            'INSERTO REGISTRO NUEVO
            '==============================================================
            cn.Close()
            ' CP, not C_Vg, keys the new row; the database assigns the visit key, read back below.
            Sql = "INSERT INTO VisitasG(cp,fechaC,Reconocimiento,Diagnostico,Tratamiento) VALUES (" & CP & ",'" & CampoFecha & "','" & TexReconocimiento.Text & "','" & TexDiagnostico.Text & "','" & TexTratamiento.Text & "')"
            cm.CommandText = Sql
            cn.Open()
            Try
                QtosRegistros = cm.ExecuteNonQuery
            Catch ex As Exception
                cn.Close()
                BasOdonGes.SalvarError(ex, "SalvarConsulta FrmVisita3")
                Application.DoEvents()
                BasOdonGes.pSQLpendiente = Sql 'pendiente
                MDI.Timer1.Enabled = True
                Exit Sub
            End Try

            '=======================================================================
            '=======================================================================
            If QtosRegistros = 1 Then 'se ha insertado el registro nuevo
                ' APUNTO EL CP OBTENIDO
                '=======================================================================
                Sql = "SELECT @@IDENTITY AS maximo"
                cm.CommandText = Sql
                Try
                    dr = cm.ExecuteReader
                Catch ex As Exception
                    BasOdonGes.SalvarError(ex, "SalvarConulta FrmVisita4")
                    Exit Sub
                End Try

                dr.Read()
                C_Vg = dr.Item("maximo")

                dr.Close()

            End If
            cn.Close()
        End If
    End Sub

    Private Sub TexReconocimiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexReconocimiento.TextChanged
        HayCambios = True
    End Sub
    Private Sub TexDiagnostico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.TextChanged
        HayCambios = True
    End Sub
    Private Sub TexTratamiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento.TextChanged
        HayCambios = True
    End Sub

    ''' <summary>
    ''' Focuses the matching box and sends F1 to it, so its KeyUp runs TratarTecla and opens the
    ''' option picker for that field.
    ''' </summary>
    Private Sub BtnListaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaReconocimiento.Click, BtnListaDiagnostico.Click, BtnListaTratamiento.Click
        Dim C As Button = CType(sender, Button)
        Dim nombre As String
        nombre = C.Name
        Select Case nombre
            Case "BtnListaReconocimiento"
                TexReconocimiento.Focus()
            Case "BtnListaDiagnostico"
                TexDiagnostico.Focus()
            Case "BtnListaTratamiento"
                TexTratamiento.Focus()
        End Select
        SendKeys.Send("{F1}")
    End Sub

    ''' <summary>
    ''' Accepts either an expand button or a text box and picks the panel from the name. If the
    ''' panel still has its Tag height it is brought to front and stretched from TopI to 4 pixels
    ''' above the bottom; otherwise its Tag top and height are restored. Example: Tag height 150 and
    ''' current height 150 means expand.
    ''' </summary>
    Private Sub AmpliarReducirPanel(ByVal sender As Object)
        Dim CPanel As Panel = Nothing
        Dim Actual As Rectangle
        Select Case sender.name
            Case "BtnAmpliaReconocimiento", "TexReconocimiento"
                CPanel = PanReconocimiento
            Case "BtnAmpliaDiagnostico", "TexDiagnostico"
                CPanel = PanDiagnostico
            Case "BtnAmpliaTratamiento", "TexTratamiento"
                CPanel = PanTratamiento
        End Select
        Actual = CPanel.Tag
        If Actual.Height = CPanel.Height Then
            CPanel.BringToFront()
            CPanel.Top = TopI
            CPanel.Height = Me.ClientRectangle.Height - TopI - 4
        Else
            CPanel.Top = Actual.Top
            CPanel.Height = Actual.Height
        End If
    End Sub

    ''' <summary>
    ''' Opens a modal grid over the four alert columns of this patient's record, editable but with
    ''' adding rows disabled.
    ''' </summary>
    Private Sub LabAlertas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        Dim Vista As New FrmVistaV
        Dim SQL As String = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & CP

        Vista.Titulo = "Alertas"
        Vista.NombreTabla = "paciente"
        Vista.CampoClave = "CP"
        Vista.valorCampoClave = CP
        Vista.PermitirModificar = True
        Vista.PermitirAñadir = False
        Vista.CamposBloqueados = ""
        Vista.CamposOcultos = ""
        Vista.ValoresPredefinidos = Nothing
        Vista.TitulosColumnas = Nothing
        Vista.SqlString = SQL
        Vista.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the prescription form over the overlay and pumps messages until it reports not
    ''' present, then appends the prescribed medicines to the treatment text.
    ''' </summary>
    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        fRecetas = New FrmReceta
        FrmOpaca.Mostrar(fRecetas, False)
        Do While fRecetas.Presente
            Application.DoEvents()
        Loop
        FrmOpaca.Close()
        'Ir al final del texto y añadir
        'Los medicamentos prescritos
        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            ' Mid from Len-1 yields the last two characters. Text longer than 2 characters ending
            ' in a line break gets the entry on that same line after a space, longer text gets it
            ' on a new line, and text of 2 characters or fewer is replaced.
            If Len(TexTratamiento.Text) > 2 Then
                If Mid(TexTratamiento.Text, Len(TexTratamiento.Text) - 1) = vbCrLf Then
                    ' Line breaks in the medicine list become " | " so each prescription stays on
                    ' one line after the date and ": : ".
                    TexTratamiento.Text = TexTratamiento.Text & " " & Now.ToShortDateString & ": : " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " | ")
                Else
                    TexTratamiento.Text = TexTratamiento.Text & vbCrLf & Now.ToShortDateString & ": : " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " | ")
                End If
            Else
                TexTratamiento.Text = Now.ToShortDateString & ": : " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " | ")
            End If
        End If
    End Sub

    Private Sub FrmVisita_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If HeightI = 0 Then
            FactorI = 1
        Else
            ' Example: load height 600 and current height 450 give 0.75, and the panels are laid
            ' out again at three quarters of their initial heights.
            FactorI = Me.ClientSize.Height / HeightI
            PosicionarCajas(FactorI)
        End If
    End Sub

    ''' <summary>
    ''' Publishes the patient code to the shared patient object, then sizes the form to the MDI
    ''' client area minus the left panel; any sizing error is ignored.
    ''' </summary>
    Private Sub FrmVisita_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        BasOdonGes.pPaciente.CP = CP
        Try
            Me.Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 8
            Me.Height = MDI.ClientSize.Height - 8
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps one patient record window per patient by naming it "FrmPaciente" plus CP and raising
    ''' an existing one instead of opening another.
    ''' </summary>
    Private Sub BtnAntecedentes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim NuevaFicha As FrmPaciente
        For Each CadaVentana As Form In MDI.MdiChildren
            If CadaVentana.Name = "FrmPaciente" & CP Then
                CadaVentana.BringToFront()
                Exit Sub
            End If
        Next
        NuevaFicha = New FrmPaciente
        NuevaFicha.Name = "FrmPaciente" & CP
        NuevaFicha.MdiParent = MDI
        NuevaFicha.Show()
    End Sub

    Private Sub BtnAmpliaReconocimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmpliaReconocimiento.Click, BtnAmpliaDiagnostico.Click, BtnAmpliaTratamiento.Click
        AmpliarReducirPanel(sender)
    End Sub

    ''' <summary>
    ''' Clicking a panel only restores it to its Tag bounds when it is expanded; a panel at normal
    ''' size is left unchanged.
    ''' </summary>
    Private Sub PanReconocimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanReconocimiento.Click, PanDiagnostico.Click, PanTratamiento.Click
        Dim CPanel As Panel = Nothing
        Dim Anterior As Rectangle
        Select Case sender.name
            Case "PanReconocimiento"
                CPanel = PanReconocimiento
            Case "PanDiagnostico"
                CPanel = PanDiagnostico
            Case "PanTratamiento"
                CPanel = PanTratamiento
        End Select
        Anterior = CPanel.Tag
        If Anterior.Height <> CPanel.Height Then
            CPanel.Top = Anterior.Top
            CPanel.Height = Anterior.Height
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
