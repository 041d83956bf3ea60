' Edits appointments in the day's agenda grid. Clicks on the delete, arrival and LED cells cancel
' an appointment, advance its numeric state (opening the billing dialog at state 3) or open the
' notes dialog, and a click on any other cell shows the patient's name and phones in a label.
' Typing a name ends in DGV_CellEndEdit, which normalises the text and hands the row to
' SalvarCita. SalvarCita splits out phone numbers, decides between an appointment and a one-word
' note, writes to the database, then calls SalvarCitaTXT and sends a UDP refresh order to other
' workstations. CalculaOcupacionYcoloreaCeldas recolours every row and sets the occupied and
' arrived counters, and setting the occupied label in turn recomputes the free-slot label. The
' value "''" in the patient cell marks a slot taken without a name; it counts as occupied, but the
' delete, arrival and LED clicks ignore it.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

    'Los valores que se emplean para buscar as citas guardadas
    'La fecha se carga en el load del formulario y se pasa a las funciones

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' El DataGridView de Mono lanza CellClick con cualquier botón: el derecho solo abre el menú (DGV_MouseDown).
        If Control.MouseButtons = MouseButtons.Right Then Exit Sub
        ' Dispatches by the clicked column's name. Delete and arrival clicks do nothing on
        ' read-only rows, and delete, arrival and LED clicks all do nothing for an empty patient
        ' or one containing the "''" placeholder.
        Dim f As ClasePaciente
        Select Case DGV.Columns(e.ColumnIndex).Name
            Case "borrar"
                If DGV.CurrentRow.ReadOnly Then Exit Sub
                ' InStr returns a position, so any non-zero result counts as True in the Or and
                ' the click is ignored.
                If Trim(DGV.CurrentRow.Cells("paciente").Value) = "" Or InStr(DGV.CurrentRow.Cells("paciente").Value, "''") Then
                    Exit Sub
                End If
                MenAnularCita_Click(sender, e)
            Case "llego"
                If DGV.CurrentRow.ReadOnly Then Exit Sub
                If DGV.CurrentRow.Cells("estadoFinal").Value = "NOTA" Then Exit Sub
                If Trim(DGV.CurrentRow.Cells("paciente").Value) = "" Or InStr(DGV.CurrentRow.Cells("paciente").Value, "''") Then
                    Exit Sub
                End If
                'cambiar variable de texto de estado a número
                Dim x As Double = Val(DGV.CurrentRow.Cells("llego").Tag)
                'En el estado 3, se factura y si se factura bien pasa al estado 4
                Select Case x
                    ' The arrival state is kept as text in the cell's Tag, and Val turns it into a
                    ' number. A tag without leading digits reads as 0, which is why note rows are
                    ' stopped above by their estadoFinal. States 0, 2 and 4 simply advance, 1
                    ' calls PP, and 3 advances only after billing succeeds.
                    Case 0
                        PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
                    Case 1
                        PP()
                    Case 2
                        PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
                    Case 3
                        ' f starts as a new patient object holding only the row's postal code. The
                        ' billing dialog receives that code, the appointment id and the doctor
                        ' through fields of its default instance, and pVentanaEnModal is raised
                        ' only while it is open.
                        f = New ClasePaciente
                        f.CP = DGV.CurrentRow.Cells("cp").Value
                        FrmFacturar.cp = f.CP
                        FrmFacturar.IDcita = DGV.CurrentRow.Cells("IDcita").Value
                        FrmFacturar.C_Medico = C_Medico
                        pVentanaEnModal = True
                        FrmFacturar.ShowDialog()
                        pVentanaEnModal = False
                        ' A DNI returned by the billing dialog is copied only when it has at least
                        ' 9 characters.
                        If FrmFacturar.DNI <> f.DNI Then
                            If FrmFacturar.DNI.Length >= 9 Then
                                f.DNI = FrmFacturar.DNI
                            End If
                        End If
                        ' The state advances only when the dialog reports SeleccionOK. An
                        ' exception while saving the state is shown in a message box, and the
                        ' billed panel is still displayed.
                        If FrmFacturar.SeleccionOK Then
                            Try
                                PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            PanFacturado.Show()
                        End If
                    Case 4
                        PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
                End Select
                ' Pumps pending messages so the grid repaints the new state before the handler
                ' returns.
                System.Windows.Forms.Application.DoEvents()
                System.Windows.Forms.Application.DoEvents()
            Case "ColorLedBtn"
                If DGV.CurrentRow.Cells("estadoFinal").Value = "NOTA" Then Exit Sub
                If Trim(DGV.CurrentRow.Cells("paciente").Value) = "" Or InStr(DGV.CurrentRow.Cells("paciente").Value, "''") Then
                    Exit Sub
                End If
                ' Clearing the default instance makes the next reference create a new notes form,
                ' so fields from a previous opening do not carry over.
                My.Forms.FrmAgendaNotas = Nothing
                ' A DBNull or non-numeric postal code is passed to the notes form as 0.
                If IsDBNull(DGV.CurrentRow.Cells("cp").Value) Then
                    FrmAgendaNotas.cp = 0
                Else
                    If IsNumeric(DGV.CurrentRow.Cells("cp").Value) = False Then
                        FrmAgendaNotas.cp = 0
                    Else
                        FrmAgendaNotas.cp = DGV.CurrentRow.Cells("cp").Value
                    End If
                End If
                FrmAgendaNotas.idCita = DGV.CurrentRow.Cells("idCita").Value
                FrmAgendaNotas.Agenda = NombreMedico
                FrmAgendaNotas.Fecha = FechaSeleccionada
                FrmAgendaNotas.Hora = DGV.CurrentRow.Cells("hora").Value
                pVentanaEnModal = True
                FrmAgendaNotas.ShowDialog()
                pVentanaEnModal = False
                ' The grid is refreshed after every closing of the dialog, whatever was done in
                ' it.
                RefrescarAgendaConTimer()
            Case Else
                ' Any other column only updates the patient label and buttons.
                MostrarDatosPaciente()
        End Select
    End Sub

    ''' <summary>
    ''' Fills LabPaciente with the name followed by phone and mobile when present. The next-patient,
    ''' patient and visits buttons are enabled only for a real appointment; notes, empty slots and
    ''' the placeholder disable them. Example: name "ANA RUIZ", empty phone and mobile 612345678
    ''' give "ANA RUIZ 612345678".
    ''' </summary>
    Private Sub MostrarDatosPaciente()
        LabPaciente.Text = ""
        If Not (Trim(DGV.CurrentRow.Cells("paciente").Value) = "") And InStr(DGV.CurrentRow.Cells("paciente").Value, "''") = 0 Then
            LabPaciente.Text = DGV.CurrentRow.Cells("paciente").Value
            ' Prefixing "" turns Nothing or DBNull into an empty string before the comparison.
            If "" & DGV.CurrentRow.Cells("telefono").Value <> "" Then LabPaciente.Text += " " & DGV.CurrentRow.Cells("telefono").Value
            If "" & DGV.CurrentRow.Cells("movil").Value <> "" Then LabPaciente.Text += " " & DGV.CurrentRow.Cells("movil").Value
            If DGV.CurrentRow.Cells("estadoFinal").Value = "NOTA" Then
                BtnProximoPaciente.Enabled = False
                ToolTip1.SetToolTip(BtnProximoPaciente, "")
                BtnPaciente.Enabled = False
                BtnVisitas.Enabled = False
            Else
                BtnProximoPaciente.Enabled = True
                ToolTip1.SetToolTip(BtnProximoPaciente, "Poner como próximo paciente: " & LabPaciente.Text)
                BtnPaciente.Enabled = True
                BtnVisitas.Enabled = True
            End If
        Else
            BtnProximoPaciente.Enabled = False
            BtnPaciente.Enabled = False
            BtnVisitas.Enabled = False
        End If
        ' The view-next-patient tooltip is rebuilt on every call from the MDI's current patient,
        ' whatever row was clicked.
        ToolTip1.SetToolTip(BtnVerPP, "Ver próximo paciente: " & MDI.mdiPaciente.Nombre)
        BtnPaciente.Invalidate()
    End Sub
    ''' <summary>
    ''' A Nothing value beeps and an empty name just exits; neither reaches the database.
    ''' </summary>
    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        If IsNothing(DGV.CurrentRow.Cells("paciente").Value) Then Beep() : Exit Sub
        DGV.CurrentRow.Cells("paciente").Value = DGV.CurrentRow.Cells("paciente").Value.ToString.Trim
        Select Case DGV.CurrentRow.Cells("paciente").Value.ToString.Length
            Case 0
                Exit Sub
            Case 1
                ' A single double quote is the shortcut for the "''" placeholder. Any other single
                ' character is kept and saved as typed.
                If InStr(DGV.CurrentRow.Cells("paciente").Value.ToString, """") Then DGV.CurrentRow.Cells("paciente").Value = DGV.CurrentRow.Cells("paciente").Value.ToString.Replace("""", "''")
            Case 2
                ' A two-character entry is accepted only if it already is the placeholder;
                ' otherwise the cell is cleared and nothing is saved.
                If DGV.CurrentRow.Cells("paciente").Value.ToString <> "''" Then
                    MsgBox("El nombre de un paciente debe tener mas de 3 letras." & "<" & DGV.CurrentRow.Cells("paciente").Value & ">", MsgBoxStyle.Critical)
                    DGV.CurrentRow.Cells("paciente").Value = ""
                    Exit Sub
                End If
            Case Else
                ' Longer names have both kinds of quote replaced by spaces, so a real name keeps
                ' no quote characters.
                DGV.CurrentRow.Cells("paciente").Value = DGV.CurrentRow.Cells("paciente").Value.ToString.Replace("'", " ")
                DGV.CurrentRow.Cells("paciente").Value = DGV.CurrentRow.Cells("paciente").Value.ToString.Replace("""", " ")
        End Select

        ' A non-numeric document id is reset to 0 before saving.
        If IsNumeric(DGV.CurrentRow.Cells("id_documento").Value) = False Then DGV.CurrentRow.Cells("id_documento").Value = 0
        SalvarCita(DGV.CurrentRow)
    End Sub
    ''' <summary>
    ''' Acts only when the patient cell is not blank. A single word is saved as a note (estadoFinal
    ''' "NOTA"), while two or more words or the placeholder are saved as an appointment (estadoFinal
    ''' "0").
    ''' </summary>
    Private Sub SalvarCita(ByVal ff As DataGridViewRow)
        Dim c_id_documento As String, C_CodigoPostal As Long
        Dim cajaNombre As String, Telf As String, TelfMov As String
        Dim OKconsulta As Boolean = True
        If Trim(ff.Cells("paciente").Value) <> "" Then
            'Evalua si hay paciente
            cajaNombre = ff.Cells("paciente").Value

            Dim sNombre() As String
            ' Splitting on single spaces keeps empty entries, so a double space counts as an extra
            ' word and shifts which words are scanned for phones.
            sNombre = Split(Trim(cajaNombre), " ")
            If cajaNombre = "''" Then
                OKconsulta = True
            Else
                Select Case sNombre.Length
                    Case 0 : OKconsulta = False
                    Case 1 : OKconsulta = False
                    Case 2 : OKconsulta = True 'esta ocupado
                    Case 3 : OKconsulta = True 'esta ocupado
                    Case Else : OKconsulta = True
                End Select
            End If
            If OKconsulta = True Then
                ff.Cells("estadoFinal").Value = "0"
            Else
                ff.Cells("estadoFinal").Value = "NOTA"
            End If

            Telf = ""
            TelfMov = ""
            Dim tag_tel As Integer

            ' The phone scan starts at the fourth word, so the first three are always name. The
            ' first 9-digit number starting with 6 becomes the mobile, and other 9-digit numbers
            ' join telefono, space separated. Example: "ANA RUIZ PEREZ 612345678 912345678
            ' 611111111" gives mobile 612345678 and telefono "912345678 611111111".
            If sNombre.Length > 3 Then
                For tag_tel = 3 To sNombre.Length - 1
                    If (IsNumeric(sNombre(tag_tel)) And sNombre(tag_tel).Length = 9) Then

                        If Mid(sNombre(tag_tel), 1, 1) = "6" Then
                            If TelfMov = "" Then
                                TelfMov = sNombre(tag_tel)
                            Else
                                Telf += " " & sNombre(tag_tel)
                                Telf = Trim(Telf)
                            End If
                        Else
                            Telf += " " & sNombre(tag_tel)
                            Telf = Trim(Telf)
                        End If
                    End If
                Next
            End If
            ' Only when a phone was found is the name rewritten in upper case from its first three
            ' words plus each later non-numeric word, dropping all numeric words, and are both
            ' phone cells overwritten. Otherwise the name keeps its case and the existing phone
            ' cells stay.
            If Telf <> "" Or TelfMov <> "" Then
                ff.Cells("paciente").Value = sNombre(0).ToUpper & " " & sNombre(1).ToUpper & " " & sNombre(2).ToUpper
                For tag_tel = 3 To sNombre.Length - 1
                    If Not IsNumeric(sNombre(tag_tel).ToUpper) Then
                        ff.Cells("paciente").Value = ff.Cells("paciente").Value & " " & sNombre(tag_tel).ToUpper
                    End If
                Next
                ff.Cells("telefono").Value = Telf
                ff.Cells("movil").Value = TelfMov
            End If
            ' A missing LED value is set to 0; the database receives the cell's Tag, not this
            ' value.
            If IsNothing(ff.Cells("ColorLedBtn").Value) Then ff.Cells("ColorLedBtn").Value = 0
            ' Val reads only a leading number, so an empty postal code becomes 0.
            C_CodigoPostal = Val(ff.Cells("cp").Value)
            ff.Cells("cp").Value = C_CodigoPostal ' la fila recién escrita queda con su número, como la cargada (cortar/copiar lo leen)
            If IsNumeric(ff.Cells("id_documento").Value) Then
                c_id_documento = ff.Cells("id_documento").Value
            Else
                c_id_documento = "0"
            End If

            ' The row's icons, note state, log and broadcast are updated only when the save
            ' returns True. On failure it beeps, reselects the row and makes the patient cell
            ' current.
            If _SalvarCitaBaseDatos(_vFechaSel, ff.Cells("hora").Value, C_CodigoPostal, c_id_documento, C_Medico, C_Agenda, "" & ff.Cells("paciente").Value, "" & ff.Cells("MotivoC").Value, "" & ff.Cells("estadoFinal").Value, ff.Cells("ColorLedBtn").Tag, "" & ff.Cells("telefono").Value, "" & ff.Cells("movil").Value, "" & ff.Cells("tipoConsulta").Value, "" & ff.Cells("aseguradora").Value, "" & ff.Cells("notas").Value) Then
                'ACTUALIZA LA BASE DE DATOS
                'Paciente llego y se le pone el led de color rosa
                'Si no era repetida la cita, el paciente llega
                If InStr(ff.Cells("paciente").Value, "''") = 0 Or OKconsulta = False Then
                    ' Named rows and notes get the delete, unchecked-arrival and pink LED icons; a
                    ' placeholder appointment keeps its current icons.
                    ff.Cells("borrar").Value = My.Resources.BorrarRojo
                    ff.Cells("llego").Value = My.Resources.CheckOff
                    ff.Cells("ColorLedBtn").Value = My.Resources.Led16rosa
                End If
                ' Notes then lose the arrival and LED icons, and their state is stored as "NOTA"
                ' both in the Tag and through PasarAestadoNumero.
                If OKconsulta = False Then
                    ff.Cells("llego").Value = My.Resources.Transparente16x16
                    ff.Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
                    ff.Cells("llego").Tag = "NOTA"
                    PasarAestadoNumero("NOTA", ff.Cells("llego"), ff.Cells("idCita").Value)
                End If
                ' Neither the placeholder nor a note is logged with SalvarCitaTXT or broadcast,
                ' since both calls also need OKconsulta.
                If ff.Cells("paciente").Value <> "''" Then
                    If OKconsulta Then SalvarCitaTXT("+ ", ff, NombreMedico & "." & LisSubAgendas.Text)
                    If OKconsulta Then FrmUDP.Orden_Refrescar_AgendaCitas(C_Medico, C_Agenda, FechaSeleccionada) ' las agendas de este día en otros puestos
                End If
            Else
                Beep()
                DGV.Rows(ff.Cells(0).RowIndex).Selected = True
                DGV.CurrentCell = ff.Cells("paciente")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recolours every row and recounts occupied slots and arrivals. Rows whose hour starts with
    ''' "U" are painted orange when they hold text and NavajoWhite otherwise, and are never counted.
    ''' </summary>
    Private Sub CalculaOcupacionYcoloreaCeldas()
        HuecosOcupados = 0
        HanLLegado = 0
        For fila As UInt16 = 0 To DGV.Rows.Count - 1
            If Mid(DGV.Rows(fila).Cells("hora").Value, 1, 1) <> "U" Then
                Select Case "" & DGV.Rows(fila).Cells("paciente").Value
                    Case ""
                        If DGV.Rows(fila).ReadOnly = False Then
                            ' Read-only empty rows keep their current colour, and column 0 is
                            ' never recoloured in any branch.
                            For columnas As Integer = 1 To DGV.Columns.Count - 1
                                DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.White
                            Next
                        End If
                    ' The placeholder counts as occupied and is painted pink like an appointment.
                    Case "''" 'la pone nueva
                        HuecosOcupados += 1
                        For columnas As UInt16 = 1 To DGV.Columns.Count - 1
                            DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.LightPink
                        Next
                    Case Else
                        ' Notes are also counted as occupied but painted grey. Appointments are
                        ' pink; their arrival cell turns green when the document id is above 0,
                        ' red when it is 0 or less, and stays unchanged for a non-numeric id.
                        HuecosOcupados += 1
                        If DGV.Rows(fila).Cells("estadoFinal").Value <> "NOTA" Then
                            For columnas As UInt16 = 1 To DGV.Columns.Count - 1
                                DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.LightPink
                            Next
                            If IsNumeric(DGV.Rows(fila).Cells("id_documento").Value) Then
                                If DGV.Rows(fila).Cells("id_documento").Value > 0 Then
                                    DGV.Rows(fila).Cells("llego").Style.BackColor = Color.FromArgb(128, 255, 128)
                                Else
                                    DGV.Rows(fila).Cells("llego").Style.BackColor = Color.FromArgb(255, 128, 128)
                                End If
                            End If
                        Else
                            For columnas As UInt16 = 1 To DGV.Columns.Count - 1
                                DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.LightGray
                            Next
                        End If
                        ' Only an arrival Tag of exactly "1" counts as arrived, so rows in later
                        ' states are not included.
                        If DGV.Rows(fila).Cells("llego").Tag = "1" Then HanLLegado += 1
                End Select
            ElseIf "" & DGV.Rows(fila).Cells("paciente").Value <> "" Then
                For columnas As UInt16 = 1 To DGV.Columns.Count - 1
                    DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.Orange
                Next
            Else
                For columnas As UInt16 = 1 To DGV.Columns.Count - 1
                    DGV.Rows(fila).Cells(columnas).Style.BackColor = Color.NavajoWhite
                Next
            End If
        Next
        ' Setting this label fires LabHuecosOcupados_TextChanged, which recomputes the free slots.
        LabHuecosOcupados.Text = HuecosOcupados
        ' The arrived counter is shown only while the arrival column is visible; otherwise the
        ' label keeps its last value.
        If DGV.Columns("llego").Visible Then
            LabHanLLegado.Text = HanLLegado
        End If

    End Sub
    ''' <summary>
    ''' Free slots are HuecosTotales minus HuecosOcupados, for example 20 - 7 = 13. TextChanged
    ''' fires only when the text actually changes, so an unchanged occupied count leaves this label
    ''' as it was.
    ''' </summary>
    Private Sub LabHuecosOcupados_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabHuecosOcupados.TextChanged
        LabHuecosLibres.Text = HuecosTotales - HuecosOcupados
    End Sub

End Class
