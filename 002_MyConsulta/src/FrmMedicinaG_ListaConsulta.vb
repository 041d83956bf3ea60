' Shows a patient's general medicine visits (medicinaG rows for CP) in a read-only grid under the
' patient's name and alerts, and opens FrmMedicinaG_Consulta as an MDI child to add a visit or
' view one. CargarConsulta is the single load path: Load, F5 and each delete call it, and it
' refills the same form-level DT the grid is bound to. CP must be set before the form is shown,
' since Load queries with it at once.
Imports System.Data.OleDb

Public Class FrmMedicinaG_ListaConsulta
    Public CP As Long ' CP del paciente

    ''' <summary>
    ''' Lives as long as the form; each reload clears and refills it, so DGV keeps the same data
    ''' source.
    ''' </summary>
    Dim DT As New DataTable

#Region "Botones"

    Private Sub BtnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnNueva_Click(sender As System.Object, e As System.EventArgs) Handles BtnNueva.Click
        Dim F As New FrmMedicinaG_Consulta
        ' Zero goes as the id here, where BtnVer_Click passes the selected row's Id_MedicinaG.
        F.Id_MedicinaG = 0
        F.CP = Me.CP
        F.MdiParent = MDI
        F.Show()
    End Sub

#End Region

#Region "Form"

    Private Sub FrmListaV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Windows.Forms.Keys.F5
                CargarConsulta()

        End Select
    End Sub

    Private Sub FrmListaV_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.Idioma.VisitasPaciente


        ' Fills the MDI client area beside the left panel: a 1400 x 900 client with a 200 panel
        ' gives 1184 x 820. Any error is swallowed, so the form keeps its designer size and still
        ' loads the list.
        Try
            With Me
                .Width = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
                .Height = MDI.ClientSize.Height - 80
                .Top = 0
                .Left = 0
            End With
        Catch ex As Exception

        End Try


        CargarConsulta()

    End Sub

#End Region

    Sub CargarConsulta()

        ' OleDb binds each ? by position, so only the order of the added parameters counts, not
        ' the name @CP.
        Dim SQL As String = "SELECT Id_MedicinaG,Fecha,Motivo_Consulta,Diagnostico,Tratamiento FROM medicinaG WHERE CP=?"
        Dim Cnn As New OleDbConnection(pCadenaConexion)
        Dim Ad As New OleDbDataAdapter(SQL, Cnn)
        Ad.SelectCommand.Parameters.AddWithValue("@CP", CP)
        Cnn.Open()
        ' Without the Clear, each reload (F5, delete) would append the rows again.
        DT.Clear()
        Ad.Fill(DT)
        Cnn.Dispose()

        Me.DGV.DataSource = DT
        Me.DGV.ReadOnly = True
        Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.DGV.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeColumns = True
        Me.DGV.AllowUserToResizeRows = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 100

        ' These lookups use the field names of the SELECT; renaming a field there means renaming
        ' it here too.
        Me.DGV.Columns("Id_MedicinaG").Visible = False
        Me.DGV.Columns("Fecha").HeaderText = "Fecha"
        Me.DGV.Columns("Motivo_Consulta").HeaderText = "Motivo Consulta"
        Me.DGV.Columns("Motivo_Consulta").Width = 300
        Me.DGV.Columns("Diagnostico").Width = 300
        ' Tratamiento takes the remaining width. For example, with an MDI client width of 1400, a
        ' left panel of 200 and Fecha at 100, it gets 1400 - 200 - 100 - 300 - 300 - 60 = 440.
        Me.DGV.Columns("Tratamiento").Width = Math.Max(Me.DGV.Columns("Tratamiento").MinimumWidth, MDI.ClientSize.Width - MDI.PanLeft.Width - Me.DGV.Columns("Fecha").Width - Me.DGV.Columns("Motivo_Consulta").Width - Me.DGV.Columns("Diagnostico").Width - 60)

        Me.DGV.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.DGV.ColumnHeadersDefaultCellStyle.Font = New Font("arial", 12, FontStyle.Bold)
        Me.DGV.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        Me.DGV.ColumnHeadersDefaultCellStyle.BackColor = Color.DimGray

        ' CARGAR PACIENTE Y LAS ALERTAS DEL PACIENTE
        Dim ClP As New ClasePaciente
        ClP.CP = CP
        LabPaciente.Text = ClP.Nombre
        ' Alert text shows its @ characters as spaces.
        LabAlertas.Text = Trim(ClP.Alertas.Replace("@", " "))

        ' A disabled BtnVer also stops the double-click, since PerformClick does nothing on a
        ' disabled button.
        If DT.Rows.Count > 0 Then
            BtnVer.Enabled = True
        Else
            BtnVer.Enabled = False
        End If
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        BtnVer.PerformClick()
    End Sub

    Private Sub BtnVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVer.Click
        Dim F As New FrmMedicinaG_Consulta
        F.MdiParent = MDI
        F.CP = Me.CP
        F.Id_MedicinaG = DGV.CurrentRow.Cells("Id_MedicinaG").Value
        F.Show()
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        If IsNothing(Me.DGV.CurrentRow) Then Beep() : Exit Sub

        Dim Msj As String = "¿Borrar " & DGV.CurrentRow.Cells("fecha").Value & " " & DGV.CurrentRow.Cells("motivo_consulta").Value & "?"
        ' Only Yes deletes; No and Cancel leave the visit as it is.
        If MsgBox(Msj, vbQuestion + vbYesNoCancel) = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' This uses the shared pConexion, which must already be open.
            ' The visit goes with its evolutions, as FrmMedicinaG_Consulta's BtnBorrar does.
            For Each Tabla As String In {"medicinaG", "medicinaG_evolucion"}
                Dim Cms As New OleDbCommand("DELETE FROM " & Tabla & " WHERE Id_MedicinaG=?", pConexion)
                Cms.Parameters.AddWithValue("@Id_MedicinaG", DGV.CurrentRow.Cells("Id_MedicinaG").Value)
                Cms.ExecuteNonQuery()
            Next
            ' The list is reloaded after the pause so the deleted visit drops out of the grid; the
            ' wait cursor stays until then.
            Application.DoEvents()
            Threading.Thread.Sleep(800)
            CargarConsulta()
            Cursor = Cursors.Default
        End If

    End Sub
End Class
