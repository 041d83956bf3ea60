' Event handlers of the patient form: deleting a patient across several tables, opening the
' prescription and odontogram screens, previewing the captured photo, limiting the discount field
' and saving. Most handlers read or replace the shared pPaciente object, whose CP value is 0 for a
' patient not yet inserted. Deletion runs on the UI thread, with DoEvents and short pauses so that
' each progress message gets drawn. Saving picks insert or update from CP, then shows the controls
' that only make sense once the patient exists.
Imports OdonGes.BasOdonGes
Imports Microsoft.VisualBasic


Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks twice, then deletes the patient, their treatments, their appointments and their image
    ''' rows by cp, and finally clears the account link. Each statement runs on its own, so a
    ''' failure partway leaves the earlier deletes in place.
    ''' </summary>
    Private Sub BtnBorrarPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarPaciente.Click

        ' Style 35 shows Yes/No/Cancel buttons with a question icon, and only Yes goes on. The
        ' second prompt (36) offers Yes/No only.
        If MsgBox("¿Borrar paciente " & TexNombre.Text & "?", 35) = MsgBoxResult.Yes Then

            If MsgBox("Esta operación es irreversible.¿Confirma que desea borrar?", 36) = MsgBoxResult.Yes Then

                ' The deletes below block the UI thread, so DoEvents repaints the label before the
                ' work starts.
                LabBorrando.Visible = True
                LabBorrando.BringToFront()
                Application.DoEvents()

                Dim cBorrarPaciente As OleDb.OleDbCommand
                Dim cBorrarCuenta As OleDb.OleDbCommand
                ' The log entry is written before any delete, so the patient's identifying data is
                ' kept even if a later statement fails.
                SalvarError("PACIENTE BORRADO MANUALMENTE: " & TexCP.Text & " " & TexNombre.Text & " " & TexTelefono.Text & " " & TexMovil.Text)

                LabBorrando.Text = "Borando filiación..."
                Application.DoEvents()
                cBorrarPaciente = New OleDb.OleDbCommand("DELETE FROM paciente WHERE cp=?", pConexion)
                cBorrarPaciente.Parameters.AddWithValue("cp", TexCP.Text)
                cBorrarPaciente.ExecuteNonQuery()
                ' Each half-second pause keeps the current step readable. The whole deletion
                ' therefore takes at least two seconds.
                Threading.Thread.Sleep(500)

                LabBorrando.Text = "Borando tratamientos..."
                Application.DoEvents()
                cBorrarPaciente = New OleDb.OleDbCommand("DELETE FROM o_tratamientos WHERE cp=?", pConexion)
                cBorrarPaciente.Parameters.AddWithValue("cp", TexCP.Text)
                cBorrarPaciente.ExecuteNonQuery()
                Threading.Thread.Sleep(500)

                LabBorrando.Text = "Borando agenda..."
                Application.DoEvents()
                cBorrarPaciente = New OleDb.OleDbCommand("DELETE FROM agenda_citacion WHERE cp=?", pConexion)
                cBorrarPaciente.Parameters.AddWithValue("cp", TexCP.Text)
                cBorrarPaciente.ExecuteNonQuery()
                cBorrarPaciente = New OleDb.OleDbCommand("DELETE FROM imagenes WHERE cp=?", pConexion)
                cBorrarPaciente.Parameters.AddWithValue("cp", TexCP.Text)
                cBorrarPaciente.ExecuteNonQuery()
                Threading.Thread.Sleep(500)

                LabBorrando.Text = "Borando asociación a CreaGestión..."
                Application.DoEvents()
                ' This runs on the second connection, pConexionBrinoLix, and unlinks the account
                ' rather than deleting it.
                cBorrarCuenta = New OleDb.OleDbCommand("UPDATE cuentas SET cp = 0 WHERE id_cuenta = " & pPaciente.ID_cuenta, pConexionBrinoLix)
                cBorrarCuenta.ExecuteNonQuery()
                Threading.Thread.Sleep(500)

                ' The old object gets CP = -1 before it is replaced, so any other holder of that
                ' reference sees it as no longer a stored patient.
                pPaciente.CP = -1
                pPaciente = New ClasePaciente
                BorrarCajasTexto()

                Me.BtnSalvarDatos.Visible = False
                Me.BtnBorrarPaciente.Visible = False
                Me.BtnNuevo.Visible = False
                LabBorrando.Visible = False
                ' Disposing the default instance closes any odontogram still showing the deleted
                ' patient.
                FrmOdon.Dispose()
                OdonGes.MDI.Text = "OdonGes"

                MsgBox("Paciente borrardo de la base de datos", 64)
                ' The flag is set before Close, so it is already true while the form closes.
                PacienteBorrado = True
                Me.Close()

            End If

        End If
    End Sub

    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        ' Disposing the default instance first makes the next reference build a fresh form, so the
        ' prescription screen reloads instead of showing stale data.
        FrmReceta.Dispose()
        FrmReceta.MdiParent = OdonGes.MDI
        FrmReceta.Show()
        FrmReceta.BringToFront()


    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Asc returns the character code of the first character only. For "AB" it shows 65.
        If TextBox1.Text <> "" Then MsgBox(Asc(TextBox1.Text))

    End Sub

    Private Sub BtnOdontograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOdontograma.Click
        BasOdonGes.pPaciente.CP = BasOdonGes.pPaciente.CP
        ' Triggers the MDI's own odontogram button, so the same handler runs as when it is clicked
        ' there.
        MDI.BtnOdontograma.PerformClick()

    End Sub

    Private Sub PicPaciente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPaciente.Click
        PicPaciente.Visible = False

    End Sub

    Private Sub picCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCapture.Click
        If PicPaciente.Visible = True Then
            PicPaciente.Visible = False

        Else
            ' Aligns the preview with the bottom-right corner of the client area. A second click
            ' on the capture hides it again.
            PicPaciente.Left = Me.ClientRectangle.Width - PicPaciente.Width
            PicPaciente.Top = Me.ClientRectangle.Height - PicPaciente.Height
            PicPaciente.Image = picCapture.Image
            PicPaciente.Visible = True
            PicPaciente.BringToFront()
        End If
    End Sub

    Private Sub TexDto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexDto.KeyUp
        ' After filtering, the value is capped at 100: "150" becomes "100", and non-numeric text
        ' such as "abc" is cleared.
        SoloNumero(e.KeyCode, TexDto, "", False, False)
        If IsNumeric(TexDto.Text) Then
            If CDbl(TexDto.Text) > 100 Then TexDto.Text = CStr(100)
        Else
            TexDto.Text = ""
        End If

    End Sub

    Private Sub TexDto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexDto.TextChanged


    End Sub

    Private Sub LabID_cuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabID_cuenta.Click
        Dim frm As FrmCuentaContable

        frm = New FrmCuentaContable
        frm.ShowDialog()
        ' The label is refreshed from pPaciente.ID_cuenta, not from the dialog, so it shows
        ' whatever the shared patient holds once the dialog closes.
        If frm.SeleccionOK Then
            LabID_cuenta.Text = CStr(pPaciente.ID_cuenta)

        End If
        frm.Dispose()

    End Sub

    Private Sub BtnSalvarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvarDatos.Click

        If VerificarDatos() Then

            ' CP = 0 marks a patient never inserted. After InsertarPaciente, the new CP is passed
            ' to the MDI.
            If pPaciente.CP = 0 Then
                InsertarPaciente()
                HayCambios = False
                MDI.PacienteEnPantalla(pPaciente.CP, "Nuevo")

            Else
                If pPeriodoPruebasFinalizado Then
                    MsgBox("El periodo de pruebas ha finalizado. No se permite modificar pacientes", 64)
                    ' Leaving here also skips the control changes below, so the form stays as it
                    ' was.
                    Exit Sub

                Else
                    SalvarCambios(False)

                End If
            End If

            ' When opened from the agenda, only the account and panel controls are shown.
            ' Navigation and delete buttons stay hidden.
            If VieneDeLaAgenda Then
                MsgBox("El paciente se ha guardado correctamente", 64)
                Me.LabID_cuenta.Visible = True
                Me.Panel1.Visible = True
            Else
                Me.BtnNuevo.Visible = True
                Me.BtnRecetas.Visible = True
                Me.BtnOdontograma.Visible = True
                Me.BtnBorrarPaciente.Visible = True
                Me.TexBuscarPaciente.Visible = True
                Me.LabBuscarOtroPaciente.Visible = True
                Me.LabID_cuenta.Visible = True
                Me.Panel1.Visible = True

                'Volver a habilitar los botones del panel lateral izquierdo
                OdonGes.MDI.PanLeft.Enabled = True
            End If

        End If


    End Sub

End Class
