''' <summary>
''' Edits the outgoing mail account settings held in pConfiguracion, sends a test message with them,
''' and saves them back. On Load, the designer's starting values are copied into each control's Tag
''' before cargarSetings overwrites the controls with stored settings. Shift-clicking the form
''' restores those Tag values. BtnProbarCorreo sends through enviarEmail using whatever is currently
''' typed, so nothing needs saving first. Saving writes each field under the same keys cargarSetings
''' reads and then ends the process.
''' </summary>
Public Class FrmConfigurarCorreo

    Dim ParametroNombreAplicacion As String = Application.ProductName

    Private Sub BtnProbarCorreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProbarCorreo.Click
        ' Only the literal text HOST blocks the test; any other host value goes straight to a send
        ' attempt.
        If TexHostSaliente.Text = "HOST" Then
            MsgBox("Hay que seleccionar un servidor de correo")
        Else
            Dim correoenviado As Boolean

            Me.Cursor = Cursors.WaitCursor
            ' The test reuses the form's From, To and Subject, sends plain text (ModoHtml False)
            ' and asks enviarEmail to show any send error.
            correoenviado = enviarEmail(TexDe.Text, TexPara.Text, TexAsunto.Text, "Correo de prueba " & "Asunto:" & TexAsunto.Text, False, True)
            If correoenviado Then
                Me.Cursor = Cursors.Default
                MsgBox("Correo de prueba OK", MsgBoxStyle.Information, "Atención")
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Correo de prueba FALLO", MsgBoxStyle.Critical, "Atención")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when Send completes. A MailMessage constructor failure, such as a
    ''' malformed address, always shows its message and returns False, whatever
    ''' MostrarErrorDescripcion says.
    ''' </summary>
    Private Function enviarEmail(ByVal DeCorreo As String, ByVal ParaCorreo As String, ByVal Asunto As String, ByVal Mensaje As String, ByVal ModoHtml As Boolean, ByVal MostrarErrorDescripcion As Boolean) As Boolean
        Dim SMTP As Net.Mail.SmtpClient
        Dim oEmail As Net.Mail.MailMessage
        Dim intPuertoSaliente As Integer

        ' Val gives 0 for text that doesn't start with a number, so the host-only constructor is
        ' used. A value too large for Integer throws here, outside any Try.
        intPuertoSaliente = Val(TexPuertoSaliente.Text)
        ' For example, "587" uses port 587, while "0" or "abc" give 0 and fall back to the
        ' host-only constructor, which uses SmtpClient's default port.
        If intPuertoSaliente > 0 Then
            SMTP = New Net.Mail.SmtpClient(TexHostSaliente.Text, intPuertoSaliente)
        Else
            SMTP = New Net.Mail.SmtpClient(TexHostSaliente.Text)
        End If
        If CheSSL.Checked = True Then
            SMTP.EnableSsl = True
        End If

        Try
            oEmail = New Net.Mail.MailMessage(DeCorreo, ParaCorreo, Asunto, Mensaje)
        Catch ex As Exception
            MsgBox(ex.Message)
            SMTP.Dispose()
            Return False
        End Try

        oEmail.IsBodyHtml = ModoHtml
        ' Credentials are set from the user and password boxes even when both are empty.
        SMTP.Credentials = New System.Net.NetworkCredential(TexCorreoUsuario.Text, TexCorreoClave.Text)

        Try
            SMTP.Send(oEmail)
            Return True
        Catch ex As Exception
            If MostrarErrorDescripcion = True Then
                ' The cursor is reset before the message box, so the error dialog is not shown
                ' under a wait cursor.
                Me.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End If
            Return False
        Finally
            ' This runs after the return value is fixed, so the message and client are disposed on
            ' both success and failure.
            oEmail.Dispose()
            SMTP.Dispose()
        End Try
    End Function

    Private Sub BtnSalvarConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvarConfiguracion.Click

        ' Each key sits under the "CUENTA CORREO" group and must match the key read in
        ' cargarSetings. The port is stored as typed text, not validated.
        pConfiguracion.VerticalSet("CORREO HOST SALIENTE", "CUENTA CORREO") = TexHostSaliente.Text
        pConfiguracion.VerticalSet("CORREO PUERTO SALIENTE", "CUENTA CORREO") = TexPuertoSaliente.Text
        If CheSSL.Checked = True Then
            pConfiguracion.VerticalSet("CORREO SSL", "CUENTA CORREO") = "1"
        Else
            pConfiguracion.VerticalSet("CORREO SSL", "CUENTA CORREO") = "0"
        End If
        pConfiguracion.VerticalSet("CORREO USUARIO CORREO", "CUENTA CORREO") = TexCorreoUsuario.Text
        pConfiguracion.VerticalSet("CORREO CLAVE USUARIO", "CUENTA CORREO") = TexCorreoClave.Text
        pConfiguracion.VerticalSet("CORREO DE", "CUENTA CORREO") = TexDe.Text
        pConfiguracion.VerticalSet("CORREO PARA", "CUENTA CORREO") = TexPara.Text
        pConfiguracion.VerticalSet("CORREO ASUNTO", "CUENTA CORREO") = TexAsunto.Text

        ' The End that follows stops the process at once, so the new settings only take effect
        ' when the program is started again.
        MsgBox("Datos salvados. Ahora se cerrará el programa para actualizar los cambios.", MsgBoxStyle.Information)
        End

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FrmConfigurarCorreo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These snapshots are the designer's values, taken before cargarSetings replaces them.
        ' MouseDown relies on them.
        TexAsunto.Tag = TexAsunto.Text
        TexCorreoClave.Tag = TexCorreoClave.Text
        TexCorreoUsuario.Tag = TexCorreoUsuario.Text
        TexDe.Tag = TexDe.Text
        TexHostSaliente.Tag = TexHostSaliente.Text
        TexPara.Tag = TexPara.Text
        TexPuertoSaliente.Tag = TexPuertoSaliente.Text
        CheSSL.Tag = CheSSL.Checked
        cargarSetings()
    End Sub

    Sub cargarSetings()
        ' Missing keys give defaults: an empty host, port "25" and SSL off.
        TexHostSaliente.Text = pConfiguracion.VerticalClave("CORREO HOST SALIENTE", "")
        TexPuertoSaliente.Text = pConfiguracion.VerticalClave("CORREO PUERTO SALIENTE", "25")
        ' Only the exact stored text "1" turns SSL on; any other value leaves it off.
        If pConfiguracion.VerticalClave("CORREO SSL", "0") = "1" Then
            CheSSL.Checked = True
        Else
            CheSSL.Checked = False
        End If
        TexCorreoUsuario.Text = pConfiguracion.VerticalClave("CORREO USUARIO CORREO", "")
        TexCorreoClave.Text = pConfiguracion.VerticalClave("CORREO CLAVE USUARIO", "")
        TexDe.Text = pConfiguracion.VerticalClave("CORREO DE", "")
        TexPara.Text = pConfiguracion.VerticalClave("CORREO PARA", "")
        TexAsunto.Text = pConfiguracion.VerticalClave("CORREO ASUNTO", "")
    End Sub

    Private Sub FrmConfigurarCorreo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only a click on the form surface with Shift held does this. It restores the Load-time
        ' snapshots and discards any typed changes.
        If My.Computer.Keyboard.ShiftKeyDown Then
            TexAsunto.Text = TexAsunto.Tag
            TexCorreoClave.Text = TexCorreoClave.Tag
            TexCorreoUsuario.Text = TexCorreoUsuario.Tag
            TexDe.Text = TexDe.Tag
            TexHostSaliente.Text = TexHostSaliente.Tag
            TexPara.Text = TexPara.Tag
            TexPuertoSaliente.Text = TexPuertoSaliente.Tag
            CheSSL.Checked = CheSSL.Tag
        End If
    End Sub
End Class
