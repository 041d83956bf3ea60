' Partial calendar form for a doctor's agenda: it loads the doctor's setup row, turns its working
' hours into slot counts and pixel heights, switches between day and week layouts, and shows or
' edits an appointment when its picture is released. It also builds a monthly occupancy grid and
' prints one day's appointments. `drSetup` must be filled in `FrmCalendar_Load` before
' `CalcularTotalHuecosYprincipioZona2` runs, and `TotalMinutos` must be loaded before
' `CargarDGVmes` can compute percentages. `NoEjecutar`, `PicCitaSel`, `puntoIni` and the `Tag`
' values of `TexBuscarCitas` and `PanCitar` are form state shared between these handlers.
Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the mouse is released on an appointment picture. If the appointment belongs to
    ''' another doctor, it shows that doctor's calendar and stops. Otherwise it fills the panel
    ''' fields, and on a left click without dragging it opens the edit panel. A dragged picture is
    ''' put back at its starting height instead.
    ''' </summary>
    Private Sub Envento_MouseUP_PicCita(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        PicCitaSel = sender
        PicCitaSel.BringToFront()
        PicCitaSel.Cursor = System.Windows.Forms.Cursors.Default
        Dim arrFila As DataRow()
        'capto el id_cita en el nombre del pic
        Dim Id_cita As Long = Mid(PicCitaSel.Name, Len("pic_citaid_") + 1)
        'Buscamos la cita correspondiente al pic en la Datatable de citas.
        arrFila = dtCitas.Select("idCita=" & Convert.ToString(Id_cita))
        If arrFila(0).Item("c_medico") <> C_Medico Then
            ' The offset grows by 32 for each open calendar form it passes. With two calendars
            ' open and no match, a new window is placed at 32 + 2×32 = 96.
            Dim desplazamientoIzq As Short = 32
            For Each frm As Form In MDI.MdiChildren
                If TypeOf frm Is FrmCalendar Then
                    desplazamientoIzq += 32
                    Dim frmCal As FrmCalendar
                    frmCal = DirectCast(frm, FrmCalendar)
                    ' An already open calendar for that doctor is reused: it jumps to the
                    ' appointment date and comes to the front, and no second window is opened.
                    If frmCal.C_Medico = arrFila(0).Item("c_medico") Then
                        frmCal.FechaSel = arrFila(0).Item("fecha")
                        frmCal.BringToFront()
                        Exit Sub
                    End If
                End If
            Next
            Dim FrmCita As New FrmCalendar
            FrmCita.C_Medico = arrFila(0).Item("c_medico")
            FrmCita.C_Agenda = 1 '1ºvez solo 1 agenda por medico
            FrmCita.NombreMedico = pMedicos(arrFila(0).Item("c_medico"))
            FrmCita.FechaSel = arrFila(0).Item("fecha")
            FrmCita.MdiParent = MDI
            FrmCita.Show()
            ' `Left` is set after `Show` because `FrmCalendar_Load`, which runs during `Show`,
            ' resets `Left` to 0.
            FrmCita.Left = desplazamientoIzq
        Else
            LabFechaCita.Text = FormateaFecha(arrFila(0).Item("fecha"))
            ' `Tag` keeps the raw date value, while `Text` holds the formatted version for
            ' display.
            LabFechaCita.Tag = arrFila(0).Item("fecha")
            LabHoraI.Text = arrFila(0).Item("horai")
            LabHoraF.Text = arrFila(0).Item("horaf")
            TexNombre.Text = arrFila(0).Item("nombre")
            LabCP.Text = arrFila(0).Item("cp")
            ' Concatenating with "" turns a null mobile number into an empty string instead of
            ' failing on assignment.
            TexMovil.Text = "" & arrFila(0).Item("movil")
            TexTelefono.Text = arrFila(0).Item("telefono")
            TexMotivoC.Text = arrFila(0).Item("motivoc")
            TexNotas.Text = arrFila(0).Item("notas")
            ' The arrival state value stored in "llego" decides the label's stored value, its
            ' colour and its phrase.
            Dim EstadoDeCita As New ClaseEstadoDeCita(arrFila(0).Item("llego"))
            LabLLego.Tag = EstadoDeCita.YaLlegoValor
            LabLLego.BackColor = EstadoDeCita.YaLlegoColor()
            LabLLego.Text = EstadoDeCita.YaLlegoFrase()

            ' A right click only refreshes the labels; the edit panel is not opened.
            If e.Button = Windows.Forms.MouseButtons.Right Then 'Boton derecho
                Return
            End If
            ' An unchanged position compared with `puntoIni` means the picture was clicked, not
            ' dragged.
            If puntoIni.X = PicCitaSel.Left And puntoIni.Y = PicCitaSel.Top Then 'Si está en la mismaposicion que cuando se seleccionó
                ' In search mode, clicking a result moves the month calendar to that date and
                ' checks the day view. That fires `rbDia_CheckedChanged`, which clears this search
                ' tag and reloads the appointments.
                If TexBuscarCitas.Tag = "buscando" Then
                    MonthCalendar1.SelectionStart = LabFechaCita.Text
                    rbPersonas.Checked = True
                    rbDia.Checked = True
                    Exit Sub
                Else
                    ' `PanCitar.Tag` holds the id of the appointment being edited; the SMS counter
                    ' below reads it back.
                    PanCitar.Tag = Id_cita
                End If
                BtnBorrarCita.Visible = True
                BtnCortar.Visible = True
                BtnCopiar.Visible = True
                BtnPegar.Visible = False
                BtnAceptarPanelCitar.Visible = True
                ' A CP of 0 hides the visits and odontogram buttons. Otherwise the visits button
                ' mirrors the visibility of the MDI's own visits button.
                If LabCP.Text = 0 Then
                    BtnPaciente.Visible = True
                    BtnVisitas.Visible = False
                    BtnOdontograma.Visible = False
                Else
                    BtnPaciente.Visible = True
                    If MDI.BtnVisitas.Visible Then
                        BtnVisitas.Visible = True
                    Else
                        BtnVisitas.Visible = False
                    End If

                    BtnOdontograma.Visible = True
                End If

                CentrarPanCitar(PicCitaSel.Left, PicCitaSel.Top)
                LisGrupos.SelectedIndex = -1
                BtnColorFondo.BackColor = PanCitar.BackColor
                PanCitar.Show()
                BtnSMS.Text = "(" & ObtenerNumeroSMSenviados(PanCitar.Tag) & ")"
                ToolTip1.Hide(Me)
                PanCitar.BringToFront()
                PonerColorGrupo()
                ' Places the caret at the end of the name so typing continues after it.
                TexNombre.SelectionStart = TexNombre.Text.Length + 1
            Else 'Volver al punto de inicio
                ' Only the vertical position is restored, since the snap-back concerns the time
                ' slot.
                PicCitaSel.Top = puntoIni.Y
                PicCitaSel.BringToFront()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Switches to the single-day layout, 600 pixels wide. `NoEjecutar` blocks re-entry while
    ''' resizing and `DoEvents` can raise other handlers.
    ''' </summary>
    Private Sub rbDia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDia.CheckedChanged
        If NoEjecutar Then Exit Sub
        PanContenedor.Top = 40
        If rbDia.Checked Then
            TexBuscarCitas.Tag = Nothing

            NoEjecutar = True
            Me.Height = MDI.ClientRectangle.Height - 4
            Me.Width = 600
            ' Lets the resize finish so `PanContenedor.Width` is current before the day width is
            ' derived from it.
            Application.DoEvents()
            ' The day column takes whatever width is left after the hour and sub-hour columns.
            anchoDia = PanContenedor.Width - anchoHoras - anchoSubHoras
            NoEjecutar = False
            Me.Invalidate()
            PanContenedor.Invalidate()
            CargarCitasYfestivos()
        End If
    End Sub
    ''' <summary>
    ''' Switches to the week layout, filling the MDI client area beside its left panel, with the
    ''' same re-entry guard as the day view.
    ''' </summary>
    Private Sub rbSemana_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSemana.CheckedChanged
        If NoEjecutar Then Exit Sub
        PanContenedor.Top = 40
        If rbSemana.Checked Then
            TexBuscarCitas.Tag = Nothing

            NoEjecutar = True
            Me.Width = MDI.ClientRectangle.Width - MDI.PanLeft.Width - 4
            Me.Height = MDI.ClientRectangle.Height - 4
            Application.DoEvents()
            ' Five day columns share the width after the hour column. For example, a width of 1005
            ' with `anchoHoras` 55 gives 190 per day.
            anchoDia = (PanContenedor.Width - anchoHoras) / 5
            NoEjecutar = False
            Me.Invalidate()
            PanContenedor.Invalidate()
            CargarCitasYfestivos()
        End If
    End Sub

    ''' <summary>
    ''' At 3 pixels per minute, with zone 1 from 09:00 to 14:00 every 15 minutes: a = 300,
    ''' `HuecosTotales` = 20, `PrincipioZona2Pixeles` = 21×15×3 = 945 and `AltoTotalPixels` = 900.
    ''' Adding zone 2 from 16:00 to 20:00 every 20 minutes gives `HuecosTotales` 32 and
    ''' `AltoTotalPixels` 1620.
    ''' </summary>
    Private Sub CalcularTotalHuecosYprincipioZona2()

        Dim a As Integer 'diff de minutos
        'Cálculo del total de divisiones. Se calcula en zona1.
        a = DateDiff(DateInterval.Minute, drSetup("HoraC1"), drSetup("HoraF1"))
        HuecosTotales = a / drSetup("Intervalo1")
        'Poniendo estas dos veces en el Load da error porque tienen valores distintos en la zona 1 del PrincipioZona2Pixeles.
        PrincipioZona2Pixeles = ((HuecosTotales + 1) * drSetup("Intervalo1")) * 3
        AltoTotalPixels = a * 3
        'ZONA 2  /////////////////////////////////////////////////////////////////////////////////////////////////////////////
        'Si la HoraC2 no esta vacia obtener el rango de horas y minutos entre las dos franjas de trabajo.
        If drSetup("HoraC2") <> "" Then
            ' Zone 2 adds its own slot count at its own interval and extends the total height at
            ' the same 3 pixels per minute.
            a = DateDiff(DateInterval.Minute, drSetup("HoraC2"), drSetup("HoraF2"))
            HuecosTotales += a / drSetup("Intervalo2")
            AltoTotalPixels += a * 3
        End If
    End Sub
    Private Sub FrmCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tints the form by doctor code. Codes 8 and 9 reuse the colours of 1 and 2, and any other
        ' code keeps the default background.
        Select Case C_Medico
            Case 1
                Me.BackColor = Color.FromArgb(255, 255, 192)
            Case 2
                Me.BackColor = Color.FromArgb(255, 224, 192)
            Case 3
                Me.BackColor = Color.FromArgb(255, 192, 192)
            Case 4
                Me.BackColor = Color.FromArgb(192, 255, 192)
            Case 5
                Me.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Me.BackColor = Color.FromArgb(192, 192, 255)
            Case 7
                Me.BackColor = Color.FromArgb(255, 192, 255)
            Case 8
                Me.BackColor = Color.FromArgb(255, 255, 192)
            Case 9
                Me.BackColor = Color.FromArgb(255, 224, 192)
        End Select
        FranjaSeleccionada = 1 '1er día o día lunes
        Me.Top = 0
        Me.Left = 0
        Me.Height = MDI.ClientRectangle.Height - 8
        BtnPegar.Left = BtnAceptarPanelCitar.Left
        MonthCalendar1.ShowToday = False
        MonthCalendar1.ShowTodayCircle = False
        CargarGruposTratamientos()
        Dim drC As OleDb.OleDbDataAdapter
        ' Reads this doctor and agenda's setup row. When none exists, the setup form opens for a
        ' new record with id 0, and the slot and layout calculations are skipped.
        drC = New OleDb.OleDbDataAdapter("SELECT * FROM Agenda_Setup WHERE C_Medico=" & C_Medico & " AND C_agenda=" & C_Agenda, pConexion)
        Dim dtS As New DataTable
        drC.Fill(dtS)
        If dtS.Rows.Count = 0 Then
            'Abrir new FrmAgendaSetup
            FrmAgendaSetup.Id_Agenda_Setup = 0
            FrmAgendaSetup.Medico = NombreMedico
            FrmAgendaSetup.c_medico = C_Medico
            FrmAgendaSetup.MdiParent = MDI
            FrmAgendaSetup.Show()

        Else
            ' Only the first setup row is used, and it must be set before the slot calculation
            ' that reads it.
            drSetup = dtS.Rows(0)
            CalcularTotalHuecosYprincipioZona2()

            LisGrupos.Left = TexMotivoC.Left
            LisGrupos.Top = PanCitar.Height - LisGrupos.Height
            PanCitar.Left = (Me.ClientRectangle.Width - PanCitar.Width) / 2
            PanCitar.Top = (Me.ClientRectangle.Height - PanCitar.Height) / 2
            ' The container is as tall as all working minutes in pixels, plus the `y0` margin at
            ' both top and bottom.
            PanContenedor.Height = AltoTotalPixels + (y0 * 2)
            MonthCalendar1.SelectionStart = "1/1/1900"
        End If
        ' The month grid has three columns, filled by `CargarDGVmes`: date, weekday letter and
        ' occupancy percentage.
        DGVmes.RowHeadersVisible = False
        DGVmes.Columns.Add("Fecha", "Fecha")
        DGVmes.Columns.Add("dia", "D")
        DGVmes.Columns.Add("tanto", "%")
        DGVmes.Columns("Fecha").Width = 120
        DGVmes.Columns("tanto").Width = 50
        DGVmes.Columns("dia").Width = 30
        DGVmes.Columns("tanto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVmes.Columns("dia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dim str As String
        str = "SELECT minutostotal FROM v_total_minutos_por_agenda WHERE c_medico=" & C_Medico & " AND c_Agenda=" & C_Agenda
        Dim dr As New OleDb.OleDbCommand(str, pConexion)
        ' `Val("" & ...)` turns a missing result into 0, which makes `CargarDGVmes` leave the grid
        ' empty.
        TotalMinutos = Val("" & dr.ExecuteScalar)
        Dim ObjRef As New ClaseEstadoDeCita(0) 'No se usa el valor, pero no parece poder accederse a métodos de clase desde una referencia de instancia.
        ' Each legend label 0 to 7 shows the colour and phrase of one arrival state.
        LabSelLLego0.BackColor = ObjRef.YaLlegoColor(0)
        LabSelLLego1.BackColor = ObjRef.YaLlegoColor(1)
        LabSelLLego2.BackColor = ObjRef.YaLlegoColor(2)
        LabSelLLego3.BackColor = ObjRef.YaLlegoColor(3)
        LabSelLLego4.BackColor = ObjRef.YaLlegoColor(4)
        LabSelLLego5.BackColor = ObjRef.YaLlegoColor(5)
        LabSelLLego6.BackColor = ObjRef.YaLlegoColor(6)
        LabSelLLego7.BackColor = ObjRef.YaLlegoColor(7)
        LabSelLLego0.Text = ObjRef.YaLlegoFrase(0)
        LabSelLLego1.Text = ObjRef.YaLlegoFrase(1)
        LabSelLLego2.Text = ObjRef.YaLlegoFrase(2)
        LabSelLLego3.Text = ObjRef.YaLlegoFrase(3)
        LabSelLLego4.Text = ObjRef.YaLlegoFrase(4)
        LabSelLLego5.Text = ObjRef.YaLlegoFrase(5)
        LabSelLLego6.Text = ObjRef.YaLlegoFrase(6)
        LabSelLLego7.Text = ObjRef.YaLlegoFrase(7)


        ' Centres the month calendar horizontally over the day notes box.
        MonthCalendar1.Left = TexNotasDia.Left + (TexNotasDia.Width - MonthCalendar1.Width) / 2

    End Sub
    Private Sub CargarDGVmes()
        ' Ocupación de cada día del mes: minutos citados sobre los minutos de la agenda (TotalMinutos).
        DGVmes.Rows.Clear()
        If TotalMinutos <= 0 Then Exit Sub
        ' The month shown is the one containing the calendar's selected date, starting at day 1.
        Dim primero As New Date(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, 1)
        ' OleDb binds the `?` markers by position, so the parameters must be added in this order;
        ' their names are not used for matching.
        Dim cm As New OleDb.OleDbCommand("SELECT fecha, horaI, horaF FROM Agenda_citacion WHERE C_Medico=? AND C_Agenda=? AND fecha BETWEEN ? AND ?", pConexion)
        cm.Parameters.AddWithValue("@C_Medico", C_Medico)
        cm.Parameters.AddWithValue("@C_Agenda", C_Agenda)
        cm.Parameters.AddWithValue("@desde", primero)
        ' Adding a month and subtracting a day gives the last day of the month, for example 1 Feb
        ' gives 28 or 29 Feb.
        cm.Parameters.AddWithValue("@hasta", primero.AddMonths(1).AddDays(-1))
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cm)
        da.Fill(dt)
        ' For each day, the rows on that date are summed as minutes between start and end. With
        ' `TotalMinutos` 480 and appointments of 30 and 45 minutes, Round(75×100/480) gives 16.
        For d As Integer = 0 To Date.DaysInMonth(primero.Year, primero.Month) - 1
            Dim dia As Date = primero.AddDays(d)
            Dim minutos As Integer = 0
            For Each r As DataRow In dt.Rows
                If CDate(r("fecha")).Date = dia Then minutos += DateDiff(DateInterval.Minute, CDate(r("horaI")), CDate(r("horaF")))
            Next
            ' The weekday letter comes from shifting `DayOfWeek` so Monday maps to 1 and Sunday to
            ' 7. Monday gives (1+6) Mod 7 + 1 = 1, "L", and Sunday gives 7, "D".
            DGVmes.Rows.Add(dia.ToShortDateString, Mid("LMXJVSD", (dia.DayOfWeek + 6) Mod 7 + 1, 1), Math.Round(minutos * 100 / TotalMinutos))
        Next
    End Sub
    Private Sub CargarGruposTratamientos()

        Dim str As String
        str = "SELECT * FROM o_tratamientos_grupos ORDER BY C_Grupo"
        Dim da As New OleDb.OleDbDataAdapter(str, pConexion)
        ' Fills `dtGrupos`, which other code on the form can read, and lists each group as
        ' "code-name" in group order.
        da.Fill(dtGrupos)
        Dim dr As DataRow
        LisGrupos.ItemHeight = 30
        For Each dr In dtGrupos.rows
            LisGrupos.Items.Add(dr.Item("c_grupo") & "-" & dr.Item("grupo"))
        Next
        LisGrupos.ItemHeight = 45

    End Sub
    'Dado un OBJETO y un Intervalo INCREMENTE el Text del Objeto.
    Private Function IncrementaHora(ByVal labX As Label, ByVal intervaloX As Integer, ByVal HoraLimiteSuperior As String) As String
        ' Expects text shaped "HH:MM", with hours in characters 1–2 and minutes in 4–5. For
        ' example, "09:45" plus 15 gives y = 60, which carries to "10:00". A result later than the
        ' upper limit shows a message and leaves the text unchanged; a result equal to the limit
        ' is accepted.
        Dim x, y As Integer
        x = Val(Mid(labX.Text, 1, 2))
        Dim aStringX, aStringY As String
        y = Val(Mid(labX.Text, 4, 2))
        y += intervaloX
        If y >= 60 Then
            x += 1
            If x = 24 Then Return labX.Text 'Si se intenta incrementar la última franja del día, pues devuelve el mismo Text. Esto no debería ocurrir porque hay checkeos de Posición que deberían imposibilitar esto.
            y = 0
        End If
        ' Pads each part to two digits so the text keeps the "HH:MM" shape the next call parses.
        If x.ToString.Length = 1 Then aStringX = "0" + x.ToString Else aStringX = x.ToString
        If y.ToString.Length = 1 Then aStringY = "0" + y.ToString Else aStringY = y.ToString
        If DateDiff(DateInterval.Minute, CDate(aStringX & ":" & aStringY), CDate(HoraLimiteSuperior)) < 0 Then
            MsgBox("Se ha alcanzado la hora límite de la franja", MsgBoxStyle.Information)
            Return labX.Text
        Else
            Return aStringX & ":" & aStringY
        End If
    End Function
    'Dado un OBJETO y un Intervalo DECREMENTE el Text del Objeto.
    Private Function DecrementaHora(ByVal labX As Label, ByVal intervaloX As Integer, ByVal HoraLimiteInferior As String) As String
        ' Same "HH:MM" parsing as `IncrementaHora`, but going backward. For example, "10:00" minus
        ' 15 gives y = −15, which borrows to "09:45".
        Dim x, y As Integer
        x = Val(Mid(labX.Text, 1, 2))
        Dim aStringX, aStringY As String
        y = Val(Mid(labX.Text, 4, 2))
        y -= intervaloX
        If y < 0 Then
            x -= 1
            If x = -1 Then Return labX.Text 'Si se intenta decrementar la 1ª franja del día, pues devuelve el mismo Text. Esto no debería ocurrir porque hay checkeos de Posición que deberían imposibilitar esto.
            y = 60 - intervaloX
        End If
        If x.ToString.Length = 1 Then aStringX = "0" + x.ToString Else aStringX = x.ToString
        If y.ToString.Length = 1 Then aStringY = "0" + y.ToString Else aStringY = y.ToString
        ' The new time must be at least one interval after the lower limit, or the text stays as
        ' it is, with no message. With limit 09:00 and interval 15, 09:15 is accepted.
        If DateDiff(DateInterval.Minute, CDate(HoraLimiteInferior), CDate(aStringX & ":" & aStringY)) < intervaloX Then
            Return labX.Text
        Else
            Return aStringX & ":" & aStringY
        End If
    End Function
    ''' <summary>
    ''' Prints the selected day's appointments for this doctor and agenda, ordered by start time.
    ''' Access `MID` cuts the reason to 15 characters, and the date goes in as a literal between #
    ''' signs, formatted by `fechaUSA`.
    ''' </summary>
    Private Sub CargarCitasDiaParaImprimir()
        Dim str As String
        str = "SELECT HoraI, HoraF, Nombre,MID( MotivoC,1,15) AS motivo, Movil, Telefono, Notas FROM Agenda_citacion WHERE C_Medico=" & C_Medico & " AND C_Agenda=" & C_Agenda
        str += " AND fecha = #" & BasOdonGes.fechaUSA(MonthCalendar1.SelectionRange.Start.Date) & "# "
        str += " ORDER BY fecha, horai"
        Dim dr As New OleDb.OleDbCommand(str, pConexion)
        Dim da As New OleDb.OleDbDataAdapter(dr)
        Dim dT As New DataTable
        da.Fill(dT)
        ' With no appointments that day, it reports this and prints nothing.
        If dT.Rows.Count = 0 Then
            MsgBox("No hay citas que imprimir el día " & MonthCalendar1.SelectionRange.Start.Date.ToShortDateString(), MsgBoxStyle.Information)
            Exit Sub
        End If
        DGVimprimir.DataSource = dT

        DGVimprimir.Columns("horai").Width = 60
        DGVimprimir.Columns("horaf").Width = 60
        DGVimprimir.Columns("nombre").Width = 250
        DGVimprimir.Columns("motivo").Width = 100
        DGVimprimir.Columns("movil").Width = 100
        DGVimprimir.Columns("telefono").Width = 100
        DGVimprimir.Columns("notas").Width = 300
        ' Sets margins and a row height factor on `ClasePrintDGV`, which the print call then uses
        ' for the bound grid.
        ClasePrintDGV.MargenIzquierdo = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenInferior = 40
        ClasePrintDGV.FactorHeightFilas = 1.6

        ClasePrintDGV.ImprimirDataGridView(DGVimprimir, "Agenda citas de: " & NombreMedico & "  " & MonthCalendar1.SelectionRange.Start.Date.ToShortDateString, True, "")
    End Sub

End Class
