' Handles the agenda grid's cancel, copy, cut and paste of appointments, the choice of sub-agenda,
' and a list of free capacity for the coming days. Copy and cut fill the shared ppAgenda holder
' from the current DGV row. Paste writes that holder into whichever row is current, saves it with
' SalvarCita and, after a cut, empties the holder. Cancel and cut delete the appointment from the
' database and then blank the grid row plus the following rows whose paciente contains "''", so an
' appointment's continuation rows go with it. CalculaOcupacion20dias fills LisDisponibles from
' V_OCUPACION, and clicking a line there parses its date back into _vFechaSel and reloads that
' day's appointments.
Imports System.Data.OleDb

Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

#Region "declaraciones"

#End Region

#Region "coloreaCeldas"

#End Region

#Region "procedimientos"

    ''' <summary>
    ''' Resets a grid row to the empty-slot state: zero ids, empty texts, transparent icons in
    ''' borrar, llego and ColorLedBtn, ColorLedBtn.Tag 0 and white backgrounds. Only the grid
    ''' changes, so callers delete from the database first. With Ysusesivas the scan starts after
    ''' DGV's current cell, not after Fila, so Fila is expected to be the current row, as both
    ''' callers pass it. The first following row without "''" ends the method.
    ''' </summary>
    Private Sub _BorrarCitaDBG(ByVal Fila As DataGridViewRow, ByVal Ysusesivas As Boolean)
        Fila.Cells("cp").Value = 0
        Fila.Cells("paciente").Value = ""
        Fila.Cells("motivoC").Value = ""
        Fila.Cells("idCita").Value = 0
        Fila.Cells("estadoFinal").Value = ""
        Fila.Cells("telefono").Value = ""
        Fila.Cells("movil").Value = ""
        Fila.Cells("tipoConsulta").Value = ""
        Fila.Cells("aseguradora").Value = ""
        Fila.Cells("notas").Value = ""
        Fila.Cells("borrar").Value = My.Resources.Transparente16x16
        Fila.Cells("llego").Value = My.Resources.Transparente16x16
        Fila.Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
        Fila.Cells("ColorLedBtn").Tag = 0
        Fila.Cells("paciente").Style.BackColor = Color.White
        Fila.Cells("motivoC").Style.BackColor = Color.White
        Fila.Cells("llego").Style.BackColor = Color.White
        Fila.Cells("borrar").Style.BackColor = Color.White
        Fila.Cells("ColorLedBtn").Style.BackColor = Color.White
        If Ysusesivas Then
            Dim y As UInt16
            For y = DGV.CurrentCellAddress.Y + 1 To DGV.Rows.Count - 1
                ' Only the presence of two apostrophes is tested, so "''" alone and a longer name
                ' containing them both count as continuations.
                If InStr(DGV.Rows(y).Cells("paciente").Value, "''") > 0 Then
                    Fila = DGV.Rows(y)
                    Fila.Cells("cp").Value = 0
                    Fila.Cells("paciente").Value = ""
                    Fila.Cells("motivoC").Value = ""
                    Fila.Cells("idCita").Value = 0
                    Fila.Cells("estadoFinal").Value = ""
                    Fila.Cells("telefono").Value = ""
                    Fila.Cells("movil").Value = ""
                    Fila.Cells("tipoConsulta").Value = ""
                    Fila.Cells("aseguradora").Value = ""
                    Fila.Cells("notas").Value = ""
                    Fila.Cells("borrar").Value = My.Resources.Transparente16x16
                    Fila.Cells("llego").Value = My.Resources.Transparente16x16
                    Fila.Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
                    Fila.Cells("ColorLedBtn").Tag = 0
                    Fila.Cells("paciente").Style.BackColor = Color.White
                    Fila.Cells("motivoC").Style.BackColor = Color.White
                    Fila.Cells("llego").Style.BackColor = Color.White
                    Fila.Cells("borrar").Style.BackColor = Color.White
                    Fila.Cells("ColorLedBtn").Style.BackColor = Color.White
                Else
                    Exit Sub
                End If
            Next y
        End If
    End Sub
    ''' <summary>
    ''' Both branches show the same question and differ only in the comma spacing. Answering No
    ''' leaves the grid and database untouched. Unlike the cut, this handler does not recompute
    ''' occupancy afterwards.
    ''' </summary>
    Private Sub MenAnularCita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenAnularCita.Click
        If DGV.CurrentRow.Cells("EstadoFinal").Value <> "NOTA" Then
            If MsgBox(My.Resources.Idioma.BorrarLaCita & ": " & DGV.CurrentRow.Cells("paciente").Value & vbCrLf & ", " & DGV.CurrentRow.Cells("hora").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else    ' es una nota
            If MsgBox(My.Resources.Idioma.BorrarLaCita & ": " & DGV.CurrentRow.Cells("paciente").Value & vbCrLf & "," & DGV.CurrentRow.Cells("hora").Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        MVcursor(Me, Cursors.WaitCursor)
        ' The text log is written before anything is deleted, so it records the row's values as
        ' they stood, tagged "- " and filed under the doctor's name joined to the sub-agenda text.
        SalvarCitaTXT("- ", DGV.CurrentRow, NombreMedico & "." & LisSubAgendas.Text)
        _BorrarCitaBaseDatos(DGV.CurrentRow)
        Dim y As Integer
        ' Rows whose paciente contains "''" count as continuations of this appointment
        ' here, and the loop stops at the first row that is not one.
        For y = DGV.CurrentCellAddress.Y + 1 To DGV.Rows.Count - 1
            If InStr(DGV.Rows(y).Cells("paciente").Value, "''") > 0 Then
                _BorrarCitaBaseDatos(DGV.Rows(y))
            Else
                Exit For
            End If
        Next y
        ' Blanking must come after the database loop, because that loop reads paciente to find
        ' continuation rows. Blanking first would stop it at the first follower, leaving their
        ' database entries in place.
        _BorrarCitaDBG(DGV.CurrentRow, True)   ' borra la actual y las siguientes si tienen "''"
        MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Captures the current row into ppAgenda and marks Accion "copiar". Paste then leaves the
    ''' holder intact, so one copy can be pasted into several slots.
    ''' </summary>
    Private Sub CopiarCita(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenCopiarCita.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Fila As Integer = DGV.CurrentCell.RowIndex + 1
        ppAgenda.cp = DGV.CurrentRow.Cells("cp").Value
        ppAgenda.Id_documento = DGV.CurrentRow.Cells("Id_documento").Value
        ppAgenda.Paciente = DGV.CurrentRow.Cells("paciente").Value
        ppAgenda.MotivoC = DGV.CurrentRow.Cells("MotivoC").Value
        ppAgenda.Accion = "copiar"
        ' A non-numeric IDcita, such as an empty slot's text, is stored as 0.
        If IsNumeric(DGV.CurrentRow.Cells("IDcita").Value) Then
            ppAgenda.IDcita = DGV.CurrentRow.Cells("IDcita").Value
        Else
            ppAgenda.IDcita = 0
        End If
        ' Fecha and Hora are captured, but paste does not write them back, so a pasted appointment
        ' takes the date and hour of the row it lands on.
        ppAgenda.Fecha = _vFechaSel.ToShortDateString
        ppAgenda.Hora = DGV.CurrentRow.Cells("hora").Value
        ppAgenda.Notas = DGV.CurrentRow.Cells("notas").Value
        ppAgenda.Telefono = DGV.CurrentRow.Cells("telefono").Value
        ppAgenda.Movil = DGV.CurrentRow.Cells("movil").Value
        ppAgenda.EstadoFinal = DGV.CurrentRow.Cells("EstadoFinal").Value

        ' A DBNull tag is replaced by 0 in the grid itself, so ColorLed is 0, which paste shows as
        ' a pink LED or, for a NOTA, as transparent.
        If IsDBNull(DGV.CurrentRow.Cells("ColorLedBtn").Tag) Then DGV.CurrentRow.Cells("ColorLedBtn").Tag = 0
        ppAgenda.ColorLed = DGV.CurrentRow.Cells("ColorLedBtn").Tag
        ppAgenda.TipoConsulta = DGV.CurrentRow.Cells("tipoConsulta").Value
        ppAgenda.ASeguradora = DGV.CurrentRow.Cells("aseguradora").Value
        MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Serves both paste menu items. Every appointment field of the current row is overwritten from
    ''' ppAgenda except hora, which moves the appointment to that row's time. Only this single row
    ''' is written; continuation rows removed by a cut are not recreated.
    ''' </summary>
    Private Sub PegarCita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenPegarCita.Click, MenPegarCitaUno.Click
        MVcursor(Me, Cursors.WaitCursor)
        DGV.CurrentRow.Cells("cp").Value = ppAgenda.cp
        DGV.CurrentRow.Cells("paciente").Value = ppAgenda.Paciente
        DGV.CurrentRow.Cells("MotivoC").Value = ppAgenda.MotivoC
        DGV.CurrentRow.Cells("idCita").Value = 0
        DGV.CurrentRow.Cells("id_documento").Value = 0 ' el que guarda SalvarCita; vacía, copiarla o cortarla fallaba
        DGV.CurrentRow.Cells("notas").Value = ppAgenda.Notas
        DGV.CurrentRow.Cells("telefono").Value = ppAgenda.Telefono
        DGV.CurrentRow.Cells("movil").Value = ppAgenda.Movil
        DGV.CurrentRow.Cells("EstadoFinal").Value = ppAgenda.EstadoFinal
        DGV.CurrentRow.Cells("ColorLedBtn").Tag = ppAgenda.ColorLed
        DGV.CurrentRow.Cells("tipoConsulta").Value = ppAgenda.TipoConsulta
        DGV.CurrentRow.Cells("aseguradora").Value = ppAgenda.ASeguradora
        SalvarCita(DGV.CurrentRow)
        ' The LED image is chosen from the pasted tag after saving. Tags 1 to 8 map to the
        ' coloured LEDs (for example 3 gives Led16azulFuerte). Any other value, including 0, shows
        ' transparent for a NOTA row and pink otherwise.
        Select Case DGV.CurrentRow.Cells("ColorLedBtn").Tag
            Case 1
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16amarillo
            Case 2
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16azul
            Case 3
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16azulFuerte
            Case 4
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16gris
            Case 5
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16naranja
            Case 6
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16rojo
            Case 7
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16verde
            Case 8
                DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16violeta
            Case Else
                If DGV.CurrentRow.Cells("EstadoFinal").Value = "NOTA" Then
                    DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
                Else
                    DGV.CurrentRow.Cells("ColorLedBtn").Value = My.Resources.Led16rosa
                End If

        End Select
        ' After a cut, the holder is emptied and Accion cleared, so a second paste writes blanks
        ' rather than duplicating the moved appointment. After a copy it stays filled.
        If ppAgenda.Accion = "cortar" Then
            ppAgenda.cp = 0
            ppAgenda.Id_documento = 0
            ppAgenda.Paciente = ""
            ppAgenda.MotivoC = ""
            ppAgenda.IDcita = 0
            ppAgenda.Fecha = ""
            ppAgenda.Hora = ""
            ppAgenda.Notas = ""
            ppAgenda.Telefono = ""
            ppAgenda.Movil = ""
            ppAgenda.EstadoFinal = ""
            ppAgenda.ColorLed = 0
            ppAgenda.TipoConsulta = ""
            ppAgenda.ASeguradora = ""
            ppAgenda.Accion = ""
        End If
        MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Captures the row like a copy, but with Accion "cortar", and then removes the appointment at
    ''' once, without confirmation or a text log. Until it is pasted, its data exists only in
    ''' ppAgenda.
    ''' </summary>
    Private Sub MenCortarCita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenCortarCita.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Fila As Integer = DGV.CurrentCell.RowIndex + 1
        ppAgenda.cp = DGV.CurrentRow.Cells("cp").Value
        ppAgenda.Id_documento = DGV.CurrentRow.Cells("Id_documento").Value
        ppAgenda.Paciente = DGV.CurrentRow.Cells("paciente").Value
        ppAgenda.MotivoC = DGV.CurrentRow.Cells("MotivoC").Value
        ppAgenda.Accion = "cortar"
        ppAgenda.IDcita = DGV.CurrentRow.Cells("IDcita").Value
        ppAgenda.Fecha = _vFechaSel.ToShortDateString
        ppAgenda.Hora = DGV.CurrentRow.Cells("hora").Value
        ppAgenda.Notas = DGV.CurrentRow.Cells("notas").Value
        ppAgenda.Telefono = DGV.CurrentRow.Cells("telefono").Value
        ppAgenda.Movil = DGV.CurrentRow.Cells("movil").Value
        ppAgenda.EstadoFinal = DGV.CurrentRow.Cells("EstadoFinal").Value
        ppAgenda.TipoConsulta = DGV.CurrentRow.Cells("TipoConsulta").Value
        ppAgenda.ASeguradora = DGV.CurrentRow.Cells("aseguradora").Value
        ppAgenda.Id_documento = DGV.CurrentRow.Cells("Id_documento").Value
        ppAgenda.ColorLed = DGV.CurrentRow.Cells("ColorLedBtn").Tag

        ' The database is cleared before the grid, because the loop below identifies continuation
        ' rows by their grid paciente values.
        _BorrarCitaBaseDatos(DGV.CurrentRow)

        Dim y As UInt16
        ' As when cancelling, any paciente containing "''" counts as a continuation here, whatever
        ' its length.
        For y = DGV.CurrentCellAddress.Y + 1 To DGV.Rows.Count - 1
            If InStr(DGV.Rows(y).Cells("paciente").Value, "''") > 0 Then
                _BorrarCitaBaseDatos(DGV.Rows(y))
            Else
                Exit For
            End If
        Next y
        _BorrarCitaDBG(DGV.CurrentRow, True)   ' borra la actual y las siguientes si tienen "''"
        ' Occupancy colouring and the free-capacity list are rebuilt because the cut just freed
        ' slots. DGV.Invalidate then forces the repaint.
        CalculaOcupacionYcoloreaCeldas()
        CalculaOcupacion20dias()
        DGV.Invalidate()
        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub LisSubAgendas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisSubAgendas.Click
        SeleccionarAgenda()
    End Sub
    ''' <summary>
    ''' Sets C_Agenda from the selected item's key. Only if CargarSetupAgenda returns True are hours
    ''' rebuilt and appointments loaded. With no date chosen yet (Date.MinValue), BtnDiaHoy's click
    ''' handler picks today; otherwise the same date reloads for the new agenda. The window title is
    ''' updated in both outcomes.
    ''' </summary>
    Private Sub SeleccionarAgenda()
        C_Agenda = LisSubAgendas.SelectedItem.key
        If CargarSetupAgenda() Then
            CrearHorasYhashTable()
            If _vFechaSel = Date.MinValue Then
                BtnDiaHoy.PerformClick()
            Else
                Try
                    CargarCitas(_vFechaSel, C_Medico, C_Agenda)
                Catch ex As Exception
                    TrataError("selecciona agenda")
                End Try

            End If
        Else
            MsgBox(My.Resources.Idioma.Agenda & ": " & NombreMedico & " " & My.Resources.Idioma.NoDefinida)
        End If
        Me.Text = NombreMedico & ". " & My.Resources.Idioma.Agenda & ". " & LisSubAgendas.Text
    End Sub

    ''' <summary>
    ''' Reads V_OCUPACION for the current doctor and agenda. If Fill fails, the error is logged and
    ''' the method leaves before clearing LisDisponibles, so the old list stays; Finally still
    ''' closes the connection.
    ''' </summary>
    Private Sub CalculaOcupacion20dias()
        Dim i As Integer

        Dim t As New DataTable
        cn = New OleDbConnection(pCadenaConexion)
        da = New OleDbDataAdapter("SELECT * FROM V_OCUPACION WHERE C_Medico=" & C_Medico & " AND C_Agenda=" & C_Agenda, cn)
        cn.Open()
        Try
            da.Fill(t)
        Catch ex As Exception
            SalvarError(ex, "CalculaOcupacion20dias")
            Exit Sub
        Finally
            cn.Close()
        End Try
        ' Round-tripping Now through its short date string drops the time, so each DateAdd steps
        ' whole days from midnight.
        Dim FechaSel As Date = [DateAndTime].Now.ToShortDateString
        LisDisponibles.Items.Clear()
        ' The loop runs 21 times and adds a day before each use, so it covers tomorrow through 21
        ' days ahead; today is never listed.
        For i = 0 To 20
            FechaSel = DateAdd(DateInterval.Day, 1, FechaSel)
            Dim DiaNombre As String = Format(FechaSel, "dddd")
            Dim DiaCode As String = ""
            ' The day name comes from the current culture. Spanish, English and French names map
            ' to one letter and their skip flags. A name from any other language keeps an empty
            ' code and is never skipped.
            Select Case DiaNombre.ToLower
                Case "lunes", "monday", "lundi"
                    DiaCode = "L"
                    If SaltarLunes Then GoTo SeSaltaElDia
                Case "martes", "tuesday", "mardi"
                    DiaCode = "M"
                    If SaltarMartes Then GoTo SeSaltaElDia
                Case "miercoles", "miércoles", "wednesday", "mercredi"
                    DiaCode = "X"
                    If SaltarMiercoles Then GoTo SeSaltaElDia
                Case "jueves", "thursday", "jeudi"
                    DiaCode = "J"
                    If SaltarJueves Then GoTo SeSaltaElDia
                Case "viernes", "friday", "vendredi"
                    DiaCode = "V"
                    If SaltarViernes Then GoTo SeSaltaElDia
                Case "sabado", "sábado", "saturday", "samedi"
                    DiaCode = "S"
                    If SaltarSabados Then GoTo SeSaltaElDia
                Case "domingo", "sunday", "dimanche"
                    DiaCode = "D"
                    If SaltarDomingos Then GoTo SeSaltaElDia
            End Select
            Dim fechaTexto As String = Format(FechaSel, "dd/MM/yy")
            Dim j As Integer
            Dim Citas As Integer = 0
            If t.Rows.Count > 0 Then
                For j = 0 To t.Rows.Count - 1
                    ' The first view row on the same calendar day supplies the booked total. With
                    ' no such row, Citas stays 0 and the day shows 100%.
                    If DateDiff("d", t.Rows(j).Item("fecha"), FechaSel) = 0 Then
                        Citas = t.Rows(j).Item("total")
                        Exit For
                    End If
                Next j
            End If

            ' Integer percentage of free slots, left-padded to three characters so the columns
            ' line up. For example, HuecosTotales 24 and Citas 6 give (18*100)\24 = 75, shown as "
            ' 75%" after the date and day letter.
            Dim TextoLista As String = Trim(Str(((HuecosTotales - Citas) * 100) \ HuecosTotales))
            Select Case TextoLista.Length
                Case 1
                    TextoLista = "  " & TextoLista
                Case 2
                    TextoLista = " " & TextoLista
            End Select
            Dim linea As String = String.Format("{0} {1} {2}", fechaTexto, DiaCode, TextoLista & "%")
            LisDisponibles.Items.Add(linea)
' Skipped days jump here past the Add, so they produce no line, and the 21-day window shrinks
' rather than extending.
SeSaltaElDia:
        Next i
    End Sub
    ''' <summary>
    ''' Clicking with no line selected gives an empty text. ParseExact then throws, and the error
    ''' goes to TrataError without changing the loaded day.
    ''' </summary>
    Private Sub LisDisponibles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisDisponibles.Click
        Try
            ' Relies on each list line starting with the 8-character date. It is parsed with
            ' the same dd/MM/yy pattern used to build the line.
            _vFechaSel = Date.ParseExact(Mid(LisDisponibles.Text, 1, 8), "dd/MM/yy", Globalization.CultureInfo.CurrentCulture)
            CargarCitas(_vFechaSel, C_Medico, C_Agenda)
        Catch ex As Exception
            TrataError("lisDisponibles")
        End Try

    End Sub

    ''' <summary>
    ''' Reuses an open FrmAlmanaque child only when its C_Medico matches; the agenda is not
    ''' compared. Otherwise it opens a new one seeded with the selected date, doctor and sub-agenda
    ''' as an MDI child.
    ''' </summary>
    Private Sub BtnAlmanaque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAlmanaque.Click
        MVcursor(Me, Cursors.WaitCursor)
        For Each Frm As Form In MDI.MdiChildren
            If Frm.Name = "FrmAlmanaque" Then
                Dim mm As FrmAlmanaque = Frm
                If mm.C_Medico = C_Medico Then
                    Frm.BringToFront()
                    MVcursor(Me, Cursors.Default)
                    Exit Sub
                End If
            End If
        Next Frm
        Dim FrmAlmanaque As New FrmAlmanaque
        FrmAlmanaque.FechaSel = _vFechaSel
        FrmAlmanaque.C_Medico = C_Medico
        FrmAlmanaque.Medico = NombreMedico
        FrmAlmanaque.C_Agenda = C_Agenda
        FrmAlmanaque.Medico = NombreMedico
        FrmAlmanaque.Agenda = LisSubAgendas.Text
        FrmAlmanaque.MdiParent = MDI
        FrmAlmanaque.Show()
        MVcursor(Me, Cursors.Default)

    End Sub
    ''' <summary>
    ''' GotFocus fires for both mouse and keyboard entry, so the highlight appears either way.
    ''' </summary>
    Private Sub TexBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus
        TexBuscar.BackColor = Color.Yellow
    End Sub
#End Region
End Class
