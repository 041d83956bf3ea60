''' <summary>
''' Windows form that sends plain-text email over SMTP, either to one address or, in bulk mode, to
''' each address of a semicolon-separated list in turn. The caller fills the public fields before
''' showing it; Load copies them into the controls and reads the account name and password through
''' pConfiguracion.VerticalClave. Both send buttons go through enviarEmailConCopia, which builds and
''' disposes a new SmtpClient and MailMessage for every message. The TextChanged handlers and the
''' bulk checkbox decide which send button is enabled. CanceladoPorUsuario lets the single-send
''' handler tell a user's cancel apart from a send error.
''' </summary>
Public Class FrmCorreoE
    ''' <summary>
    ''' These are read only in Load, so setting them after the form has loaded changes nothing on
    ''' screen.
    ''' </summary>
    Public De As String
    Public Para As String
    Public Asunto As String
    Public Mensaje As String
    Public puertoSalida As Integer
    Public HabilitarSSL As Boolean
    Public MostrarDe As Boolean
    ''' <summary>
    ''' Every path is attached to each message, but only the first one is shown, as the text of
    ''' BtnAdjunto.
    ''' </summary>
    Public adjuntos() As String
    ''' <summary>
    ''' When True, Load hides the bulk-list panel by widening the left panel to the whole form.
    ''' </summary>
    Public Ocultarmasivo As Boolean

    ''' <summary>
    ''' Read once in Load and used as the SMTP credentials for every send.
    ''' </summary>
    Private cuentaCorreo As String
    Private claveCorreo As String

    Private mMasivos() As String = Nothing
    Private indice As Integer = 0
    ''' <summary>
    ''' Set True only when the user answers No after an attachment fails, so BtnEnviar_Click skips
    ''' its generic error box.
    ''' </summary>
    Private CanceladoPorUsuario As Boolean

    Private Sub FrmCorreoE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without sending.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmCorreoE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub FrmCorreoE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both send buttons start disabled and are enabled later by the TextChanged handlers and
        ' the bulk checkbox.
        BtnEnviosMasivos.Enabled = False
        BtnEnviar.Enabled = False
        CheCancelarEnviomasivo.Visible = False
        PicWait.Visible = False

        TexAsunto.Text = Asunto
        TexMensaje.Text = Mensaje
        TexDe.Text = De
        TexPara.Text = Para

        cuentaCorreo = pConfiguracion.VerticalClave("CORREO USUARIO CORREO", "")
        claveCorreo = pConfiguracion.VerticalClave("CORREO CLAVE USUARIO", "")

        If Me.MostrarDe Then
            LabDe.Visible = True
            TexDe.Visible = True
        Else
            LabDe.Visible = False
            TexDe.Visible = False
            ' With the sender box hidden and no sender passed in, the configured account becomes
            ' the sender.
            If De = "" Then TexDe.Text = cuentaCorreo
        End If

        Dim s As Integer
        ' Offers pauses of 0 to 10 seconds; index 2 holds the value 2, so bulk sending waits 2
        ' seconds between messages by default.
        For s = 0 To 10
            CmbIntervalo.Items.Add(s)
        Next
        CmbIntervalo.SelectedIndex = 2
        If Me.Ocultarmasivo Then
            SplitContainer1.Panel2.Hide()
            SplitContainer1.SplitterDistance = Me.ClientRectangle.Width
        End If

        ' Only the first path is shown; clicking the button opens that file.
        If Not IsNothing(adjuntos) Then 'Verificar si existe el adjunto
            Dim MiBot As Button = BtnAdjunto
            MiBot.Text = adjuntos(0)
            MiBot.Left = 219
            MiBot.Top = 524
            MiBot.Visible = True


            SplitContainer1.Panel1.Controls.Add(MiBot)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when Send finishes without an exception. Returns False when the addresses
    ''' can't build a MailMessage (the reason goes to LabMsg), when the user stops after an
    ''' attachment fails, or when Send throws. No copy recipient is added; the message goes only to
    ''' ParaCorreo.
    ''' </summary>
    Private Function enviarEmailConCopia(ByVal DeCorreo As String, ByVal ParaCorreo As String, ByVal Asunto As String, ByVal Mensaje As String) As Boolean
        DeCorreo = DeCorreo.Trim
        ParaCorreo = ParaCorreo.Trim
        Asunto = Asunto.Trim

        'Establecer la configuracion de las propiedades del objeto Email    
        Dim ehost As String = pConfiguracion.VerticalClave("CORREO HOST SALIENTE", "")

        ' SSL is on only when the setting is exactly "1"; a missing setting falls back to "0",
        ' which means off.
        Dim ssl As Boolean = pConfiguracion.VerticalClave("CORREO SSL", "0") = "1"

        'Crear el objeto de correo electrónico.
        Dim Correo As New System.Net.Mail.SmtpClient(ehost)

        'Crear el objeto mailmessage a enviar
        Dim MyMsg As System.Net.Mail.MailMessage
        Try
            ' The constructor throws on an empty or malformed address, so this catch is the only
            ' address check beyond the "@" and "." test in the click handler.
            MyMsg = New System.Net.Mail.MailMessage(DeCorreo, ParaCorreo, Asunto, Mensaje)
        Catch vError As Exception
            LabMsg.Text = vError.Message
            Correo.Dispose()
            Return False
        End Try

        If Not IsNothing(adjuntos) Then
            'Verificar si existe el adjunto
            Dim i As Int16
            ' For each attachment that fails to load, Yes skips that file and carries on, while No
            ' aborts the whole send and sets the cancel flag.
            For i = 0 To adjuntos.Length - 1
                Try

                    ' Crear un objeto "Attachment" para su uso con el mensaje.
                    MyMsg.Attachments.Add(New System.Net.Mail.Attachment(adjuntos(i)))
                Catch vError As Exception
                    ' El archivo de datos adjuntos, no existe, el envío del mensaje no es posible.
                    MsgBox(vError.Message)
                    If MsgBox("¿Enviar de todos modos el correo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                        Me.CanceladoPorUsuario = True
                        MyMsg.Dispose()
                        Correo.Dispose()
                        Return False
                    End If
                End Try
            Next
        End If

        'Enable SSL Authentication
        Correo.EnableSsl = ssl
        MyMsg.IsBodyHtml = False
        'Establecer la contraseña del servidor del correo
        Correo.Credentials = New System.Net.NetworkCredential(cuentaCorreo, claveCorreo)

        ' Finally disposes the message and client on every path, including after Return True.
        Try
            Correo.Send(MyMsg)


            Return True
        Catch excep As Exception
            'Ocurrió un error al enviar el correo electrónico.
            Return False
        Finally
            MyMsg.Dispose()
            Correo.Dispose()
        End Try

    End Function

    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
        ' Only checks that "@" and "." appear somewhere, so "a@b" is rejected while "a.b@c"
        ' passes.
        If (InStr(TexDe.Text, "@") = 0) Or (InStr(TexDe.Text, ".") = 0) Then
            MsgBox("Falta el correo de origen.", vbCritical, "Error")
            TexDe.Focus()
            Exit Sub
        End If
        If (InStr(TexPara.Text, "@") = 0) Or (InStr(TexPara.Text, ".") = 0) Then
            MsgBox("Falta el destinatario de correo.", vbCritical, "Error")
            TexPara.Focus()
            Exit Sub
        End If
        If TexAsunto.Text.Trim = "" Then
            MsgBox("Falta el asunto de correo.", vbCritical, "Error")
            TexAsunto.Focus()
            Exit Sub
        End If
        If TexMensaje.Text.Trim = "" Then
            MsgBox("Falta el mensaje de correo.", vbCritical, "Error")
            TexMensaje.Focus()
            Exit Sub
        End If

        ' The wait panel is shown and DoEvents repaints before Send blocks the UI thread.
        MVcursor(Me, Cursors.WaitCursor)
        PanUnMomento.Visible = True
        System.Windows.Forms.Application.DoEvents()
        Me.CanceladoPorUsuario = False
        If enviarEmailConCopia(TexDe.Text, TexPara.Text, TexAsunto.Text, TexMensaje.Text) Then
            MVcursor(Me, Cursors.Default)
            PanUnMomento.Visible = False
            System.Windows.Forms.Application.DoEvents()
            MsgBox("Mensaje enviado correctamente", vbInformation, "Atención")
        Else
            MVcursor(Me, Cursors.Default)
            PanUnMomento.Visible = False
            System.Windows.Forms.Application.DoEvents()
            ' A cancel by the user has already been answered, so no error box is shown for it.
            If Not Me.CanceladoPorUsuario Then
                Beep()
                MsgBox("Ha habido algún error al enviar el mensaje. Inténtalo mas tarde.", vbCritical, "Atención")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Bulk mode clears and locks the To box and reveals the list panel. Single send is disabled,
    ''' and bulk send is enabled only if the list already contains "@".
    ''' </summary>
    Private Sub CheMasivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheMasivo.CheckedChanged
        If CheMasivo.Checked = True Then
            TexPara.Text = ""
            TexPara.Enabled = False
            ' The Double from / is converted to Integer; for example, a client width of 800 puts
            ' the splitter at 400.
            SplitContainer1.SplitterDistance = Me.ClientRectangle.Width / 2
            BtnEnviar.Enabled = False
            If InStr(TexListaMasivos.Text, "@") > 0 Then
                BtnEnviosMasivos.Enabled = True
            Else
                BtnEnviosMasivos.Enabled = False
            End If
        Else
            TexPara.Enabled = True
            TexPara.Text = ""
            SplitContainer1.SplitterDistance = Me.ClientRectangle.Width
        End If
    End Sub

    Private Sub BtnEnviosMasivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviosMasivos.Click
        ' At least one ";" is required, so a list with a single address and no ";" is refused.
        If InStr(TexListaMasivos.Text, ";") = 0 Then
            MsgBox("La lista de correo no estan separada por punto y coma. Usar del menú Edición la opción 'Reemplazar retorno de carro por ;'", vbCritical)
            Exit Sub
        End If
        If TexAsunto.Text.Trim = "" Then
            MsgBox("Falta el asunto de correo.", vbCritical, "Error")
            TexAsunto.Focus()
            Exit Sub
        End If
        If TexMensaje.Text.Trim = "" Then
            MsgBox("Falta el mensaje de correo.", vbCritical, "Error")
            TexMensaje.Focus()
            Exit Sub
        End If

        BtnEnviosMasivos.Enabled = False
        CheCancelarEnviomasivo.Visible = True
        PicWait.Visible = True
        Me.Cursor = Cursors.AppStarting
        mMasivos = Split(TexListaMasivos.Text, ";")
        LabMsg.ForeColor = Color.Red
        Dim num As Integer = 0
        For indice As Integer = 0 To mMasivos.Length - 1
            ' Empty pieces, such as the one after a trailing ";", have no "@" and are skipped with
            ' no pause.
            If InStr(mMasivos(indice), "@") > 0 Then
                TexPara.Text = mMasivos(indice).Trim
                LabMsg.Text = "Enviando a " & mMasivos(indice).Trim
                System.Windows.Forms.Application.DoEvents()
                If enviarEmailConCopia(TexDe.Text, TexPara.Text, TexAsunto.Text, TexMensaje.Text) Then
                    LabMsg.Text = "Mensaje enviado correctamente (" & indice & ")"
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(500)
                    TexEnviados.Text = TexEnviados.Text & mMasivos(indice) & ";"  'Insertar en enviados
                    TexEnviados.SelectionStart = TexEnviados.Text.Length + 1
                    TexEnviados.ScrollToCaret()
                    ' The lookarounds limit the match to a whole entry between ";" or the ends, so
                    ' removing "a@x" leaves "ba@x" alone, and Escape makes the dots literal. For
                    ' example, "a@x;b@y;c@z" minus b@y becomes "a@x;;c@z", and the next line turns
                    ' it into "a@x;c@z".
                    TexListaMasivos.Text = System.Text.RegularExpressions.Regex.Replace(TexListaMasivos.Text, "(?<=^|;)" & System.Text.RegularExpressions.Regex.Escape(mMasivos(indice)) & "(?=;|$)", "") ' Quitar de pendientes
                    TexListaMasivos.Text = TexListaMasivos.Text.Replace(";;", ";")  ' Quitar puntos y comas consecutivos
                Else
                    Beep()
                    num += 1
                    LabMsg.Text = "Error al enviar el mensaje."
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(500)
                End If
                ' The combo text is converted to a number, so "2" sleeps 2000 ms. The UI thread is
                ' blocked during the pause, and the DoEvents calls above are what let a click on
                ' the cancel box register.
                System.Threading.Thread.Sleep(CmbIntervalo.Text * 1000)
                ' Cancelling stops after the current message; unsent addresses stay in
                ' TexListaMasivos for a later run.
                If CheCancelarEnviomasivo.Checked Then
                    CheCancelarEnviomasivo.Visible = False
                    Exit For
                End If

            End If
        Next
        LabMsg.ForeColor = Color.Blue
        LabMsg.Text = "Envío finalizado"
        ' num counts only the failed sends; skipped entries without "@" are not counted.
        If num > 0 Then
            LabMsg.Text = LabMsg.Text & ". Errorres=" & num

        End If
        BtnEnviosMasivos.Enabled = True
        PicWait.Visible = False
        CheCancelarEnviomasivo.Visible = False
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Shared by the To, subject and body boxes. Single send is enabled only when To has "@", the
    ''' subject and body are not blank, and bulk mode is off.
    ''' </summary>
    Private Sub TexMensaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexMensaje.TextChanged, TexAsunto.TextChanged, TexPara.TextChanged
        If InStr(TexPara.Text, "@") > 0 And TexMensaje.Text.Trim <> "" And TexAsunto.Text.Trim <> "" Then
            If CheMasivo.Checked = False Then
                BtnEnviar.Enabled = True
            Else
                BtnEnviar.Enabled = False

            End If
        Else
            BtnEnviar.Enabled = False

        End If

    End Sub

    Private Sub TexListaMasivos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexListaMasivos.TextChanged
        ' Without any "@" the button is left as it is, so emptying the list does not disable it
        ' here.
        If InStr(TexListaMasivos.Text, "@") > 0 Then
            If CheMasivo.Checked = True Then
                BtnEnviosMasivos.Enabled = True
            Else
                BtnEnviosMasivos.Enabled = False

            End If
        End If

    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub ReemplazarRetornoDeCarroPorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReemplazarRetornoDeCarroPorToolStripMenuItem.Click
        ' Turns a one-per-line list into the ";" form that bulk sending requires; the added space
        ' is trimmed when each address is sent.
        TexListaMasivos.Text = TexListaMasivos.Text.Replace(ChrW(13) & ChrW(10), "; ")
    End Sub

    Private Sub ReemplazarBarra7PorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReemplazarBarra7PorToolStripMenuItem.Click
        TexListaMasivos.Text = TexListaMasivos.Text.Replace("/", "; ")
    End Sub

    Private Sub QuitarLosEspaciosVaciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarLosEspaciosVaciosToolStripMenuItem.Click
        ' Also removes the spaces that the two replace options above insert.
        TexListaMasivos.Text = TexListaMasivos.Text.Replace(" ", "")
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub

    Private Sub SplitContainer1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles SplitContainer1.Scroll

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BtnAdjunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdjunto.Click
        Try
            ' Opens the attachment with its associated program; any failure is ignored.
            System.Diagnostics.Process.Start(BtnAdjunto.Text)

        Catch Excep As Exception

        End Try

    End Sub

    Private Sub FrmCorreoE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The handler removes itself, so focus moves to the message body only once, on the first
        ' paint, when the form is visible and the control can take focus.
        RemoveHandler Me.Paint, AddressOf FrmCorreoE_Paint
        Me.TexMensaje.Focus()
    End Sub
End Class
