' Loads every agenda_setup row of one doctor into dt and shows them in CmbAgendas, in C_Agenda
' order. Tagged controls are collected once into campos. That list drives enabling, loading from
' the selected row and building the save statement. The row variable fila records whether the save
' is an UPDATE of that row or, when Nothing, an INSERT of a new agenda. Saving validates the hour
' fields first, then writes one parameter per enabled control, in the same order as the columns.
Imports System.Data.OleDb

''' <summary>
''' Configuración de las agendas de un médico (tabla agenda_setup): nombre, horario 1 y 2 con su
''' intervalo y horas excluidas, franjas y días sin consulta. Cada control lleva en Tag su columna;
''' los de columnas que la tabla no tiene quedan desactivados y no se guardan.
''' Con Id_Agenda_Setup se abre esa agenda; con 0, la primera del médico c_medico, o una nueva.
''' </summary>
Public Class FrmAgendaSetup
    ''' <summary>
    ''' Doctor code. Replaced during Load by the owner of Id_Agenda_Setup when that id is nonzero.
    ''' </summary>
    Public c_medico As Long
    Public Id_Agenda_Setup As Long
    Public Medico As String = ""
    ''' <summary>
    ''' Rows of the doctor's agendas. The combo's item index equals the row index here.
    ''' </summary>
    Dim dt As New DataTable
    Dim campos As New List(Of Control)
    ''' <summary>
    ''' Row being edited. Nothing means the next save inserts a new agenda.
    ''' </summary>
    Dim fila As DataRow

    Private Sub FrmAgendaSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Configuración de agenda " & Medico
        RecogerCampos(Me)
        Dim cn As New OleDbConnection(pCadenaConexion)
        cn.Open()
        Try
            If Id_Agenda_Setup <> 0 Then
                Dim cmd As New OleDbCommand("SELECT C_Medico FROM agenda_setup WHERE Id_Agenda_Setup=?", cn)
                cmd.Parameters.AddWithValue("?", CInt(Id_Agenda_Setup))
                c_medico = CLng(cmd.ExecuteScalar)
            End If
            Dim da As New OleDbDataAdapter("SELECT * FROM agenda_setup WHERE C_Medico=? ORDER BY C_Agenda", cn)
            da.SelectCommand.Parameters.AddWithValue("?", CInt(c_medico))
            ' If this fails, dt gets no columns, so the loop below disables every tagged control.
            da.Fill(dt)
        Catch ex As Exception
            SalvarError("FrmAgendaSetup Load: " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        cn.Close()

        For Each c As Control In campos
            ' A control is usable only if its Tag names a column returned by SELECT *. This lets
            ' one form serve tables that have fewer columns.
            c.Enabled = dt.Columns.Contains(CStr(c.Tag))
        Next
        Dim sel As Integer = 0
        For Each r As DataRow In dt.Rows
            CmbAgendas.Items.Add("" & r("Agenda"))
            ' sel stays 0 when no row matches, so an id of 0 opens the doctor's first agenda.
            If CLng(r("Id_Agenda_Setup")) = Id_Agenda_Setup Then sel = CmbAgendas.Items.Count - 1
        Next
        If dt.Rows.Count > 0 Then
            CmbAgendas.SelectedIndex = sel
        Else
            Nueva()
        End If
    End Sub

    Private Sub RecogerCampos(ByVal padre As Control)
        For Each c As Control In padre.Controls
            ' Recursion picks up tagged controls inside containers. The resulting tree order is
            ' also the parameter order used when saving.
            If "" & c.Tag <> "" Then campos.Add(c)
            RecogerCampos(c)
        Next
    End Sub

    Private Sub CmbAgendas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAgendas.SelectedIndexChanged
        If CmbAgendas.SelectedIndex < 0 Then Exit Sub
        fila = dt.Rows(CmbAgendas.SelectedIndex)
        For Each c As Control In campos
            If Not c.Enabled Then Continue For
            Dim v As Object = fila(CStr(c.Tag))
            If TypeOf c Is CheckBox Then
                ' A NULL flag loads as unchecked.
                CType(c, CheckBox).Checked = Not IsDBNull(v) AndAlso CBool(v)
            ElseIf TypeOf c Is NumericUpDown Then
                Dim n As NumericUpDown = c
                ' The stored value is clamped to the control's range. A blank value gives Val = 0,
                ' which shows as Minimum when Minimum is above 0.
                n.Value = Math.Max(n.Minimum, Math.Min(n.Maximum, CDec(Val("" & v))))
            Else
                c.Text = "" & v
            End If
        Next
    End Sub

    Private Sub BtnNueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNueva.Click
        Nueva()
    End Sub

    ' Valores de una agenda nueva: los mismos que pone el alta de usuario de OdonGes.
    Private Sub Nueva()
        fila = Nothing
        ' Setting -1 raises SelectedIndexChanged, which exits at once, so the old values are not
        ' reloaded.
        CmbAgendas.SelectedIndex = -1
        For Each c As Control In campos
            If TypeOf c Is CheckBox Then
                ' Only the Saturday and Sunday skip boxes start checked. NumericUpDown values are
                ' left alone here apart from the two intervals set below.
                CType(c, CheckBox).Checked = (c Is CheSaltarSabados Or c Is CheSaltarDomingos)
            ElseIf Not TypeOf c Is NumericUpDown Then
                c.Text = ""
            End If
        Next
        ' A doctor's first agenda is named PRINCIPAL by default. Later ones start unnamed and must
        ' be named before saving.
        TexAgenda.Text = If(dt.Rows.Count = 0, "PRINCIPAL", "")
        TexHoraC1.Text = "09:00"
        TexHoraF1.Text = "13:00"
        TexHoraC2.Text = "16:00"
        TexHoraF2.Text = "21:00"
        NumIntervalo1.Value = 15
        NumIntervalo2.Value = 15
        TexAgenda.Focus()
    End Sub

    ' Una hora vacía vale; si no, se deja como "HH:mm", que es como las agendas la comparan.
    Private Function HoraValida(ByVal t As TextBox) As Boolean
        If t.Text.Trim = "" Then
            t.Text = ""
            Return True
        End If
        If IsDate(t.Text) Then
            ' Rewrites what the user typed in a fixed form. For example, "9:30" becomes "09:30".
            t.Text = Format(CDate(t.Text), "HH:mm")
            Return True
        End If
        MsgBox("Hora no válida: " & t.Text & " (ejemplo 09:30)", MsgBoxStyle.Critical, "Atención")
        t.Focus()
        Return False
    End Function

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        For Each c As Control In campos
            ' Every enabled tagged TextBox other than the name is treated as an hour. One bad
            ' entry stops the save and takes focus.
            If TypeOf c Is TextBox AndAlso c IsNot TexAgenda AndAlso c.Enabled Then
                If Not HoraValida(c) Then Exit Sub
            End If
        Next
        Dim mensaje As String = ""
        If TexAgenda.Text.Trim = "" Then
            mensaje = "Hay que indicar el nombre de la agenda."
        ElseIf TexHoraC1.Text = "" Or TexHoraF1.Text = "" OrElse CDate(TexHoraC1.Text) >= CDate(TexHoraF1.Text) Then
            mensaje = "El horario 1 necesita una hora de comienzo anterior a la de fin."
        ElseIf TexHoraC2.Text <> "" AndAlso (TexHoraF2.Text = "" OrElse CDate(TexHoraC2.Text) >= CDate(TexHoraF2.Text) OrElse CDate(TexHoraC2.Text) < CDate(TexHoraF1.Text)) Then
            mensaje = "El horario 2 debe empezar después del horario 1 y antes de su hora de fin (o dejar su comienzo vacío)."
        End If
        If mensaje <> "" Then
            MsgBox(mensaje, MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End If
        ' Without a start, the end of schedule 2 is stored empty too.
        If TexHoraC2.Text = "" Then TexHoraF2.Text = ""

        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Dim columnas As New List(Of String)
        ' OleDb placeholders are positional. Each parameter is added in the same loop as its
        ' column name so the two lists stay aligned.
        For Each c As Control In campos
            If Not c.Enabled Then Continue For
            columnas.Add("[" & c.Tag & "]")
            If TypeOf c Is CheckBox Then
                cmd.Parameters.AddWithValue("?", CType(c, CheckBox).Checked)
            ElseIf TypeOf c Is NumericUpDown Then
                cmd.Parameters.AddWithValue("?", CInt(CType(c, NumericUpDown).Value))
            Else
                cmd.Parameters.AddWithValue("?", c.Text.Trim)
            End If
        Next
        If fila Is Nothing Then
            ' Agenda nueva: el siguiente número de agenda del médico.
            Dim cAgenda As Integer = 1
            For Each r As DataRow In dt.Rows
                ' The new number is the highest existing C_Agenda plus one. For example, agendas 1
                ' and 3 give 4; a doctor with no agendas gets 1.
                If CInt(r("C_Agenda")) >= cAgenda Then cAgenda = CInt(r("C_Agenda")) + 1
            Next
            cmd.CommandText = "INSERT INTO agenda_setup (" & String.Join(",", columnas) & ",C_Medico,C_Agenda) VALUES (" & _
                String.Join(",", columnas.Select(Function(x) "?")) & ",?,?)"
            ' These two parameters are added after the field parameters, matching the trailing
            ' ",?,?" of the INSERT.
            cmd.Parameters.AddWithValue("?", CInt(c_medico))
            cmd.Parameters.AddWithValue("?", cAgenda)
        Else
            cmd.CommandText = "UPDATE agenda_setup SET " & String.Join(",", columnas.Select(Function(x) x & "=?")) & " WHERE Id_Agenda_Setup=?"
            ' The WHERE parameter goes last, after all the SET placeholders.
            cmd.Parameters.AddWithValue("?", CInt(fila("Id_Agenda_Setup")))
        End If
        MVcursor(Me, Cursors.WaitCursor)
        cn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cn.Close()
            MVcursor(Me, Cursors.Default)
            SalvarError("FrmAgendaSetup Guardar: " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            ' On a failed save the form stays open with the user's entries intact.
            Exit Sub
        End Try
        cn.Close()
        MVcursor(Me, Cursors.Default)
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
