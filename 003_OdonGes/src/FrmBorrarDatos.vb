' Shows one button per group of tables. After a Yes/No confirmation, the click empties every table
' in that group. Each table is deleted separately through the shared connection. A failure on one
' table is logged and the rest still run.
Imports System.Data.OleDb

''' <summary>
''' Borra los datos de ejemplo de la base de datos de OdonGes antes de entregarla (Mayúsculas+clic en
''' el panel de configuración). Usuarios, configuración, catálogo de tratamientos y odontograma se conservan.
''' </summary>
Public Class FrmBorrarDatos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each key is both a button's text and the lookup key used on click, so renaming a key changes
    ''' the label too. Table names containing spaces are bracketed for the SQL.
    ''' </summary>
    Private Grupos As New Dictionary(Of String, String()) From {
        {"Borrar agenda (citas, festivos y notas)", New String() {"agenda_citacion", "agenda_festivos", "agenda_notas"}},
        {"Borrar pacientes y sus datos", New String() {"paciente", "o_tratamientos", "visitasG", "imagenes", "medicamentos_recetados", "o_medidas", "T_ATS", "T_ESTETICA", "[T_LASER ALEJANDRITA]", "[T_LASER NEODIMIO]"}},
        {"Borrar opciones predefinidas", New String() {"opciones_predefinidas"}},
        {"Borrar medicamentos (plantillas de receta)", New String() {"recetas"}}}

    Public Sub New()
        Dim panel As New FlowLayoutPanel
        panel.Dock = DockStyle.Fill
        panel.FlowDirection = FlowDirection.TopDown
        panel.Padding = New Padding(10)
        For Each grupo As String In Grupos.Keys
            Dim boton As New Button
            boton.Text = grupo
            boton.Size = New Size(320, 34)
            AddHandler boton.Click, AddressOf Borrar_Click
            panel.Controls.Add(boton)
        Next
        Controls.Add(panel)
        ClientSize = New Size(345, 180)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        Text = "Borrar datos de ejemplo"
    End Sub

    Private Sub Borrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim boton As Button = sender
        If MsgBox(boton.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.Yes Then Exit Sub
        Cursor = Cursors.WaitCursor
        For Each tabla As String In Grupos(boton.Text)
            Try
                ' Uses pConexion without opening it, so it must already be open. DELETE * FROM is
                ' the Access/Jet form of the statement.
                Dim cmd As New OleDbCommand("DELETE * FROM " & tabla, pConexion)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The table name is logged, and the loop continues with the group's next table.
                SalvarError(ex, "FrmBorrarDatos " & tabla)
            End Try
        Next
        Cursor = Cursors.Default
        ' The button is disabled so each group can be emptied only once while this form is open.
        boton.Enabled = False
    End Sub
End Class
