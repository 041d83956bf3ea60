''' <summary>
''' Lets the user pick a doctor from tablaMedicosFiltrada, which must be set before Load, with one
''' button per row placed near X, Y. Choosing a button passes its c_medico to pMedicos and sets
''' SeleccionOK. Both choosing and cancelling leave Presente False, so only SeleccionOK tells them
''' apart.
''' </summary>
Public Class FrmSelMedico
    Public tablaMedicosFiltrada As DataTable
    Public X As Integer = 0
    Public Y As Integer = 0
    Public Presente As Boolean = True
    Public SeleccionOK As Boolean = False

    Private Sub BtnCancelarMedico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarMedico.Click
        Presente = False
        Close()
    End Sub

    Private Sub FrmSelMedico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim I As Integer
        For I = 0 To tablaMedicosFiltrada.Rows.Count - 1
            If tablaMedicosFiltrada.Rows(I).Item("nombre").ToString.Trim <> "" Then
                Dim Boton As New Button
                Boton.Text = tablaMedicosFiltrada.Rows(I).Item("c_medico") & " - " & tablaMedicosFiltrada.Rows(I).Item("nombre")
                Boton.Tag = tablaMedicosFiltrada.Rows(I).Item("c_medico")

                ' Top comes from the row index rather than a count of buttons, so a row with a
                ' blank nombre leaves a gap.
                Boton.Top = 50 + (I * (BtnCancelarMedico.Height + 4))
                Boton.Left = BtnCancelarMedico.Left
                Boton.Height = BtnCancelarMedico.Height
                Boton.Width = BtnCancelarMedico.Width

                Boton.FlatStyle = BtnCancelarMedico.FlatStyle
                Boton.FlatAppearance.BorderSize = BtnCancelarMedico.FlatAppearance.BorderSize
                Boton.BackColor = BtnCancelarMedico.BackColor
                Boton.Font = BtnCancelarMedico.Font

                AddHandler Boton.Click, AddressOf BotonClik
                Me.Controls.Add(Boton)
            End If
        Next

        Me.Height = 200 + (I * (BtnCancelarMedico.Height + 4))

        ' A form that would pass the right or bottom edge is moved back so that edge lines up with
        ' the working area.
        If X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Else
            Me.Left = X
        End If

        If Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        Else
            Me.Top = Y
        End If


    End Sub

    Private Sub BotonClik(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Boton As Button = sender
        pMedicos.EstablecerMedicoSeleccionado = Boton.Tag
        SeleccionOK = True
        BtnCancelarMedico.PerformClick()
    End Sub

End Class
