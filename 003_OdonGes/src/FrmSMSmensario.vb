''' <summary>
''' Form for sending one SMS: a caller sets Movil and Mensaje before showing it, and reads EnvioOK
''' afterwards. On load, empty credential fields are filled from pConfiguracion.VerticalClave, and
''' the form copies Movil and Mensaje into the text boxes. The send button builds a schedule string,
''' asks for confirmation, then passes the text boxes and the stored settings to
''' ClaseMensario.EnviarSMS. The form records the Boolean result in TexRespuesta and EnvioOK.
''' </summary>
Public Class FrmSMSmensario
    Public Movil As String = ""
    Public Mensaje As String = ""
    ''' <summary>
    ''' Set only after a confirmed send attempt, so it stays False if the user answers No or never
    ''' presses send.
    ''' </summary>
    Public EnvioOK As Boolean = False
    Private Ususario As String = ""
    Private Clave As String = ""
    Private Licencia As String = ""
    Private Remitente As String = ""
    Private CodigoPais As String = ""
    ''' <summary>
    ''' Checks the public Movil field, not the edited TexTfn text. The length is tested first, so
    ''' "12345678a" fails on digits and "1234" fails on length.
    ''' </summary>
    Public Function VerificaMovil() As Boolean
        If Movil.Length <> 9 Then
            MsgBox("El número de móvil tiene que tener 9 digitos", MsgBoxStyle.Critical)
            Return False
        ElseIf Not IsNumeric(Movil) Then
            MsgBox("El número de móvil tiene que tener solo números", MsgBoxStyle.Critical)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
        Dim Fechita As DateTime
        Dim FechitaMensario As DateTime
        Dim CadenaFechita As String
        Dim Pregunta As String
        Dim Continuar As Boolean

        ' This all-zero string means "send now"; it is kept when immediate send is ticked or the
        ' picked time is not later than Now, and the check below relies on that exact value.
        CadenaFechita = "00000000000000"
        ' A send is scheduled only if immediate send is unticked and the picked moment is strictly
        ' after Now.
        If Not CheEnvioInmediato.Checked AndAlso DateTimePicker1.Value > Now Then
            Fechita = DateTimePicker1.Value
            'el tiempo que pide de desfase es un GMT-1
            FechitaMensario = DateAdd(DateInterval.Hour, 1, Fechita)
            CadenaFechita = Format(FechitaMensario, "yyyyMMddHHmm00") 'para trasladar al formato de la fecha del sms
        End If
        Pregunta = ""
        If CadenaFechita = "00000000000000" Then
            Pregunta = "¿Enviar el SMS ahora?"
        Else
            Dim flDias As Long = 0
            Dim flHoras As Short = 0
            Dim FlDifmin As Long

            'Calculamos el tiempo que falta hasta el envío
            FlDifmin = DateDiff(DateInterval.Minute, Now, Fechita)
            flDias = FlDifmin \ 1440
            If flDias > 0 Then
                Pregunta = " " & flDias.ToString & " dia(s)"
                FlDifmin = FlDifmin - (flDias * 1440)
            End If
            ' After the days are removed, fewer than 1440 minutes remain, so the hour count fits
            ' in a Short.
            flHoras = FlDifmin \ 60
            If flHoras > 0 Then
                Pregunta = Pregunta & " " & flHoras.ToString & " hora(s)"
                FlDifmin = FlDifmin - (flHoras * 60)
            End If
            If FlDifmin > 0 Then
                Pregunta = Pregunta & " " & FlDifmin.ToString & " minuto(s)"
            End If
            Pregunta = "¿Enviar el SMS en " & Pregunta & "?"
        End If
        Me.Cursor = Cursors.Default
        ' Continuar is True when the user answers No, which makes the next line leave without
        ' sending.
        Continuar = MsgBox(Pregunta, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = MsgBoxResult.No
        If Continuar Then Exit Sub
        'enviamos el sms
        BtnEnviar.Enabled = False
        PicWait.Visible = True
        ' Lets the wait picture and the disabled button repaint before the blocking send call.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        ' Credentials come from the fields filled in the Load handler.
        Dim SMSplataforma As New ClaseMensario(Ususario, Clave, Licencia, Remitente)
        Dim ret As Boolean
        ret = SMSplataforma.EnviarSMS(CodigoPais, TexTfn.Text, TexMsg.Text, CadenaFechita)
        If ret Then
            TexRespuesta.Text = "SMS ENVIO OK"
            EnvioOK = True
        Else
            TexRespuesta.Text = "FALLO ENVIO"
            EnvioOK = False
        End If

        PicWait.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub FrmSMSmensario_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

    End Sub

    Private Sub FrmSMSinnova_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged

    End Sub

    Private Sub FrmSMSinnova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DateTimePicker1.Value = Now 'porque la primera vez si no carga una fecha de hoy dia pero del año 1602 !!
        If Ususario = "" Then Ususario = pConfiguracion.VerticalClave("SMS USUARIO PLATAFORMA MENSARIO", "")
        If Clave = "" Then Clave = pConfiguracion.VerticalClave("SMS CLAVE PLATAFORMA MENSARIO", "")
        If Licencia = "" Then Licencia = pConfiguracion.VerticalClave("SMS LICENCIA PLATAFORMA MENSARIO", "")
        If Remitente = "" Then Remitente = pConfiguracion.VerticalClave("SMS REMITENTE PLATAFORMA MENSARIO", "MICLINICA")
        If CodigoPais = "" Then CodigoPais = pConfiguracion.VerticalClave("SMS CODIGO PAIS PLATAFORMA MENSARIO", "34")

        ' If any of user, password or licence is still empty, the send button is hidden and the
        ' user is told the settings are missing.
        If Ususario = "" Or Clave = "" Or Licencia = "" Then
            LabMsg.Text = "No se han definido los parámetros SMS de la plataforma"
            LabMsg.ForeColor = Color.Pink
            BtnEnviar.Visible = False
            MsgBox("No se han definido los parámetros de la plataforma SMS Mensario en la configuración vertical", MsgBoxStyle.Information)
        End If
        TexTfn.Text = Movil
        TexMsg.Text = Mensaje
        ' Places the caret after the preloaded message so typing appends to it.
        TexMsg.SelectionStart = TexMsg.TextLength + 1
    End Sub

    Private Sub TexMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexMsg.TextChanged
        ' Shows how many of 160 characters remain; the value goes negative once the text is
        ' longer.
        LabTotal.Text = 160 - TexMsg.Text.Length
        BtnEnviar.Enabled = True    'por si han repetido el envio
    End Sub

    Private Sub TexRespuesta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexRespuesta.TextChanged

    End Sub

    Private Sub CheEnvioInmediato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheEnvioInmediato.CheckedChanged
        ' Ticking immediate send locks the picker, so the picked time is ignored by the send
        ' handler.
        If CheEnvioInmediato.Checked Then
            DateTimePicker1.Enabled = False
        Else
            DateTimePicker1.Enabled = True
        End If
    End Sub
End Class
