''' <summary>
''' Shows one patient's consultations for one specialty table, each as its own one-row grid stacked
''' down a scrolling panel, with a second grid of that consultation's evolution entries below it
''' when any exist. CargarConsulta rebuilds the whole panel from the database on load and on F5.
''' Clicking any grid stores the consultation id in BtnVer.Tag. BtnVer then opens
''' FrmEspecialidad_Consulta for that id, while BtnNueva opens it with Id 0. Both pass this form as
''' FormListaConsultasLLamante.
''' </summary>
Public Class FrmEspecialidad_ListaConsulta
    ''' <summary>
    ''' Must be set before Load. It builds the table names ESP_&lt;name&gt; and
    ''' EVO_&lt;name&gt;_evolucion, the Id_&lt;name&gt; key column and the background color key.
    ''' </summary>
    Public NombreTabla As String
    Public CP As Long
    ''' <summary>
    ''' Holds the consultation rows. It is reused across reloads and cleared before each fill, so
    ''' old rows never accumulate.
    ''' </summary>
    Private DT As New DataTable

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNueva.Click
        Dim NF As New FrmEspecialidad_Consulta
        NF.NombreTabla = NombreTabla
        NF.FormListaConsultasLLamante = Me
        ' Id 0 is passed instead of a selected consultation id.
        NF.Id = 0
        NF.CP = CP
        NF.MdiParent = MDI
        NF.Show()
    End Sub

    Private Sub FrmListaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                CargarConsulta()
        End Select
    End Sub

    Private Sub FrmListaV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Sizes the form to the MDI client area beside the left panel. Any exception here is
            ' swallowed so loading continues.
            Me.Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
            Me.Height = MDI.ClientSize.Height - 80
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception

        End Try
        ' The setting key includes the upper-cased table name, so each specialty keeps its own
        ' color. The string argument is the fallback value.
        Me.BackColor = Color.FromArgb(pConfiguracion.VerticalClave("COLOR FONDO " & NombreTabla.ToUpper, "-4144960"))

        PanFondo.BackColor = Me.BackColor
        PanFondo.Left = 0
        ' The panel starts 30 pixels down. The mouse-wheel handler scrolls it by changing this
        ' Top.
        PanFondo.Top = 30
        PanFondo.Width = Me.ClientRectangle.Width
        PanFondo.SendToBack()

        CargarConsulta()

        Me.Text = "Lista de procesos de " & NombreTabla
    End Sub

    Sub CargarConsulta()
        Dim CONEXION As New OleDb.OleDbConnection(pCadenaConexion)
        ' Only consultations whose CP matches this patient are read.
        Dim consulta As String = "SELECT [Id_" & NombreTabla & "],Fecha,Motivo_Consulta,Exploracion,Diagnostico,Tratamiento FROM [ESP_" & NombreTabla & "] WHERE CP=" & CP
        Dim adaptador As New OleDb.OleDbDataAdapter(consulta, CONEXION)
        Dim Alto As Integer

        CONEXION.Open()
        DT.Clear()
        adaptador.Fill(DT)
        CONEXION.Close()
        ' Runs backwards because disposing a grid removes it from the collection, and a forward
        ' index would skip the next control. Non-grid controls on the panel are kept.
        For i As Integer = PanFondo.Controls.Count - 1 To 0 Step -1
            If TypeOf PanFondo.Controls(i) Is DataGridView Then PanFondo.Controls(i).Dispose()
        Next
        ' Alto is the running vertical offset where the next grid is placed.
        Alto = 0

        For Each dr As DataRow In DT.Rows
            'Tabla principal
            Dim DGV As New DataGridView
            PanFondo.Controls.Add(DGV)
            AddHandler DGV.CellClick, AddressOf Click_DGV_Procesos
            AddHandler DGV.CellDoubleClick, AddressOf DobleClick_DGV_Procesos
            DGV.Cursor = Cursors.Hand

            DGV.BackgroundColor = PanFondo.BackColor
            DGV.DefaultCellStyle.SelectionBackColor = Drawing.Color.White
            DGV.DefaultCellStyle.SelectionForeColor = Drawing.Color.Black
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
            ' The fixed 100-pixel row height lets the grid height be computed exactly, since
            ' scroll bars are off.
            DGV.RowTemplate.Height = 100

            DGV.Columns.Add("Id_" & NombreTabla, "Id_" & NombreTabla)
            DGV.Columns.Add("Fecha", "Fecha")
            DGV.Columns.Add("Motivo_Consulta", "Motivo Consulta")
            DGV.Columns.Add("Exploracion", "Exploracion")
            DGV.Columns.Add("Diagnostico", "Diagnóstico")
            DGV.Columns.Add("Tratamiento", "Tratamiento")
            ' The hidden id column still holds the value that Click_DGV_Procesos and
            ' DobleClick_DGV_Procesos read.
            DGV.Columns("Id_" & NombreTabla).Visible = False
            DGV.Columns("Fecha").HeaderText = "Fecha"
            DGV.Columns("Motivo_Consulta").HeaderText = "Motivo Consulta"
            DGV.Columns("Motivo_Consulta").Width = 200
            DGV.Columns("Exploracion").HeaderText = "Exploracion"
            DGV.Columns("Exploracion").Width = 200
            DGV.Columns("Diagnostico").Width = 200
            ' Tratamiento takes the leftover width, never below its minimum. For example, client
            ' 1200 minus PanLeft 200 minus Fecha 100 minus 3×200 minus 16 gives 284.
            DGV.Columns("Tratamiento").Width = Math.Max(DGV.Columns("Tratamiento").MinimumWidth, MDI.ClientSize.Width - MDI.PanLeft.Width - DGV.Columns("Fecha").Width - DGV.Columns("Motivo_Consulta").Width - DGV.Columns("Exploracion").Width - DGV.Columns("Diagnostico").Width - 16)
            DGV.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            DGV.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("arial", 12, FontStyle.Bold)
            DGV.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            DGV.ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray

            DGV.Rows.Add()
            ' Each grid holds exactly one row, so indi is always 0.
            Dim indi As Int16 = DGV.Rows.Count - 1
            DGV.Rows(indi).Cells("Id_" & NombreTabla).Value = dr("Id_" & NombreTabla)
            DGV.Rows(indi).Cells("Fecha").Value = Format(dr("Fecha"), "dd/MM/yyyy")
            DGV.Rows(indi).Cells("Motivo_Consulta").Value = dr("Motivo_Consulta")
            DGV.Rows(indi).Cells("Exploracion").Value = dr("Exploracion")
            DGV.Rows(indi).Cells("Diagnostico").Value = dr("Diagnostico")
            DGV.Rows(indi).Cells("Tratamiento").Value = dr("Tratamiento")

            DGV.Top = Alto
            DGV.Left = 8
            DGV.Width = PanFondo.Width - 16

            ' The row height plus the header height shows the single row without clipping.
            DGV.Height = DGV.RowTemplate.Height + (DGV.ColumnHeadersHeight)
            Alto = Alto + DGV.Height

            'Tabla evolucion
            Dim cmd As New OleDb.OleDbCommand("SELECT Fecha, Evolucion, Tratamiento FROM [EVO_" & NombreTabla & "_evolucion] WHERE [Id_" & NombreTabla & "] = ? ORDER BY fecha;", pConexion)
            cmd.Parameters.AddWithValue("@Id", dr("Id_" & NombreTabla))
            Dim da As New OleDb.OleDbDataAdapter(cmd)
            Dim DTE As New DataTable
            da.Fill(DTE)
            If DTE.Rows.Count > 0 Then
                Dim DGVe As New DataGridView
                ' The Tag carries the parent consultation id, so clicking any evolution row
                ' selects that consultation.
                DGVe.Tag = dr("Id_" & NombreTabla)
                AddHandler DGVe.CellDoubleClick, AddressOf DobleClick_DGV_Evo
                AddHandler DGVe.CellClick, AddressOf Click_DGV_Evo
                DGVe.Cursor = Cursors.Hand
                DGVe.BackgroundColor = PanFondo.BackColor
                DGVe.DefaultCellStyle.SelectionBackColor = Drawing.Color.White
                DGVe.DefaultCellStyle.SelectionForeColor = Drawing.Color.Black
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

                ' Panel width minus the main grid's Fecha width is split evenly. For example, with
                ' a panel of 1000 and Fecha of 100, evolucion and tratamiento each get 450.
                Dim AnchoE As Int16 = PanFondo.Width - DGV.Columns("Fecha").Width
                DGVe.Columns("evolucion").Width = AnchoE / 2
                DGVe.Columns("tratamiento").Width = AnchoE / 2

                ' Rows are appended in order, so indie matches the index of the row just added.
                Dim indie As Int16 = 0
                For Each dre As DataRow In DTE.Rows
                    DGVe.Rows.Add()
                    DGVe.Rows(indie).Cells("fecha").Value = Format(dre("fecha"), "dd/MM/yyyy")
                    DGVe.Rows(indie).Cells("evolucion").Value = dre("evolucion")
                    DGVe.Rows(indie).Cells("tratamiento").Value = dre("tratamiento")
                    indie += 1
                Next

                DGVe.Top = Alto
                DGVe.Left = 8
                DGVe.Width = PanFondo.Width - 16
                ' The height grows with the entries, for example 3 rows give 3×66 plus the header
                ' height.
                DGVe.Height = (DGVe.RowTemplate.Height * DTE.Rows.Count) + DGVe.ColumnHeadersHeight
                Alto = Alto + DGVe.Height
                PanFondo.Controls.Add(DGVe)
            End If
            ' Leaves an 8-pixel gap between consultation blocks.
            Alto += 8
        Next
        ' Adds a 100-pixel margin below the last block.
        PanFondo.Height = Alto + 100

        Dim P As New ClasePaciente
        P.CP = CP
        LabPaciente.Text = P.Nombre
        ' The '@' separators in the alerts text are shown as spaces.
        LabAlertas.Text = Trim(P.Alertas.Replace("@", " "))

        ' Viewing is possible only when at least one consultation exists.
        If DT.Rows.Count > 0 Then
            BtnVer.Enabled = True
        Else
            BtnVer.Enabled = False
        End If
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        BtnVer.PerformClick()
    End Sub

    Private Sub BtnVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVer.Click
        ' The Tag stays Nothing until a grid click stores an id.
        If IsNothing(BtnVer.Tag) Then
            MsgBox("Seleccione el proceso que quiere editar haciendo clic sobre la fila", MsgBoxStyle.Critical)
        Else
            Dim NF As New FrmEspecialidad_Consulta
            NF.NombreTabla = NombreTabla
            NF.FormListaConsultasLLamante = Me
            NF.MdiParent = MDI
            NF.CP = CP
            NF.Id = BtnVer.Tag
            NF.Show()
        End If
    End Sub

    Private Sub PanFondo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanFondo.DoubleClick
        Dim colores As New ColorDialog
        colores.AllowFullOpen = False
        colores.ShowHelp = True
        ' The dialog opens on the current color, and only the form's BackColor changes.
        colores.Color = Me.BackColor
        If colores.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BackColor = colores.Color
        End If
    End Sub

    Private Sub Frm_ListaConsultas_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanFondo.MouseWheel, Me.MouseWheel
        ' Scrolls by half the wheel delta, for example 120 gives 60 pixels. It beeps instead of
        ' letting the panel's top move below PanTop.
        If (PanFondo.Top + (e.Delta / 2)) > PanTop.Height Then
            Beep()
        Else
            PanFondo.Top = PanFondo.Top + (e.Delta / 2)
        End If
    End Sub


    Private Sub Click_DGV_Procesos(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Header clicks (row -1) leave the current selection unchanged.
        If e.RowIndex < 0 Then Exit Sub
        Dim DGV As DataGridView = sender
        BtnVer.Tag = DGV.Rows(e.RowIndex).Cells("Id_" & NombreTabla).Value
    End Sub

    Private Sub Click_DGV_Evo(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView = sender
        ' Every row of an evolution grid selects the same parent consultation.
        BtnVer.Tag = DGV.Tag
    End Sub


    Private Sub DobleClick_DGV_Procesos(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView = sender
        ' A double-click on the header (row -1) opens the grid's only consultation.
        BtnVer.Tag = DGV.Rows(Math.Max(e.RowIndex, 0)).Cells("Id_" & NombreTabla).Value
        ' Lets pending window messages run before the detail form opens.
        Application.DoEvents()
        BtnVer.PerformClick()
    End Sub

    Private Sub DobleClick_DGV_Evo(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim DGV As DataGridView = sender
        ' Reuses the click handler's selection so BtnVer opens the parent consultation.
        BtnVer.Tag = DGV.Tag
        BtnVer.PerformClick()
    End Sub

End Class
