Public Class FrmFestivos
    ''' <summary>
    ''' Seeds both date pickers at load, so it must be assigned before the form loads.
    ''' </summary>
    Public Fecha As Date
    ''' <summary>
    ''' When True, Shown clicks BtnNuevo so the form opens with the new-entry panel already up.
    ''' </summary>
    Public NuevoRegistro As Boolean = False
    ''' <summary>
    ''' Kept for the life of the form and refilled by every CargarDGV call.
    ''' </summary>
    Dim ds As New DataSet
    Dim da As System.Data.OleDb.OleDbDataAdapter

    Private Sub FrmFestivos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.FestivosDiasInhabil
        LabSubtitulo.Text = My.Resources.Idioma.FestivosDiasInhabil
        LabDesde.Text = My.Resources.Idioma.Desde
        Labhasta.Text = My.Resources.Idioma.Hasta
        LabMotivo.Text = My.Resources.Idioma.Motivo
        LabAfectaA.Text = My.Resources.Idioma.AfectaA
        LabUnMomento.Text = My.Resources.Idioma.UnMomento & "..."
        CargarDGV()
        CmbNombre.Items.Add("[TODOS]")
        For Each DR As DataRow In BasMyConsulta.pMedicos.ConAgenda.Rows()
            CmbNombre.Items.Add(DR("nombre"))
        Next
        'Posicionar el Panel
        PanNuevo.Location = New Point((Me.ClientSize.Width - PanNuevo.Width) / 2, Me.ClientSize.Height - PanNuevo.Height - 1)
        DateTimePicker1.Value = Fecha
        DateTimePicker2.Value = Fecha
    End Sub
    Private Sub CargarDGV()
        '------- Llenar DGV
        ds.Clear()  'Borrar contenido de ds
        Dim cn1 As New System.Data.OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)
        cn1.Open()
        Dim ssql As String = "SELECT id_festivo, Fecha, Motivo, Nombre FROM Agenda_Festivos ORDER BY fecha"
        da = New System.Data.OleDb.OleDbDataAdapter(ssql, cn1)
        da.Fill(ds, "festivos") 'La conn se cierra a continuación
        cn1.Dispose()
        ' The grid takes its columns from the query fields, which the column lookups below rely
        ' on.
        DGV.DataSource = ds.Tables("festivos")
        DGV.RowHeadersWidth = 24
        DGV.Columns("id_festivo").Visible = False
        DGV.Columns("motivo").Width = 186
        DGV.Columns("nombre").Width = 186
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToResizeRows = False
        DGV.ReadOnly = True

    End Sub

    Private Sub BtnMotivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMotivo.Click
        MostarVentanaOpciones(TexMotivo, My.Resources.Idioma.Motivo & " " & My.Resources.Idioma.Festivo, Me, False)
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        PanNuevo.Visible = False
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub


    Private Sub BtnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click
        LabTituloPanel.Text = "Nuevo día/s festivo/s o inhábil/es"
        PanNuevo.Show()
        PanNuevo.BringToFront()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        Dim s As String = My.Resources.Idioma.SeleccioneFila
        ' No selection warns and returns. One row and several rows get different prompt texts.
        If DGV.SelectedRows.Count = 0 Then
            MsgBox(s, MsgBoxStyle.Critical, "Atención")
            Exit Sub    'Salir sin borrar
        ElseIf DGV.SelectedRows.Count = 1 Then
            s = My.Resources.Idioma.BorrarFila & "?"
        Else
            s = My.Resources.Idioma.BorrarFilas & " " & "(" & DGV.SelectedRows.Count & ") ?"
        End If
        If MsgBox(s, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.Idioma.Confirmar) = MsgBoxResult.Yes Then
            BasMyConsulta.MVcursor(Me, Cursors.WaitCursor)
            Dim Cn As New System.Data.OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)
            Dim cm As New System.Data.OleDb.OleDbCommand
            Dim sSql As String
            cm.Connection = Cn
            Cn.Open()
            ' Each selected row is deleted by its hidden id, using its own parameterized command
            ' over the single open connection.
            For Each d As DataGridViewRow In DGV.SelectedRows
                sSql = "DELETE  * FROM Agenda_festivos WHERE Id_festivo=?"
                cm = New System.Data.OleDb.OleDbCommand(sSql, Cn)
                cm.Parameters.AddWithValue("@id_festivo", d.Cells("id_festivo").Value)
                cm.ExecuteNonQuery()
            Next d
            Cn.Close()
            ' Reloading the grid removes the deleted rows from view.
            CargarDGV()
            BasMyConsulta.MVcursor(Me, Cursors.Default)
        End If
    End Sub
    Private Sub _BorrarRegistro(ByVal Id As Long)   'NO IMPLEMENTADO
    End Sub
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' The checks run in order: range, then reason, then name. Each failure returns before any
        ' database work.
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            MsgBox(My.Resources.Idioma.FechaHastaMenorDesde, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
            Exit Sub
        End If
        If TexMotivo.Text = "" Then
            MsgBox(My.Resources.Idioma.FaltaMotivo, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
            TexMotivo.Focus()
            Exit Sub
        End If
        If CmbNombre.Text = "" Then
            MsgBox(My.Resources.Idioma.FaltaNombre, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
            CmbNombre.Focus()
            Exit Sub
        End If
        BasMyConsulta.MVcursor(Me, Cursors.WaitCursor)
        LabUnMomento.Visible = True
        'Conectar
        Dim CMD As System.Data.OleDb.OleDbCommand        'La conn se cierra al terminar
        Dim cn1 As New System.Data.OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)
        cn1.Open()
        Try
        ' The ToShortDateString round trip drops the time part, so whole days are compared. A
        ' range from the 3rd to the 5th inserts three rows.
        Dim dia As Date = CDate(DateTimePicker1.Value.ToShortDateString)
        While dia <= CDate(DateTimePicker2.Value.ToShortDateString)
            Dim fe2 As Date
            Try
                ' The day is rewritten as month/day/year text and converted back to a Date,
                ' falling back to the day unchanged if the conversion fails. The result is then
                ' placed between # delimiters in the SQL.
                fe2 = (Format(dia, "MM/dd/yyyy"))
            Catch ex As Exception
                fe2 = dia
            End Try
            CMD = New OleDb.OleDbCommand("INSERT INTO agenda_festivos (fecha,motivo,nombre) VALUES (#" & fe2 & "#,?,?)", cn1)
            CMD.Parameters.AddWithValue("@motivo", TexMotivo.Text)
            CMD.Parameters.AddWithValue("@nombre", CmbNombre.Text)
            CMD.ExecuteNonQuery()
            dia = DateAdd(DateInterval.Day, 1, dia)
        End While
        Finally
            cn1.Close()
        End Try
        ' Only reached when every insert succeeds. The grid refresh is deferred to the timer, so
        ' the cursor and the waiting label stay until it ticks.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each Accept trigger only one refresh.
        Timer1.Enabled = False
        CargarDGV()
        LabUnMomento.Visible = False
        PanNuevo.Visible = False
        BasMyConsulta.MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub FrmFestivos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Done in Shown rather than Load so the panel opens over a form that is already visible.
        If NuevoRegistro = True Then
            BtnNuevo.PerformClick()
        End If
    End Sub
End Class
