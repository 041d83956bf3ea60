' Shows the visits stored in VisitasG for one patient, newest first, and opens the chosen one in
' an FrmVisita child of MDI. CP must be set before the form loads, because Load and every F5
' reload query with it. CargarVisitas refills the shared table DT, and BtnVer, double click and
' Nueva all go through AbrirVisita.
Imports System.Data.OleDb

''' <summary>
''' Lista de visitas (VisitasG) del paciente CP. Ver o doble clic abre la visita en FrmVisita,
''' Nueva abre una visita nueva; F5 recarga. CP se fija antes de Show.
''' </summary>
Public Class FrmListaV
    Inherits System.Windows.Forms.Form
    Public CP As Long

    Private DT As New DataTable
    Private WithEvents DGV As New DataGridView
    Private WithEvents BtnVer As New Button
    Private WithEvents BtnNueva As New Button
    Private WithEvents BtnCerrar As New Button
    Private LabPaciente As New Label

    Public Sub New()
        Dim barra As New FlowLayoutPanel
        barra.Dock = DockStyle.Top
        barra.Height = 36
        BtnVer.Text = "Ver"
        BtnNueva.Text = "Nueva"
        BtnCerrar.Text = "Cerrar"
        LabPaciente.AutoSize = True
        LabPaciente.Font = New Font("Arial", 12, FontStyle.Bold)
        barra.Controls.AddRange(New Control() {BtnVer, BtnNueva, BtnCerrar, LabPaciente})
        DGV.Dock = DockStyle.Fill
        Controls.Add(DGV)
        ' DGV is added before the bar, so the bar docks at the top first and the filled grid takes
        ' only the space left below it.
        Controls.Add(barra)
        ' Without KeyPreview, F5 would reach the grid instead of the form's KeyDown handler while
        ' the grid has focus.
        KeyPreview = True
        Text = "Visitas del paciente"
    End Sub

    Private Sub FrmListaV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The form fills MDI's client area beside PanLeft, and any failure here leaves its
            ' default size and still loads the data.
            Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
            Height = MDI.ClientSize.Height - 80
            Top = 0
            Left = 0
        Catch ex As Exception
        End Try
        CargarVisitas()
    End Sub

    Private Sub FrmListaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then CargarVisitas()
    End Sub

    Sub CargarVisitas()
        Dim Ad As New OleDbDataAdapter("SELECT C_Vg, fechaC, Reconocimiento, Diagnostico, Tratamiento FROM VisitasG WHERE cp=? ORDER BY fechaC DESC", pConexion)
        Ad.SelectCommand.Parameters.AddWithValue("@cp", CP)
        ' Clearing before Fill keeps a reload from adding the same visits twice.
        DT.Clear()
        Ad.Fill(DT)
        DGV.DataSource = DT
        DGV.ReadOnly = True
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' C_Vg stays in the data but is hidden, because BtnVer reads it from the current row.
        DGV.Columns("C_Vg").Visible = False
        DGV.Columns("fechaC").HeaderText = "Fecha"

        Dim Paciente As New ClasePaciente
        Paciente.CP = CP
        LabPaciente.Text = Paciente.Nombre
        ' With no visits, Ver is disabled and only Nueva can open a form.
        BtnVer.Enabled = DT.Rows.Count > 0
    End Sub

    Private Sub AbrirVisita(ByVal C_Vg As Long)
        Dim F As New FrmVisita
        F.MdiParent = MDI
        F.CP = CP
        F.C_Vg = C_Vg
        F.Show()
    End Sub

    Private Sub BtnVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVer.Click
        If DGV.CurrentRow Is Nothing Then Beep() : Exit Sub
        AbrirVisita(DGV.CurrentRow.Cells("C_Vg").Value)
    End Sub

    Private Sub BtnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNueva.Click
        ' Nueva passes 0 as C_Vg instead of a row id.
        AbrirVisita(0)
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' Double click goes through Ver, so the same check on CurrentRow applies.
        BtnVer.PerformClick()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
