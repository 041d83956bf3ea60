' Handles the patient side of the agenda grid DGV: searching appointments, linking each
' appointment row to a patient record, and moving rows through an arrival state kept as a string
' from "0" to "4" in the Tag of the llego cell. A row is tied to a patient by its cp cell. When cp
' is missing, the name in the paciente cell is looked up, and zero, one or several matches lead to
' creating a patient, a confirmation, or the duplicates panel PanRepetidos. That panel blocks only
' by convention: callers fill it through MostrarPanelrepetidos, spin Application.DoEvents until it
' is hidden, then read its Tag, which BtnAceptar leaves as the caller name and BtnCancelar clears.
' Row changes are persisted through SalvarCita, and reloads go through RefrescarAgendaConTimer.
Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter opens a read-only, non-modal listing of appointments from the V_QUE_DIA_TENGO_CITA
    ''' view, filtered by the typed text on the Nombre column. The wait cursor is restored as soon
    ''' as Show returns, not when the listing closes.
    ''' </summary>
    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call MVcursor(Me, Cursors.WaitCursor)
            Dim F As New FrmVistaH
            F.SqlString = "SELECT IdCita,Agenda, Fecha, Hora, Nombre, MotivoC  FROM V_QUE_DIA_TENGO_CITA"
            F.Titulo = "Listado de Citas"
            F.NombreTabla = "V_QUE_DIA_TENGO_CITA"
            F.CampoClave = "IdCita"
            ' Width and caption keys are lower-case column names. IdCita is the key column and is
            ' also hidden from view.
            Dim Anchos As New Hashtable
            Anchos.Add("nombre", 300)
            Anchos.Add("motivoc", 250)
            F.AnchosColumnas = Anchos
            Dim Titulos As New Hashtable
            Titulos.Add("motivoc", My.Resources.Idioma.MotivoConsulta)
            F.TitulosColumnas = Titulos
            F.CamposOcultos = "IdCita"
            F.PermitirAñadir = False
            F.PermitirModificar = False
            F.EntrComilladoAutomatico = True
            F.TextoAbuscar = TexBuscar.Text
            F.CamposEnLosQueBuscar = "Nombre"
            F.OcultarBotonVista = True
            F.Show()

            Call MVcursor(Me, Cursors.Default)
        End If
    End Sub
    Private Sub TexBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.LostFocus
        TexBuscar.BackColor = Color.White
    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged
    End Sub


    ''' <summary>
    ''' HThoras maps each band key to a grid row index. A missing key yields Nothing, which CInt
    ''' turns into 0, so the grid scrolls to the first row.
    ''' </summary>
    Private Sub BtnMañanas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFranja1.Click
        DGV.FirstDisplayedScrollingRowIndex = CInt(HThoras.Item(Franja1))
    End Sub
    Private Sub BtnTardes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFranja2.Click
        DGV.FirstDisplayedScrollingRowIndex = CInt(HThoras.Item(FRanja2))
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFranja3.Click
        DGV.FirstDisplayedScrollingRowIndex = CInt(HThoras.Item(FRanja3))
    End Sub

    Private Sub LabFecha_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabFecha.TextChanged
        ' CDate(Now.ToShortDateString) drops the time of day, so LabHoy shows only when the
        ' selected date is today. The check reruns whenever the date label's text changes.
        If _vFechaSel = CDate(Now.ToShortDateString) Then
            LabHoy.Visible = True
        Else
            LabHoy.Visible = False
        End If
    End Sub

    Private Sub BtnVerFiliacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscarPaciente.Click
        Call MVcursor(Me, Cursors.WaitCursor)
        ' Disposing the default instance makes the next reference create a fresh form, so no
        ' search text or returned row from an earlier use carries over.
        FrmBuscarPacientes.Dispose()
        ' The current name preloads the search unless it is blank or contains two consecutive
        ' single quotes.
        If Trim(DGV.CurrentRow.Cells("paciente").Value) <> "" And InStr(DGV.CurrentRow.Cells("paciente").Value, "''") = 0 Then
            FrmBuscarPacientes.CadenaBusquedaPrevia = DGV.CurrentRow.Cells("paciente").Value
        End If

        FrmBuscarPacientes.ShowDialog()
        ' filaRetornada stays Nothing when the dialog closes without a choice, which leaves the
        ' row untouched. Otherwise name, phone and cp are copied in and the appointment is saved.
        If IsNothing(FrmBuscarPacientes.filaRetornada) = False Then
            DGV.CurrentRow.Cells("paciente").Value = FrmBuscarPacientes.filaRetornada.Item("nombre")
            DGV.CurrentRow.Cells("telefono").Value = FrmBuscarPacientes.filaRetornada.Item("telefono")
            DGV.CurrentRow.Cells("cp").Value = FrmBuscarPacientes.filaRetornada.Item("cp")
            Call SalvarCita(DGV.CurrentRow)
        End If
        Call MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Marks the current row's patient as the next one. The patient comes from a positive numeric
    ''' cp, or else from a name search whose count picks the path: one match links directly, several
    ''' show PanRepetidos and wait, and none asks for a new patient. Every row still in state "2" is
    ''' advanced first, and then the current row is set to "1" and advanced.
    ''' </summary>
    Private Sub PP()
        Call MVcursor(Me, Cursors.WaitCursor)

        Dim ObjPaciente As New ClasePaciente
        Dim Resultado As Integer
        ' AndAlso keeps the > 0 test off non-numeric values. A cp of 0 falls through to the name
        ' search.
        If IsNumeric(DGV.CurrentRow.Cells("cp").Value) AndAlso DGV.CurrentRow.Cells("cp").Value > 0 Then
            ObjPaciente.CP = DGV.CurrentRow.Cells("cp").Value
            Resultado = 1
        Else
            Resultado = ObjPaciente.BuscarPacientePorNombre(DGV.CurrentRow.Cells("paciente").Value)
        End If
        If Resultado > 0 Then
            If Resultado = 1 Then
                Call SetProximoPaciente(CStr(ObjPaciente.CP))
                Dim Fila As DataGridViewRow
                For Each Fila In DGV.Rows
                    If Fila.Cells("llego").Tag = "2" Then
                        ' A row in state "2" without an appointment id has nothing to save, so
                        ' only its tag drops back to "0".
                        If Fila.Cells("IDcita").Value = Nothing Then
                            Fila.Cells("llego").Tag = "0"
                        Else
                            Call PasarSiguienteEstadoYSalvarEstado(Fila.Cells("llego"), Fila.Cells("IDcita").Value)
                        End If

                    End If
                Next
                DGV.CurrentRow.Cells("llego").Tag = "1"
                Call PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)

            Else
                Call MostrarPanelrepetidos(ObjPaciente.PacientesMismoNombre, "PP")
                ' Blocks here, pumping messages, until BtnAceptar or BtnCancelar hides the panel.
                While PanRepetidos.Visible
                    Application.DoEvents()
                End While
                ' The tag still reads "PP" only if BtnAceptar closed the panel. By then BtnAceptar
                ' has written the chosen cp into the current row, which is the value read next.
                If PanRepetidos.Tag = "PP" Then
                    Call SetProximoPaciente(DGV.CurrentRow.Cells("cp").Value)

                    For Each Fila2 As DataGridViewRow In DGV.Rows
                        If Fila2.Cells("llego").Tag = "2" Then
                            If Fila2.Cells("IDcita").Value = Nothing Then
                                Fila2.Cells("llego").Tag = "0"
                            Else
                                ' Here a failure on one row is reported and the loop goes on with
                                ' the next row.
                                Try
                                    Call PasarSiguienteEstadoYSalvarEstado(Fila2.Cells("llego"), Fila2.Cells("IDcita").Value)
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try
                            End If
                        End If
                    Next
                    DGV.CurrentRow.Cells("llego").Tag = "1"
                    Call PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)

                End If
            End If
            Call MVcursor(Me, Cursors.Default)
        Else
            ' No patient matches the name. The cursor is restored before the message, and then the
            ' new-patient dialog opens prefilled from the row.
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.AntesEntrarAltaPaciente, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
            NuevoPaciente(DGV.CurrentRow)
        End If
    End Sub
    ''' <summary>
    ''' Returns the cp for a unique name match and 0 otherwise. With several matches it waits on
    ''' PanRepetidos but still returns 0, so a choice made there reaches callers only through the
    ''' current row that BtnAceptar updates.
    ''' </summary>
    Private Function BuscaPacientesPorNombreYretornaCP(ByVal nombre As String) As Long
        Dim ObjPaciente As New ClasePaciente
        Dim Resultado As Integer
        Resultado = ObjPaciente.BuscarPacientePorNombre(nombre)
        Select Case Resultado
            Case 0
                Return 0
            Case 1
                Return ObjPaciente.CP
            Case Else
                MostrarPanelrepetidos(ObjPaciente.PacientesMismoNombre, "PP")
                While PanRepetidos.Visible
                    Application.DoEvents()
                End While
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Opens FrmPaciente modally with CP 0 and the row's name, phone, mobile and notes prefilled.
    ''' Prefixing "" turns DBNull cells into empty text. A CP above 0 after closing means a record
    ''' now exists, so the row is linked, saved and reloaded.
    ''' </summary>
    Private Sub NuevoPaciente(ByRef fila As DataGridViewRow)
        Dim F As New FrmPaciente
        F.CP = 0
        F.TexNombre.Text = "" & fila.Cells("paciente").Value
        F.TexTelefono.Text = "" & fila.Cells("telefono").Value
        F.TexMovil.Text = "" & fila.Cells("movil").Value
        F.TexNotas.Text = "" & fila.Cells("notas").Value
        F.ShowDialog()

        If F.CP > 0 Then
            fila.Cells("cp").Value = F.CP
            fila.Cells("paciente").Value = F.TexNombre.Text
            SalvarCita(fila)
            RefrescarAgendaConTimer()
        End If
    End Sub

    ''' <summary>
    ''' Refuses to run PP when the row's state is "2", "3" or "4", each with its own message. Any
    ''' other tag, including none, goes on.
    ''' </summary>
    Private Sub BtnProximoPaceinte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnProximoPaciente.Click


        Dim estado As Object

        estado = DGV.CurrentRow.Cells("llego").Tag
        If estado = "3" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP1, MsgBoxStyle.Critical)
            Exit Sub
        End If
        If estado = "2" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP2, MsgBoxStyle.Critical)
            Exit Sub
        End If
        If estado = "4" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP3, MsgBoxStyle.Critical)
            Exit Sub
        End If


        Call MVcursor(Me, Cursors.WaitCursor)
        PP()
        Call MVcursor(Me, Cursors.Default)


    End Sub


    Private Sub BtnPaciente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPaciente.Click
        Call MVcursor(Me, Cursors.WaitCursor)
        ' An empty paciente cell leaves nobody to look up.
        If DGV.CurrentRow.Cells("paciente").Value = "" Then
            Call MVcursor(Me, Cursors.Default)
            Exit Sub
        End If
        Call MVcursor(Me, Cursors.WaitCursor)

        Dim Cp As Long
        ' A DBNull cp, or one that cannot convert to Long, counts as 0, meaning the row has no
        ' linked patient yet.
        If IsDBNull(DGV.CurrentRow.Cells("cp").Value) Then
            Cp = 0
        Else
            Try
                Cp = DGV.CurrentRow.Cells("cp").Value
            Catch ex As Exception
                Cp = 0
            End Try
        End If
        Select Case Cp
            Case 0
                Dim ObjPaciente As New ClasePaciente
                Dim Resultado As Integer

                Resultado = ObjPaciente.BuscarPacientePorNombre(DGV.CurrentRow.Cells("paciente").Value)
                If Resultado > 0 Then
                    ' On a single match the user confirms against name, birth date and DNI. Yes
                    ' links that patient, saves, and opens the record as an MDI child. No creates
                    ' a new patient from the row instead.
                    If Resultado = 1 Then


                        If MsgBox(My.Resources.Idioma.PP4 & vbNewLine & My.Resources.Idioma.Nombre & ": " & ObjPaciente.Nombre & vbNewLine & My.Resources.Idioma.FechaNacimento & ": " & ObjPaciente.FechaNacimiento & vbNewLine & My.Resources.Idioma.DNI & ": " & ObjPaciente.DNI & vbNewLine & "" & vbNewLine & My.Resources.Idioma.PulseSIcogerPaciente & " " & vbNewLine & My.Resources.Idioma.PulseNOcogerPaciente & " " & vbNewLine & " ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            DGV.CurrentRow.Cells("cp").Value = ObjPaciente.CP
                            SalvarCita(DGV.CurrentRow)
                            Dim F As New FrmPaciente
                            F.CP = DGV.CurrentRow.Cells("cp").Value
                            F.MdiParent = MDI
                            F.Show()
                        Else
                            NuevoPaciente(DGV.CurrentRow)
                            RefrescarAgendaConTimer()
                        End If
                    Else
                        ' The cursor is reset before waiting so the user can pick a row in the
                        ' panel.
                        Call MostrarPanelrepetidos(ObjPaciente.PacientesMismoNombre, "PACIENTE")
                        Call MVcursor(Me, Cursors.Default)
                        While PanRepetidos.Visible
                            Application.DoEvents()
                        End While
                        ' This runs only if the user accepted in the panel. BtnAceptar has already
                        ' placed the chosen cp in the row.
                        If PanRepetidos.Tag = "PACIENTE" Then
                            Dim F As New FrmPaciente
                            F.CP = DGV.CurrentRow.Cells("cp").Value
                            F.MdiParent = MDI
                            F.Show()
                        End If
                    End If
                    RefrescarAgendaConTimer()
                Else
                    NuevoPaciente(DGV.CurrentRow)
                    RefrescarAgendaConTimer()
                End If
            ' A row already linked to a patient opens the record directly, without searching.
            Case Else
                Dim F As New FrmPaciente
                F.CP = DGV.CurrentRow.Cells("cp").Value
                F.MdiParent = MDI
                F.Show()
        End Select
        Call MVcursor(Me, Cursors.Default)
    End Sub
    ''' <summary>
    ''' Shows PanUnMomento and pumps messages so it paints before Timer1 is enabled. Callers return
    ''' right away rather than waiting here.
    ''' </summary>
    Sub RefrescarAgendaConTimer()
        PanUnMomento.Visible = True
        Application.DoEvents()
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Fills DGV2 with one row per candidate, using counter i as the index of the row just added;
    ''' this holds because the grid was cleared first. Aceptar starts disabled, the label shows the
    ''' name in question, and the upper-cased caller name goes into the panel's Tag for the caller
    ''' to check after the panel hides.
    ''' </summary>
    Private Sub MostrarPanelrepetidos(ByVal Tabla As DataTable, ByVal LLamante As String)
        Dim i As Integer = 0
        DGV2.Rows.Clear()
        For Each dr As DataRow In Tabla.Rows
            DGV2.Rows.Add()
            DGV2.Rows.Item(i).Cells("cp").Value = "" & dr.Item("cp")
            DGV2.Rows.Item(i).Cells("nombre").Value = "" & dr.Item("nombre")
            DGV2.Rows.Item(i).Cells("fechaN").Value = "" & dr.Item("fechaN")
            DGV2.Rows.Item(i).Cells("Telefono").Value = "" & dr.Item("Telefono")
            DGV2.Rows.Item(i).Cells("NIF").Value = "" & dr.Item("NIF")
            DGV2.Rows.Item(i).Cells("movil").Value = "" & dr.Item("movil")
            i = i + 1
        Next
        BtnAceptar.Enabled = False
        LabPacienteRepetido.Text = DGV.CurrentRow.Cells("paciente").Value
        PanRepetidos.Tag = LLamante.ToUpper
        PanRepetidos.Visible = True
    End Sub

    ''' <summary>
    ''' Draws an 8 by 8 dot in the button's top-left corner: green when the current row has a
    ''' positive numeric cp, red otherwise. BtnVisitas is enabled only in the green case, and
    ''' nothing is drawn while the button is disabled.
    ''' </summary>
    Private Sub BtnPaciente_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnPaciente.Paint
        If BtnPaciente.Enabled Then

            Dim Cp As Long
            If IsNumeric(DGV.CurrentRow.Cells("cp").Value) Then
                Cp = DGV.CurrentRow.Cells("cp").Value
            Else
                Cp = 0
            End If
            If Cp > 0 Then


                e.Graphics.FillEllipse(Brushes.Lime, 0, 0, 8, 8)
                e.Graphics.DrawEllipse(Pens.Green, 0, 0, 8, 8)
                BtnVisitas.Enabled = True
            Else
                e.Graphics.FillEllipse(Brushes.Red, 0, 0, 8, 8)
                e.Graphics.DrawEllipse(Pens.DarkRed, 0, 0, 8, 8)
                BtnVisitas.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls RefrescarAgendaConTimer, then resets LabHoy to empty text on a teal background.
    ''' </summary>
    Private Sub BtnRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefrescar.Click
        MVcursor(Me, Cursors.WaitCursor)
        RefrescarAgendaConTimer()
        LabHoy.Text = ""
        LabHoy.BackColor = Color.Teal
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' Clearing the tag before hiding tells the waiting caller that nothing was chosen.
        PanRepetidos.Tag = ""
        PanRepetidos.Visible = False
    End Sub

    ''' <summary>
    ''' Links the current agenda row to the selected candidate and saves it. The tag is left as set
    ''' so the caller can see the choice was accepted. Hiding the panel last is what ends the
    ''' caller's wait loop.
    ''' </summary>
    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        DGV.CurrentRow.Cells("cp").Value = DGV2.CurrentRow.Cells("cp").Value
        DGV.CurrentRow.Cells("paciente").Value = DGV2.CurrentRow.Cells("nombre").Value
        Call SalvarCita(DGV.CurrentRow)
        If PanRepetidos.Tag = "PACIENTE" Then

            Dim F As New FrmPaciente
            F.CP = DGV.CurrentRow.Cells("cp").Value
            F.MdiParent = MDI
            F.Show()
        End If
        PanRepetidos.Visible = False
    End Sub

    ''' <summary>
    ''' These context-menu items set the llego state directly: this one to "0", the next to "1", the
    ''' consultation item to "2", and the paid item to "4".
    ''' </summary>
    Private Sub NoHaLlegadoAúnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoHaLlegadoAúnToolStripMenuItem.Click
        Call PasarAestadoNumero("0", DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
    End Sub

    Private Sub PonerEnSalaDeEsperaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PonerEnSalaDeEsperaToolStripMenuItem.Click
        Call PasarAestadoNumero("1", DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
    End Sub

    ''' <summary>
    ''' Uses the same guards as BtnProximoPaciente, with its own messages. After setting state "2",
    ''' it runs PP for the current row.
    ''' </summary>
    Private Sub PasarAConsultaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasarAConsultaToolStripMenuItem.Click
        Dim estado As Object = DGV.CurrentRow.Cells("llego").Tag
        If estado = "3" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP5, MsgBoxStyle.Critical)
            Exit Sub
        End If
        If estado = "2" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP6, MsgBoxStyle.Critical)
            Exit Sub
        End If
        If estado = "4" Then
            Beep()
            Call MVcursor(Me, Cursors.Default)
            MsgBox(My.Resources.Idioma.PP7, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Call PasarAestadoNumero("2", DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)

        Call PP()

    End Sub

    ''' <summary>
    ''' Opens the billing dialog for the row. If the row already has a positive id_documento, the
    ''' user must confirm first, and No aborts.
    ''' </summary>
    Private Sub PendienteDeCobroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PendienteDeCobroToolStripMenuItem.Click

        If IsNumeric(DGV.CurrentRow.Cells("id_documento").Value) Then
            If DGV.CurrentRow.Cells("id_documento").Value > 0 Then
                If MsgBox(My.Resources.Idioma.PP8, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.Idioma.Atencion) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

        End If


        Dim ObjPaciente As New ClasePaciente
        ObjPaciente.CP = DGV.CurrentRow.Cells("cp").Value
        FrmFacturar.cp = ObjPaciente.CP
        FrmFacturar.IDcita = DGV.CurrentRow.Cells("IDcita").Value
        FrmFacturar.C_Medico = C_Medico


        ' pVentanaEnModal is True only for as long as ShowDialog keeps the billing dialog open.
        pVentanaEnModal = True
        FrmFacturar.ShowDialog()
        pVentanaEnModal = False
        ' A DNI changed in the billing dialog is written to the patient object only if it has at
        ' least 9 characters.
        If FrmFacturar.DNI <> ObjPaciente.DNI Then
            If FrmFacturar.DNI.Length >= 9 Then
                ObjPaciente.DNI = FrmFacturar.DNI
            End If
        End If


        ' A confirmed billing sets state "3" and then advances and saves it. If that step fails,
        ' the error is shown and PanFacturado still appears.
        If FrmFacturar.SeleccionOK = True Then
            Call PasarAestadoNumero("3", DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
            Try
                Call PasarSiguienteEstadoYSalvarEstado(DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            PanFacturado.Show()
        End If

        Call MVcursor(Me, Cursors.Default)


    End Sub

    ''' <summary>
    ''' Sets state "4" directly, with no guard on the current state.
    ''' </summary>
    Private Sub CobradoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CobradoToolStripMenuItem.Click
        Call PasarAestadoNumero("4", DGV.CurrentRow.Cells("llego"), DGV.CurrentRow.Cells("IDcita").Value)
    End Sub

    ''' <summary>
    ''' Runs the same path as clicking BtnPaciente.
    ''' </summary>
    Private Sub VerFiliacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerFiliacionToolStripMenuItem.Click
        BtnPaciente.PerformClick()
    End Sub
End Class
