' Drives the appointment panel and day navigation of the calendar form: wheel scrolling of the
' container of appointment pictures, start and end time adjustment, picking a reason group by
' number, deleting, cutting, copying and pasting appointments, moving between days, and opening
' the linked patient in other screens. The open appointment's id lives in PanCitar.Tag, and the
' delete, cut, copy and patient handlers all read it from there. Cut and copy store the source row
' in pDataRowsPorta and mark it through pIdCitaCortar or pIidCitaCopiar, which paste reads later.
' FranjaSeleccionada picks which drSetup limits (suffix 1 or 2) apply, and drSetup also holds the
' day-skip flags used by navigation.
Imports System.Data.OleDb
Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    Private Sub FrmCalendar_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Clamps the scroll so the panel's top never goes below 40 and its bottom stays inside the
        ' client area. For example, with Top -500, Height 1000, client height 600 and Delta -120,
        ' the bottom would be 380, which is under 600, so Top becomes 600-1000-10 = -410.
        If PanContenedor.Top + e.Delta > 40 Then
            PanContenedor.Top = 40
        ElseIf PanContenedor.Top + PanContenedor.Height + e.Delta < Me.ClientRectangle.Height Then
            PanContenedor.Top = Me.ClientRectangle.Height - PanContenedor.Height - 10
        Else
            PanContenedor.Top += e.Delta
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the duration label whenever either time changes. 09:00 to 09:45 gives "45
    ''' minutos", an end before the start gives a negative count, and unparseable text clears the
    ''' label. Nothing happens while NoEjecutar is set or while either label is blank.
    ''' </summary>
    Private Sub LabHoraF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabHoraF.TextChanged, LabHoraI.TextChanged
        If NoEjecutar Then Exit Sub
        If LabHoraI.Text.Trim = "" Then Exit Sub
        If LabHoraF.Text.Trim = "" Then Exit Sub
        Try
            LabMinutos.Text = DateDiff(DateInterval.Minute, CDate(LabHoraI.Text), CDate(LabHoraF.Text)) & " minutos"
        Catch ex As Exception
            LabMinutos.Text = ""
        End Try

    End Sub

    Private Sub LabMinutos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMinutos.Click

    End Sub

    ''' <summary>
    ''' End-time buttons pass the current start time as DecrementaHora's reference. Start-time
    ''' buttons pass the setup HoraC1 or HoraC2 value, depending on the selected band. Any band
    ''' other than 1 or 2 leaves both labels unchanged.
    ''' </summary>
    Private Sub BtnHoraMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHoraF_5_menos.Click, BtnHoraI_5_menos.Click, BtnHoraF_15_menos.Click, BtnHoraI_15_menos.Click
        Dim bt As Button = sender
        Select Case FranjaSeleccionada
            Case 1
                Select Case bt.Name
                    Case "BtnHoraF_5_menos" : LabHoraF.Text = DecrementaHora(LabHoraF, 5, LabHoraI.Text)
                    Case "BtnHoraF_15_menos" : LabHoraF.Text = DecrementaHora(LabHoraF, 15, LabHoraI.Text)
                    Case "BtnHoraI_5_menos" : LabHoraI.Text = DecrementaHora(LabHoraI, 5, drSetup("HoraC1"))
                    Case "BtnHoraI_15_menos" : LabHoraI.Text = DecrementaHora(LabHoraI, 15, drSetup("HoraC1"))
                End Select
            Case 2
                Select Case bt.Name
                    Case "BtnHoraF_5_menos" : LabHoraF.Text = DecrementaHora(LabHoraF, 5, LabHoraI.Text)
                    Case "BtnHoraF_15_menos" : LabHoraF.Text = DecrementaHora(LabHoraF, 15, LabHoraI.Text)
                    Case "BtnHoraI_5_menos" : LabHoraI.Text = DecrementaHora(LabHoraI, 5, drSetup("HoraC2"))
                    Case "BtnHoraI_15_menos" : LabHoraI.Text = DecrementaHora(LabHoraI, 15, drSetup("HoraC2"))
                End Select
        End Select
    End Sub

    Private Sub TexMotivoC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexMotivoC.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Runs the inner block only when the text is not blank, because the comparison reads
            ' as ("" test) = False.
            If TexMotivoC.Text.Trim = "" = False Then
                e.Handled = True
                ' A number typed here is used as an index into LisGrupos, so "2" becomes the text
                ' of the third item. An index outside the list, or a value beyond Int16, throws.
                ' The exception is swallowed and the typed number stays.
                If IsNumeric(TexMotivoC.Text) Then
                    Try
                        Dim nn As Int16 = CInt(TexMotivoC.Text)
                        TexMotivoC.Text = LisGrupos.Items(nn).ToString
                        PonerColorGrupo()
                    Catch ex As Exception
                    End Try
                End If
                ' Re-reads the text after the substitution: if it is still empty the group list is
                ' shown, otherwise focus moves on to the notes.
                If TexMotivoC.Text.Trim = "" Then
                    MostrarListaGrupos()
                Else
                    TexNotas.Focus()
                End If
            Else
                MostrarListaGrupos()
            End If

        End If

    End Sub

    Private Sub TexNotas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNotas.KeyDown
        ' Enter in the notes box confirms the panel through the accept button's own handler.
        If e.KeyCode = Keys.Enter Then
            BtnAceptarPanelCitar.PerformClick()
        End If
    End Sub

    Private Sub TexNotas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNotas.TextChanged

    End Sub
    Private Sub LisGurpos_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisGrupos.TabIndexChanged

    End Sub

    Private Sub TexMotivoC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexMotivoC.TextChanged
        ' Recolours on every keystroke, including the replacement made by the Enter handler above.
        PonerColorGrupo()

    End Sub

    ''' <summary>
    ''' After confirmation, the appointment is removed from three places: the database row, its
    ''' picture in the container, and its row in dtCitas. The SQL and a log line are then passed to
    ''' SalvarCitasSQLTXT.
    ''' </summary>
    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarCita.Click
        If MsgBox("¿Borrar cita de " & TexNombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim CadenaSql As String = "DELETE FROM agenda_citacion WHERE idCita=" & PanCitar.Tag
            Using cmd As New OleDbCommand(CadenaSql, pConexion)
                cmd.ExecuteNonQuery()
            End Using
            For Each pc As PictureBox In PanContenedor.Controls
                ' Mid starting one past the prefix length strips "pic_citaid_", so "pic_citaid_57"
                ' yields "57" for comparison with the panel id.
                If Mid(pc.Name, Len("pic_citaid_") + 1) = PanCitar.Tag.ToString Then
                    pc.Dispose()
                End If
            Next
            Dim mm() As DataRow = dtCitas.Select("idCita=" & PanCitar.Tag.ToString)
            mm(0).Delete()

            ' Tab-separated record that starts with "- ", followed by doctor, date tag, start,
            ' end, patient code, name, phone, mobile and reason, in that order.
            Dim cadDia As String = "- " & vbTab & C_Medico.ToString & vbTab & LabFechaCita.Tag & vbTab & LabHoraI.Text & vbTab & LabHoraF.Text & vbTab & LabCP.Text & vbTab & TexNombre.Text & vbTab & TexTelefono.Text & vbTab & TexMovil.Text & vbTab & TexMotivoC.Text

            SalvarCitasSQLTXT(CadenaSql, cadDia)


            PanCitar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a Spanish long date from DayOfWeek (0 Sunday to 6 Saturday). A Monday that is the 3rd
    ''' gives "Lunes, 3 de " followed by the month name that Format "MMMM" produces and the year.
    ''' </summary>
    Private Function FormateaFecha(ByVal dia As Date) As String
        Dim nDiaDeSem As String = ""
        Select Case dia.DayOfWeek
            Case 1 : nDiaDeSem = "Lunes, "
            Case 2 : nDiaDeSem = "Martes, "
            Case 3 : nDiaDeSem = "Miércoles, "
            Case 4 : nDiaDeSem = "Jueves, "
            Case 5 : nDiaDeSem = "Viernes, "
            Case 6 : nDiaDeSem = "Sábado, "
            Case 0 : nDiaDeSem = "Domingo, "
        End Select
        Return nDiaDeSem & dia.Day & " de " & Format(dia, "MMMM") & " de " & dia.Year

    End Function
    Private Sub BtnCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCortar.Click
        ' The id is recorded even if no single matching row is found, but the row and the hidden
        ' picture are set only when exactly one row matches.
        pIdCitaCortar = PanCitar.Tag
        Dim drS() As DataRow = dtCitas.Select("idcita=" & PanCitar.Tag)
        If drS.Length = 1 Then
            pDataRowsPorta = drS(0)
            PanCitar.Visible = False
            For Each c As PictureBox In PanContenedor.Controls
                If c.Name = "pic_citaid_" & pIdCitaCortar Then
                    ' The picture is only hidden here, not removed, so the source appointment
                    ' stays in the container until something else deals with it.
                    c.Visible = False
                End If
            Next
        End If
    End Sub

    Private Sub BtnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiar.Click
        ' Unlike cut, copy leaves the source picture visible.
        pIidCitaCopiar = PanCitar.Tag
        Dim drS() As DataRow = dtCitas.Select("idcita=" & PanCitar.Tag)
        If drS.Length = 1 Then
            pDataRowsPorta = drS(0)
            PanCitar.Visible = False
        End If
    End Sub

    Private Sub BtnPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPegar.Click
        ' The copy flag is tested first, so when both ids are set the copy branch fills the
        ' fields.
        If pIidCitaCopiar > 0 Then
            TexNombre.Text = pDataRowsPorta("Nombre")
            LabCP.Text = pDataRowsPorta("cp")
            TexTelefono.Text = pDataRowsPorta("telefono")
            ' Concatenating with "" turns a null mobile number into an empty string, so no cast
            ' error is raised.
            TexMovil.Text = "" & pDataRowsPorta("movil")
            TexMotivoC.Text = pDataRowsPorta("MotivoC")
            TexNotas.Text = pDataRowsPorta("notas")


        ElseIf pIdCitaCortar > 0 Then
            Dim IntCadena As String = "idCita=" & pIdCitaCortar
            Dim drS() As DataRow = dtCitas.Select(IntCadena)
            TexNombre.Text = pDataRowsPorta("Nombre")
            LabCP.Text = pDataRowsPorta("cp")
            TexMovil.Text = "" & pDataRowsPorta("movil")
            TexTelefono.Text = pDataRowsPorta("telefono")
            TexMotivoC.Text = pDataRowsPorta("MotivoC")
            TexNotas.Text = pDataRowsPorta("notas")
        End If
        BtnAceptarPanelCitar.Visible = True
        ' Keeps the source duration and moves it to the start time already in LabHoraI. A source
        ' of 10:00–10:30 gives 30 minutes, so pasting at 12:15 sets the end to 12:45.
        Dim minutosCita As Integer = DateDiff(DateInterval.Minute, CDate(pDataRowsPorta("horaI")), CDate(pDataRowsPorta("horaF")))
        LabHoraF.Text = Format(DateAdd(DateInterval.Minute, minutosCita, CDate(LabHoraI.Text)), "HH:mm")

        Select Case FranjaSeleccionada
            Case 1
                ' When the moved end passes the band's HoraF1 or HoraF2 limit, a message is shown
                ' and the appointment is cut down to 5 minutes instead.
                If DateAdd(DateInterval.Minute, minutosCita, CDate(LabHoraI.Text)) > CDate(drSetup("HoraF1")) Then
                    MsgBox("El pegado sobrepasa la hora límite del initervalo", MsgBoxStyle.Information)
                    LabHoraF.Text = Format(DateAdd(DateInterval.Minute, 5, CDate(LabHoraI.Text)), "HH:mm")
                End If
            Case 2
                If DateAdd(DateInterval.Minute, minutosCita, CDate(LabHoraI.Text)) > CDate(drSetup("HoraF2")) Then
                    MsgBox("El pegado sobrepasa la hora límite del initervalo", MsgBoxStyle.Information)
                    LabHoraF.Text = Format(DateAdd(DateInterval.Minute, 5, CDate(LabHoraI.Text)), "HH:mm")
                End If
        End Select

        Me.Cursor = Cursors.Default
        ' Saving is delegated to the accept button, so the pasted values go through the same path
        ' as a manual entry.
        BtnAceptarPanelCitar.PerformClick()
    End Sub

    Private Sub TexNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNombre.TextChanged

    End Sub

    Private Sub BtnDiaMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiaMas.Click
        ' Resets the scroll to the top whenever the day changes.
        PanContenedor.Top = 40
        If rbSemana.Checked Then
            ' Week view jumps seven days, and SelectionEnd is set equal to SelectionStart to keep
            ' a single-day selection.
            MonthCalendar1.SelectionStart = DateAdd(DateInterval.Day, 7, MonthCalendar1.SelectionStart)
            MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart
        Else
            Dim diaSub As Date = MonthCalendar1.SelectionStart

' Advances day by day, always skipping Saturday and Sunday and skipping any weekday whose Saltar
' flag is set. From a Friday with SaltarLunes true, it passes Saturday, Sunday and Monday and
' lands on Tuesday.
Bucledias:
            diaSub = DateAdd(DateInterval.Day, 1, diaSub)
            Select Case diaSub.DayOfWeek
                Case DayOfWeek.Monday
                    If CBool(drSetup("SaltarLunes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Tuesday
                    If CBool(drSetup("SaltarMartes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Wednesday
                    If CBool(drSetup("SaltarMiercoles")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Thursday
                    If CBool(drSetup("SaltarJueves")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Friday
                    If CBool(drSetup("SaltarViernes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Saturday
                    GoTo Bucledias
                Case DayOfWeek.Sunday
                    GoTo Bucledias
            End Select
            MonthCalendar1.SelectionStart = diaSub
            MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart

        End If

    End Sub

    Private Sub BtnDiaMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiaMenos.Click
        PanContenedor.Top = 40
        If rbSemana.Checked Then
            MonthCalendar1.SelectionStart = DateAdd(DateInterval.Day, -7, MonthCalendar1.SelectionStart)
            MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart
        Else
            Dim diaSub As Date = MonthCalendar1.SelectionStart
' Same stepping as the forward button but going backwards. From a Monday with SaltarViernes true,
' it passes Sunday, Saturday and Friday and lands on Thursday.
Bucledias:
            diaSub = DateAdd(DateInterval.Day, -1, diaSub)
            Select Case diaSub.DayOfWeek
                Case DayOfWeek.Monday
                    If CBool(drSetup("SaltarLunes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Tuesday
                    If CBool(drSetup("SaltarMartes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Wednesday
                    If CBool(drSetup("SaltarMiercoles")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Thursday
                    If CBool(drSetup("SaltarJueves")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Friday
                    If CBool(drSetup("SaltarViernes")) Then
                        GoTo Bucledias
                    End If
                Case DayOfWeek.Saturday
                    GoTo Bucledias
                Case DayOfWeek.Sunday
                    GoTo Bucledias
            End Select

            MonthCalendar1.SelectionStart = diaSub
            MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart

        End If

    End Sub

    Private Sub BtnDiaHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiaHoy.Click
        PanContenedor.Top = 40
        ' Selects today, with both ends of the selection on the same date.
        MonthCalendar1.SelectionStart = Now
        MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart

    End Sub

    Private Sub BtnCerrarSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        ' The first press only hides an open appointment panel, and a press with the panel hidden
        ' closes the form.
        If PanCitar.Visible Then
            PanCitar.Visible = False
        Else
            Me.Close()
        End If
    End Sub

    Private Sub FrmCalendar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Stretches the container to the right edge. BtnUp goes just under the close button and
        ' BtnDn to the bottom-right corner, and errors in either placement are ignored.
        PanContenedor.Width = Me.ClientRectangle.Width - PanContenedor.Left - 4
        Try
            BtnUp.Left = Me.ClientRectangle.Width - BtnUp.Width - 4
            BtnUp.Top = BtnCerrar.Top + BtnCerrar.Height

        Catch ex As Exception

        End Try
        Try
            BtnDn.Left = Me.ClientRectangle.Width - BtnDn.Width - 4
            BtnDn.Top = Me.ClientRectangle.Height - BtnDn.Height - 4
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BtnPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPaciente.Click
        ' A code of 0 means the appointment has no patient record yet.
        If LabCP.Text = 0 Then
            ' Resetting CP to 0 before the modal dialog lets a positive value afterwards show that
            ' FrmPaciente set a patient.
            pPaciente.CP = 0
            Dim frmP As New FrmPaciente
            frmP.TexNombre.Text = TexNombre.Text
            frmP.TexMovil.Text = TexMovil.Text
            frmP.TexTelefono.Text = TexTelefono.Text
            frmP.VieneDeLaAgenda = True
            frmP.ShowDialog()
            If pPaciente.CP > 0 Then
                LabCP.Text = pPaciente.CP
                ' Links the new patient code to the open appointment, passing its id and the
                ' current background colour as ARGB.
                _ModificarCita(PanCitar.Tag, BtnColorFondo.BackColor.ToArgb)

            End If

        Else
            ' An existing patient is opened through the main window's patients button, and then
            ' the panel is cancelled.
            pPaciente.CP = LabCP.Text
            MDI.BtnPacientes.PerformClick()
            BtnCancelarPanelCitar.PerformClick()
        End If

    End Sub

    Private Sub BtnOdontograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOdontograma.Click
        pPaciente.CP = LabCP.Text
        ' Besides the patient, passes the appointment's doctor so the odontogram opens for that
        ' doctor.
        pMedicos.EstablecerMedicoSeleccionado = C_Medico
        MDI.BtnOdontograma.PerformClick()
        BtnCancelarPanelCitar.PerformClick()
    End Sub

    Private Sub BtnVisitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisitas.Click
        ' Sets the shared patient code before the main window's visits button runs, then cancels
        ' the panel.
        pPaciente.CP = LabCP.Text
        MDI.BtnVisitas.PerformClick()
        BtnCancelarPanelCitar.PerformClick()
    End Sub
End Class
