' Builds and drives a doctor's daily appointment grid. Load reads the doctor's agenda setup, fills
' the agenda list and defines the grid columns. CrearHorasYhashTable relies on those columns: it
' fills one row per time slot for up to two shifts, greys out excluded hours, and appends five
' overflow rows. HThoras maps each row label to its row index. Appointment changes are appended to
' a text log, and deletion moves the appointment's date back 1000 years instead of removing the
' record.
Imports System.Data.OleDb
Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid rows and HThoras from scratch and recounts HuecosTotales as bookable
    ''' slots, meaning generated slots minus excluded ones. Cells(0) is the "hora" column because
    ''' Load adds it first.
    ''' </summary>
    Private Sub CrearHorasYhashTable()
        Dim i As UShort
        Dim fil As UShort = 0
        DGV.Rows.Clear()
        HThoras.Clear()
        Dim NumeroHuecos As UShort
        ' Slot count is the shift length in minutes divided by the interval. For example, 09:00 to
        ' 13:00 at 15 minutes gives 240/15 = 16 rows, labelled 09:00 through 12:45. A non-exact
        ' quotient is rounded by CUShort rather than truncated.
        NumeroHuecos = CUShort(DateDiff(DateInterval.Minute, CDate(HoraC1), CDate(HoraF1)) / Intervalo1)
        HuecosTotales = NumeroHuecos
        For i = 1 To NumeroHuecos
            DGV.Rows.Add()
            DGV.Rows(fil).Cells("idCita").Value = 0
            DGV.Rows(fil).Cells(0).Value = Format(DateAdd(DateInterval.Minute, Intervalo1 * (i - 1), CDate(HoraC1)), "HH:mm")
            ' Keys are the "HH:mm" labels and values are row indexes. Hashtable.Add throws on a
            ' repeated key, so the two shifts must not produce the same label.
            HThoras.Add(DGV.Rows(fil).Cells(0).Value, fil)
            fil += 1
        Next
        Dim j As UShort
        ' At this point only first-shift rows exist, so this pass checks HorasExcluidas1 against
        ' every row. All columns except the hour column are shaded, and the row is locked.
        For x As UShort = 0 To DGV.Rows.Count - 1
            If HorasExcluidas1.Count > 0 Then
                For i = 0 To HorasExcluidas1.Count - 1
                    If HorasExcluidas1.Item(i) = DGV.Rows(x).Cells(0).Value.ToString Then
                        For j = 1 To DGV.Columns.Count - 1
                            DGV.Rows(x).Cells(j).Style.BackColor = Color.LightGray
                        Next
                        DGV.Rows(x).ReadOnly = True
                        ' Each match removes one slot from the bookable total.
                        HuecosTotales -= 1
                    End If
                Next
            End If
        Next
        ' An empty HoraC2 means a single shift. Otherwise a grey, read-only separator row with no
        ' hour label is inserted before the second shift.
        If HoraC2 <> "" Then
            DGV.Rows.Add()
            DGV.Rows(fil).Cells("idCita").Value = 0
            DGV.Rows(fil).DefaultCellStyle.BackColor = Color.Gray
            DGV.Rows(fil).ReadOnly = True
            fil += 1
            ' l is the first second-shift row, so HorasExcluidas2 is only applied to rows added
            ' after the separator.
            Dim l As UShort = fil
            NumeroHuecos = CUShort(DateDiff(DateInterval.Minute, CDate(HoraC2), CDate(HoraF2)) / Intervalo2)
            HuecosTotales += NumeroHuecos
            For i = 1 To NumeroHuecos
                DGV.Rows.Add()
                DGV.Rows(fil).Cells("idCita").Value = 0
                DGV.Rows(fil).Cells(0).Value = Format(DateAdd(DateInterval.Minute, Intervalo2 * (i - 1), CDate(HoraC2)), "HH:mm")
                HThoras.Add(DGV.Rows(fil).Cells(0).Value, fil)
                fil += 1
            Next
            For x As UShort = l To DGV.Rows.Count - 1
                If HorasExcluidas2.Count > 0 Then
                    For i = 0 To HorasExcluidas2.Count - 1
                        If HorasExcluidas2.Item(i) = DGV.Rows(x).Cells(0).Value.ToString Then
                            For j = 1 To DGV.Columns.Count - 1
                                DGV.Rows(x).Cells(j).Style.BackColor = Color.LightGray
                            Next
                            DGV.Rows(x).ReadOnly = True
                            HuecosTotales -= 1
                        End If
                    Next
                End If
            Next
        End If
        LabHuecosOcupados.Text = "0"
        Dim u As UShort = 0
        ' The range always spans five values, so five extra rows labelled "U 1" to "U 5" are added
        ' with a yellow hour cell. They are also registered in HThoras.
        For ii As UShort = HuecosTotales To HuecosTotales + 4
            u += 1
            DGV.Rows.Add()
            DGV.Rows(fil).Cells("idCita").Value = 0
            DGV.Rows(fil).Cells(0).Value = "U " & u
            DGV.Rows(fil).Cells(0).Style.BackColor = Color.Yellow
            HThoras.Add(DGV.Rows(fil).Cells(0).Value, fil)
            fil += 1
        Next
    End Sub
    Private Sub FrmAgenda_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: F1 goes to the search box, F5 refreshes, PageDown and PageUp move one
    ''' day forward or back, Home returns to today, and Escape closes the form.
    ''' </summary>
    Private Sub FrmAgenda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                TexBuscar.Focus()
            Case Keys.F5
                BtnRefrescar.PerformClick()
            Case Keys.PageDown
                BtnDiaMas.PerformClick()
            Case Keys.PageUp
                BtnDiaMenos.PerformClick()
            Case Keys.Home
                BtnDiaHoy.PerformClick()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    ' Con una casilla de la rejilla en edición (Mono la empieza al pulsar la casilla actual), el DataGridView de Mono da
    ' las teclas que quiere su caja de edición (todas menos las flechas) a esa caja sin pasarlas antes por el KeyPreview
    ' del formulario: F5, AvPág, RePág e Inicio no llegaban. La caja se las da aquí igual.
    Private Sub DGV_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        ' The editing control can be reused across edits. Removing the handler before adding it
        ' keeps a single subscription, so one key press does not fire the action several times,
        ' such as PageDown skipping multiple days.
        RemoveHandler e.Control.KeyDown, AddressOf FrmAgenda_KeyDown
        AddHandler e.Control.KeyDown, AddressOf FrmAgenda_KeyDown
    End Sub
    Public Sub SalvarCitaTXT(ByVal Signo As String, ByVal fila As DataGridViewRow, ByVal Agenda As String)
        ' Tab-separated record: date, hour, agenda, patient, phone and mobile joined by a space,
        ' then reason for visit. Signo is prepended as the first field.
        Dim linea As String = CStr(_vFechaSel.ToShortDateString & vbTab & fila.Cells("hora").Value & vbTab & Agenda & vbTab & fila.Cells("paciente").Value _
            & vbTab & fila.Cells("telefono").Value & " " & fila.Cells("movil").Value & vbTab & fila.Cells("motivoC").Value)
        Try
            ' The True argument appends, so Citas.txt in pRutaBD grows as a running log. A write
            ' failure is shown to the user and not rethrown.
            Dim sw As New System.IO.StreamWriter(pRutaBD & "Citas.txt", True)
            sw.WriteLine(Signo & vbTab & linea)
            sw.Close()
        Catch ex As Exception
            MsgBox("SalvarCitasTXT: " & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabBrinoLix.Text = My.Resources.Idioma.LabBrinoLix
        LabMotivo.Text = My.Resources.Idioma.LabMotivo
        LabMarcarComo.Text = My.Resources.Idioma.LabMarcaComo
        LabMarcarComoTitulo.Text = My.Resources.Idioma.LabMarcaComo
        rbComer.Text = My.Resources.Idioma.Comer
        rbCongreso.Text = My.Resources.Idioma.Congreso
        rbEnfermo.Text = My.Resources.Idioma.Enfermo
        rbFestivo.Text = My.Resources.Idioma.Festivo
        rbNoCitar.Text = My.Resources.Idioma.NoCitar

        LabNuevoPaciente.Text = My.Resources.Idioma.LabNuevoPaciente
        LabSelecionePaciente.Text = My.Resources.Idioma.LabSelecionePaciente
        LabHayVarios.Text = My.Resources.Idioma.LabHayVarios
        LabAgendas.Text = My.Resources.Idioma.LabAgendas
        LabBuscar.Text = My.Resources.Idioma.LabBuscar
        LabLibres.Text = My.Resources.Idioma.labLibres
        LabOcupadas.Text = My.Resources.Idioma.labOcupadas
        LabEsperando.Text = My.Resources.Idioma.labEsperando

        ToolTip1.SetToolTip(BtnRefrescar, My.Resources.Idioma.RefrescarAgenda)
        ToolTip1.SetToolTip(BtnDiaMenos, My.Resources.Idioma.RetrocederDia)
        ToolTip1.SetToolTip(BtnDiaHoy, My.Resources.Idioma.HoyMuestraAgenda)
        ToolTip1.SetToolTip(BtnDiaMas, My.Resources.Idioma.AvanzaDia)
        ToolTip1.SetToolTip(BtnAlmanaque, My.Resources.Idioma.AlmanaqueCalendario)

        ToolTip1.SetToolTip(BtnBuscarPaciente, My.Resources.Idioma.BuscarPacienteAñadir)
        ToolTip1.SetToolTip(BtnPaciente, My.Resources.Idioma.VerFiliacion)
        ToolTip1.SetToolTip(BtnVisitas, My.Resources.Idioma.VisitasPaciente)
        ToolTip1.SetToolTip(BtnVerPP, My.Resources.Idioma.VerPP)
        ToolTip1.SetToolTip(BtnProximoPaciente, My.Resources.Idioma.PonerComoPP)
        ToolTip1.SetToolTip(BtnSMS, My.Resources.Idioma.EnviarSMSrecordatorio)

        Me.Top = 0

        ' The form keeps its own copy of the selected date in _vFechaSel, which the log and
        ' deletion code use.
        _vFechaSel = FechaSel

        cn = New System.Data.OleDb.OleDbConnection(pCadenaConexion)
        ' Only the current doctor's agendas are loaded, ordered by agenda code. That order fixes
        ' the list order, so index 0 below is the lowest code.
        da = New OleDb.OleDbDataAdapter("SELECT * FROM Agenda_Setup WHERE C_Medico=" & C_Medico & " ORDER BY C_AGenda", cn)
        cn.Open()
        Try
            da.Fill(tAgenda_Setup)
        Catch ex As Exception
            SalvarError(ex, "FrmAgenda Load")
        End Try

        LisSubAgendas.Items.Clear()
        LisSubAgendas.DisplayMember = "value"
        LisSubAgendas.ValueMember = "key"
        Dim ee As DictionaryEntry
        ' DictionaryEntry is a structure, so each Add stores its own copy and reusing ee does not
        ' overwrite earlier items. Key holds the agenda code and Value holds its name, matching
        ' ValueMember and DisplayMember.
        For Each row As DataRow In tAgenda_Setup.Rows
            ee.Key = row.Item("C_Agenda")
            ee.Value = row.Item("agenda")
            LisSubAgendas.Items.Add(ee)
        Next
        ' With a single agenda there is nothing to choose, so the list is hidden.
        If LisSubAgendas.Items.Count < 2 Then
            LisSubAgendas.Visible = False
        End If

        'CARACTERISTICAS DEL DATAGRID
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        DGV.BorderStyle = BorderStyle.None
        DGV.AllowUserToOrderColumns = False
        DGV.AllowUserToResizeColumns = False
        DGV.AllowUserToResizeRows = False

        ''hora

        DGV.Columns.Add("hora", "Hora")
        DGV.Columns("hora").DefaultCellStyle.BackColor = Color.LightBlue
        DGV.Columns("hora").ReadOnly = True
        DGV.Columns("hora").SortMode = DataGridViewColumnSortMode.NotSortable
        ''paciente
        Dim columnaNP As New DataGridViewTextBoxColumn
        columnaNP.Name = "paciente"
        columnaNP.HeaderText = "Paciente"
        columnaNP.MaxInputLength = 50
        DGV.Columns.Add(columnaNP)

        DGV.Columns("hora").Width = 48
        ' xLLego and xBorra accumulate column widths as horizontal offsets. xBorra covers hour,
        ' patient and the visible reason column, while xLLego additionally covers the three
        ' 30-pixel image columns.
        xLLego += DGV.Columns("hora").Width
        xBorra += DGV.Columns("hora").Width

        Dim z As New Font("arial", 10, FontStyle.Bold)
        DGV.Columns("paciente").SortMode = DataGridViewColumnSortMode.NotSortable
        DGV.Columns("hora").DefaultCellStyle.Font = z
        DGV.Columns("paciente").Width = 295

        xLLego += DGV.Columns("paciente").Width
        xBorra += DGV.Columns("paciente").Width

        ''motivo de consulta
        columnaNP = New DataGridViewTextBoxColumn
        columnaNP.Name = "motivoC"
        columnaNP.HeaderText = My.Resources.Idioma.MotivoConsulta
        columnaNP.MaxInputLength = 25
        DGV.Columns.Add(columnaNP)
        DGV.Columns("motivoC").Width = 165
        DGV.Columns("motivoC").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Form width is 624 without the reason column, or 624 + 165 = 789 with it. MaximumSize
        ' then pins that width while allowing the full working-area height.
        If OcultarMotivoC = True Then
            DGV.Columns("motivoC").Visible = False
            Me.Width = 624
        Else
            xLLego += DGV.Columns("motivoC").Width
            xBorra += DGV.Columns("motivoC").Width
            Me.Width = 624 + DGV.Columns("motivoC").Width
        End If
        Me.MaximumSize = New Size(Me.Width, My.Computer.Screen.WorkingArea.Height)

        Dim colElim As New DataGridViewImageColumn
        colElim.Image = My.Resources.Transparente16x16.ToBitmap
        colElim.HeaderText = "B"
        colElim.Name = "borrar"
        colElim.Width = 30
        colElim.SortMode = DataGridViewColumnSortMode.NotSortable
        xLLego += colElim.Width
        colElim.ToolTipText = My.Resources.Idioma.BorrarLaCita
        DGV.Columns.Add(colElim)

        Dim colED As New DataGridViewImageColumn
        colED.Image = My.Resources.Transparente16x16.ToBitmap
        colED.HeaderText = "C"
        colED.Name = "ColorLedBtn"
        colED.Width = 30
        colED.SortMode = DataGridViewColumnSortMode.NotSortable
        xLLego += colED.Width
        colED.ToolTipText = My.Resources.Idioma.ColorCita & " / " & My.Resources.Idioma.ExtrasCita
        DGV.Columns.Add(colED)

        Dim colPag As New DataGridViewImageColumn
        colPag.Image = My.Resources.Transparente16x16.ToBitmap
        colPag.HeaderText = "E"
        colPag.Name = "llego"
        colPag.Width = 30
        colPag.SortMode = DataGridViewColumnSortMode.NotSortable
        xLLego += colPag.Width
        colPag.ToolTipText = My.Resources.Idioma.EstadoCita & vbCrLf & "1: " & My.Resources.Idioma.EstadoCita & vbCrLf _
            & "2: " & My.Resources.Idioma.SalaEspera & vbCrLf & "3: " & My.Resources.Idioma.PendienteCobro & vbCrLf _
            & "4: " & My.Resources.Idioma.Cobrado & "."
        DGV.Columns.Add(colPag)

        ' Column name lookup in DataGridView is case-insensitive, so "idCita" and "IDcita"
        ' elsewhere refer to this hidden column.
        DGV.Columns.Add("idcita", "IDcita")
        DGV.Columns("idcita").Visible = False

        DGV.Columns.Add("cp", "cp")
        DGV.Columns("cp").Visible = False

        DGV.Columns.Add("telefono", "telefono")
        DGV.Columns("telefono").Visible = False

        DGV.Columns.Add("movil", "movil")
        DGV.Columns("movil").Visible = False

        DGV.Columns.Add("estadoFinal", "estadoFinal")
        DGV.Columns("estadoFinal").Visible = False

        DGV.Columns.Add("tipoConsulta", "tipoConsulta")
        DGV.Columns("tipoConsulta").Visible = False

        DGV.Columns.Add("aseguradora", "aseguradora")
        DGV.Columns("aseguradora").Visible = False

        DGV.Columns.Add("notas", "notas")
        DGV.Columns("notas").Visible = False

        DGV.Columns.Add("id_documento", "id_documento")
        DGV.Columns("id_documento").Visible = False

        Dim pk(1) As DataColumn
        pk(0) = tMedicos.Columns("C_MEDICO")
        tMedicos.PrimaryKey = pk
        ' Rows.Find needs a primary key, which is why C_MEDICO is set as the key just above.
        Dim xRows As DataRow = tMedicos.Rows.Find(C_Medico)
        Try
            ' If the doctor is not found, xRows is Nothing. The resulting exception is shown in a
            ' message box and NombreMedico keeps its previous value.
            Me.NombreMedico = xRows.Item("nombre")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Assumes at least one agenda row was loaded, since index 0 cannot be selected in an empty
        ' list.
        LisSubAgendas.SelectedIndex = 0
        SeleccionarAgenda()

        ' When all agendas are shown in a row, the status strip height is subtracted twice.
        If pConfiguracion.VerticalClave("MOSTRAR TODAS LAS AGENDAS EN FILA", "0") Then
            Me.Height = MDI.ClientRectangle.Height - MDI.ToolStrip.Height - 2 * MDI.StatusStrip.Height - 30
        Else
            Me.Height = MDI.ClientRectangle.Height - MDI.ToolStrip.Height - MDI.StatusStrip.Height - 30
        End If

        ' Centres each panel on the form. For example, width 789 and panel width 300 gives
        ' CInt(244.5) = 244, because CInt rounds halves to even.
        PanFacturado.Left = CInt((Me.Width - PanFacturado.Width) / 2)
        PanFacturado.Top = CInt((Me.Height - PanFacturado.Height) / 2)

        PanRepetidos.Left = CInt((Me.Width - PanRepetidos.Width) / 2)
        PanRepetidos.Top = CInt((Me.Height - PanRepetidos.Height) / 2)

        PanMarcarComo.Left = CInt((Me.Width - PanMarcarComo.Width) / 2)
        PanMarcarComo.Top = CInt((Me.Height - PanMarcarComo.Height) / 2)

    End Sub

    Public Function _BorrarCitaBaseDatos(ByVal fila As DataGridViewRow) As Boolean
        ' Rows without a numeric id are not touched and report False.
        If Not IsNumeric(fila.Cells("IDcita").Value) Then
            Return False
        End If
        ' A patient cell holding the literal "''" skips both the log entry and the refresh notice
        ' below.
        If fila.Cells("paciente").Value <> "''" Then
            SalvarCitaTXT("- ", fila, NombreMedico & "." & LisSubAgendas.Text)
        End If

        ' The appointment is hidden by moving its date back 1000 years rather than deleting the
        ' record.
        Dim dato As Date = DateAdd(DateInterval.Year, -1000, _vFechaSel)
        Dim fecha As Date
        Try
            ' For days 1 to 12, the date is written month-first and converted back using the
            ' current culture. Under a day-first culture this swaps day and month, so the text
            ' placed in the #...# literal reads month-first. Days 13 and above cannot be swapped
            ' and are used unchanged.
            If dato.Day < 13 Then
                fecha = Format(dato, "MM/dd/yyyy")
            Else
                fecha = dato
            End If
        Catch ex As Exception
            fecha = dato
        End Try

        ' pConexion must already be open, since ExecuteNonQuery runs on it directly.
        Dim strSQL As String = "UPDATE agenda_citacion SET " & _
            "fecha=#" & fecha.ToShortDateString & "# WHERE IDcita=" & fila.Cells("IDcita").Value
        Dim cmdAdd As New OleDbCommand(strSQL, pConexion)
        cmdAdd.ExecuteNonQuery()
        If fila.Cells("paciente").Value <> "''" Then FrmUDP.Orden_Refrescar_AgendaCitas(C_Medico, C_Agenda, FechaSeleccionada) ' ya borrada, como se anotó
        Return True
    End Function

End Class
