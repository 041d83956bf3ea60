''' <summary>
''' Modal picker that lists doctors from pMedicos.ConReceta in the DGV grid and returns the chosen
''' one to the caller. Accepting, by button or double-click, sets SeleccionOK and builds
''' Seleccionado as three lines: the name, "Colegiado nº" plus the number, and the specialty.
''' Cancelling sets SeleccionOK to False. The caller reads both fields after the form closes, and
''' Seleccionado is meaningful only when SeleccionOK is True.
''' </summary>
Public Class FrmSelMedico
    Public SeleccionOK As Boolean = False
    Public Seleccionado As String

    Private Sub FrmSelMedico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Idioma.SeleccionMedico
        LabTitulo.Text = My.Resources.Idioma.SeleccionMedicoInforme
        ' These name lookups need the grid to define columns named nombre, especialidad and
        ' colegiado.
        DGV.Columns.Item("nombre").HeaderText = My.Resources.Idioma.Nombre
        DGV.Columns.Item("especialidad").HeaderText = My.Resources.Idioma.Especialidad
        DGV.Columns.Item("colegiado").HeaderText = My.Resources.Idioma.Colegiado

        DGV.Columns.Item("nombre").HeaderText = My.Resources.Idioma.Nombre
        For Each miMedico As DataRow In pMedicos.ConReceta.Rows
            ' Rows with a null name are skipped; null specialty or number values are copied as
            ' they are.
            If Not IsDBNull(miMedico.Item("nombre")) Then
                DGV.Rows.Add()
                Dim fila As Integer
                fila = DGV.Rows.Count - 1
                DGV.Rows(fila).Cells("nombre").Value = miMedico.Item("nombre")
                DGV.Rows(fila).Cells("especialidad").Value = miMedico.Item("especialidad")
                DGV.Rows(fila).Cells("colegiado").Value = miMedico.Item("colegiado")
            End If
        Next
    End Sub


    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        SeleccionOK = True
        ' For example, "Ana Ruiz", 1234 and "Cardiología" give "Ana Ruiz", "Colegiado nº 1234" and
        ' "Cardiología" on separate CRLF lines, always taken from the current row.
        Seleccionado = DGV.CurrentRow.Cells("nombre").Value & vbCrLf & "Colegiado nº " & DGV.CurrentRow.Cells("colegiado").Value & vbCrLf & DGV.CurrentRow.Cells("especialidad").Value
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A double-click reuses the accept path, so the row just clicked becomes the selection.
        BtnAceptar.PerformClick()
    End Sub
End Class
