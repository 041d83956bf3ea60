''' <summary>
''' Login form that lists users enabled for program access, checks the typed key against the chosen
''' user's stored key, and publishes the result to shared globals. Load fills the list and a
''' name-to-code table, a click or the default code picks the user, and Accept compares keys
''' ignoring case. The two public flags decide what FormClosed does: without a good key and with
''' CerrarPrograma set, the whole application ends. Otherwise closing shows the messaging form or
''' hides its button.
''' </summary>
Public Class FrmClave

    ''' <summary>
    ''' When True, closing without a valid key terminates the whole application through End.
    ''' </summary>
    Public CerrarPrograma As Boolean = True
    Public ClaveOK As Boolean = False

    ''' <summary>
    ''' Maps each listed user name to its C_Medico code; it is filled once in Load and read on every
    ''' selection and on Accept.
    ''' </summary>
    Private HTmedicos As New Hashtable
    Private Sub Texclave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Texclave.KeyDown
        If e.KeyCode = Keys.Enter Then BtnAceptar.PerformClick()
    End Sub

    Private Sub FrmClave_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole process, so none of the messaging setup below runs after a failed or
        ' cancelled login.
        If ClaveOK = False Then If CerrarPrograma Then End
        If "" & pConfiguracion.VerticalClave("GRUPO UDP", "") <> "" Then
            FrmUDP.Show()
            ' The question is asked only while the setting is still Nothing; storing 0 or 1 keeps
            ' it from being asked again.
            If IsNothing(pConfiguracion.Horizontal("UsaMensajeriaUDP")) Then
                If MsgBox("¿Desea usar mensajería en este ordenador", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atención") = MsgBoxResult.No Then
                    pConfiguracion.HorizontalSet("UsaMensajeriaUDP") = 0
                Else
                    pConfiguracion.HorizontalSet("UsaMensajeriaUDP") = 1
                End If
            End If
        Else
            MDI.BtnMensajeria.Hide()
        End If
    End Sub

    Private Sub FrmClave_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
    End Sub

    Private Sub FrmClave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TexUsuario.Text = ""
        For Each DR As DataRow In pMedicos.Todos.Rows
            If IsDBNull(DR("ControlUsuario")) = False Then
                ' Only rows with ControlUsuario true are listed; for a repeated name the first
                ' row's code is kept and later rows are skipped.
                If DR("ControlUsuario") AndAlso Not HTmedicos.ContainsKey(DR.Item("nombre")) Then
                    LisUsuarios.Items.Add(DR("nombre"))
                    HTmedicos.Add(DR.Item("nombre"), DR("C_Medico"))
                End If
            End If

        Next
        ' With no enabled user, no login is possible, so the program ends here.
        If LisUsuarios.Items.Count = 0 Then
            MsgBox("No hay ningun usuario habilitado para entrar en el programa.", MsgBoxStyle.Critical, "Atención")
            End
        End If

        If pC_UsuarioPorDefectoPrograma > 0 Then
            Dim n As UShort
            For n = 0 To LisUsuarios.Items.Count - 1
                ' Preselects the user whose code equals the stored default, so the key box gets
                ' focus when the form is shown.
                If HTmedicos(LisUsuarios.Items(n).ToString) = pC_UsuarioPorDefectoPrograma Then
                    TexUsuario.Text = LisUsuarios.Items(n).ToString
                    pC_UsuarioPorDefectoPrograma = HTmedicos(TexUsuario.Text)
                    LisUsuarios.Text = TexUsuario.Text
                    Exit For
                End If
            Next
        End If

        ' Centres the form on the primary screen's working area.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
    End Sub

    Private Sub LisUsuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisUsuarios.Click
        TexUsuario.Text = LisUsuarios.Text
        ' The chosen code goes into the shared default, which Accept uses to find the user's row.
        pC_UsuarioPorDefectoPrograma = HTmedicos(TexUsuario.Text)
        Texclave.Text = ""
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        FrmAcercaDe.Cerrando = True
        FrmAcercaDe.Show()
        FrmAcercaDe.BringToFront()
        ' DoEvents lets the about form paint before this form closes and FormClosed may end the
        ' program.
        Application.DoEvents()
        ClaveOK = False
        Me.Close()
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        If TexUsuario.Text = "" Then
            MsgBox("Debes selecionar un usuario de la lista.", MsgBoxStyle.Critical, "Atención")
            LisUsuarios.Focus()
            Exit Sub
        End If

        For Each DR As DataRow In pMedicos.Todos.Rows
            ' Matches rows by code, not by name, using the code set by the list click or the
            ' default.
            If DR("C_Medico") = pC_UsuarioPorDefectoPrograma Then
                'ver si existe ese codigo y nombre
                Dim cadena As String = "" & DR.Item("clave").ToString
                'comvertimos las clave en minisculas
                cadena = cadena.ToLower
                'comvertimos texclave en minisculals y lo comparamos
                If cadena = Texclave.Text.ToLower Then
                    ' On a match, for example stored "Abc" and typed "aBC" (both become "abc"),
                    ' the user is published as operator and selected user, and ClaveOK is set
                    ' before closing so FormClosed does not end the program.
                    pConfiguracion.CodigoOperario = HTmedicos(TexUsuario.Text)
                    pMedicos.EstablecerMedicoSeleccionado = pC_UsuarioPorDefectoPrograma
                    ClaveOK = True
                    Me.Close()
                    MDI.PanLeft.Visible = True
                    Exit Sub
                End If
            End If

        Next
        ' Reached only when no row with the selected code has a matching key.
        MsgBox("Clave errónea. Inténtelo de nuevo." & vbCrLf & "El programa NO distingue entre Mayúsculas y minúsculas.", MsgBoxStyle.Critical, "Atención")
        Texclave.Focus()
    End Sub

    Private Sub FrmClave_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If TexUsuario.Text <> "" Then Texclave.Focus()
    End Sub

    Private Sub Label3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseDown
        If e.X < 30 And InStr(Application.ExecutablePath.ToLower, "debug") Then
            If InStr(Application.ExecutablePath.ToLower, "visual studio") Then
                Texclave.Text = "apiapi"
                BtnAceptar.PerformClick()
            End If
        End If
    End Sub

    Private Sub LisUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisUsuarios.SelectedIndexChanged

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
