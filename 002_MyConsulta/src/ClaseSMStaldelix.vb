''' <summary>
''' Sends a text message by posting a URL-encoded form to a fixed HTTP endpoint, with the user,
''' password and sender field fixed when the object is built. The constructor only stores those
''' three values. EnviarSMS adds the phone number, message and program name, writes the form as the
''' request body and returns the reply text. If getting the response fails, it returns the
''' exception's message instead of the reply text.
''' </summary>
Public Class ClaseSMStaldelix

    Private _usuario As String
    Private _clave As String
    Private _empresa As String

    Sub New( _
    ByVal usuario As String, _
    ByVal clave As String, _
    ByVal Empresa As String)

        _usuario = usuario
        _clave = clave
        _empresa = Empresa

    End Sub
    ''' <summary>
    ''' Returns a String in every case, so the caller cannot tell a server reply from an error
    ''' message by type alone.
    ''' </summary>
    Function EnviarSMS( _
    ByVal telefono As String, _
    ByVal Mensaje As String, _
    ByVal NombrePrograma As String) As String

        Dim req As System.Net.WebRequest
        Dim requestStream As IO.Stream
        Dim StatusCode As String
        Dim descrStatucode As String
        Dim res As String

        'punto final código de progr del cliente
        req = System.Net.WebRequest.Create("http://passpush.es.innova360.com/send.php")

        req.Method = "POST"

        req.ContentType = "application/x-www-form-urlencoded"
        requestStream = req.GetRequestStream

        ' Every value is URL-encoded before it goes in, so the form holds only ASCII characters
        ' and ASCII encoding loses nothing; for example "á" is already "%C3%A1".
        Dim ue As New System.Text.ASCIIEncoding
        Dim chain As String
        chain = "usr=" & System.Net.WebUtility.UrlEncode(_usuario) & "&"
        chain = chain + "pwd=" & System.Net.WebUtility.UrlEncode(_clave) & "&"
        chain = chain + "tNumber=" & System.Net.WebUtility.UrlEncode(telefono) & "&"
        chain = chain + "sNumber=" & System.Net.WebUtility.UrlEncode(_empresa) & "&"
        chain = chain + "mBody=" & System.Net.WebUtility.UrlEncode(Mensaje) & "&"
        chain = chain + "app=" & System.Net.WebUtility.UrlEncode(NombrePrograma) & "&"
        ' The last field has no trailing "&", which closes the form body.
        chain = chain + "dn=1"

        Dim byte1 As Byte()
        byte1 = ue.GetBytes(chain)

        requestStream.Write(byte1, 0, byte1.Length)
        ' Closing the request stream ends the body before any response is asked for.
        requestStream.Close()

        Dim response As System.Net.HttpWebResponse
        Dim respuesta As System.Net.WebResponse

        ' A network error or a non-success HTTP status, which WebRequest raises as a WebException,
        ' comes back as the message text rather than being thrown.
        Try
            response = req.GetResponse
        Catch ex As Exception
            descrStatucode = ex.Message
            Return descrStatucode
        End Try

        Try
            respuesta = CType(req.GetResponse, System.Net.HttpWebResponse)
        Catch ex As Exception
            descrStatucode = ex.Message
            Return descrStatucode
        End Try

        StatusCode = response.StatusCode
        descrStatucode = response.StatusDescription

        ' The body text is read from another GetResponse call, not from response.
        Dim r As New IO.StreamReader(req.GetResponse.GetResponseStream)

        res = r.ReadToEnd

        response.Close()

        Return res

    End Function

End Class
