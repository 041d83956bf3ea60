' Shows the database path and lets the user pick the program's default doctor or user from a list
' read over OleDb. The code of the chosen entry is copied into a label, and the path and that
' label text are saved together when the user saves. The table that feeds the list is chosen at
' compile time by the ODONGES symbol.
Imports System.Data.OleDb

Public Class FrmConfig

    Private Sub FrmConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LabGrupo.Text = My.Resources.Idioma.RutabaseDatos
        TexRutaBD.Text = pRutaBD
        LabC_Usuario.Text = pC_UsuarioPorDefectoPrograma

        ' If opening or filling fails, the error is swallowed and the list stays empty; the
        ' connection is disposed either way.
        Dim Cnx As New OleDbConnection(pCadenaConexion)
#If ODONGES Then
        Dim Dap As New OleDbDataAdapter("SELECT c_medico, nombre FROM Agenda_Usuarios", Cnx)
#Else
        Dim Dap As New OleDbDataAdapter("SELECT c_medico, nombre FROM Agenda_medicos", Cnx)
#End If
        Dim Dt As New DataTable
        Try
            Cnx.Open()
            Dap.Fill(Dt)
            CmbMedicos_Agenda.DisplayMember = "nombre"
            CmbMedicos_Agenda.ValueMember = "c_medico"
            CmbMedicos_Agenda.DataSource = Dt
        Catch ex As Exception
        Finally
            Cnx.Dispose()
        End Try

        Try
            ' Binding the table already moved the selection to the first doctor; this puts back
            ' the stored default, as a value of the code column's type (the list matches with Equals).
            CmbMedicos_Agenda.SelectedValue = Convert.ChangeType(pC_UsuarioPorDefectoPrograma, Dt.Columns("c_medico").DataType)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnSalvar_Click_1(sender As Object, e As EventArgs) Handles BtnSalvar.Click
        ' Saves the label text rather than the list value, so after a failed load the default code
        ' read at start is kept.
        SalvarSetupPuestoXml(TexRutaBD.Text, LabC_Usuario.Text)
        MsgBox(My.Resources.Idioma.ValoresSalvadosOK, MsgBoxStyle.Information, My.Resources.Idioma.Atencion)
        ' After the form closes, End stops the whole program, not just this form.
        Me.Close()
        End
    End Sub

    Private Sub CmbMedicos_Agenda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMedicos_Agenda.SelectedIndexChanged
        ' This also fires when the list is bound during load, so the label holds the first row's
        ' code until the stored default is selected again.
        LabC_Usuario.Text = CmbMedicos_Agenda.SelectedValue
    End Sub
End Class
