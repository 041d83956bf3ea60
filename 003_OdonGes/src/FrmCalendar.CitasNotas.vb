' Loads a doctor's appointments and holidays for the selected day or Monday-to-Sunday week, or
' searches all appointments by phone, postal code or name, and redraws them as picture boxes
' inside PanContenedor. A date change in MonthCalendar1 drives the flow: a pending day note is
' saved, the week's Monday and the day-column width are recomputed, and then appointments,
' holidays and the note for the new date are reloaded. The day note's state is shared through
' TexNotasDia.Tag (0 means no stored row), fechaNotaCargada and HayCambiosNota. The remaining
' handlers adjust the start and end time labels, close the appointment panel and keep it inside
' the form.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Drawing2D.Matrix


Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date of the note currently shown in TexNotasDia. CargarNotas sets it and SalvarNota inserts
    ''' under it, so a note edited before switching days is stored under the day it was loaded for,
    ''' not the newly selected one.
    ''' </summary>
    Private fechaNotaCargada As Date

    ''' <summary>
    ''' Fills dtCitas and dtFestivos, disposes every control in PanContenedor, then draws the rows
    ''' either as a stacked search list or through DibujarCitaRectangulo for day or week view. No
    ''' return value is ever assigned.
    ''' </summary>
    Private Function CargarCitasYfestivos() As Boolean
        Dim sqlString As String = ""
        Dim sqlFestivos As String = ""
        Dim parametros As New List(Of String)
        Dim mLunes As Date
        Dim index As Integer
        Dim colCount As Short

        ' The Tag "buscando" switches to search mode, which ignores the doctor, agenda and
        ' selected date.
        If TexBuscarCitas.Tag = "buscando" Then
            'buscar por cp o telefono, no importa la fecha
            Dim codigo As Integer
            If IsNumeric(TexBuscarCitas.Text) Then
                'si tiene mas de 5 numeros buscar por telefono, sino por cp
                If TexBuscarCitas.Text.Length > 5 OrElse Not Integer.TryParse(TexBuscarCitas.Text, codigo) Then
                    sqlString = "SELECT * FROM Agenda_citacion WHERE (telefono LIKE ? OR movil LIKE ?)"
                    parametros.Add("%" & TexBuscarCitas.Text & "%")
                    parametros.Add("%" & TexBuscarCitas.Text & "%")
                Else
                    ' The code is compared as an integer, so leading zeros are lost: "08001" is
                    ' searched as 8001.
                    sqlString = "SELECT * FROM Agenda_citacion WHERE cp =" & codigo
                End If
            Else
                'búsqueda por nombre que llegue dando los primeros caracteres
                sqlString = "SELECT * FROM Agenda_citacion WHERE nombre LIKE ?"
                ' Prefix match on the name: "Gar" becomes "Gar%".
                parametros.Add(TexBuscarCitas.Text & "%")
            End If
            ' Every search branch gets this date filter and shows the newest appointments first.
            sqlString = sqlString & " AND fecha > #01/01/2000# ORDER BY fecha DESC"
        Else
            'No estamos buscando por tany o cp
            sqlString = "SELECT * FROM Agenda_citacion WHERE C_Medico=" & CStr(C_Medico) & " AND C_Agenda=" & CStr(C_Agenda)
            ' Holidays are filtered by doctor only, not by agenda.
            sqlFestivos = "SELECT * FROM Agenda_festivos WHERE c_medico=" & CStr(C_Medico) & " "
            mLunes = MonthCalendar1.SelectionRange.Start.Date
            ' Week view steps back to Monday, so a Sunday selection moves back 6 days, and both
            ' queries cover Monday through Monday + 6.
            If rbSemana.Checked Then
                'la semana empieza en lunes
                Select Case mLunes.DayOfWeek
                    Case DayOfWeek.Tuesday
                        mLunes = DateAdd(DateInterval.Day, -1, mLunes)
                    Case DayOfWeek.Wednesday
                        mLunes = DateAdd(DateInterval.Day, -2, mLunes)
                    Case DayOfWeek.Thursday
                        mLunes = DateAdd(DateInterval.Day, -3, mLunes)
                    Case DayOfWeek.Friday
                        mLunes = DateAdd(DateInterval.Day, -4, mLunes)
                    Case DayOfWeek.Saturday
                        mLunes = DateAdd(DateInterval.Day, -5, mLunes)
                    Case DayOfWeek.Sunday
                        mLunes = DateAdd(DateInterval.Day, -6, mLunes)
                End Select
                sqlString = sqlString & " AND fecha BETWEEN #" & fechaUSA(mLunes) & "# AND #" & fechaUSA(DateAdd(DateInterval.Day, 6, mLunes)) & "# "
                sqlFestivos = sqlFestivos & " AND fecha BETWEEN #" & fechaUSA(mLunes) & "# AND #" & fechaUSA(DateAdd(DateInterval.Day, 6, mLunes)) & "# "
            Else
                ' Otherwise (day view, or neither option checked), only the selected date is
                ' queried.
                sqlString = sqlString & " AND fecha = #" & fechaUSA(mLunes) & "# "
                sqlFestivos = sqlFestivos & " AND fecha = #" & fechaUSA(mLunes) & "# "
            End If
            sqlString = sqlString & " ORDER BY fecha, horai"
        End If

        ' Only the search branches add "?" parameters, and OleDb binds them by position, so the
        ' two phone values fill the two placeholders in order.
        Dim commandSQL40 As New OleDb.OleDbCommand(sqlString, pConexion)
        For Each valor As String In parametros
            commandSQL40.Parameters.AddWithValue("?", valor)
        Next
        Dim dataAdapter2 As New OleDb.OleDbDataAdapter(commandSQL40)
        dtCitas = New DataTable
        dataAdapter2.Fill(dtCitas)

        ' Search mode builds no holiday query, so this placeholder query still replaces dtFestivos
        ' with a table of the same columns instead of leaving the previous week's holidays in
        ' place.
        If sqlFestivos = "" Then sqlFestivos = "SELECT * FROM Agenda_festivos WHERE c_medico=0  AND fecha = #01/01/1900# "
        commandSQL40 = New OleDb.OleDbCommand(sqlFestivos, pConexion)
        Dim dataAdapterDoctores As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(commandSQL40)
        dtFestivos = New DataTable
        dataAdapterDoctores.Fill(dtFestivos)

        ' Runs backwards because disposing a control removes it from the collection, and counting
        ' forwards would skip every other control.
        For index = PanContenedor.Controls.Count - 1 To 0 Step -1
            PanContenedor.Controls(index).Dispose()
        Next

        ' Search results are stacked 50 px apart at full panel width: the first row is at Y 0, the
        ' second at 50, and so on.
        If TexBuscarCitas.Tag = "buscando" Then
            colCount = 0
            For Each dRow As DataRow In dtCitas.Rows
                ' Prefixing "" turns a DBNull movil, telefono or notas into an empty string; the
                ' other fields are passed as they come.
                DibujarRectangulosConsecutivos(0, colCount, 50, pG, dRow("idCita"), dRow("nombre"), dRow("fecha"), dRow("horaI"), dRow("horaF"), dRow("motivoC"), "" & dRow("movil"), "" & dRow("telefono"), "" & dRow("notas"))
                colCount = colCount + 50
            Next
        Else
            'si estamos buscando no hay calendario
            If rbDia.Checked Or rbSemana.Checked Then
                For Each dRow As DataRow In dtCitas.Rows
                    If IsDBNull(dRow("llego")) Then dRow("llego") = 0
                    DibujarCitaRectangulo(pG, dRow("fecha"), dRow("idCita"), dRow("cp"), dRow("nombre"), dRow("horaI"), dRow("horaF"), dRow("motivoC"), "" & dRow("movil"), "" & dRow("telefono"), "" & dRow("notas"), dRow("llego"))
                Next
            End If
        End If
    End Function


    ''' <summary>
    ''' While NoEjecutar is set, date changes are ignored, including the month grid reload in
    ''' CargarDGVmes.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If NoEjecutar Then
            Return
        End If

        _MonthCalendar1_DateChanged()
        CargarDGVmes()
    End Sub
    Public Sub _MonthCalendar1_DateChanged()

        ' The note must be saved first, because CargarNotas overwrites TexNotasDia and clears
        ' HayCambiosNota.
        If HayCambiosNota Then SalvarNota()
        ObtenerLunes()

        'antes del grid de citas
        If rbSemana.Checked Then
            ' Week view splits the free width into 5 day columns: a width of 1000 with anchoHoras
            ' 60 and anchoSubHoras 40 gives 180 per day.
            anchoDia = (PanContenedor.Width - anchoHoras - anchoSubHoras) / 5
        ElseIf rbDia.Checked Then
            anchoDia = (PanContenedor.Width - anchoHoras - anchoSubHoras)
        End If
        Me.Invalidate()


        PanContenedor.Invalidate()
        CargarCitasYfestivos()
        CargarNotas()
    End Sub
    ''' <summary>
    ''' Reads the first note for the selected date and doctor. Tag receives its id_nota, or 0 when
    ''' none exists, which is what makes SalvarNota choose between INSERT and UPDATE.
    ''' </summary>
    Private Sub CargarNotas()
        Dim sSQL As String = "SELECT * FROM agenda_notas WHERE fecha=#" & fechaUSA(MonthCalendar1.SelectionStart) & "#  AND c_medico=" & C_Medico
        Dim commandSQL70 As New OleDb.OleDbCommand(sSQL, pConexion)
        Dim reader As OleDb.OleDbDataReader = commandSQL70.ExecuteReader
        fechaNotaCargada = MonthCalendar1.SelectionStart

        If reader.HasRows() Then
            reader.Read()
            TexNotasDia.Text = reader("mensaje")
            TexNotasDia.Tag = reader("id_nota")
        Else
            TexNotasDia.Text = ""
            TexNotasDia.Tag = 0
        End If
        HayCambiosNota = False
        reader.Close()
    End Sub
    Private Sub SalvarNota()
        Dim sSQL As String
        Dim commandSQL72 As OleDb.OleDbCommand

        If TexNotasDia.Tag = 0 Then
            ' The date is placed in the SQL as a quoted short-date string in the current culture,
            ' while the note text goes in as a parameter.
            sSQL = "INSERT INTO agenda_notas (fecha,c_medico, mensaje) " &
                    "VALUES ('" & fechaNotaCargada.ToShortDateString & "', " & Me.C_Medico.ToString & ",?)"

            commandSQL72 = New OleDb.OleDbCommand(sSQL, pConexion)
            commandSQL72.Parameters.AddWithValue("?", TexNotasDia.Text)
            commandSQL72.ExecuteNonQuery()

            ' @@IDENTITY on the same connection returns the key generated by the INSERT just
            ' executed.
            commandSQL72 = New OleDb.OleDbCommand("SELECT @@IDENTITY", pConexion)
            ' The new note keeps its own id_nota, so the next save on this day goes to the UPDATE
            ' branch.
            TexNotasDia.Tag = commandSQL72.ExecuteScalar
        Else
            sSQL = "UPDATE agenda_notas SET mensaje=?" &
                    " WHERE id_nota=" & TexNotasDia.Tag
            commandSQL72 = New OleDb.OleDbCommand(sSQL, pConexion)
            commandSQL72.Parameters.AddWithValue("?", TexNotasDia.Text)
            commandSQL72.ExecuteNonQuery()

        End If
        HayCambiosNota = False
    End Sub

    ''' <summary>
    ''' Stores in _vFechaLunes the Monday of the week containing SelectionStart, using the same
    ''' offsets as the week filter in CargarCitasYfestivos.
    ''' </summary>
    Private Sub ObtenerLunes()
        'siempre muestra un lunes (para verlo semanalmente)
        Select Case MonthCalendar1.SelectionStart.DayOfWeek
            Case DayOfWeek.Monday
                _vFechaLunes = MonthCalendar1.SelectionStart
            Case DayOfWeek.Tuesday
                _vFechaLunes = DateAdd(DateInterval.Day, -1, MonthCalendar1.SelectionStart)
            Case DayOfWeek.Wednesday
                _vFechaLunes = DateAdd(DateInterval.Day, -2, MonthCalendar1.SelectionStart)
            Case DayOfWeek.Thursday
                _vFechaLunes = DateAdd(DateInterval.Day, -3, MonthCalendar1.SelectionStart)
            Case DayOfWeek.Friday
                _vFechaLunes = DateAdd(DateInterval.Day, -4, MonthCalendar1.SelectionStart)
            Case DayOfWeek.Saturday
                _vFechaLunes = DateAdd(DateInterval.Day, -5, MonthCalendar1.SelectionStart)
            Case DayOfWeek.Sunday
                _vFechaLunes = DateAdd(DateInterval.Day, -6, MonthCalendar1.SelectionStart)
        End Select
    End Sub

    ''' <summary>
    ''' FranjaSeleccionada 1 is morning and 2 is afternoon. The end-time buttons pass that band's
    ''' HoraF1 or HoraF2 from drSetup as the third argument to IncrementaHora, and the start-time
    ''' buttons pass the current end label text instead.
    ''' </summary>
    Private Sub BtnHoraMasX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHoraF_5_mas.Click, BtnHoraI_5_mas.Click, BtnHoraF_15_mas.Click, BtnHoraI_15_mas.Click
        Dim b As Button
        b = CType(sender, Button)

        Select Case FranjaSeleccionada '1 es mañana y 2 es tarde
            Case 1
                Select Case b.Name
                    Case "BtnHoraF_5_mas"
                        LabHoraF.Text = IncrementaHora(LabHoraF, 5, drSetup.Item("HoraF1"))
                    Case "BtnHoraF_15_mas"
                        LabHoraF.Text = IncrementaHora(LabHoraF, 15, drSetup.Item("HoraF1"))
                    Case "BtnHoraI_5_mas"
                        LabHoraI.Text = IncrementaHora(LabHoraI, 5, LabHoraF.Text)
                    Case "BtnHoraI_15_mas"
                        LabHoraI.Text = IncrementaHora(LabHoraI, 15, LabHoraF.Text)
                End Select
            Case 2
                Select Case b.Name
                    Case "BtnHoraF_5_mas"
                        LabHoraF.Text = IncrementaHora(LabHoraF, 5, drSetup.Item("HoraF2"))
                    Case "BtnHoraF_15_mas"
                        LabHoraF.Text = IncrementaHora(LabHoraF, 15, drSetup.Item("HoraF2"))
                    Case "BtnHoraI_5_mas"
                        LabHoraI.Text = IncrementaHora(LabHoraI, 5, LabHoraF.Text)
                    Case "BtnHoraI_15_mas"
                        LabHoraI.Text = IncrementaHora(LabHoraI, 15, LabHoraF.Text)
                End Select
            Case Else
                MsgBox("Franja no seleccioanda (mañana o tarde)")
        End Select


    End Sub

    ''' <summary>
    ''' If PanLLego is open, the first press only hides it. Otherwise the press shows the picture
    ''' box named for pIdCitaCortar again, clears the copy id and hides PanCitar along with its
    ''' freehand picture.
    ''' </summary>
    Private Sub BtnCancelarMarcarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarPanelCitar.Click
        If PanLLego.Visible Then
            PanLLego.Visible = False
            Exit Sub
        End If

        If pIdCitaCortar > 0 Then
            For Each ctrl As PictureBox In PanContenedor.Controls
                If ctrl.Name = "pic_citaid_" & pIdCitaCortar Then
                    ctrl.Visible = True
                End If
            Next
        End If

        pIidCitaCopiar = 0
        PanCitar.Visible = False
        PanCitar.Tag = 0
        PicManoAlzada.Visible = False
    End Sub

    ''' <summary>
    ''' Click and Enter (in the handler below) have the same effect: the chosen group text becomes
    ''' the motive and focus moves to the notes box.
    ''' </summary>
    Private Sub LisGurpos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisGrupos.Click
        TexMotivoC.Text = LisGrupos.Text
        LisGrupos.Visible = False
        Me.TexNotas.Focus()
    End Sub

    Private Sub LisGurpos_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LisGrupos.KeyUp
        If e.KeyCode = Keys.Enter Then
            TexMotivoC.Text = LisGrupos.Text
            LisGrupos.Visible = False
            Me.TexNotas.Focus()
        End If
    End Sub

    Private Sub LbGurpos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisGrupos.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' After a drag, the panel is pulled back inside the form's client area, one edge at a time.
    ''' </summary>
    Private Sub PanCitar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanCitar.MouseUp
        Dim d As Panel

        d = CType(sender, Panel)
        If d.Left < 0 Then
            d.Left = 0
        End If

        If d.Left + d.Width > Me.ClientRectangle.Width Then
            d.Left = Me.ClientRectangle.Width - Me.PanCitar.Width
        End If

        If d.Top < 0 Then
            d.Top = 0
        End If

        If d.Top + d.Height > Me.ClientRectangle.Height Then
            d.Top = Me.ClientRectangle.Height - d.Height
        End If
    End Sub
    Private Sub PanCitar_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanCitar.Paint
        Using p As New Pen(Drawing.Color.Black, 2)
        Dim r As Rectangle

        ' The rectangle is inset by half the 2 px pen width, giving 1,1,Width-2,Height-2, so the
        ' whole border is drawn inside the panel.
        r = New Rectangle(p.Width / 2, p.Width / 2, PanCitar.Width - p.Width, PanCitar.Height - p.Width)
        e.Graphics.DrawRectangle(p, r)
        End Using
    End Sub

    ''' <summary>
    ''' Renders one search result as a bitmap the width of PanContenedor and alto pixels high, then
    ''' wraps it in a picture box wired to the appointment mouse handlers.
    ''' </summary>
    Private Sub DibujarRectangulosConsecutivos(ByVal X As Integer, ByVal Y As Integer, ByVal alto As Integer, ByVal pG As Graphics, ByVal IdCita As Long, ByVal Nombre As String, ByVal Fecha As String, ByVal HoraI As String, ByVal HoraF As String, ByVal MotivoC As String, ByVal movil As String, ByVal Telefono As String, ByVal Notas As String)
        Dim bmp As New Bitmap(PanContenedor.Width, alto)
        Dim colorFondo As Color
        Dim texto As String
        Dim fuente As Font
        Dim g As Graphics = Graphics.FromImage(bmp)
        colorFondo = Color.WhiteSmoke
        Dim encontrado As Boolean = False
        Dim pic As PictureBox
        Dim rect As Rectangle

        'color del grupo segun los dos primeros caracteres del motivo
        For Each dRow As DataRow In dtGrupos.rows
            ' The group is the first two characters of the motive. Its stored colour is adjusted
            ' by RebajarColor with 33, and if that fails the colour falls back to gray.
            If dRow("c_grupo") = Mid(MotivoC, 1, 2) Then
                encontrado = True
                Try
                    colorFondo = Color.FromArgb(dRow("colorGrupo"))
                    colorFondo = RebajarColor(colorFondo, 33)
                    BtnColorFondo.BackColor = colorFondo
                Catch ex As Exception
                    colorFondo = Color.Gray
                End Try
                Exit For
            End If
        Next

        texto = Fecha & " " & Nombre & vbCrLf & HoraI & " - " & HoraF & "    T:" & movil & " " & Telefono
        If encontrado Then
            ' When a group matched, Mid from position 4 drops the code and separator, so "AB
            ' Limpieza" is shown as "Limpieza".
            texto = texto & vbCrLf & Mid(MotivoC, 4)
        Else
            texto = texto & vbCrLf & MotivoC
        End If
        texto = texto & vbCrLf & Notas.Trim()

        Using brocha As New SolidBrush(colorFondo)
            g.FillRectangle(brocha, 0, 0, bmp.Width, bmp.Height)
        End Using
        rect = New Rectangle(2, 2, bmp.Width - 2, bmp.Height - 2)
        fuente = New Font("courier", 8, FontStyle.Bold)
        g.DrawString(texto, fuente, Brushes.Black, rect)
        fuente.Dispose()
        g.Dispose()

        pic = New PictureBox
        AddHandler pic.MouseDown, AddressOf Evento_MouseDown_PicCita
        AddHandler pic.MouseUp, AddressOf Envento_MouseUP_PicCita
        AddHandler pic.MouseMove, AddressOf Evento_PicX_MouseMove
        ' AutoSize makes the picture box take the bitmap's size, so its height is alto.
        pic.SizeMode = PictureBoxSizeMode.AutoSize
        pic.Image = bmp
        pic.Left = X + 1
        pic.Top = Y + 1
        PanContenedor.Controls.Add(pic)
        pic.BringToFront()
        ' Other handlers locate the picture by this name, for example the cancel handler's
        ' "pic_citaid_" lookup.
        pic.Name = "pic_citaid_" & IdCita
    End Sub

End Class
