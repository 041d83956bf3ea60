''' <summary>
''' Sends one SMS through ClaseMensario. Callers set Movil and Mensaje, Load copies them into the
''' text boxes and reads credentials, sender and country code from pConfiguracion, and EnvioOK
''' reports whether the reply held the OK result.
''' </summary>
Public Class FrmSMSmensario
  Public Movil As String = ""
  Public Mensaje As String = ""
  Public EnvioOK As Boolean = False

  Private Ususario As String = ""
  Private Clave As String = ""
  Private Licencia As String = ""
  Private Remitente As String = ""
  Private CodigoPais As String = ""

  Function VerificaMovil() As Boolean
    ' Checks Movil, not TexTfn: exactly 9 characters and IsNumeric, each failure with its own
    ' message.
    If Movil.Length <> 9 Then MsgBox(My.Resources.Idioma.NumeroMovil9digitos, MsgBoxStyle.Critical, Nothing) : Return False
    If Not IsNumeric(Movil) Then MsgBox(My.Resources.Idioma.NumeroMovilSoloNumeros, MsgBoxStyle.Critical, Nothing) : Return False
    Return True
  End Function

  Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
    ' Repeats the Load check, since empty credentials must block sending.
    If Ususario = "" Or Clave = "" Or Licencia = "" Then MsgBox(My.Resources.Idioma.FaltaParametrosSMS, MsgBoxStyle.Information) : Exit Sub
    ' Stays disabled after sending until TexMsg_TextChanged enables it again.
    BtnEnviar.Enabled = False
    PicWait.Visible = True
    ' Lets the wait picture paint before the send call runs.
    Application.DoEvents()
    Me.Cursor = Cursors.WaitCursor

    Dim cSMS As New ClaseMensario(Ususario, Clave, Licencia, Remitente)
    cSMS.EnviarSMS(CodigoPais, TexTfn.Text, TexMsg.Text, "00000000000000") : TexRespuesta.Text = "" & cSMS.RespuestaHTTP
    ' Success is judged only by this tag in the raw reply; otherwise the reply stays shown and
    ' EnvioOK is unchanged.
    If InStr(TexRespuesta.Text, "<result>OK</result>") > 0 Then TexRespuesta.Text = "SMS ENVIO OK" : EnvioOK = True

    PicWait.Visible = False
    Application.DoEvents()
    Me.Cursor = Cursors.Default
  End Sub

  Private Sub FrmSMSinnova_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged

  End Sub

  Private Sub FrmSMSinnova_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.Text = My.Resources.Idioma.SMStravesPlataformaWeb
    LabNumMovil.Text = My.Resources.Idioma.NumeroMovil
    LabMensaje.Text = My.Resources.Idioma.Mensaje
    BtnEnviar.Text = My.Resources.Idioma.EnviarSMS
    LabMsg.Text = My.Resources.Idioma.IntroduceNumeroMovilPulsaEnviar

    ' Only empty fields are filled; sender and country code fall back to defaults.
    If Ususario = "" Then Ususario = pConfiguracion.VerticalClave("SMS USUARIO PLATAFORMA MENSARIO", "")
    If Clave = "" Then Clave = pConfiguracion.VerticalClave("SMS CLAVE PLATAFORMA MENSARIO", "")
    If Licencia = "" Then Licencia = pConfiguracion.VerticalClave("SMS LICENCIA PLATAFORMA MENSARIO", "")
    If Remitente = "" Then Remitente = pConfiguracion.VerticalClave("SMS REMITENTE PLATAFORMA MENSARIO", "NORDANIA")
    If CodigoPais = "" Then CodigoPais = pConfiguracion.VerticalClave("SMS CODIGO PAIS PLATAFORMA MENSARIO", "34")

    If Ususario = "" Or Clave = "" Or Licencia = "" Then
      LabMsg.Text = My.Resources.Idioma.FaltaParametrosSMS
      LabMsg.ForeColor = Color.Pink
      BtnEnviar.Visible = False
      MsgBox(My.Resources.Idioma.FaltaParametrosSMS, MsgBoxStyle.Information)
    End If

    TexTfn.Text = Movil
    TexMsg.Text = Mensaje


    Dim cmd As OleDb.OleDbCommand
    Dim campo As String = "Agenda_citacion"
    ' Runs on every load, and the empty Catch discards any exception from it.
    Dim SQL As String = "ALTER TABLE " & campo & " ADD COLUMN sms INTEGER NOT NULL DEFAULT 0"
    cmd = New OleDb.OleDbCommand(SQL, pConexion)
    Try
      cmd.ExecuteNonQuery()
    Catch ex As Exception

    End Try
  End Sub

  Private Sub TexMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexMsg.TextChanged
    ' Characters left of 160: 30 typed shows 130, 170 typed shows -10.
    LabTotal.Text = 160 - TexMsg.Text.Length
    BtnEnviar.Enabled = True
  End Sub
End Class
