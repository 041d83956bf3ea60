' Collects the company's details on first run and checks the three required fields. It then stores
' every field in the shared configuration under the "DATOS EMPRESA" section, posts them over HTTP
' as a form to a registration page, and closes the form. If the post fails for any reason, the
' same encoded form is opened as a query string in the default browser instead. A private helper
' sends plain-text mail through an SMTP client and reports success as a Boolean.
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Text


Public Class FrmDatosIniciales

    ''' <summary>
    ''' Set to True once the details are stored and before registration is attempted, so a caller
    ''' reading it after the form closes sees True whether or not the post succeeded; it stays False
    ''' if validation stops the click.
    ''' </summary>
    Public SelecionOK As Boolean = False

    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSiguiente.Click
        If TexEmpresa.Text.Trim() = "" Then
            MsgBox(My.Resources.Idioma.DI1, MsgBoxStyle.Critical)
            TexEmpresa.Focus()
            Exit Sub
        End If
        ' Length is measured on the untrimmed text, so "  AB " passes: trimmed it is not empty,
        ' and its length is 5.
        If TexCIF.Text.Trim() = "" Or TexCIF.Text.Length < 5 Then
            MsgBox(My.Resources.Idioma.DI2, MsgBoxStyle.Critical)
            TexCIF.Focus()
            Exit Sub
        End If
        If TexCorreoE.Text.Trim() = "" Or TexCorreoE.Text.Length < 5 Or InStr(TexCorreoE.Text, "@") = 0 Then
            MsgBox(My.Resources.Idioma.DI2, MsgBoxStyle.Critical)
            TexCorreoE.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' All seven fields, including optional ones that may be empty, are saved before any
        ' network call, so a failed registration does not lose them.
        BasMyConsulta.pConfiguracion.VerticalSet("EMPRESA", "DATOS EMPRESA") = TexEmpresa.Text
        BasMyConsulta.pConfiguracion.VerticalSet("CIF", "DATOS EMPRESA") = TexCIF.Text
        BasMyConsulta.pConfiguracion.VerticalSet("DIRECCION", "DATOS EMPRESA") = TexDireccion.Text
        BasMyConsulta.pConfiguracion.VerticalSet("LOCALIDAD", "DATOS EMPRESA") = TexLocalidad.Text
        BasMyConsulta.pConfiguracion.VerticalSet("CP", "DATOS EMPRESA") = TexCP.Text
        BasMyConsulta.pConfiguracion.VerticalSet("TELEFONO", "DATOS EMPRESA") = TexTelefono.Text
        BasMyConsulta.pConfiguracion.VerticalSet("CORREO ELECTRONICO", "DATOS EMPRESA") = TexCorreoE.Text
        SelecionOK = True
        Dim postData As String
        Dim request As WebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader = Nothing
        Dim data As Byte()
        Dim encoding As ASCIIEncoding
        Dim dataStream As Stream
        Dim responseFromServer As String
        Dim StatusCode As String
        Dim StatusDescription As String
        ' Starts empty so the fallback in the Catch still has a value if the request fails before
        ' the form is built; the browser URL then ends at "?".
        postData = ""
        Try

            request = WebRequest.Create("http://www.vendor.example/gestion/registro.aspx")

            ' Set the ContentType property of the WebRequest.
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            encoding = New ASCIIEncoding()

            ' Every value is URL-encoded, so the string is pure ASCII and the ASCIIEncoding below
            ' loses nothing. The extras field joins address, town, postcode and phone with ";"
            ' before encoding, so each ";" is sent as "%3B", and the phone goes both here and in
            ' its own field.
            postData = "aplicacion=myconsulta&nombre=" & WebUtility.UrlEncode(TexEmpresa.Text) & "&telefono=" & WebUtility.UrlEncode(TexTelefono.Text) & "&nif=" & WebUtility.UrlEncode(TexCIF.Text) & "&correoe=" & WebUtility.UrlEncode(TexCorreoE.Text) & "&extras=" & WebUtility.UrlEncode(TexDireccion.Text & ";" & TexLocalidad.Text & ";" & TexCP.Text & ";" & TexTelefono.Text)
            dataStream = request.GetRequestStream()
            data = encoding.GetBytes(postData)

            ' Write the data to the request stream.
            dataStream.Write(data, 0, data.Length)
            ' Close the Stream object.
            dataStream.Close()


            ' Get the response.
            response = request.GetResponse()
            StatusCode = CStr(response.StatusCode)
            StatusDescription = response.StatusDescription

            ' Open the stream using a StreamReader for easy access.
            reader = New StreamReader(response.GetResponseStream())
            ' Read the content.
            responseFromServer = reader.ReadToEnd()
            ' Clean up the streams.
            response.Close()

        Catch ex As Exception

            ' postData is already form-encoded, so it doubles as the query string; any failure,
            ' from connecting to reading the reply, ends up here.
            Process.Start("http://www.vendor.example/RegistroAplicacion.aspx?" & postData)

        Finally
            ' Runs on success and failure alike; the checks skip objects never created when the
            ' request failed early.
            If reader IsNot Nothing Then reader.Close()
            If response IsNot Nothing Then response.Close()
        End Try
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub FrmDatosIniciales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 740
        LabTelefonosConsulta.Text = My.Resources.Idioma.Telefonos
        LabLocalidadProvincia.Text = My.Resources.Idioma.Localidad
        LabCPconsulta.Text = My.Resources.Idioma.CodigoPostal
        LabDireccionConsulta.Text = My.Resources.Idioma.Direccion
        ' The asterisk marks the three fields that BtnSiguiente_Click rejects, matching the note
        ' shown in LabDatoNecesario.
        LabCorreo.Text = My.Resources.Idioma.CorreoElectronico & "*"
        LabCIF.Text = My.Resources.Idioma.CIF & "*"
        LabNombreConsulta.Text = My.Resources.Idioma.Nombre & " " & My.Resources.Idioma.Consulta & "*"
        LabDatoNecesario.Text = "*" & My.Resources.Idioma.DatosNecesarios
    End Sub

    Private Function enviarEmail(ByVal DeCorreo As String, ByVal ParaCorreo As String, ByVal Asunto As String, ByVal Mensaje As String) As Boolean
        Dim SSL As Boolean

        ''***** Parámetros de configuración del sistema

        DeCorreo = DeCorreo.Trim
        ' The arguments are trimmed before use, so none may be Nothing: a null would throw here,
        ' outside any Try, instead of returning False.
        ParaCorreo = ParaCorreo.Trim
        Asunto = Asunto.Trim

        Dim Servidor As String = "smtp.vendor.example"
        SSL = False
        Dim mySmtpClient As New SmtpClient(Servidor)
        Dim myMail As MailMessage
        '
        ' Creamos un nuevo MailMessage.

        Try
            ' The constructor throws on an empty or malformed address; that is turned into a False
            ' result before anything is sent.
            myMail = New MailMessage(DeCorreo, ParaCorreo, Asunto, Mensaje)
        Catch ex As Exception
            Return False
        End Try
        '
        mySmtpClient.EnableSsl = SSL 'Cuenta gmail ssl=true
        myMail.IsBodyHtml = False
        ' Cambiamos las credenciales por Defecto por unas con una cuenta con
        ' acceso al servidor SMTP.
        mySmtpClient.Credentials = New Net.NetworkCredential("<SMTP_USER>", "<SMTP_PASSWORD>")

        ' Ahora si enviamos el correo.
        Try

            ' Send blocks until the server accepts or refuses the message; any failure is reported
            ' as False instead of reaching the caller.
            mySmtpClient.Send(myMail)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
