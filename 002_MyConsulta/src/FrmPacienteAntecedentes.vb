''' <summary>
''' Lets the user view and edit four free-text fields of the paciente row whose cp equals CP, and
''' writes them back when the form closes. Load sets the localized captions, places the form at the
''' screen's top-left corner, shows the name from ClasePaciente, and then calls CargarDatos. Any
''' edit in the four text boxes sets HayCambios. On closing, changes are saved without asking,
''' unless Escape closed the form, in which case the user confirms first. CP must be set before the
''' form loads, because both the read and the update filter on it.
''' </summary>
Public Class FrmPacienteAntecedentes

    Public CP As Long

    ''' <summary>
    ''' Set by any text-box edit and cleared after loading and after saving, so FormClosing only
    ''' saves when the user has actually edited something.
    ''' </summary>
    Private HayCambios As Boolean = False
    ''' <summary>
    ''' Only the Escape handler sets this. Once it is set, closing asks before saving instead of
    ''' saving silently.
    ''' </summary>
    Private SaleConEscape As Boolean = False

    Private Sub FrmPacienteAntecedentes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If HayCambios Then
            ' Escape asks for confirmation, while every other way of closing saves pending edits
            ' without a prompt.
            If SaleConEscape Then
                If MsgBox(My.Resources.Idioma.SalvarCambios, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.Yes Then
                    SalvarCambios()
                End If
            Else
                SalvarCambios()
            End If
        End If
    End Sub

    Private Sub FrmPacienteAntecedentes_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                SaleConEscape = True
                Me.Close()
        End Select
    End Sub

    Private Sub FrmPacienteAntecedentes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = My.Resources.Idioma.Antecedentes
        Me.LabMedicacionActual.Text = My.Resources.Idioma.MedicacionActual
        Me.LabAntecedentesPersonales.Text = My.Resources.Idioma.AntecedentesPersonales
        Me.LabAntecedentesFamiliares.Text = My.Resources.Idioma.AntecedentesFamiliares
        Me.LabDatosBiologicos.Text = My.Resources.Idioma.DatosBiologicos

        Dim P As New Point(0, 0)
        Me.Location = P

        Dim paciente As New ClasePaciente
        paciente.CP = CP
        LabPaciente.Text = paciente.Nombre


        CargarDatos()

    End Sub

    Private Sub CargarDatos()

        Dim sqlConsulta As String
        Dim comando As OleDb.OleDbCommand
        Dim registro As OleDb.OleDbDataReader

        sqlConsulta = "SELECT Medicacion_Actual, Antecedentes_Familiares, Antecedentes_Personales ,datos_biologicos FROM paciente " _
                    & "WHERE cp=" & CP

        comando = New OleDb.OleDbCommand(sqlConsulta, BasMyConsulta.pConexion)
        registro = comando.ExecuteReader

        Try
            registro.Read()

            ' Prefixing "" makes a DBNull column come out as an empty string instead of failing
            ' the assignment to Text.
            TexAntecedentes_Familiares.Text = "" & registro("Antecedentes_Familiares")
            TexAntecedentes_Personales.Text = "" & registro("Antecedentes_Personales")
            TexMedicacion_Actual.Text = "" & registro("Medicacion_Actual")
            TexDatos_biologicos.Text = "" & registro("datos_biologicos")
        Finally
            registro.Close()
            comando.Dispose()
        End Try


        ' Filling the boxes above raised TextChanged and set HayCambios, so the flag is reset here
        ' so that loaded data alone does not count as an edit.
        HayCambios = False
    End Sub

    Private Sub SalvarCambios()
        Dim sqlConsulta As String

        ' Straight apostrophes become acute accents in three of the fields. Assigning Text fires
        ' TextChanged again, which is why HayCambios is cleared at the end.
        TexMedicacion_Actual.Text = TexMedicacion_Actual.Text.Replace("'", "´")
        TexAntecedentes_Personales.Text = TexAntecedentes_Personales.Text.Replace("'", "´")
        TexAntecedentes_Familiares.Text = TexAntecedentes_Familiares.Text.Replace("'", "´")

        sqlConsulta = "UPDATE paciente SET "
        sqlConsulta = sqlConsulta & "Medicacion_Actual=?, "
        sqlConsulta = sqlConsulta & "Antecedentes_Personales=?, "
        sqlConsulta = sqlConsulta & "datos_biologicos=?, "
        sqlConsulta = sqlConsulta & "Antecedentes_Familiares=?  "
        sqlConsulta = sqlConsulta & "WHERE cp=" & CP

        ' OleDb binds ? placeholders by position, not by name, so the Add calls must follow the
        ' SET order: Medicacion_Actual, Antecedentes_Personales, datos_biologicos,
        ' Antecedentes_Familiares.
        Dim comando As New OleDb.OleDbCommand(sqlConsulta, BasMyConsulta.pConexion)
        comando.Parameters.Add("@Medicacion_Actual", OleDb.OleDbType.LongVarWChar).Value = TexMedicacion_Actual.Text
        comando.Parameters.Add("@Antecedentes_Personales", OleDb.OleDbType.LongVarWChar).Value = TexAntecedentes_Personales.Text
        comando.Parameters.Add("@datos_biologicos", OleDb.OleDbType.LongVarWChar).Value = TexDatos_biologicos.Text
        comando.Parameters.Add("@Antecedentes_Familiares", OleDb.OleDbType.LongVarWChar).Value = TexAntecedentes_Familiares.Text
        comando.ExecuteNonQuery()


        ' Clearing the flag stops a later close from writing the same values a second time.
        HayCambios = False
    End Sub

    ''' <summary>
    ''' A single handler serves all four text boxes, so any keystroke in any of them marks the form
    ''' as changed.
    ''' </summary>
    Private Sub TexMedicacion_Actual_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMedicacion_Actual.TextChanged, TexAntecedentes_Personales.TextChanged, TexAntecedentes_Familiares.TextChanged, TexDatos_biologicos.TextChanged
        HayCambios = True
    End Sub
End Class
