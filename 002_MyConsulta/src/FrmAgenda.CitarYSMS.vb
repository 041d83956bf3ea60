Imports System.Data.OleDb
Imports MyConsulta.BasMyConsulta

Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

    '   Valores que indica el lugar (c_Medico) y Agenda (c_Agenda) que está pintado
    '   en este momento la ventana, las variables públicas por defecto están en agenda.vb
    '   ESTA VENTANA Y HERENCIA

    '############################################################################################
    ' TIMER PARA DISTINTAS MISIONES
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The timer is switched off first so that it fires once per request. Without this,
        ' CargarCitas would run again on every interval while it is still loading.
        Timer1.Enabled = False

        PanUnMomento.Visible = False
        ' DoEvents lets the hidden "un momento" panel repaint away before the slower reload
        ' starts. Any error from the reload is swallowed here, and the grid keeps whatever it
        ' already shows.
        Application.DoEvents()

        Try
            CargarCitas(_vFechaSel, C_Medico, C_Agenda)
        Catch ex As Exception
            ' Ver si hace falta hacer algo
        End Try


    End Sub

    '############################################################################################
    'Botones grandes de ABAJO.
    'Boton CANCELAR Marcar como
    Private Sub BtnCancelarMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarMarcarComo.Click
        PanMarcarComo.Visible = False
        DGV.ClearSelection()
    End Sub

    ''' <summary>
    ''' Saves the note typed in the "marcar como" panel. The panel Tag chooses the mode: "MULTI"
    ''' (set by MenMarcarComoMulti) covers the whole selected range, and anything else ("UNO")
    ''' covers only the current row. An empty note is refused before anything is written.
    ''' </summary>
    Private Sub BtnAceptarMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarMarcarComo.Click

        ' No permitir guardar nada sin poner algo en el TextBox, se puede borrar mandándo millones de espacios
        If TexMarcarComo.Text = "" Then
            MsgBox(My.Resources.Idioma.PP9, MsgBoxStyle.Critical, My.Resources.Idioma.DatosIncompletos)
            Exit Sub
        End If


        MVcursor(Me, Cursors.WaitCursor)

        Dim miConsulta As String

        Dim linInicio As Integer ' Contará el número de línea inicial (la primera en azul)
        Dim linFin As Integer
        ' es importante leerlas en if orden.

        ''---------------------------------------------------
        ' en la colección AGENDACITA borramos o marcamos lo que haya marcado: MULTI o BORRAR UNO
        If PanMarcarComo.Tag = "MULTI" Then


            ' These start values are sentinels for a min/max pass. After the loop, linInicio is
            ' the lowest selected row and linFin the highest. Example: cells selected in rows 3, 5
            ' and 4 give 3 and 5. One selected row gives the same value for both.
            linInicio = 1000
            linFin = -1
            miConsulta = ""
            Dim vColumna As DataGridViewCell
            ' Una forma de averiguar el orden de las celdas en azul (SelectedCells) es este (no veo otra para VB), la que no está seleccionada (unselectedcell) no existe.
            ' Nos vale para hacer un bucle inverso, sino seguro que hay formas más elegantes.
            ' OJO, si sólo hay una línea seleccionadas se hacen iguales las dos
            ' de paso que sacamos la línea inicio, y la final

            Dim ii As Integer
            Dim iRow As DataGridViewRow
            Dim idDocumento As Long

            For Each vColumna In DGV.SelectedCells
                If vColumna.RowIndex > linFin Then linFin = vColumna.RowIndex
                If vColumna.RowIndex < linInicio Then linInicio = vColumna.RowIndex

            Next

            ' Every row between the first and last selected row is marked, including rows in
            ' between that were not selected themselves.
            For ii = linInicio To linFin
                iRow = DGV.Rows(ii)
                ' primero limpiamos
                iRow.Cells("paciente").Value = TexMarcarComo.Text
                iRow.Cells("motivoC").Value = TexMarcarComoMotivo.Text
                Dim idCita As Long = 0
                ' idDocumento is reset on each row so a value from the previous row is never
                ' reused. A non-numeric id_documento stays 0.
                idDocumento = 0
                If IsNumeric(iRow.Cells("id_documento").Value) Then
                    idDocumento = CLng(iRow.Cells("id_documento").Value)
                End If
                ' EN BASE DE DATOS
                ' SALVAMOS o crea cita NUEVO que se cita
                If _SalvarCitaBaseDatos(_vFechaSel, CStr(iRow.Cells("hora").Value), idCita, idDocumento, C_Medico, C_Agenda, TexMarcarComo.Text, TexMarcarComoMotivo.Text, "NOTA", 0, "", "", "", "", "") Then
                    ' y en VENTANA
                    If InStr(CStr(iRow.Cells("paciente").Value), "''") = 0 Then
                        ' Names containing two single quotes are not given the delete icon. The
                        ' existing comment describes such names as invisible.
                        iRow.Cells("borrar").Value = My.Resources.BorrarRojo
                    End If
                    iRow.Cells("llego").Value = My.Resources.Transparente16x16
                    iRow.Cells("ColorLedBtn").Value = My.Resources.Transparente16x16
                    ' en esta marca notas, no cambio el color del led
                    ' SIempre permito salvar el resultado de ocupación luego me cargo
                End If
            Next ii

        Else ' sólo una 'cita' seleccionada
            ' Me quedo con el primer valor indicado: Currenrow.cells.selected.  index = 0 ,,,
            Dim idDocumento As Long = 0
            ' A DBNull or non-numeric id_documento becomes "0", so CLng below never throws on it.
            If IsDBNull(DGV.CurrentRow.Cells("id_documento").Value) Then
                miConsulta = "0"
            Else
                miConsulta = DGV.CurrentRow.Cells("id_documento").Value.ToString
                If Not IsNumeric(miConsulta) Then
                    miConsulta = "0"
                End If
            End If
            _SalvarCitaBaseDatos(_vFechaSel, CStr(DGV.CurrentRow.Cells("hora").Value), idDocumento, CLng(miConsulta), C_Medico, C_Agenda, TexMarcarComo.Text, TexMarcarComoMotivo.Text, "NOTA", CInt(DGV.CurrentRow.Cells("colorLedBtn").Tag), CStr(DGV.CurrentRow.Cells("telefono").Value), CStr(DGV.CurrentRow.Cells("movil").Value), CStr(DGV.CurrentRow.Cells("tipoConsulta").Value), CStr(DGV.CurrentRow.Cells("aseguradora").Value), CStr(DGV.CurrentRow.Cells("notas").Value))
            ' agregamos a VENTANA y recojemos los nombres modificados, con '' que son invisibles
        End If

        ' The grid is reloaded from the database after saving, so the window shows what was
        ' actually stored rather than the edits made in the loop above.
        Application.DoEvents()
        RefrescarAgendaConTimer()
        Application.DoEvents()

        PanMarcarComo.Visible = False

        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub MenMarcarComoMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenMarcarComoMulti.Click

        MVcursor(Me, Cursors.WaitCursor)
        TexMarcarComo.Text = ""
        TexMarcarComoMotivo.Text = ""
        PanMarcarComo.Tag = "MULTI"
        PanMarcarComo.Visible = True

        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub MenBorrarMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenBorrarMulti.Click

        MVcursor(Me, Cursors.WaitCursor)

        Dim linInicio As Integer
        Dim linFin As Integer
        Dim miConsulta As String

        linInicio = 1000
        linFin = -1
        miConsulta = ""

        Dim vColumna As DataGridViewCell
        Dim ii As Integer
        Dim iRow As DataGridViewRow


        For Each vColumna In DGV.SelectedCells
            If vColumna.RowIndex > linFin Then linFin = vColumna.RowIndex
            If vColumna.RowIndex < linInicio Then linInicio = vColumna.RowIndex
        Next

        MVcursor(Me, Cursors.Default)
        ' The confirmation shows the first and last hour of the range to be deleted. Answering No
        ' leaves everything untouched.
        If MsgBox("¿" & My.Resources.Idioma.BorrarIntervalo & ": " & DGV.Rows(linInicio).Cells("hora").Value & " a " & DGV.Rows(linFin).Cells("hora").Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
            Exit Sub
        End If

        MVcursor(Me, Cursors.WaitCursor)

        ' Keep this order for each row: the database delete receives the row before _BorrarCitaDBG
        ' clears the grid copy.
        For ii = linInicio To linFin
            iRow = DGV.Rows(ii)
            ' SI LLegó, lo quito de la base de datos
            _BorrarCitaBaseDatos(iRow)
            ' Y luego limpia la celda
            _BorrarCitaDBG(iRow, False)

        Next ii
        '---------------------------------------------------
        CalculaOcupacionYcoloreaCeldas()
        ' Occupancy for the day and for the following days is recalculated only after all rows are
        ' deleted, not once per row.
        CalculaOcupacion20dias()
        '---------------------------------------------------
        Application.DoEvents()
        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub BtnMarcarComo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMarcarComo.Click

        MostarVentanaOpciones(TexMarcarComo, My.Resources.Idioma.MarcarComo, Me)

    End Sub

    Private Sub BtnMarcarTodoMotivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMarcarTodoMotivo.Click

        MostarVentanaOpciones(TexMarcarComoMotivo, My.Resources.Idioma.MotivoConsulta, Me)

    End Sub

    '############################################################################################
    ' Botones Menu contextual DGV
    Private Sub MenCitarUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCitarUno.Click

        MVcursor(Me, Cursors.WaitCursor)
        ' Inicializamos agenda notas usando los datos de dgv
        FrmAgendaNotas = Nothing ' Es LA NICA FORMA DE RESETEAR UN FORMULARIO ????

        ' Setting the default form instance to Nothing makes this next access build a new
        ' FrmAgendaNotas. As a result, no values from a previous booking carry over. idCita = 0
        ' and cp = 0 mean a new appointment with no patient yet.
        FrmAgendaNotas.idCita = 0
        FrmAgendaNotas.cp = 0
        ' Esta ventana es para citar, las citas modificar se hacen en la ventana modificar
        FrmAgendaNotas.Fecha = FechaSeleccionada
        FrmAgendaNotas.Hora = CStr(DGV.CurrentRow.Cells("hora").Value)
        FrmAgendaNotas.c_agenda = C_Agenda
        FrmAgendaNotas.c_medico = C_Medico
        FrmAgendaNotas.Agenda = NombreMedico
        ' pVentanaEnModal is True only while the dialog is open.
        pVentanaEnModal = True
        FrmAgendaNotas.ShowDialog()
        pVentanaEnModal = False
        ' The agenda is reloaded only when the dialog reports a confirmed selection.
        If FrmAgendaNotas.SeleccionOK Then
            RefrescarAgendaConTimer()
        End If
        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub MenMarcarUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenMarcarUno.Click

        MVcursor(Me, Cursors.WaitCursor)
        TexMarcarComo.Text = ""
        TexMarcarComoMotivo.Text = ""
        PanMarcarComo.Tag = "UNO"
        PanMarcarComo.Visible = True
        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub MenCitarMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCitarMulti.Click

        MVcursor(Me, Cursors.WaitCursor)


        Dim TextoTemp As String = ContextMenuCitarMulti.Items("MenCitarMulti").Text
        Dim TextoSal() As String = TextoTemp.Split(New Char() {"-"c})


        ' The menu text is read as "<label>: <start> - <end>". The start hour is what follows the
        ' first ":" before the "-", and the end hour is what follows the "-". Example: "Citar:
        ' 10:00 - 10:30" gives "10:00" and "10:30". The label must contain no ":" and no "-".
        Dim HoraIni As String = Mid(TextoSal(0), InStr(TextoSal(0), ":") + 1).Trim
        Dim HoraFin As String = TextoSal(1).Trim

        Dim RowTmp As DataGridViewRow

        For Each RowTmp In DGV.Rows

            ' When the hora values are text, they are compared as text. Both sides then need the
            ' same zero-padded format, so that "09:00" sorts before "10:00".
            If RowTmp.Cells("hora").Value >= HoraIni And RowTmp.Cells("hora").Value <= HoraFin Then
                If RowTmp.Cells("paciente").Value.ToString.Trim <> "" Then
                    ' If any slot in the range already has a patient, nothing is booked. The
                    ' cursor is restored before the message because Exit Sub skips the reset at
                    ' the end.
                    MVcursor(Me, Cursors.Default)
                    MsgBox(My.Resources.Idioma.PP10 & vbCrLf & My.Resources.Idioma.PP11, MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

        Next


        ' Inicializamos agenda notas usando los datos de dgv
        FrmAgendaNotas = Nothing ' Es LA NICA FORMA DE RESETEAR UN FORMULARIO ????

        ' A new form, as in MenCitarUno. Here HoraF and HorasStrip also carry the end hour and the
        ' menu Tag, so the dialog can book the whole range.
        FrmAgendaNotas.idCita = 0
        FrmAgendaNotas.cp = 0
        ' Esta ventana es para citar, las citas modificar se hacen en la ventana modificar
        FrmAgendaNotas.Fecha = FechaSeleccionada
        FrmAgendaNotas.Hora = HoraIni
        FrmAgendaNotas.c_agenda = C_Agenda
        FrmAgendaNotas.c_medico = C_Medico
        FrmAgendaNotas.HoraF = CStr(HoraFin)
        FrmAgendaNotas.HorasStrip = CStr(ContextMenuCitarMulti.Items("MenCitarMulti").Tag)
        FrmAgendaNotas.Agenda = NombreMedico


        pVentanaEnModal = True
        FrmAgendaNotas.ShowDialog()
        pVentanaEnModal = False


        If FrmAgendaNotas.SeleccionOK Then
            RefrescarAgendaConTimer()
        End If

        MVcursor(Me, Cursors.Default)


    End Sub

    Private Sub MenBorrarUno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenBorrarUno.Click

        ' This deletes only after confirmation, showing the patient name and hour. Unlike the
        ' multi-delete, it does not recalculate occupancy afterwards.
        If MsgBox(My.Resources.Idioma.BorrarNota & ": " & DGV.CurrentRow.Cells("paciente").Value & vbCrLf & " " & DGV.CurrentRow.Cells("hora").Value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
            Exit Sub
        End If

        MVcursor(Me, Cursors.WaitCursor)

        ' SI LLegó, lo quito de la base de datos
        _BorrarCitaBaseDatos(DGV.CurrentRow)
        ' Y luego limpia la celda:
        _BorrarCitaDBG(DGV.CurrentRow, False)

        Application.DoEvents()

        MVcursor(Me, Cursors.Default)

    End Sub

    '#################################
    '   IMPRIMIR
    '#################################

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click

        ClasePrintDGV.MargenIzquierdo = 20
        ClasePrintDGV.MargenSuperior = 80
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenInferior = 20
        ClasePrintDGV.TamañoFuente = 9
        '   LLamada NORMAL APAISADA
        ClasePrintDGV.ImprimirDataGridView(DGV, LabFecha.Text, False, "Hora Paciente Motivo@Consulta telefono")
    End Sub

    Private Sub FrmAgenda_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click

        NuevoPaciente(DGV.CurrentRow)
        BtnCancelar.PerformClick()
        RefrescarAgendaConTimer()

    End Sub


    Private Sub DGV2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellClick
        BtnAceptar.Enabled = True
    End Sub

    Private Sub DGV2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellContentClick
        BtnAceptar.Enabled = True
    End Sub


    ' PARA SELECCIONA RADIO INFORMA PANEL derecha
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNoCitar.CheckedChanged
        ' The first three options fill the note text, while rbCongreso and rbEnfermo fill the
        ' reason instead.
        TexMarcarComo.Text = rbNoCitar.Text
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComer.CheckedChanged
        TexMarcarComo.Text = rbComer.Text
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFestivo.CheckedChanged
        TexMarcarComo.Text = rbFestivo.Text
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCongreso.CheckedChanged
        TexMarcarComoMotivo.Text = rbCongreso.Text
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEnfermo.CheckedChanged
        TexMarcarComoMotivo.Text = rbEnfermo.Text
    End Sub


    Private Sub BtnVisitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisitas.Click

        MDI.mdiPaciente.CP = CLng(DGV.CurrentRow.Cells("cp").Value)
        MDI.PacienteEnPantalla(MDI.mdiPaciente.CP, "")

        Dim CMM As New OleDb.OleDbCommand("SELECT COUNT(CP) AS cuenta FROM medicinag WHERE CP = ?", BasMyConsulta.pConexion)
        CMM.Parameters.Add("@cp", OleDbType.Integer).Value = MDI.mdiPaciente.CP
        Dim proCuenta As Int16 = CMM.ExecuteScalar
        ' The visits window is opened only when the patient has at least one medicinag row.
        If proCuenta > 0 Then
            ' Puede que las haya borrado
            MDI.CargarVentanaMedicinaGeneral()
        End If

    End Sub

    Private Sub DGV_CellContentClick_1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick

        ''   Procesar ventana, busca datos si es una nueva
        If DGV.CurrentRow.Cells("estadoFinal").Value = "NOTA" Then Exit Sub
        ' Rows with an empty name or a name containing two single quotes are not opened. Rows
        ' whose estadoFinal is "NOTA" were already skipped above.
        If CBool(Trim(DGV.CurrentRow.Cells("paciente").Value) = "") Or CBool(InStr(DGV.CurrentRow.Cells("paciente").Value, "''")) Then
            ' O no ha seleccionado un paciente o esa cita ya estaba borrada
            Exit Sub
        End If
        ' Inicializamos agenda notas usando los datos de dgv
        FrmAgendaNotas = Nothing ' Es LA NICA FORMA DE RESETEAR UN FORMULARIO ????

        ' Recojo cabecera
        If IsDBNull(DGV.CurrentRow.Cells("cp").Value) Then
            ' nada
            FrmAgendaNotas.cp = 0
        ElseIf Not IsNumeric(DGV.CurrentRow.Cells("cp").Value) Then
            FrmAgendaNotas.cp = 0
        Else
            FrmAgendaNotas.cp = CLng(DGV.CurrentRow.Cells("cp").Value)
        End If

        ' CLng throws if idCita is DBNull or not numeric, so only rows with a numeric idCita reach
        ' this point.
        FrmAgendaNotas.idCita = CLng(DGV.CurrentRow.Cells("idCita").Value)
        FrmAgendaNotas.Agenda = NombreMedico
        FrmAgendaNotas.Fecha = FechaSeleccionada
        FrmAgendaNotas.Hora = CStr(DGV.CurrentRow.Cells("hora").Value)
        pVentanaEnModal = True
        FrmAgendaNotas.ShowDialog()
        pVentanaEnModal = False

        ' Unlike booking, the agenda is reloaded whatever the dialog returns.
        RefrescarAgendaConTimer()

    End Sub

    Private Sub BtnCerrarFacturado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrarFacturado.Click
        ' The agenda is refreshed before the billed panel is hidden.
        BtnRefrescar.PerformClick()
        PanFacturado.Visible = False
    End Sub


    Private Sub EnviarSMSToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnviarSMSToolStripMenuItem.Click


        Dim frm As New FrmSMSmensario

        frm.Movil = "" & DGV.CurrentRow.Cells("movil").Value

        ' If FrmSMSmensario rejects the mobile number, the form is disposed and nothing is sent.
        If frm.VerificaMovil = False Then
            frm.Dispose()
            Exit Sub
        End If

        ' Both phrases are read from configuration. The second argument is the text used when no
        ' value is set.
        Dim FRASEINICIAL As String = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE INICIAL RECORDATORIO CITA", "Recuerde: cita el ")
        Dim FRASEFINAL As String = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE FINAL RECORDATORIO CITA", ". Por favor acudir 15 minutos antes.")

        ' Names of the day and month follow the current culture. "dd" always gives two digits, so
        ' day 5 is written "05".
        Dim DiaFrase As String = Format(_vFechaSel, "dddd") & ", " & Format(_vFechaSel, "dd") & " de " & Format(_vFechaSel, "MMMM")

        frm.Mensaje = FRASEINICIAL & " " & DiaFrase & " a las " & DGV.CurrentRow.Cells("hora").Value & " " & FRASEFINAL

        frm.ShowDialog()

        If frm.EnvioOK Then


            ' The sms counter for the appointment goes up by one only when the send reported
            ' success.
            Dim cmm As New OleDb.OleDbCommand("UPDATE agenda_citacion SET sms = sms + 1 WHERE idcita=?", BasMyConsulta.pConexion)
            cmm.Parameters.Add("@idcita", OleDbType.Integer).Value = DGV.CurrentRow.Cells("idCita").Value
            Dim proCuenta As Int32
            proCuenta = cmm.ExecuteScalar

        End If

    End Sub

    Private Sub BtnSMS_Click(sender As Object, e As EventArgs) Handles BtnSMS.Click

        Dim cmm As OleDb.OleDbCommand
        Dim DBConexion As OleDb.OleDbConnection
        Dim DBlector As OleDb.OleDbDataReader


        Dim vConsulta As String = "SELECT * FROM Agenda_citacion WHERE fecha=? AND C_Medico=? AND C_Agenda=?"
        ''  Para sentencias modificar
        Dim vError As Exception

        ''  Se declaran objetos de conexión y comando

        ''  Se crea el objeto de conexión

        DBConexion = New OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)

        ''  Se crea el objeto de comando
        cmm = New OleDb.OleDbCommand

        ''  Se asocia el objeto de comando con su conexión
        cmm.Connection = DBConexion

        ''  Se establece la instrucción SQL
        cmm.CommandText = vConsulta
        ' OleDb binds "?" placeholders by position, not by name. These three Add calls must stay
        ' in the same order as fecha, C_Medico and C_Agenda in the query. .Date drops the time
        ' part of the selected day.
        cmm.Parameters.Add("@fecha", OleDbType.Date).Value = _vFechaSel.Date
        cmm.Parameters.Add("@medico", OleDbType.Integer).Value = CInt(C_Medico)
        cmm.Parameters.Add("@agenda", OleDbType.Integer).Value = CInt(C_Agenda)

        ''  Se abre la conexión
        DBConexion.Open()

        ' This query uses its own connection built from pCadenaConexion, not the shared pConexion.
        ' If the reader fails, that connection is closed and the error is shown.
        Try

            ''  Se ejecuta la instrucción SQL creando un objeto de tipo DataReader
            DBlector = cmm.ExecuteReader

        Catch vError

            '' Ante un error de ejecución se cierra la conexion
            DBConexion.Close()

            '' y se devuelve un mensaje con el error.
            MsgBox(vError.Message, MsgBoxStyle.Critical)

            Exit Sub ''  Todavía no hay datos para Mostrar en el Datagrid

        End Try


        Dim FRASEINICIAL As String = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE INICIAL RECORDATORIO CITA", "Recuerde cita el ")
        Dim FRASEFINAL As String = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE FINAL RECORDATORIO CITA", ". Por favor acudir 15 minutos antes.")

        ' The grid is emptied first so rows from an earlier run are not sent again.
        DGVsms.Rows.Clear()

        Dim cont As Integer = 0
        Dim Fecha As Date
        Dim DiaFrase As String
        Dim Mensaje As Object

        While DBlector.Read
            ' Comprobamos que ni el paciente ni el movil estén vacíos, además también comprobamos que no sea un borrado
            If "" & DBlector("nombre") <> "" AndAlso "" & DBlector("nombre") <> "~~" AndAlso "" & DBlector("estadoFinal") <> "NOTA" Then

                ' cont is the index of the row just added, because Rows.Add always appends to the
                ' end of the grid.
                DGVsms.Rows.Add()
                DGVsms.Rows.Item(cont).Cells("nombreSMS").Value = "" & DBlector("nombre")
                DGVsms.Rows.Item(cont).Cells("movilSMS").Value = "" & DBlector("movil")

                Fecha = CDate(DBlector("fecha"))
                DiaFrase = Format(Fecha, "dddd") & ", " & Format(Fecha, "dd") & " de " & Format(Fecha, "MMMM")
                Mensaje = FRASEINICIAL & " " & DiaFrase & " a las " & DBlector("hora") & " " & FRASEFINAL

                DGVsms.Rows.Item(cont).Cells("mensajeSMS").Value = Mensaje
                cont += 1
            End If
        End While
        DBlector.Close()
        DBConexion.Close()

        ' When no appointment qualifies, no bulk-send form is opened.
        If cont = 0 Then
            MsgBox(My.Resources.Idioma.PP12, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim frm As New FrmSMSmensarioEnvioMasivo
        frm.DGVin = DGVsms
        frm.Show()

    End Sub
End Class 'PARTIAL class
