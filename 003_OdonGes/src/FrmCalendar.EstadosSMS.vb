' Runs the calendar form's header drawing, view switching, appointment search, panel scrolling,
' day-note saving, the arrival-state picker and SMS reminders. Handlers that resize the form set
' NoEjecutar while they resize, call DoEvents so the new size takes effect, recompute anchoDia
' from PanContenedor.Width, clear the flag, then invalidate and reload through
' CargarCitasYfestivos; Paint and rbPersonas_CheckedChanged exit early while the flag is set. The
' arrival state lives in LabLLego.Tag as an integer that the nested ClaseEstadoDeCita turns into a
' label text and a colour. A single reminder goes through FrmSMSmensario and then increments the
' appointment's sms counter, while the bulk reminder fills DGVsms from the selected day's
' Agenda_citacion rows and hands that grid to FrmSMSmensarioEnvioMasivo.
Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the header strip above PanContenedor: the doctor name on the left, and to its right
    ''' either the search banner, the Monday to Friday column dates, or one date aligned against the
    ''' close button. The search banner takes priority over the view radio buttons while
    ''' TexBuscarCitas.Tag holds "buscando".
    ''' </summary>
    Private Sub FrmCalendar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Laux, Haux As Integer
        Dim Desfase As Integer
        Dim fechaI As Date
        Dim TextoF As String
        'PUEDE QUE NO DIBUJE DE ENTRADA SI ESTA EJECUTANDO AUN EL CARGAR FORM
        If NoEjecutar Then Exit Sub
        'PINTAMOS EL PEN
        Dim MyPen As New Pen(Brushes.Black, 4)
        ' In week view the selected date is moved back to its Monday. DayOfWeek counts Sunday as
        ' 0, so a Thursday goes back 3 days and a Sunday goes back 6, which makes a Sunday belong
        ' to the week that ends on it.
        Dim d As DateTime = MonthCalendar1.SelectionRange.Start
        Dim fecha As Date = d.Date
        If rbSemana.Checked Then
            Select Case fecha.DayOfWeek
                Case 1
                    'Lunes
                Case 2 'Martes
                    fecha = DateAdd(DateInterval.Day, -1, fecha)
                Case 3 'Miércoles
                    fecha = DateAdd(DateInterval.Day, -2, fecha)
                Case 4 'Jueves
                    fecha = DateAdd(DateInterval.Day, -3, fecha)
                Case 5 'Viernes
                    fecha = DateAdd(DateInterval.Day, -4, fecha)
                Case 6 'Sábado
                    fecha = DateAdd(DateInterval.Day, -5, fecha)
                Case 0 'Domingo
                    fecha = DateAdd(DateInterval.Day, -6, fecha)
            End Select
        End If

        Dim g As Graphics = e.Graphics
        ' The font is created on every paint and disposed at the end of this handler.
        Dim Fo As New Font(Me.Font.Name, 12, FontStyle.Bold)
        Dim Ih As Single = BtnCerrar.Height
        Dim Ic As SizeF = g.MeasureString("X", Fo)
        ' Centres the text vertically in a strip as tall as BtnCerrar; with a 30 px button and 20
        ' px text, posY is 5.
        Dim posY As Single = (Ih - Ic.Height) / 2
        'DIBUJAR CABECERA
        If TexBuscarCitas.Tag = "buscando" Then
            g.DrawString("Citas encontradas..." & TexBuscarCitas.Text, Fo, _
            Brushes.Black, PanContenedor.Left, posY)
        ElseIf rbSemana.Checked Then
            ' Each column starts at PanContenedor.Left + anchoHoras + (f - 1) * anchoDia. For
            ' example, with Left 0, anchoHoras 50 and anchoDia 100, Wednesday starts at 250 and
            ' its text at 260. fecha moves forward one day per column, so the cases must run in
            ' order.
            For f As Integer = 1 To 6
                Laux = PanContenedor.Left + anchoHoras + (f - 1) * anchoDia
                Select Case f
                    Case 1 'LUNES
                        g.DrawString("Lunes " & fecha.Day() & " /" & _
                                     fecha.Month(), _
                                     Fo, _
                                     Brushes.Black, _
                                     Laux + 10, posY)
                    Case 2 'MARTES
                        fecha = DateAdd(DateInterval.Day, 1, fecha)
                        g.DrawString("Martes " & fecha.Day() & " /" & _
                                     fecha.Month(), _
                                     Fo, _
                                     Brushes.Black, _
                                     Laux + 10, posY)
                    Case 3 'MIERCOLES
                        fecha = DateAdd(DateInterval.Day, 1, fecha)
                        g.DrawString("Miércoles " & fecha.Day() & " /" & _
                                     fecha.Month(), _
                                     Fo, _
                                     Brushes.Black, _
                                     Laux + 10, posY)
                    Case 4 'JUEVES
                        fecha = DateAdd(DateInterval.Day, 1, fecha)
                        g.DrawString("Jueves " & fecha.Day() & " /" & _
                                     fecha.Month(), _
                                     Fo, _
                                     Brushes.Black, _
                                     Laux + 10, posY)
                    Case 5 'VIERNES
                        fecha = DateAdd(DateInterval.Day, 1, fecha)
                        g.DrawString("Viernes " & fecha.Day() & " /" & _
                                     fecha.Month(), _
                                     Fo, _
                                     Brushes.Black, _
                                     Laux + 10, posY)
                End Select
            Next
        ElseIf rbDia.Checked Or rbPersonas.Checked Then
            ' The date is right-aligned by subtracting its measured width, truncated to an
            ' integer, from BtnCerrar.Left, so the text ends where the button begins.
            TextoF = FormateaFecha(fecha)
            Ic = g.MeasureString(TextoF, Fo)
            Desfase = Ic.Width
            g.DrawString(TextoF, _
                         Fo, _
                         Brushes.Black, _
                         BtnCerrar.Left - Desfase, posY)
        End If
        ' The doctor name is drawn in every mode, including search mode.
        g.DrawString(NombreMedico, _
                     Fo, _
                     Brushes.Black, 10, posY)
        Fo.Dispose()
        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Every change resets the scroll to the top. When the option becomes checked, the search tag
    ''' is cleared so Paint stops showing the banner. The form then widens to 900 and a single
    ''' column gets the whole panel width except the hours column.
    ''' </summary>
    Private Sub rbPersonas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPersonas.CheckedChanged
        If NoEjecutar Then Exit Sub
        PanContenedor.Top = 40
        If rbPersonas.Checked Then
            TexBuscarCitas.Tag = Nothing
            NoEjecutar = True
            Me.Height = MDI.ClientRectangle.Height - 4
            Me.Width = 900
            Application.DoEvents()
            anchoDia = PanContenedor.Width - anchoHoras
            NoEjecutar = False
            Me.Invalidate()
            PanContenedor.Invalidate()
            CargarCitasYfestivos()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form at once when drSetup was never loaded. NoEjecutar is cleared before the
    ''' radio button and calendar selection change, so handlers raised by those assignments are not
    ''' stopped by the flag.
    ''' </summary>
    Private Sub FrmCalendar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IsNothing(drSetup) Then
            Me.Close()
            Exit Sub
        End If
        'LISTAMOS LAS CITAS
        NoEjecutar = False
        rbDia.Checked = True
        MonthCalendar1.SelectionStart = FechaSel

    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        CargarCitasDiaParaImprimir()
    End Sub

    Private Sub BtnCerrar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCerrar.Paint

    End Sub

    ''' <summary>
    ''' Estimates an earlier start time from the screen. It captures a 20x200 strip whose vertical
    ''' centre is the cursor row, then walks column 0 upward from that row while each pixel is
    ''' either PixelColorOriginal or black. The number of matching rows becomes minutes at 3 px per
    ''' minute, which is then rounded down to a multiple of 5 and subtracted from HoraI.
    ''' </summary>
    Private Function ObtenerHoraInicialPixelesUP(ByVal HoraI As String, _
                                                 ByVal PixelColorOriginal As Color) As String
        Dim CaptureMe As Bitmap
        Dim g As Graphics
        Dim f, Mitad As Integer
        Dim p As Point
        Dim u As Short

        Dim dimension As New Rectangle(0, 0, 20, 200)
        'HACER CAPTURA DEL SITIO ADECUADO PARA PODER LEER A 100 PIXELS EN CADA DIRECCION
        CaptureMe = New Bitmap(dimension.Width, dimension.Height, Imaging.PixelFormat.Format64bppPArgb)
        g = Graphics.FromImage(CaptureMe)
        p = New Point(Cursor.Position.X, Cursor.Position.Y - 100)
        g.CopyFromScreen(p, _
        Point.Empty, _
        dimension.Size)

        ' Row 100 of the capture is the cursor row, because the capture starts 100 px above the
        ' cursor.
        Mitad = CaptureMe.Height / 2
        Dim co As Color
        u = 0
        ' The count includes the starting row; if no pixel breaks the run, u ends at 101.
        For f = Mitad To 0 Step -1
            co = CaptureMe.GetPixel(0, f)
            If co.ToArgb <> PixelColorOriginal.ToArgb Then
                If co.ToArgb <> Color.Black.ToArgb Then
                    Exit For
                End If
            End If
            u = u + 1
        Next
        g.Dispose()
        CaptureMe.Dispose()
        ' Assigning the Double result of u / 3 to an Integer rounds it. For example, u = 47 gives
        ' 16, Int(16 / 5) * 5 gives 15, and "10:30" becomes "10:15".
        f = u / 3
        'EL NUMERO DE MINUTOS ATRAS
        f = Int(f / 5) * 5
        ' When fewer than 5 minutes are found, HoraI is returned as passed. Otherwise it must
        ' parse with CDate, and the result is reformatted as HH:mm.
        If f = 0 Then
            Return HoraI
        End If
        Return Format(DateAdd(DateInterval.Minute, 0 - f, CDate(HoraI)), "HH:mm")

    End Function

    Private Sub BtnColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColorFondo.Click
    End Sub


    ''' <summary>
    ''' Enter starts the search through the button, so the keyboard and the mouse follow the same
    ''' path.
    ''' </summary>
    Private Sub TexCitas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscarCitas.KeyDown
        If e.KeyCode = 13 Then
            e.Handled = True
            BtnBuscarCitas.PerformClick()
        End If
    End Sub

    Private Sub TexCitas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscarCitas.KeyPress
        ' Swallows the carriage-return character that follows the Enter KeyDown handled above.
        If Asc(e.KeyChar) = 13 Then e.Handled = True
    End Sub

    Private Sub TexCitas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscarCitas.TextChanged
    End Sub

    ''' <summary>
    ''' Switches to search mode. The form is resized to width 600 using the same NoEjecutar/DoEvents
    ''' sequence as the people view, and the "buscando" tag is set before reloading so the header
    ''' shows the search banner.
    ''' </summary>
    Private Sub BtnBuscarCitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCitas.Click
        Dim patron As String
        patron = " "
        Dim frase() As String
        frase = Split(TexBuscarCitas.Text, patron)
        'DEPENDIENDO DE SI PONES DOS PATRONES UNO SEPARADO DEL OTRO HACE UN CAMPO MAS DE VACIO
        If frase.Length > 0 Then
            'recuperamos el ancho original
            NoEjecutar = True
            Me.Height = MDI.ClientRectangle.Height - 4
            Me.Width = 600
            Application.DoEvents()
            anchoDia = PanContenedor.Width - anchoHoras
            NoEjecutar = False
            Me.Invalidate()
            PanContenedor.Invalidate()
            'LISTAMOS LAS CITAS
            PanContenedor.Top = 40
            TexBuscarCitas.Tag = "buscando"
            CargarCitasYfestivos()

        End If

    End Sub

    ''' <summary>
    ''' Opens the state picker upward: its left edge sits 4 px left of LabLLego and its bottom edge
    ''' sits 4 px below the label's bottom.
    ''' </summary>
    Private Sub LabColorLed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabLLego.Click
        Me.PanLLego.Left = LabLLego.Left - 4
        PanLLego.Top = LabLLego.Top + LabLLego.Height + 4 - PanLLego.Height
        Me.PanLLego.Show()
        PanLLego.BringToFront()

    End Sub

    Private Sub DGVmes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVmes.CellContentClick

    End Sub

    ''' <summary>
    ''' Moves the calendar selection to the double-clicked row's "fecha" cell. Beeps and does
    ''' nothing when the grid has no current row.
    ''' </summary>
    Private Sub DGVmes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVmes.CellDoubleClick
        'SI ESTE DATAGRID ES DEL MES Y LE HACES ALT, CALCULAS LAS CITAS DEL DIA QUE SE SELECCIONE
        If IsNothing(DGVmes.CurrentRow) Then
            Beep()
            Exit Sub
        End If
        MonthCalendar1.SelectionStart = CDate(DGVmes.CurrentRow.Cells("fecha").Value)

    End Sub

    ''' <summary>
    ''' One handler serves all eight picker labels. Each label's text must start with its state
    ''' number within the first two characters, as in the "2 - EN CONSULTA" form produced by
    ''' YaLlegoFrase.
    ''' </summary>
    Private Sub LabSelLLego0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabSelLLego0.Click, LabSelLLego1.Click, LabSelLLego2.Click, LabSelLLego3.Click, LabSelLLego4.Click, LabSelLLego5.Click, LabSelLLego6.Click, LabSelLLego7.Click
        'SELECCIONAR EL ESTADO DE LA PERSONSA SI LLEGO, SI VA 
        Dim laux As Label
        Dim d As ClaseEstadoDeCita
        laux = CType(sender, Label)
        'OBTENGO LA FASE EN QUE ESTAMOS ANTES
        Dim ID_fase As Integer
        ' pasarAestadoNumero stores this number without a range check, so a number above 6 shows
        ' "NO DEFINIDO" in Gainsboro. A later ClaseEstadoDeCita built from this Tag would then
        ' reset it to 0.
        ID_fase = CInt(Mid(laux.Text, 1, 2))
        '1 - LA INICIALIZO CON EL VALOR CREADO ANTES EN EL FORM_LOAD REFERENTE
        ' ALA PREGUNTAK ESTA LLEGADA
        d = New ClaseEstadoDeCita(LabLLego.Tag)
        '2-PASO EL NUMERO QUE ES EL INDICE DEL ITEM QUE HE SELECCIONADO
        d.pasarAestadoNumero(ID_fase)
        '3- PASAMOS LOS VALORES DE ESTE OBJETO AL LABEL LABLLEGO
        LabLLego.Tag = d.YaLlegoValor
        ' The Tag keeps the numeric state for the next selection, while the colour and text are
        ' derived from the same object so that all three agree.
        LabLLego.BackColor = d.YaLlegoColor()
        LabLLego.Text = d.YaLlegoFrase
        PanLLego.Visible = False
    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanLLego.Click
        PanLLego.Visible = False
    End Sub

    Private Sub TexNotasDia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexNotasDia.LostFocus
        ' The note is saved only when a text change has happened since the flag was raised.
        If HayCambiosNota Then
            SalvarNota()
        End If
    End Sub

    Private Sub TexNotasDia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexNotasDia.TextChanged
        ' Any edit, typed or assigned from code, marks the note as changed.
        HayCambiosNota = True
    End Sub

    ''' <summary>
    ''' Holds one appointment arrival state, from 0 (not arrived) to 6 (absent without notice), and
    ''' maps it to a display phrase and a colour.
    ''' </summary>
    Private Class ClaseEstadoDeCita
        'ALMACENAR EL ESTADO ACTUAL DE LA PERSONA
        'SI YA LLEGO - DEVOLVER EL LABELCOLORLLEGO
        Private _llego As Integer
        ''' <summary>
        ''' Highest valid state; PasarProximoEstado wraps past it, and the constructor maps larger
        ''' values to 0.
        ''' </summary>
        Private Const _Limite As Integer = 6
        ''' <summary>
        ''' A non-numeric value, including an empty Tag, becomes 0, and so does a number above 6. A
        ''' negative number is kept, and CInt rounds a fractional value such as 2.6 to 3.
        ''' </summary>
        Public Sub New(ByVal llego As Object)
            If IsNumeric(llego) Then
                _llego = CInt(llego)
                If _llego > _Limite Then
                    _llego = 0
                End If
            Else
                _llego = 0
            End If
        End Sub

        ReadOnly Property YaLlegoValor() As Integer
            Get
                Return _llego
            End Get
        End Property

        ''' <summary>
        ''' Formats the stored state as "&lt;number&gt; - &lt;phrase&gt;", for example "4 -
        ''' TERMINADO".
        ''' </summary>
        Public Function YaLlegoFrase() As String
            Select Case _llego
                Case 0
                    Return _llego.ToString & " - NO HA LLEGADO AUN"
                Case 1
                    Return _llego.ToString & " - EN SALA DE ESPERA"
                Case 2
                    Return _llego.ToString & " - EN CONSULTA"
                Case 3
                    Return _llego.ToString & " - PENDIENTE DE COBRO"
                Case 4
                    Return _llego.ToString & " - TERMINADO"
                Case 5
                    Return _llego.ToString & " - AUSENTE CON AVISO"
                Case 6
                    Return _llego.ToString & " - AUSENTE SIN AVISO"
                Case Else
                    Return _llego.ToString & " - NO DEFINIDO"
            End Select
        End Function
        ''' <summary>
        ''' Same mapping as the parameterless overload, but for any state number passed in rather
        ''' than the stored one.
        ''' </summary>
        Public Function YaLlegoFrase(ByVal fase As Integer) As String
            Select Case fase
                Case 0
                    Return fase.ToString & " - NO HA LLEGADO AUN"
                Case 1
                    Return fase.ToString & " - EN SALA DE ESPERA"
                Case 2
                    Return fase.ToString & " - EN CONSULTA"
                Case 3
                    Return fase.ToString & " - PENDIENTE DE COBRO"
                Case 4
                    Return fase.ToString & " - TERMINADO"
                Case 5
                    Return fase.ToString & " - AUSENTE CON AVISO"
                Case 6
                    Return fase.ToString & " - AUSENTE SIN AVISO"
                Case Else
                    Return fase.ToString & " - NO DEFINIDO"
            End Select
        End Function
        ''' <summary>
        ''' State 0 and any unknown state share Gainsboro, so an out-of-range value looks like "not
        ''' arrived yet".
        ''' </summary>
        Public Function YaLlegoColor(ByVal fase As Integer) As Color
            Select Case fase
                Case 0
                    Return Color.Gainsboro
                Case 1
                    Return Color.Yellow
                Case 2
                    Return Color.LightBlue
                Case 3
                    Return Color.Red
                Case 4
                    Return Color.Lime
                Case 5
                    Return Color.Orange
                Case 6
                    Return Color.Violet
            Case Else
                    Return Color.Gainsboro
            End Select
        End Function
        ''' <summary>
        ''' Same colour mapping as the overload above, applied to the stored state.
        ''' </summary>
        Public Function YaLlegoColor() As Color
            Select Case _llego
                Case 0
                    Return Color.Gainsboro
                Case 1
                    Return Color.Yellow
                Case 2
                    Return Color.LightBlue
                Case 3
                    Return Color.Red
                Case 4
                    Return Color.Lime
                Case 5
                    Return Color.Orange
                Case 6
                    Return Color.Violet
            Case Else
                    Return Color.Gainsboro
            End Select
        End Function

        ''' <summary>
        ''' Cycles through the states: 5 becomes 6, and 6 wraps to 0.
        ''' </summary>
        Public Sub PasarProximoEstado()
            _llego = _llego + 1
            If _llego > _Limite Then
                _llego = 0
            End If

        End Sub

        Public Sub pasarAestadoNumero(ByVal valor As Integer)
            'DEBE SER UN VALOR DE 0 A 6
            _llego = valor
        End Sub
    End Class

    ''' <summary>
    ''' One handler serves both scroll buttons, and each button's Tag holds its signed pixel step.
    ''' The panel top never goes above 40. When a step would lift the panel's bottom above the
    ''' client area's bottom, the panel snaps so its bottom sits 10 px above it. For example, with
    ''' client height 600, panel height 1000, Top -380 and a step of -50, the bottom would be at
    ''' 570, so Top becomes -410.
    ''' </summary>
    Private Sub BtnDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDn.Click, BtnUp.Click
        Dim bt As Button
        bt = CType(sender, Button)
        'SOLO SI EL MYTAG DEL OBJETO LO PERMITE
        'LimitDn 
        If PanContenedor.Top + bt.Tag > 40 Then
            PanContenedor.Top = 40
        ElseIf PanContenedor.Top + PanContenedor.Height + bt.Tag < Me.ClientRectangle.Height Then
            PanContenedor.Top = Me.ClientRectangle.Height - PanContenedor.Height - 10
        Else
            PanContenedor.Top = PanContenedor.Top + bt.Tag
        End If
    End Sub

#Region "MOVIL"
    Private Sub TexMovil_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexMovil.KeyUp
        'CUANDO PULSE INTRO SE SALTA AL SIGUIENTE CAMPO CON EL FOCO SET
        If e.KeyCode = 13 Then
            TexTelefono.Focus()
        End If
    End Sub

    Private Sub TexMovil_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMovil.TextChanged
        ' The send button is re-enabled only when the text is exactly 9 characters and IsNumeric
        ' accepts it.
        BtnSMS.Enabled = False
        If TexMovil.Text.Length = 9 Then
            If IsNumeric(TexMovil.Text) Then
                BtnSMS.Enabled = True
            End If
        End If

    End Sub

#End Region

#Region "SMS"

    ''' <summary>
    ''' Builds one reminder row per named appointment on the selected day for the current doctor and
    ''' agenda. The date goes in as an Access #...# literal built by fechaUSA. If the query fails,
    ''' the connection is closed and an error message is shown.
    ''' </summary>
    Private Sub BtnSMStodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSMStodos.Click
        'COGEMOS LOS MOVILES DE LAS CITAS PARA EL DIA SELECCIONADO
        Dim com As New OleDb.OleDbCommand
        Dim Cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim dr As OleDb.OleDbDataReader
        Dim f As Integer
        Dim cita As FrmSMSmensarioEnvioMasivo
        com.CommandText = "SELECT * FROM Agenda_citacion WHERE fecha=#" & _
                                     fechaUSA(MonthCalendar1.SelectionStart) & "# AND C_Medico=" & C_Medico & " AND C_Agenda=" & C_Agenda
        com.Connection = Cn
        Cn.Open()
        Try
            dr = com.ExecuteReader
        Catch ex As Exception
            Cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        'RUTINA PARA COGER LAS CITAS CUYAS FRASES ESTAN EN LA CONFIGURACION
        Dim fraseInicial As String
        Dim fraseFinal As String
        Dim mesSig As String
        Dim FechaSig As Date
        Dim FechaProximaCita As String
        Dim fechaFormateada As String


        ' Both phrases come from configuration, with these literals as defaults when the keys are
        ' absent.
        fraseInicial = pConfiguracion.VerticalClave("SMS FRASE INICIAL RECORDATORIO CITA", "Recuerde cita el ")
        fraseFinal = pConfiguracion.VerticalClave("SMS FRASE FINAL RECORDATORIO CITA", ". Por favor acudir 15 minutos antes.")

        'LIMPIAMOS EL DATAGRID
        DGVsms.Rows.Clear()
        ' f is both the count of rows added and the index of the next grid row, because
        ' appointments with an empty name are skipped. Concatenating with "" turns a DBNull field
        ' into an empty string.
        f = 0
        Do Until Not dr.Read
            If "" & dr("nombre") <> "" Then
                DGVsms.Rows.Add()
                DGVsms.Rows(f).Cells("nombreSMS").Value = "" & dr("nombre")
                DGVsms.Rows(f).Cells("movilSMS").Value = "" & dr("movil")

                FechaSig = dr("fecha")
                ' Weekday and month names follow the current culture's formatting.
                fechaFormateada = Format(FechaSig, "dddd") & ", " & Format(FechaSig, "dd") & " de " & Format(FechaSig, "MMMM")
                mesSig = ""
                ' mesSig is always empty here, so the message starts with a space that Trim
                ' removes. The result reads like "Recuerde cita el <weekday>, <dd> de <month> a
                ' las <horaI> . Por favor acudir 15 minutos antes."
                FechaProximaCita = mesSig & " " & fraseInicial & " " & fechaFormateada & " a las " & dr("horaI") & " " & fraseFinal
                FechaProximaCita = FechaProximaCita.Trim
                DGVsms.Rows(f).Cells("mensajeSMS").Value = FechaProximaCita

                f = f + 1
            End If
        Loop
        dr.Close()
        Cn.Close()
        ' Without any named appointment no bulk form is opened.
        If f = 0 Then
            MsgBox("No hay pacientes en la fecha seleccionada", MsgBoxStyle.Critical)
            Exit Sub
        End If
        cita = New FrmSMSmensarioEnvioMasivo
        ' The bulk form receives this form's own grid, not a copy built here.
        cita.DGVin = DGVsms
        cita.Show()
    End Sub

    Private Sub BtnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSMS.Click
        'RUTINA PARA COGER LAS CITAS CUYAS FRASES ESTAN EN LA CONFIGURACION
        Dim fraseInicial As String
        Dim fraseFinal As String

        ' Rejects an empty number or one shorter than 9 characters before the dialog is created.
        If "" & TexMovil.Text = "" Or TexMovil.Text.Length < 9 Then
            Beep()
            MsgBox("En número de móvil tiene que tener 9 dígitos", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim sms As New FrmSMSmensario
        sms.Movil = "" & TexMovil.Text
        If sms.VerificaMovil() Then
            'COGEMOS LA FRASE
            fraseInicial = pConfiguracion.VerticalClave("SMS FRASE INICIAL RECORDATORIO CITA", "Recuerde: cita el ")
            fraseFinal = pConfiguracion.VerticalClave("SMS FRASE FINAL RECORDATORIO CITA", ". Por favor acudir 15 minutos antes.")
            sms.Mensaje = fraseInicial & " " & LabFechaCita.Text & " a las " & LabHoraI.Text & " " & fraseFinal
            sms.ShowDialog()
            ' Only a confirmed send increments the counter of the appointment whose id is held in
            ' PanCitar.Tag. The button then shows the stored total, for example "(3)".
            If sms.EnvioOK Then
                'UPDATE
                Dim com As New OleDb.OleDbCommand("UPDATE agenda_citacion SET sms = sms + 1 WHERE idcita=?", pConexion)
                com.Parameters.AddWithValue("@idcita", CLng(PanCitar.Tag))
                Dim f As Integer
                f = com.ExecuteScalar
                BtnSMS.Text = "(" & ObtenerNumeroSMSenviados(CLng(PanCitar.Tag)) & ")"
            End If
            sms.Dispose()
        Else
            sms.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns the stored sms count for one appointment. A missing row makes ExecuteScalar return
    ''' Nothing, which converts to 0. A NULL column throws on conversion to Integer, so the catch
    ''' sets the column to 0 and returns 0, ignoring any failure of that update.
    ''' </summary>
    Public Function ObtenerNumeroSMSenviados(ByVal ID_CITA As Long) As Long
        Dim com As New OleDb.OleDbCommand("SELECT sms FROM agenda_citacion WHERE idcita=" & ID_CITA, pConexion)
        Dim f As Integer

        Try
            f = com.ExecuteScalar
            Return CLng(f)
        Catch ex As Exception
            com = New OleDb.OleDbCommand("UPDATE agenda_citacion SET sms=0 WHERE idcita=" & ID_CITA, pConexion)
            Try
                com.ExecuteNonQuery()
            Catch ey As Exception
            End Try
            Return 0
        End Try
    End Function


#End Region

End Class
