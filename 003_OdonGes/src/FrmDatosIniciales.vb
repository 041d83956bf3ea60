' Collects the practice or holder's name, tax ID, email and address from a setup form, checks
' them, and stores them in the "DATOS EMPRESA" section of pConfiguracion. The click handler then
' sets SelecionOK so the caller can tell setup finished, and reports the data to a remote
' registration page. DatosRegistro builds the form-encoded payload. That payload is sent as a POST
' body, or, when no request stream can be opened, as the query string of a page opened in the
' browser. Most network failures are caught and ignored, so the success message still shows.
Imports System.IO
Imports BasOdonGes

Public Class FrmDatosIniciales
    ''' <summary>
    ''' Becomes True only after every check passes and the data has been saved, so the code that
    ''' showed the form can tell setup completed.
    ''' </summary>
    Public SelecionOK As Boolean = False

    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSiguiente.Click
        If TexEmpresa.Text.Trim = "" Then
            MsgBox("Hay que indicar el nombre de la consulta o del titular", MsgBoxStyle.Critical)
            TexEmpresa.Focus()
            Exit Sub
        End If
        ' The length test uses the untrimmed text, so "AB1" (3 characters) is rejected, while
        ' whitespace-only input is caught by the Trim test.
        If TexCIF.Text.Trim = "" Or TexCIF.Text.Length < 5 Then
            MsgBox("Hay que indicar el Número de Identificación Fiscal de la consulta o del titular", MsgBoxStyle.Critical)
            TexCIF.Focus()
            Exit Sub
        End If
        If TexCorreoE.Text.Trim = "" Or TexCorreoE.Text.Length < 5 Or InStr(TexCorreoE.Text, "@") = 0 Then
            MsgBox("Debe indicar su Correo Electronico", MsgBoxStyle.Critical)
            Exit Sub
        End If
        pConfiguracion.VerticalSet("EMPRESA", "DATOS EMPRESA") = TexEmpresa.Text
        ' The tax ID is stored upper-cased; the other fields are stored exactly as typed.
        pConfiguracion.VerticalSet("CIF", "DATOS EMPRESA") = TexCIF.Text.ToUpper
        pConfiguracion.VerticalSet("DIRECCION", "DATOS EMPRESA") = TexDireccion.Text
        pConfiguracion.VerticalSet("LOCALIDAD", "DATOS EMPRESA") = TexLocalidad.Text
        pConfiguracion.VerticalSet("CP", "DATOS EMPRESA") = TexCP.Text
        pConfiguracion.VerticalSet("TELEFONO", "DATOS EMPRESA") = TexTelefono.Text

        SelecionOK = True
        Dim Error1$ = ""
        'envio de datos de empresa
        Dim url As String = "http://www.registro.example/gestion/registro.aspx"
        Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        Dim datos As Stream
        req.Method = "POST"
        req.ContentType = "application/x-www-form-urlencoded"
        Dim byteArray() As Byte
        Try
            ' If the request stream can't be opened, datos stays Nothing and the browser route
            ' below is used instead.
            datos = req.GetRequestStream()
        Catch ex As Exception
            datos = Nothing
        End Try

        If Not datos Is Nothing Then
            Dim encoding As New System.Text.ASCIIEncoding
            Try
                ' Error1$ starts empty, so after this line it holds only the encoded registration
                ' payload.
                Error1$ &= DatosRegistro()
                byteArray = encoding.GetBytes(Error1$)
            Catch ex As Exception
            End Try
            Try
                'Write the bytes to the stream.
                datos.Write(byteArray, 0, byteArray.Length)
            Finally
                'close the stream.
                datos.Close()
            End Try
            Try
                Dim webResponse As System.Net.HttpWebResponse = req.GetResponse
                Dim codigo As String = webResponse.StatusCode
                Dim descripcion As String = webResponse.StatusDescription
                Dim reader As New System.IO.StreamReader(req.GetResponse.GetResponseStream())
                Dim x As String = reader.ReadToEnd()
                webResponse.Close()
            Catch ex As System.Net.WebException
            End Try
        Else
            Try
                Error1$ &= DatosRegistro()
                ' Sends the same payload as a query string by opening the page in the default
                ' browser.
                Process.Start("http://www.registro.example/RegistroAplicacion.aspx?" & Error1$)
            Catch ex As Exception
            End Try
        End If
        'fin de envio
        MsgBox("Ha configurado correctamente el programa.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each value is escaped with Uri.EscapeDataString, so "&amp;" or ";" inside a field becomes
    ''' %26 or %3B. This keeps the key=value pairs intact, along with the ";"-separated extras list
    ''' of address, locality, postcode and phone.
    ''' </summary>
    Private Function DatosRegistro() As String
        Return "aplicacion=odongeslite&nombre=" & Uri.EscapeDataString(TexEmpresa.Text) & "&telefono=" & Uri.EscapeDataString(TexTelefono.Text) & "&nif=" & Uri.EscapeDataString(TexCIF.Text) & "&correoe=" & Uri.EscapeDataString(TexCorreoE.Text) & "&extras=" & Uri.EscapeDataString(TexDireccion.Text) & ";" & Uri.EscapeDataString(TexLocalidad.Text) & ";" & Uri.EscapeDataString(TexCP.Text) & ";" & Uri.EscapeDataString(TexTelefono.Text)
    End Function
End Class
