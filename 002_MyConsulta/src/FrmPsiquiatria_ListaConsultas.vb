' Shows one patient's psychiatry consultations as a vertical stack of grids inside the scrolling
' panel PanFondo. CargarConsulta reads the patient's psiquiatria rows for CP. For each row it
' builds a one-row grid, plus a second grid below it when that consultation has entries in
' psiquiatria_evolucion. Clicking either grid stores the consultation ID in BtnVer.Tag, and BtnVer
' opens FrmPsiquiatria_Consulta for that ID. CP must be set before the form loads, because Load
' calls CargarConsulta and both queries filter on it.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class FrmPsiquiatria_ListaConsultas
    ''' <summary>
    ''' Patient key used by both queries, by ClasePaciente and by every FrmPsiquiatria_Consulta this
    ''' form opens.
    ''' </summary>
    Public CP As Long
    ''' <summary>
    ''' Holds the consultation rows from the last load; its row count decides whether BtnVer is
    ''' enabled.
    ''' </summary>
    Dim DT As New DataTable
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNueva.Click
        Dim frm As New FrmPsiquiatria_Consulta
        ' ID 0 is passed instead of an existing consultation ID, with the same patient.
        frm.ID_Psiquiatria = 0
        frm.CP = CP
        frm.MdiParent = MDI
        frm.Show()
    End Sub

    Private Sub FrmPsiquiatria_ListaConsultas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    End Sub

    Private Sub FrmListaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F5 discards every grid and rebuilds the list from the database.
            Case Keys.F5
                CargarConsulta()
        End Select
    End Sub

    Private Sub FrmListaV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.ListaProcesosPsiquiatria
        ' Fits the form to the MDI area right of PanLeft, so a 1200 wide client with a 200 wide
        ' PanLeft gives 984. Any failure is ignored and the form keeps its designer size.
        Try
            Me.Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
            Me.Height = MDI.ClientSize.Height - 80
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception

        End Try

        ' The setting holds an ARGB integer, the same form PanFondo_DoubleClick writes back with
        ' ToArgb.
        Me.BackColor = Color.FromArgb(pConfiguracion.VerticalClave("COLOR FONDO PSIQUIATRIA", "-744448"))

        PanFondo.BackColor = Me.BackColor

        PanFondo.Left = 0
        ' The panel starts 30 pixels down and is sent back so the controls above it stay visible;
        ' the mouse wheel handler moves this Top.
        PanFondo.Top = 30
        PanFondo.Width = Me.ClientRectangle.Width
        PanFondo.SendToBack()
        CargarConsulta()

    End Sub
    Public Sub CargarConsulta()
        Dim cadenaSQL As String
        Dim CN As OleDbConnection ' CONECCION OLE
        Dim daConsultas As OleDbDataAdapter
        Dim pac As ClasePaciente

        ' CP is a Long, so the concatenated filter is always numeric. With no ORDER BY,
        ' consultations appear in whatever order the database returns them.
        cadenaSQL = "SELECT ID_psiquiatria,Fecha,Motivo_Consulta,Exploracion_PsicoPatologica,Diagnostico,Plan_Terapeutico,Tratamiento_Farmacologico FROM psiquiatria WHERE CP=" & CP
        CN = New OleDbConnection(pCadenaConexion)
        daConsultas = New OleDbDataAdapter(cadenaSQL, CN)

        CN.Open()
        ' Clearing first keeps a reload from appending the same consultations again.
        DT.Clear()
        daConsultas.Fill(DT)
        CN.Close()

        ' Walks backwards because disposing a control removes it from the collection and shifts
        ' the later indexes; a forward loop would skip every other grid.
        For i As Integer = Me.PanFondo.Controls.Count - 1 To 0 Step -1
            Me.PanFondo.Controls(i).Dispose()
        Next

        Dim top As Integer = 0
        ' Each consultation gets its own grid holding exactly one row; top accumulates the next
        ' free vertical position in the panel.
        For Each r As DataRow In DT.Rows
            Dim DGV As New DataGridView
            Me.PanFondo.Controls.Add(DGV)

            AddHandler DGV.CellClick, AddressOf Click_DGV_Procesos
            AddHandler DGV.CellDoubleClick, AddressOf DobleClick_DGV_Procesos

            DGV.Cursor = Cursors.Hand
            DGV.BackgroundColor = Me.PanFondo.BackColor
            DGV.DefaultCellStyle.SelectionBackColor = Color.White
            DGV.DefaultCellStyle.SelectionForeColor = Color.Black
            DGV.ReadOnly = True
            DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
            DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DGV.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

            DGV.ScrollBars = ScrollBars.None
            DGV.BorderStyle = BorderStyle.None
            DGV.EnableHeadersVisualStyles = False
            DGV.AllowUserToAddRows = False
            DGV.AllowUserToDeleteRows = False
            DGV.AllowUserToResizeColumns = True
            DGV.AllowUserToResizeRows = True
            DGV.RowHeadersVisible = False


            ' The grid's height is later derived from this fixed row height, since scroll bars are
            ' off.
            DGV.RowTemplate.Height = 100
            DGV.Columns.Add("ID_psiquiatria", "ID_psiquiatria")
            DGV.Columns.Add("Fecha", "Fecha")
            DGV.Columns.Add("Motivo_Consulta", "Motivo Consulta")
            DGV.Columns.Add("Exploracion_PsicoPatologica", "Exploracion PsicoPatologica")
            DGV.Columns.Add("Diagnostico", "Diagnóstico")
            DGV.Columns.Add("Plan_Terapeutico", "Plan Terapéutico")
            DGV.Columns.Add("Tratamiento_Farmacologico", "Tratamiento Farmacológico")

            ' The hidden ID column is still read by Click_DGV_Procesos and DobleClick_DGV_Procesos
            ' to know which consultation was chosen.
            DGV.Columns("ID_psiquiatria").Visible = False

            DGV.Columns("Fecha").HeaderText = "Fecha"

            DGV.Columns("Motivo_Consulta").HeaderText = "Motivo Consulta"
            DGV.Columns("Motivo_Consulta").Width = 200

            DGV.Columns("Exploracion_PsicoPatologica").HeaderText = "Exploracion PsicoPatologica"
            DGV.Columns("Exploracion_PsicoPatologica").Width = 200

            DGV.Columns("Diagnostico").Width = 200

            DGV.Columns("Plan_Terapeutico").HeaderText = "Plan Terapeutico"
            DGV.Columns("Plan_Terapeutico").Width = 200

            ' The last column takes whatever MDI width is left. For example, with a 1200 wide MDI
            ' client, a 200 wide PanLeft, the default Fecha width of 100 and four columns of 200:
            ' 1200 - 200 - 100 - 800 - 16 = 84. On a narrow window it keeps the column's minimum width.
            DGV.Columns("Tratamiento_Farmacologico").Width = Math.Max(DGV.Columns("Tratamiento_Farmacologico").MinimumWidth, MDI.ClientSize.Width - MDI.PanLeft.Width - DGV.Columns("Fecha").Width - DGV.Columns("Motivo_Consulta").Width - DGV.Columns("Exploracion_PsicoPatologica").Width - DGV.Columns("Diagnostico").Width - DGV.Columns("Plan_Terapeutico").Width - 16)

            DGV.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            DGV.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("arial", 12, FontStyle.Bold)
            DGV.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            DGV.ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray
            Dim Alto As Short = 0
            ' Alto is the index of the row just added, always 0 here because user-added rows are
            ' disabled.
            DGV.Rows.Add()
            Alto = DGV.Rows.Count - 1
            DGV.Rows(Alto).Cells("ID_psiquiatria").Value = r.Item("ID_psiquiatria")
            DGV.Rows(Alto).Cells("Fecha").Value = Format(r.Item("Fecha"), "dd/MM/yyyy")
            DGV.Rows(Alto).Cells("Motivo_Consulta").Value = r.Item("Motivo_Consulta")
            DGV.Rows(Alto).Cells("Exploracion_PsicoPatologica").Value = r.Item("Exploracion_PsicoPatologica")
            DGV.Rows(Alto).Cells("Diagnostico").Value = r.Item("Diagnostico")
            DGV.Rows(Alto).Cells("Plan_Terapeutico").Value = r.Item("Plan_Terapeutico")
            DGV.Rows(Alto).Cells("Tratamiento_Farmacologico").Value = r.Item("Tratamiento_Farmacologico")

            DGV.Top = top
            DGV.Left = 8
            DGV.Width = Me.PanFondo.Width - 16
            ' Sized to the header plus one 100 pixel row so the single consultation shows without
            ' scrolling.
            DGV.Height = DGV.RowTemplate.Height + DGV.ColumnHeadersHeight
            top += DGV.Height

            Dim cadenaSQLe As String
            ' Runs one follow-up query per consultation on the shared pConexion; Fill opens it if
            ' closed and returns it to its prior state. ORDER BY fecha lists the entries in date
            ' order.
            cadenaSQLe = "SELECT Fecha, Evolucion, Tratamiento FROM psiquiatria_evolucion WHERE id_psiquiatria=" & r.Item("id_psiquiatria") & " ORDER BY fecha;"
            Dim cmdE As New OleDbCommand(cadenaSQLe, pConexion)
            Dim daE As New OleDbDataAdapter(cmdE)

            Dim dtE As New DataTable

            daE.Fill(dtE)
            ' Without follow-up entries no second grid is built, and only the 8 pixel gap
            ' separates this consultation from the next.
            If dtE.Rows.Count > 0 Then


                Dim DGVe As New DataGridView
                ' The Tag carries the parent consultation's ID, so a click on any follow-up row
                ' selects that consultation rather than the entry.
                DGVe.Tag = r.Item("id_psiquiatria")

                AddHandler DGVe.CellDoubleClick, AddressOf DobleClick_DGV_Evo
                AddHandler DGVe.CellClick, AddressOf Click_DGV_Evo

                DGVe.Cursor = Cursors.Hand
                DGVe.BackgroundColor = Me.PanFondo.BackColor
                DGVe.DefaultCellStyle.SelectionBackColor = Color.White
                DGVe.DefaultCellStyle.SelectionForeColor = Color.Black
                DGVe.ReadOnly = True
                DGVe.SelectionMode = DataGridViewSelectionMode.CellSelect
                DGVe.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                DGVe.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

                DGVe.ScrollBars = ScrollBars.None
                DGVe.BorderStyle = BorderStyle.None
                DGVe.EnableHeadersVisualStyles = False
                DGVe.AllowUserToAddRows = False
                DGVe.AllowUserToDeleteRows = False
                DGVe.AllowUserToResizeColumns = True
                DGVe.AllowUserToResizeRows = True
                DGVe.RowHeadersVisible = False


                DGVe.RowTemplate.Height = 66

                DGVe.Columns.Add("fecha", "Fecha")
                DGVe.Columns.Add("evolucion", "Evolución")
                DGVe.Columns.Add("tratamiento", "Tratamiento")

                ' Splits the panel width minus Fecha's default 100 between the two text columns. A
                ' panel of 984 leaves 884, so each column gets 442.
                Dim anchotb As Short = Me.PanFondo.Width - DGV.Columns("Fecha").Width
                DGVe.Columns("evolucion").Width = anchotb / 2
                DGVe.Columns("tratamiento").Width = anchotb / 2


                Alto = 0
                ' Alto restarts at 0 and advances with each added row, so it always indexes the
                ' row just added.
                For Each re As DataRow In dtE.Rows
                    DGVe.Rows.Add()
                    DGVe.Rows(Alto).Cells("fecha").Value = Format(re.Item("fecha"), "dd/MM/yyyy")
                    DGVe.Rows(Alto).Cells("evolucion").Value = re.Item("evolucion")
                    DGVe.Rows(Alto).Cells("tratamiento").Value = re.Item("tratamiento")
                    Alto += 1
                Next
                DGVe.Top = top
                DGVe.Left = 8
                DGVe.Width = Me.PanFondo.Width - 16
                ' Grows with the entry count: three entries at 66 each give 198 plus the header
                ' height.
                DGVe.Height = (DGVe.RowTemplate.Height * dtE.Rows.Count) + DGVe.ColumnHeadersHeight
                top += DGVe.Height
                ' Added only after sizing, unlike the consultation grid, which is added before it
                ' is configured.
                Me.PanFondo.Controls.Add(DGVe)
            End If
            top += 8
        Next

        ' The 100 pixel margin below the last grid leaves scroll room for the mouse wheel handler.
        Me.PanFondo.Height = top + 100

        ' Setting CP on ClasePaciente is what supplies the name and alerts. Alert separators "@"
        ' become spaces and the result is trimmed.
        pac = New ClasePaciente
        pac.CP = Me.CP
        Me.LabPaciente.Text = pac.Nombre

        Me.LabAlertas.Text = Trim(pac.Alertas.Replace("@", " "))

        ' Enabling BtnVer does not select anything; Tag stays empty until a grid is clicked, and
        ' BtnVer_Click beeps in that case.
        If DT.Rows.Count > 0 Then
            Me.BtnVer.Enabled = True
        Else
            Me.BtnVer.Enabled = False
        End If
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        BtnVer.PerformClick()
    End Sub

    Private Sub BtnVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVer.Click
        If IsNothing(BtnVer.Tag) Then
            Beep()
            Exit Sub

        Else

            Dim frm As New FrmPsiquiatria_Consulta
            frm.MdiParent = MDI
            frm.CP = CP
            ' Tag holds whatever a click handler stored: the hidden ID cell value or a follow-up
            ' grid's Tag.
            frm.ID_Psiquiatria = BtnVer.Tag
            frm.Show()
        End If

    End Sub

    Private Sub PanFondo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanFondo.DoubleClick
        Dim colorD As New ColorDialog

        colorD.AllowFullOpen = False
        colorD.ShowHelp = True
        colorD.Color = Me.BackColor

        ' Cancel leaves the color unchanged. The saved value is what Load reads back on the next
        ' opening.
        If colorD.ShowDialog = DialogResult.OK Then
            Me.BackColor = colorD.Color
            pConfiguracion.VerticalSet("COLOR FONDO PSIQUIATRIA", "") = Me.BackColor.ToArgb

        End If
    End Sub

    Private Sub FrmPsiquiatria_ListaConsultas_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanFondo.MouseWheel, MyBase.MouseWheel
        ' A wheel notch usually has a Delta of 120, moving the panel 60 pixels. Scrolling up is
        ' refused once the panel's top would pass below PanTop. For example, Top 30 with a PanTop
        ' height of 30 plus 60 gives 90, so it beeps. Scrolling down has no lower limit.
        If Me.PanFondo.Top + (e.Delta / 2) > PanTop.Height Then
            Beep()
            Exit Sub
        End If

        Me.PanFondo.Top = Me.PanFondo.Top + (e.Delta / 2)

    End Sub

    Private Sub Click_DGV_Procesos(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Header clicks have row index -1 and are ignored, so the selection is kept.
        If e.RowIndex < 0 Then Exit Sub
        Dim DGV As DataGridView
        DGV = CType(sender, DataGridView)
        ' The button caption shows the formatted date of the consultation that is now selected.
        Me.BtnVer.Text = "Ver Proceso " & DGV.Rows(e.RowIndex).Cells("fecha").Value
        Me.BtnVer.Tag = DGV.Rows(e.RowIndex).Cells("id_psiquiatria").Value
    End Sub

    Private Sub Click_DGV_Evo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView
        DGV = CType(sender, DataGridView)
        ' Any cell or header click in a follow-up grid selects its parent consultation.
        Me.BtnVer.Tag = DGV.Tag
    End Sub

    Private Sub DobleClick_DGV_Procesos(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView
        DGV = CType(sender, DataGridView)
        ' A double-click on the header (row -1) opens the grid's only consultation.
        Me.BtnVer.Tag = DGV.Rows(Math.Max(e.RowIndex, 0)).Cells("id_psiquiatria").Value
        ' Lets pending window messages finish before the consultation form is opened.
        Application.DoEvents()
        Me.BtnVer.PerformClick()
    End Sub
    Private Sub DobleClick_DGV_Evo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView
        DGV = CType(sender, DataGridView)
        ' A double-click anywhere on a follow-up grid opens its parent consultation.
        Me.BtnVer.Tag = DGV.Tag
        Me.BtnVer.PerformClick()
    End Sub

End Class
