' Stand-in for the Mensario SMS platform (its XML API over HTTPS, .../sem/api/api.do), which
' cannot be had here. Written only from what ClaseMensario (002 ClaseMensario.vb, 003
' ClaseMensario.vb) sends and parses: a POST of <api><task>…</task><license number user pass/>…
' answered with <result>OK</result>… or <result>KO</result><error>CODIGO</error>.
' Plain HTTP on 127.0.0.1; the programs reach it through the confi_vertical key
' "SMS SERVIDOR PLATAFORMA MENSARIO" = http://127.0.0.1:<puerto>/sem/api/api.do
'
'   mono Mensario.exe [puerto=8443] [licencia=L usuario=U clave=C] [saldo=100]
'
' Arguments not given are read from Mensario.txt beside the exe (lines clave=valor). The
' accepted messages are appended to mensajes.txt in the working folder (one per line, tab
' separated: id, received, licence, sender, country code, mobile, send date, text); each one
' lowers the balance, which starts at saldo.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Servidor

    Dim Ajustes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Dim Saldo As Integer
    Dim UltimoId As Integer
    Const Ruta As String = "/sem/api/api.do"
    Const Fichero As String = "mensajes.txt"

    Sub Main(ByVal args As String())
        Dim f As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mensario.txt")
        If File.Exists(f) Then LeerAjustes(File.ReadAllLines(f))
        LeerAjustes(args)
        For Each k In {"licencia", "usuario", "clave"}
            If Valor(k) = "" Then Console.Error.WriteLine("Falta " & k & "= (línea de órdenes o Mensario.txt)") : Environment.Exit(2)
        Next
        Saldo = CInt(If(Valor("saldo") = "", "100", Valor("saldo")))
        If File.Exists(Fichero) Then UltimoId = File.ReadAllLines(Fichero).Length

        Dim oyente As New HttpListener()
        oyente.Prefixes.Add("http://127.0.0.1:" & If(Valor("puerto") = "", "8443", Valor("puerto")) & "/")
        oyente.Start()
        Console.WriteLine("Mensario (sustituto) en " & oyente.Prefixes.First() & Ruta.Substring(1) & ", saldo " & Saldo)
        Do
            Dim ctx As HttpListenerContext = oyente.GetContext()
            Try
                Atender(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                Try : ctx.Response.Abort() : Catch : End Try
            End Try
        Loop
    End Sub

    Sub LeerAjustes(ByVal lineas As String())
        For Each l In lineas
            Dim p As Integer = l.IndexOf("="c)
            If p > 0 Then Ajustes(l.Substring(0, p).Trim()) = l.Substring(p + 1).Trim()
        Next
    End Sub

    Function Valor(ByVal k As String) As String
        Return If(Ajustes.ContainsKey(k), Ajustes(k), "")
    End Function

    Sub Atender(ByVal ctx As HttpListenerContext)
        Dim resp As HttpListenerResponse = ctx.Response
        If ctx.Request.Url.AbsolutePath <> Ruta Then resp.StatusCode = HttpStatusCode.NotFound : resp.Close() : Return
        If ctx.Request.HttpMethod <> "POST" Then resp.StatusCode = HttpStatusCode.MethodNotAllowed : resp.Close() : Return
        Dim cuerpo As String
        Using sr As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = sr.ReadToEnd()
        End Using
        Dim respuesta As String = Responder(cuerpo)
        Console.WriteLine(Now.ToString("HH:mm:ss") & " " & respuesta.Replace(vbLf, ""))
        Dim bytes As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<api>" & vbLf & respuesta & "</api>" & vbLf)
        resp.ContentType = "text/xml; charset=UTF-8"
        resp.ContentLength64 = bytes.Length
        resp.OutputStream.Write(bytes, 0, bytes.Length)
        resp.Close()
    End Sub

    Function KO(ByVal codigo As String) As String
        Return "<result>KO</result>" & vbLf & "<error>" & codigo & "</error>" & vbLf
    End Function

    Function Autenticada(ByVal lic As XElement) As Boolean
        Return lic IsNot Nothing AndAlso CStr(lic.Attribute("number")) = Valor("licencia") AndAlso
            CStr(lic.Attribute("user")) = Valor("usuario") AndAlso CStr(lic.Attribute("pass")) = Valor("clave")
    End Function

    ' The answer to one request (what goes inside <api>), from the request and the server's state.
    Function Responder(ByVal cuerpo As String) As String
        Dim api As XElement
        Try
            api = XDocument.Parse(cuerpo).Root
        Catch ex As Exception
            Return KO("KO-INV-XML")
        End Try
        If api.Name <> "api" OrElse api.Element("task") Is Nothing Then Return KO("KO-INV-XML")
        Dim tarea As String = api.Element("task").Value.Trim()

        If tarea = "LIC-QRY" Then
            Dim lics = If(api.Element("licenses") Is Nothing, Nothing, api.Element("licenses").Elements("license").ToList())
            If lics Is Nothing OrElse lics.Count = 0 Then Return KO("KO-INV-XML")
            If Not lics.All(AddressOf Autenticada) Then Return KO("KO-INV-AUTH")
            Dim sb As New StringBuilder("<result>OK</result>" & vbLf & "<licenses>" & vbLf)
            For Each l In lics
                sb.Append("<license number=""" & Valor("licencia") & """>" & vbLf & "<status>" & If(Saldo > 0, "ENABLED", "DISABLED") & "</status>" & vbLf &
                          "<quantity>" & Saldo & "</quantity>" & vbLf & "</license>" & vbLf)
            Next
            Return sb.Append("</licenses>" & vbLf).ToString()
        End If
        If {"SYNC", "SEND", "QUANT-QRY"}.Contains(tarea) = False Then Return KO("KO-INV-TASK")
        If api.Element("license") Is Nothing Then Return KO("KO-INV-XML")
        If Not Autenticada(api.Element("license")) Then Return KO("KO-INV-AUTH")
        If tarea = "QUANT-QRY" Then Return "<result>OK</result>" & vbLf & "<quantity>" & Saldo & "</quantity>" & vbLf

        Dim zona As TimeZoneInfo
        Try
            zona = TimeZoneInfo.FindSystemTimeZoneById(CStr(api.Element("timezone")))
        Catch ex As Exception
            Return KO("KO-INV-TZ")
        End Try
        Dim ahora As Date = TimeZoneInfo.ConvertTime(Date.Now, zona)
        If tarea = "SYNC" Then Return "<result>OK</result>" & vbLf & "<timestamp>" & ahora.ToString("yyyyMMddHHmmss") & "</timestamp>" & vbLf

        ' SEND: every msg and every recipient must be well formed before one is kept.
        Dim lineas As New List(Of String)
        If Not api.Elements("msg").Any() Then Return KO("KO-INV-SINT")
        For Each m In api.Elements("msg")
            Dim remitente As String = CStr(m.Element("sender")), texto As String = CStr(m.Element("text")), fecha As String = CStr(m.Element("date"))
            Dim f As Date
            If String.IsNullOrWhiteSpace(remitente) OrElse remitente.Length > 11 OrElse String.IsNullOrEmpty(texto) Then Return KO("KO-INV-SINT")
            If fecha <> "00000000000000" AndAlso Not Date.TryParseExact(fecha, "yyyyMMddHHmmss", Nothing, Globalization.DateTimeStyles.None, f) Then Return KO("KO-INV-SINT")
            If Not m.Elements("rcp").Any() Then Return KO("KO-INV-SINT")
            For Each r In m.Elements("rcp")
                Dim cod As String = CStr(r.Attribute("cod")), phn As String = CStr(r.Attribute("phn"))
                If Not SoloCifras(cod, 1, 4) OrElse Not SoloCifras(phn, 6, 15) Then Return KO("KO-INV-SINT")
                lineas.Add(String.Join(vbTab, {Valor("licencia"), remitente, cod, phn, fecha, Limpio(texto)}))
            Next
        Next
        ' A licence without enough balance for the messages is spent (expired).
        If lineas.Count > Saldo Then Return KO("KO-EXP-LIC")
        For Each l In lineas
            UltimoId += 1
            File.AppendAllText(Fichero, UltimoId & vbTab & ahora.ToString("yyyyMMddHHmmss") & vbTab & l & vbLf, New UTF8Encoding(False))
            Saldo -= 1
        Next
        Return "<result>OK</result>" & vbLf
    End Function

    Function SoloCifras(ByVal s As String, ByVal minimo As Integer, ByVal maximo As Integer) As Boolean
        Return s IsNot Nothing AndAlso s.Length >= minimo AndAlso s.Length <= maximo AndAlso s.All(AddressOf Char.IsDigit)
    End Function

    Function Limpio(ByVal s As String) As String
        Return s.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
    End Function

End Module
