Imports System.Net
Imports System.IO
Imports System.Text
''' <summary>
''' Client for the SMS gateway's XML API. Each public method sends one POST to _servidor with the
''' licence, user and password, and leaves the raw reply in RespuestaHTTP.
''' </summary>
Public Class ClaseMensario


    Public _remitente As String = "NORDANIA"
    Private _usuario As String
    Private _clave As String
    Private _licencia As String
    Private _servidor As String = pConfiguracion.VerticalClave("SMS SERVIDOR PLATAFORMA MENSARIO", "https://es.servicios.mensario.com:443/sem/api/api.do")


    'campos de la RespuestaHTTP a la hora de enviar el SMS:
    Public RespuestaHTTP As String '    -Todo el texto de la respuesta

    ''' <summary>
    ''' Credentials are stored as given and go into every request body.
    ''' </summary>
    Sub New(ByVal usuario As String, ByVal clave As String, ByVal Licencia As String,
            ByVal remitente As String)

        _usuario = usuario
        _clave = clave
        _licencia = Licencia
        ' The sender is cut to its first 11 characters. An empty or Nothing value keeps the
        ' "NORDANIA" default.
        If Not remitente = "" Then _remitente = Mid(remitente, 1, 11)
    End Sub


    ''' <summary>
    ''' Returns the server time as text, or a code: "-3" if the request stream cannot be opened, the
    ''' exception message if the response fails, "-1" if the reply lacks
    ''' &lt;result&gt;OK&lt;/result&gt;, "-2" if the timestamp tags are not found in order.
    ''' </summary>
    Public Function Sincronizar() As String

        'Proceso POST

        'PASO 1    
        ' Create the request object.

        Dim request As WebRequest = WebRequest.Create(_servidor)

        ' Set the Method to Post 
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.

        Dim PeticionPOST As String
        Dim byteArray As Byte()


        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"

        ' Get the request stream.

        Dim dataStream As Stream

        Try
            dataStream = request.GetRequestStream()
        Catch ex As Exception
            ' The function returns String, so this code reaches the caller as the text "-3".
            Return -3 'no hay conexión a Internet con el proveedor de servicios

        End Try

        ' ASCIIEncoding turns every character above 127 into '?', even though the XML declares
        ' UTF-8.
        Dim encoding As New ASCIIEncoding

        '    POSTDATA siendo suprimidos espacios de comentarios y renglones de xml
        PeticionPOST = "<?xml version=""1.0"" encoding=""UTF-8""?>" & ControlChars.CrLf &
         "<api>" & ControlChars.CrLf &
         "<task>SYNC</task>" & ControlChars.CrLf &
         "<license number=""" & _licencia & """ " &
         "user=""" & _usuario & """ " &
         "pass=""" & _clave & """/>" & ControlChars.CrLf &
         "<timezone>Europe/Madrid</timezone>" & ControlChars.CrLf &
         "</api>" & ControlChars.CrLf

        byteArray = encoding.GetBytes(PeticionPOST)

        ' Write the data to the request stream
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        ' PASO2: Get the response.

        Dim response As HttpWebResponse
        Dim response2 As WebResponse

        Try
            response = request.GetResponse()
        Catch ex As Exception
            Return ex.Message
        End Try

        Try
            response2 = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            Return ex.Message
        End Try

        ' Get the stream containing content returned by the server.

        Dim statusCode As String = response.StatusCode
        Dim status As String = response.StatusDescription

        Dim miStream As System.IO.StreamReader = New System.IO.StreamReader(request.GetResponse.GetResponseStream())
        Dim ResponseString As String

        ' Read the content. 
        ResponseString = miStream.ReadToEnd

        ' Close the response. 
        response.Close()


        'Cierre del proceso POST--------------------------------------

        'Proceso RECUPERACION DE RESPUESTA------------------

        RespuestaHTTP = ResponseString

        'variables de trato de la respuesta o resultado del proceso
        Dim pos1, pos2 As Integer
        Dim Hora_hasta_el_segundo As String


        ' Success is judged only by this exact substring. Any other spacing or casing counts as
        ' failure (-1).
        If InStr(ResponseString, "<result>OK</result>") > 0 Then 'Si todo fué bien
            pos1 = InStr(ResponseString, "<timestamp>")
            pos2 = InStr(ResponseString, "</timestamp>")
            If pos2 > pos1 Then
                ' "<timestamp>" is 11 characters and InStr is 1-based, so pos1 + 11 is the first
                ' character of the value and pos2 - pos1 - 11 is its length.
                Hora_hasta_el_segundo = Mid(ResponseString, pos1 + 11, pos2 - pos1 - 11)
                'hago más amigable al usuario esta fecha hora del servidor
                Sincronizar = Mid(Hora_hasta_el_segundo, 7, 2) & "/" & Mid(Hora_hasta_el_segundo, 5, 2) & "/" &
                    Mid(Hora_hasta_el_segundo, 1, 4) & " " & Mid(Hora_hasta_el_segundo, 9, 2) & ":" &
                    Mid(Hora_hasta_el_segundo, 11, 2)
            Else
                Sincronizar = -2
            End If
        Else
            Sincronizar = -1
        End If
    End Function

    ''' <summary>
    ''' Mensaje, HoraEnvio, CodigoPais and NumMovil are escaped for XML, and the body is sent as
    ''' UTF-8, as its declaration says.
    ''' </summary>
    Public Function EnviarSMS(ByVal CodigoPais As String, ByVal NumMovil As String, ByVal Mensaje As String,
                              ByVal HoraEnvio As String) As Boolean

        'Los datos con acentos normalizarlos para que salgan bien en el SMS al llegar 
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


        'Proceso POST

        'PASO 1    
        ' Create the request object.

        Dim request As WebRequest = WebRequest.Create(_servidor)

        ' Set the Method to Post 
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.

        Dim PeticionPOST As String
        Dim byteArray As Byte()


        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"

        ' Get the request stream.

        Dim dataStream As Stream

        Try
            dataStream = request.GetRequestStream()

        Catch ex As Exception
            Return False 'no hay conexión a Internet con el proveedor de servicios
        End Try

        Dim encoding As New UTF8Encoding(False)

        '    POSTDATA siendo suprimidos espacios de comentarios y renglones de xml
        PeticionPOST = "<?xml version=""1.0"" encoding=""UTF-8""?>" & ControlChars.CrLf &
         "<api>" & ControlChars.CrLf &
         "<task>SEND</task>" & ControlChars.CrLf &
         "<license number=""" & _licencia & """ " &
         "user=""" & _usuario & """ " &
         "pass=""" & _clave & """/>" & ControlChars.CrLf &
         "<timezone>Europe/Madrid</timezone>" & ControlChars.CrLf &
         "<msg>" & ControlChars.CrLf &
         "<sender>" & _remitente & "</sender>" & ControlChars.CrLf &
         "<text>" & System.Security.SecurityElement.Escape(Mensaje) & "</text>" & ControlChars.CrLf &
         "<date>" & System.Security.SecurityElement.Escape(HoraEnvio) & "</date>" & ControlChars.CrLf &
         "<rcp cod=""" & System.Security.SecurityElement.Escape(CodigoPais) & """ " &
         "phn=""" & System.Security.SecurityElement.Escape(NumMovil) & """/>" & ControlChars.CrLf &
         "</msg>" & ControlChars.CrLf &
         "</api>" & ControlChars.CrLf

        byteArray = encoding.GetBytes(PeticionPOST)

        ' Write the data to the request stream
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        ' PASO2: Get the response.

        Dim response As HttpWebResponse
        Dim response2 As WebResponse

        Try
            response = request.GetResponse()
        Catch ex As Exception
            Return False
        End Try

        Try
            response2 = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            Return False
        End Try

        ' Get the stream containing content returned by the server.

        Dim statusCode As String = response.StatusCode
        Dim status As String = response.StatusDescription

        Dim miStream As System.IO.StreamReader = New System.IO.StreamReader(request.GetResponse.GetResponseStream())
        Dim strResponse As String

        ' Read the content. 
        strResponse = miStream.ReadToEnd

        ' Close the response. 
        response.Close()


        'Cierre del proceso POST--------------------------------------

        'Proceso RECUPERACION DE RESPUESTA------------------

        RespuestaHTTP = strResponse

        ' Any reply without the literal <result>OK</result> returns False. RespuestaHTTP still
        ' holds the reply text for inspection.
        If InStr(strResponse, "<result>OK</result>") = 0 Then
            EnviarSMS = False
        Else
            EnviarSMS = True
        End If

    End Function

    ''' <summary>
    ''' Returns the remaining message quantity as text, or "-3", "-1", "-2" or an exception message,
    ''' with the same meanings as in Sincronizar.
    ''' </summary>
    Public Function Saldo() As String

        'Proceso POST

        'PASO 1    
        ' Create the request object.

        Dim request As WebRequest = WebRequest.Create(_servidor)

        ' Set the Method to Post 
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.

        Dim PeticionPOST As String
        Dim byteArray As Byte()


        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"

        ' Get the request stream.

        Dim dataStream As Stream

        Try
            dataStream = request.GetRequestStream()
        Catch ex As Exception
            Return -3 'no hay conexión a Internet con el proveedor de servicios

        End Try

        Dim encoding As New ASCIIEncoding

        '    POSTDATA siendo suprimidos espacios de comentarios y renglones de xml
        PeticionPOST = "<?xml version=""1.0"" encoding=""UTF-8""?>" & ControlChars.CrLf &
         "<api>" & ControlChars.CrLf &
         "<task>QUANT-QRY</task>" & ControlChars.CrLf &
         "<license number=""" & _licencia & """ " &
         "user=""" & _usuario & """ " &
         "pass=""" & _clave & """/>" & ControlChars.CrLf &
         "</api>" & ControlChars.CrLf

        byteArray = encoding.GetBytes(PeticionPOST)

        ' Write the data to the request stream
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        ' PASO2: Get the response.

        Dim response As HttpWebResponse
        Dim response2 As WebResponse

        Try
            response = request.GetResponse()
        Catch ex As Exception
            Return ex.Message
        End Try

        Try
            response2 = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            Return ex.Message
        End Try

        ' Get the stream containing content returned by the server.

        Dim statusCode As String = response.StatusCode
        Dim status As String = response.StatusDescription

        Dim miStream As System.IO.StreamReader = New System.IO.StreamReader(request.GetResponse.GetResponseStream())
        Dim ResponseString As String

        ' Read the content. 
        ResponseString = miStream.ReadToEnd

        ' Close the response. 
        response.Close()


        'Cierre del proceso POST--------------------------------------

        'Proceso RECUPERACION DE RESPUESTA------------------

        RespuestaHTTP = ResponseString

        'variables de trato de la respuesta o resultado del proceso
        Dim pos1, pos2 As Integer


        If InStr(ResponseString, "<result>OK</result>") > 0 Then 'Si todo fué bien
            pos1 = InStr(ResponseString, "<quantity>")
            pos2 = InStr(ResponseString, "</quantity>")
            If pos2 > pos1 Then
                ' "<quantity>" is 10 characters. Example: for "<quantity>250</quantity>" at pos1 =
                ' 1, pos2 = 14, Mid(s, 11, 3) gives "250".
                Saldo = Mid(ResponseString, pos1 + 10, pos2 - pos1 - 10)
            Else
                Saldo = -2
            End If
        Else
            Saldo = -1
        End If
    End Function


    ''' <summary>
    ''' Unlike the other requests, GetRequestStream has no Try here. A connection failure raises an
    ''' exception to the caller instead of returning a code.
    ''' </summary>
    Public Function ConsultaLicencia() As String


        'Proceso POST

        'PASO 1    
        ' Create the request object.

        Dim request As WebRequest = WebRequest.Create(_servidor)

        ' Set the Method to Post 
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.

        Dim PeticionPOST As String
        Dim byteArray As Byte()


        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"

        ' Get the request stream.

        Dim dataStream As Stream


        dataStream = request.GetRequestStream()

        Dim encoding As New ASCIIEncoding


        PeticionPOST = "<?xml version=""1.0"" encoding=""UTF-8""?>" & ControlChars.CrLf &
         "<api>" & ControlChars.CrLf &
         "<task>LIC-QRY</task>" & ControlChars.CrLf &
         "<licenses>" & ControlChars.CrLf &
         "<license number=""" & _licencia & """ " &
         "user=""" & _usuario & """ " &
         "pass=""" & _clave & """/>" & ControlChars.CrLf &
         "</licenses>" & ControlChars.CrLf &
         "</api>" & ControlChars.CrLf

        byteArray = encoding.GetBytes(PeticionPOST)

        ' Write the data to the request stream
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        ' PASO2: Get the response.

        Dim response As HttpWebResponse
        Dim response2 As WebResponse

        Try
            response = request.GetResponse()
        Catch ex As Exception
            Return ex.Message
        End Try

        Try
            response2 = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As Exception
            Return ex.Message
        End Try

        Dim statusCode As String = response.StatusCode
        Dim status As String = response.StatusDescription


        Dim miStream As System.IO.StreamReader = New System.IO.StreamReader(request.GetResponse.GetResponseStream())
        Dim ResponseString As String


        ResponseString = miStream.ReadToEnd


        response.Close()


        RespuestaHTTP = ResponseString
        Dim pos1, pos2 As Integer

        Dim Estados As String() = Split(RespuestaHTTP, Chr(13))


        If InStr(ResponseString, "<result>OK</result>") > 0 Then
            pos1 = InStr(ResponseString, "<license number=")
            pos2 = InStr(ResponseString, "<status>")
            If pos2 > pos1 Then
                ' Skips the 17 characters of `<license number="` and stops three characters short
                ' of "<status>". The result starts right after the opening quote of the number
                ' attribute.
                ConsultaLicencia = Mid(ResponseString, pos1 + 17, pos2 - pos1 - 20)
            Else
                ConsultaLicencia = -2
            End If
        Else
            ConsultaLicencia = -1
        End If

    End Function

    ''' <summary>
    ''' Maps gateway KO codes to Spanish messages. The first code found, in the listed order, wins,
    ''' and "OK" means none was found.
    ''' </summary>
    Private Function TrataError(ByVal StringAanalizar As String) As String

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
