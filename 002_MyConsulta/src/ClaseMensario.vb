' Talks to an SMS platform's HTTP API. Each public method builds an XML request holding the
' license number, user and password given to the constructor, POSTs it to the configured server,
' stores the raw reply in RespuestaHTTP, and reads the result by searching the reply text for
' tags. Sincronizar, Saldo and ConsultaLicencia return extracted text, an exception message, or
' the codes "-3", "-2" and "-1", while EnviarSMS reduces every outcome to a Boolean. EscaparXml
' escapes each inserted value for XML, and CerrarRespuesta releases the response carried by a
' failed request.
Imports System.Net, System.IO, System.Text, System.Security.Cryptography.MD5, System.Security.Cryptography, System.Convert, System.Random
Public Class ClaseMensario

    ''' <summary>
    ''' Sender name placed in the sender element of each SMS; the constructor replaces it only when
    ''' given a non-empty Remitente.
    ''' </summary>
    Public Remitente As String = "MICLINICA"
    Dim _usuario, _clave, _licencia, _servidor As String
    ''' <summary>
    ''' Raw body of the last reply that was read in full; left unchanged when a call fails before
    ''' the body is read.
    ''' </summary>
    Public RespuestaHTTP As String

    Sub New(ByVal usuario As String, ByVal clave As String, ByVal Licencia As String, Optional ByVal Remitente As String = "")
        If Remitente <> "" Then Me.Remitente = Remitente
        ' The server address comes from pConfiguracion.VerticalClave, which is passed a key and a
        ' default address.
        _servidor = pConfiguracion.VerticalClave("SMS SERVIDOR PLATAFORMA MENSARIO", "https://es.servicios.mensario.com:443/sem/api/api.do")
        _usuario = usuario
        _clave = clave
        _licencia = Licencia
    End Sub

    ''' <summary>
    ''' On success returns the server time formatted as DD/MM/AAAA HH:MM. It returns "-3" when the
    ''' request stream cannot be opened, the exception message when getting the response fails, "-1"
    ''' when the reply has no OK result, and "-2" when the timestamp tags are missing or out of
    ''' order.
    ''' </summary>
    Public Function Sincronizar() As String
        Dim SreqPicturaWebMsg As System.Net.WebRequest = System.Net.WebRequest.Create(_servidor)
        SreqPicturaWebMsg.Method = "POST"
        SreqPicturaWebMsg.ContentType = "application/x-www-form-urlencoded"
        ' get a stream for the request
        Dim SStreamRequest As System.IO.Stream
        Try
            SStreamRequest = SreqPicturaWebMsg.GetRequestStream()
        Catch ex As Exception
            Return -3
        End Try
        ' set up the stream data
        Dim encoding As New ASCIIEncoding() ' Use ASCIIEncoding para obtener los bytes.

        ' Escribimos la llamada API en formato XML
        Dim Datos As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
        "<api>" & vbCrLf & _
        "<task>SYNC</task>" & vbCrLf & _
        "<license number=""" & EscaparXml(_licencia) & """ user=""" & EscaparXml(_usuario) & """ pass=""" & EscaparXml(_clave) & """/>" & vbCrLf & _
        "<timezone>Europe/Madrid</timezone>" & vbCrLf & _
        "</api>" & vbCrLf
        ' ASCII bytes agree with the declared UTF-8 because ASCII is a subset of it; any non-ASCII
        ' character in the values is sent as '?'.
        Dim byteSourceText As Byte() = encoding.GetBytes(Datos)

        ' send MW over request stream.
        SStreamRequest.Write(byteSourceText, 0, byteSourceText.Length)
        ' Closing the stream completes the request body, and GetResponse is only called after
        ' this.
        SStreamRequest.Close() 'ends MW and close stream.

        Dim SrespMW As System.Net.HttpWebResponse
        Try
            SrespMW = SreqPicturaWebMsg.GetResponse()
        Catch eHTTP As Exception
            ' The response attached to a WebException is closed so its connection is released
            ' before the error message is returned.
            CerrarRespuesta(eHTTP)
            Return eHTTP.Message
        End Try
        Dim RespuestaHTTP2 As System.Net.WebResponse
        Try
            RespuestaHTTP2 = CType(SreqPicturaWebMsg.GetResponse(), System.Net.HttpWebResponse)
        Catch eHTTP2 As Exception
            Return eHTTP2.Message
        End Try


        ' Statuses
        Dim SHTTP_Status As String
        SHTTP_Status = CType(SrespMW.StatusCode, String)

        Dim SHTTP_Description As String = SrespMW.StatusDescription
        Dim SStr As String = Nothing
        ' RespuestaHTTP changes only after the whole body has been read, and the Finally closes
        ' SrespMW even if reading throws.
        Try
            Using SreadStreamImg As New System.IO.StreamReader(SreqPicturaWebMsg.GetResponse().GetResponseStream())
                SStr = SreadStreamImg.ReadToEnd()
            End Using
        Finally
            SrespMW.Close()
        End Try
        Me.RespuestaHTTP = SStr

        '== 1a = OK --> <result>OK</result><timestamp>20130909172133</timestamp> == 
        '== 1b = KO --> <result>KO</result><error>****</error></api> ==
        '== Extraemos la fecha y hora completa de devolución de la Sincronización AAAAMMDDHHMMSS
        ' "<result>OK</result>"
        If InStr(SStr, "<result>OK</result>") > 0 Then
            Dim I1, I2 As Integer
            I1 = InStr(SStr, "<timestamp>")
            I2 = InStr(SStr, "</timestamp>")
            ' InStr returns 0 for an absent tag, so a missing closing tag, or both tags missing,
            ' fails this test and gives "-2".
            If I2 > I1 Then
                ' "<timestamp>20130909172133</timestamp>  -->  20130909172133
                Dim Fec As String = Mid(SStr, I1 + Len("<timestamp>"), I2 - I1 - Len("<timestamp>"))
                ' Fec = 20130909172133  -->  09/09/2013 17:21
                Dim FecHor As String = Mid(Fec, 7, 2) & "/" & Mid(Fec, 5, 2) & "/" & Mid(Fec, 1, 4) & " " & _
                                       Mid(Fec, 9, 2) & ":" & Mid(Fec, 11, 2)
                Return (FecHor)
            Else
                Return -2
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Sends one message and returns True only when the reply contains an OK result. A failure to
    ''' open the stream, a failure to get the response, or a missing OK all return False, and
    ''' HoraEnvio goes into the date element unchanged.
    ''' </summary>
    Public Function EnviarSMS(ByVal CodigoPais As String, ByVal NumMovil As String, ByVal Mensaje As String, ByVal HoraEnvio As String) As Boolean
        ' Accented vowels become plain ones because the body is encoded as ASCII, which would send
        ' them as '?'; other letters such as ñ or ü are not replaced.
        Mensaje = Mensaje.Replace("á", "a")
        Mensaje = Mensaje.Replace("é", "e")
        Mensaje = Mensaje.Replace("í", "i")
        Mensaje = Mensaje.Replace("ó", "o")
        Mensaje = Mensaje.Replace("ú", "u")
        Mensaje = Mensaje.Replace("Á", "A")
        Mensaje = Mensaje.Replace("É", "E")
        Mensaje = Mensaje.Replace("Í", "I")
        Mensaje = Mensaje.Replace("Ó", "O")
        Mensaje = Mensaje.Replace("Ú", "U")
        Dim SreqPicturaWebMsg As System.Net.WebRequest = System.Net.WebRequest.Create(_servidor)
        SreqPicturaWebMsg.Method = "POST"
        SreqPicturaWebMsg.ContentType = "application/x-www-form-urlencoded"
        ' get a stream for the request
        Dim SStreamRequest As System.IO.Stream
        Try
            SStreamRequest = SreqPicturaWebMsg.GetRequestStream()
        Catch ex As Exception
            Return False
        End Try
        ' set up the stream data
        Dim encoding As New ASCIIEncoding() ' Use ASCIIEncoding para obtener los bytes.

        ' Escribimos la llamada API en formato XML
        Dim Datos As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
        "<api>" & vbCrLf & _
        "<task>SEND</task>" & vbCrLf & _
        "<license number=""" & EscaparXml(_licencia) & """ user=""" & EscaparXml(_usuario) & """ pass=""" & EscaparXml(_clave) & """/>" & vbCrLf & _
        "<timezone>Europe/Madrid</timezone>" & vbCrLf & _
            "<msg>" & vbCrLf & _
            "<sender>" & EscaparXml(Remitente) & "</sender>" & vbCrLf & _
            "<text>" & EscaparXml(Mensaje) & "</text>" & vbCrLf & _
            "<date>" & EscaparXml(HoraEnvio) & "</date>" & vbCrLf & _
            "<rcp cod=""" & EscaparXml(CodigoPais) & """ phn=""" & EscaparXml(NumMovil) & """/>" & vbCrLf & _
            "</msg>" & vbCrLf & _
            "</api>" & vbCrLf
        ' Every caller value, the message and sender included, went through EscaparXml, so a
        ' message containing & or < still produces well-formed XML.
        Dim byteSourceText As Byte() = encoding.GetBytes(Datos)

        ' send MW over request stream.
        SStreamRequest.Write(byteSourceText, 0, byteSourceText.Length)
        SStreamRequest.Close() 'ends MW and close stream.

        Dim SrespMW As System.Net.HttpWebResponse
        Try
            SrespMW = SreqPicturaWebMsg.GetResponse()
        Catch eHTTP As Exception
            CerrarRespuesta(eHTTP)
            Return False
        End Try
        Dim RespuestaHTTP2 As System.Net.WebResponse
        Try
            RespuestaHTTP2 = CType(SreqPicturaWebMsg.GetResponse(), System.Net.HttpWebResponse)
        Catch eHTTP2 As Exception
            Return False
        End Try

        ' Statuses
        Dim SHTTP_Status As String
        SHTTP_Status = CType(SrespMW.StatusCode, String)

        Dim SHTTP_Description As String = SrespMW.StatusDescription
        Dim SStr As String = Nothing
        Try
            Using SreadStreamImg As New System.IO.StreamReader(SreqPicturaWebMsg.GetResponse().GetResponseStream())
                SStr = SreadStreamImg.ReadToEnd()
            End Using
        Finally
            SrespMW.Close()
        End Try
        Me.RespuestaHTTP = SStr

        '== 1a = OK --> <result>OK</result> == 
        '== 1b = KO --> <result>KO</result><error>****</error></api> ==
        ' "<result>OK</result>"
        If InStr(SStr, "<result>OK</result>") = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the text between the quantity tags, unconverted, with the same "-3", exception
    ''' message, "-1" and "-2" outcomes as Sincronizar.
    ''' </summary>
    Public Function Saldo() As String
        Dim SreqPicturaWebMsg As System.Net.WebRequest = System.Net.WebRequest.Create(_servidor)
        SreqPicturaWebMsg.Method = "POST"
        SreqPicturaWebMsg.ContentType = "application/x-www-form-urlencoded"
        ' get a stream for the request
        Dim SStreamRequest As System.IO.Stream
        Try
            SStreamRequest = SreqPicturaWebMsg.GetRequestStream()
        Catch ex As Exception
            Return -3
        End Try
        ' set up the stream data
        Dim encoding As New ASCIIEncoding() ' Use ASCIIEncoding para obtener los bytes.

        ' Escribimos la llamada API en formato XML
        Dim Datos As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
        "<api>" & vbCrLf & _
        "<task>QUANT-QRY</task>" & vbCrLf & _
        "<license number=""" & EscaparXml(_licencia) & """ user=""" & EscaparXml(_usuario) & """ pass=""" & EscaparXml(_clave) & """/>" & vbCrLf & _
        "</api>" & vbCrLf
        Dim byteSourceText As Byte() = encoding.GetBytes(Datos)

        ' send MW over request stream.
        SStreamRequest.Write(byteSourceText, 0, byteSourceText.Length)
        SStreamRequest.Close() 'ends MW and close stream.

        Dim SrespMW As System.Net.HttpWebResponse
        Try
            SrespMW = SreqPicturaWebMsg.GetResponse()
        Catch eHTTP As Exception
            CerrarRespuesta(eHTTP)
            Return eHTTP.Message
        End Try
        Dim RespuestaHTTP2 As System.Net.WebResponse
        Try
            RespuestaHTTP2 = CType(SreqPicturaWebMsg.GetResponse(), System.Net.HttpWebResponse)
        Catch eHTTP2 As Exception
            Return eHTTP2.Message
        End Try

        ' Statuses
        Dim SHTTP_Status As String
        SHTTP_Status = CType(SrespMW.StatusCode, String)

        Dim SHTTP_Description As String = SrespMW.StatusDescription
        Dim SStr As String = Nothing
        Try
            Using SreadStreamImg As New System.IO.StreamReader(SreqPicturaWebMsg.GetResponse().GetResponseStream())
                SStr = SreadStreamImg.ReadToEnd()
            End Using
        Finally
            SrespMW.Close()
        End Try
        Me.RespuestaHTTP = SStr

        '== 1a = OK --> <result>OK</result><quantity>20</quantity></api> == 
        '== 1b = KO --> <result>KO</result><error>****</error></api> ==
        ' "<result>OK</result>"
        If InStr(SStr, "<result>OK</result>") > 0 Then
            Dim I1, I2 As Integer
            I1 = InStr(SStr, "<quantity>")
            I2 = InStr(SStr, "</quantity>")
            If I2 > I1 Then
                ' For example, with the opening tag at position 21 and the closing tag at 33, Mid
                ' starts at 31 and takes 33-21-10 = 2 characters.
                Return (Mid(SStr, I1 + Len("<quantity>"), I2 - I1 - Len("<quantity>")))
            Else
                Return -2
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Queries the license status. Unlike the other three methods, a failure to open the request
    ''' stream is not caught here, so that exception reaches the caller.
    ''' </summary>
    Public Function ConsultaLicencia() As String
        Dim SreqPicturaWebMsg As System.Net.WebRequest = System.Net.WebRequest.Create(_servidor)
        SreqPicturaWebMsg.Method = "POST"
        SreqPicturaWebMsg.ContentType = "application/x-www-form-urlencoded"
        ' get a stream for the request
        Dim SStreamRequest As System.IO.Stream
        SStreamRequest = SreqPicturaWebMsg.GetRequestStream()
        ' set up the stream data
        Dim encoding As New ASCIIEncoding() ' Use ASCIIEncoding para obtener los bytes.

        ' Escribimos la llamada API en formato XML
        Dim Datos As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
        "<api>" & vbCrLf & _
        "<task>LIC-QRY</task>" & vbCrLf & _
        "<licenses>" & vbCrLf & _
        "<license number=""" & EscaparXml(_licencia) & """ user=""" & EscaparXml(_usuario) & """ pass=""" & EscaparXml(_clave) & """/>" & vbCrLf & _
        "</licenses>" & vbCrLf & _
        "</api>" & vbCrLf
        Dim byteSourceText As Byte() = encoding.GetBytes(Datos)

        ' send MW over request stream.
        SStreamRequest.Write(byteSourceText, 0, byteSourceText.Length)
        SStreamRequest.Close() 'ends MW and close stream.

        Dim SrespMW As System.Net.HttpWebResponse
        Try
            SrespMW = SreqPicturaWebMsg.GetResponse()
        Catch eHTTP As Exception
            CerrarRespuesta(eHTTP)
            Return eHTTP.Message
        End Try
        Dim RespuestaHTTP2 As System.Net.WebResponse
        Try
            RespuestaHTTP2 = CType(SreqPicturaWebMsg.GetResponse(), System.Net.HttpWebResponse)
        Catch eHTTP2 As Exception
            Return eHTTP2.Message
        End Try

        ' Statuses
        Dim SHTTP_Status As String
        SHTTP_Status = CType(SrespMW.StatusCode, String)

        Dim SHTTP_Description As String = SrespMW.StatusDescription
        Dim SRET As String = Nothing
        Try
            Using SreadStreamImg As New System.IO.StreamReader(SreqPicturaWebMsg.GetResponse().GetResponseStream())
                SRET = SreadStreamImg.ReadToEnd()
            End Using
        Finally
            SrespMW.Close()
        End Try
        Me.RespuestaHTTP = SRET

        Dim Campos() As String = Split(RespuestaHTTP, vbCr)

        '== 1a = OK --> <result>OK</result><licenses><license R="EnZ/27/10/2013 01:00">****</license></licenses></api> ==
        ' Disableds  --> <license R="EnZ/27/10/2013 01:00">****</license></licenses></api>
        '== 1b = KO --> <result>KO</result><error>****</error></api> ==
        ' "<result>OK</result>"
        If InStr(SRET, "<result>OK</result>") > 0 Then
            Dim I1, I2 As Integer
            I1 = InStr(SRET, "<license number=")
            I2 = InStr(SRET, "<status>")
            If I2 > I1 Then
                ' The length of the opening text with its quote is 17, so the slice starts right
                ' after the quote and is I2-I1-20 characters long, ending three characters before
                ' the status tag. For example, I1=50 and I2=80 take 10 characters from position
                ' 67.
                Return (Mid(SRET, I1 + Len("<license number="""), I2 - I1 - (Len("<license number=""") + 3)))
            Else
                Return -2
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' SecurityElement.Escape replaces &lt;, &gt;, &amp;, " and ' with XML entities, and Nothing
    ''' becomes an empty string so the attribute stays well formed.
    ''' </summary>
    Private Shared Function EscaparXml(ByVal Valor As String) As String
        If Valor Is Nothing Then Return ""
        Return System.Security.SecurityElement.Escape(Valor)
    End Function

    ''' <summary>
    ''' Only a WebException can carry a response; other exceptions, or a WebException without a
    ''' response, are left as they are.
    ''' </summary>
    Private Shared Sub CerrarRespuesta(ByVal ex As Exception)
        Dim wex As WebException = TryCast(ex, WebException)
        If wex IsNot Nothing AndAlso wex.Response IsNot Nothing Then wex.Response.Close()
    End Sub

    ''' <summary>
    ''' Maps a server error code found anywhere in the text to a Spanish message. Codes are tested
    ''' in a fixed order and the first match wins, and text containing none of them returns "OK".
    ''' </summary>
    Private Function TrataError(ByVal StringAanalizar As String) As String
        'En caso de error el servidor devuelve <result>KO</result><error>CODIGO</error></api>
        '    donde CODIGO puede ser los siguientes:
        '    KO-DIS-SERV // Servicio temporalmente deshabilitado.
        '    KO-INT-ERR // Error interno.
        '    KO-INV-XML // XML de entrada inválido.
        '    KO-INV-AUTH // Autenticación inválida.
        '    KO-INV-TASK // Tarea inválida.
        'APARTIR DE AQUI SE MUESTRAN EN SINCRONIZACION, CONSULTA SALDO Y CONSULTA ESTADO
        '    KO-BLK-LIC // Licencia bloqueada.
        'APARTIR DE AQUI SE MUESTRAN EN INSERTAR MENSAJE
        '    KO-EXP-LIC // Licencia expirada.
        '    KO-INV-TZ // Zona horaria inválida.
        '    KO-INV-SINT // Sintaxis incorrecta.


        If InStr(StringAanalizar, "KO-DIS-SERV") <> 0 Then Return "Error servicio no disponible temporalmente."
        If InStr(StringAanalizar, "KO-INT-ERR") <> 0 Then Return "Error interno."
        If InStr(StringAanalizar, "KO-INV-XML") <> 0 Then Return "Error xml inválido."
        If InStr(StringAanalizar, "KO-INV-AUTH") <> 0 Then Return "Error autentificación inválida."
        If InStr(StringAanalizar, "KO-INV-TASK") <> 0 Then Return "Error operación inválida."
        If InStr(StringAanalizar, "KO-BLK-LIC") <> 0 Then Return "Error licencia bloqueada."
        If InStr(StringAanalizar, "KO-EXP-LIC") <> 0 Then Return "Error licencia expirada."
        If InStr(StringAanalizar, "KO-INV-TZ") <> 0 Then Return "Error zona horaria inválida."
        If InStr(StringAanalizar, "KO-INV-SINT") <> 0 Then Return "Error sintaxis incorrecta."
        Return "OK"

    End Function
End Class
