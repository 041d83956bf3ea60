' Collects the company or holder details on first setup and checks the name, tax ID and email. It
' strips punctuation from the tax ID and writes the values into the configuration sections,
' including the header lines for the DINA4 invoice. It resets the payment-method strings of every
' operator in the database, then posts the data form-encoded to a registration service. If that
' post throws, it opens the browser with the same data in the query string. SelecionOK tells the
' caller whether the data were saved.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text

Public Class FrmDatosIniciales

    ''' <summary>
    ''' Becomes True only after validation, configuration writes and both database updates succeed,
    ''' so it stays False if the user closes the form or an update throws.
    ''' </summary>
    Public SelecionOK As Boolean = False

    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSiguiente.Click

        ' Checks run in the order name, tax ID, email. The first failure shows a message, focuses
        ' that box and leaves before anything is stored. A name such as "ab" is rejected for being
        ' shorter than 3.
        If TexEmpresa.Text.Trim = "" Or TexEmpresa.Text.Length() < 3 Then
            MsgBox("Hay que indicar el nombre de la empresa o del titular", MsgBoxStyle.Critical)
            TexEmpresa.Focus()
            Exit Sub
        End If

        If TexCIF.Text.Trim = "" Or TexCIF.Text.Length() < 5 Then
            MsgBox("Hay que indicar el Número de Identificación Fiscal de la empresa o del titular", MsgBoxStyle.Critical)
            TexCIF.Focus()
            Exit Sub
        End If

        If TexCorreoE.Text.Trim = "" Or TexCorreoE.Text.Length() < 5 Then
            MsgBox("Hay que indicar el correo electrónico", MsgBoxStyle.Critical)
            TexCorreoE.Focus()
            Exit Sub
        End If

        ' Only requires an "@" and a "." anywhere in the text, so "a.b@c" passes.
        If InStr(TexCorreoE.Text, "@") = 0 Or InStr(TexCorreoE.Text, ".") = 0 Then
            MsgBox("Hay que indicar el correo electrónico", MsgBoxStyle.Critical)
            TexCorreoE.Focus()
            Exit Sub
        End If

        ' quitar caracteres raros al CIF
        TexCIF.Text = TexCIF.Text.Replace(" ", "")
        ' Removes separators and symbols, so "B-12.345 678" becomes "B12345678", which is then
        ' stored uppercased under the CIF key.
        TexCIF.Text = TexCIF.Text.Replace("-", "")
        TexCIF.Text = TexCIF.Text.Replace("/", "")
        TexCIF.Text = TexCIF.Text.Replace("-", "")
        TexCIF.Text = TexCIF.Text.Replace("!", "")
        TexCIF.Text = TexCIF.Text.Replace("""", "")
        TexCIF.Text = TexCIF.Text.Replace("'", "")
        TexCIF.Text = TexCIF.Text.Replace("·", "")
        TexCIF.Text = TexCIF.Text.Replace("$", "")
        TexCIF.Text = TexCIF.Text.Replace("%", "")
        TexCIF.Text = TexCIF.Text.Replace("&", "")
        TexCIF.Text = TexCIF.Text.Replace("(", "")
        TexCIF.Text = TexCIF.Text.Replace(")", "")
        TexCIF.Text = TexCIF.Text.Replace("=", "")
        TexCIF.Text = TexCIF.Text.Replace("?", "")
        TexCIF.Text = TexCIF.Text.Replace("¿", "")
        TexCIF.Text = TexCIF.Text.Replace("¡", "")
        TexCIF.Text = TexCIF.Text.Replace("*", "")
        TexCIF.Text = TexCIF.Text.Replace("+", "")
        TexCIF.Text = TexCIF.Text.Replace(";", "")
        TexCIF.Text = TexCIF.Text.Replace(".", "")
        TexCIF.Text = TexCIF.Text.Replace("_", "")

        pConfiguracion.VerticalSet("EMPRESA", "DATOS EMPRESA") = TexEmpresa.Text
        pConfiguracion.VerticalSet("CIF", "DATOS EMPRESA") = TexCIF.Text.ToUpper

        pConfiguracion.VerticalSet("DIRECCION", "DATOS EMPRESA") = TexDireccion.Text
        pConfiguracion.VerticalSet("LOCALIDAD", "DATOS EMPRESA") = TexLocalidad.Text
        pConfiguracion.VerticalSet("CPOSTAL", "DATOS EMPRESA") = TexCP.Text
        pConfiguracion.VerticalSet("TELEFONO", "DATOS EMPRESA") = TexTelefono.Text

        ' ORDEN1 to ORDEN5 hold the invoice header lines in print order. ORDEN4 joins postcode and
        ' town with a space, for example "28001 Madrid".
        pConfiguracion.VerticalSet("ORDEN1", "DATOS EMPRESA FACTURA DINA4") = TexEmpresa.Text
        pConfiguracion.VerticalSet("ORDEN2", "DATOS EMPRESA FACTURA DINA4") = "CIF: " & TexCIF.Text
        pConfiguracion.VerticalSet("ORDEN3", "DATOS EMPRESA FACTURA DINA4") = TexDireccion.Text
        pConfiguracion.VerticalSet("ORDEN4", "DATOS EMPRESA FACTURA DINA4") = TexCP.Text & " " & TexLocalidad.Text
        pConfiguracion.VerticalSet("ORDEN5", "DATOS EMPRESA FACTURA DINA4") = TexTelefono.Text

        ' The connection is opened before the Try, and the Finally closes it even when an UPDATE
        ' fails.
        Dim Conex As OleDbConnection = New OleDbConnection() : Conex.ConnectionString = pCadenaConexion : Conex.Open()
        Try
        ' Has no WHERE clause, so every row in operarios receives the same string. Each token is a
        ' method code followed by a digit.
        Dim sql As String = "UPDATE operarios SET cobros='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 VALE.0 ACUE.0 ANUL.0'"
        Dim cmd As OleDbCommand = New OleDbCommand(sql, Conex) : cmd.ExecuteNonQuery()
        sql = "UPDATE operarios SET pagos='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 ANUL.0'"
        cmd = New OleDbCommand(sql, Conex) : cmd.ExecuteNonQuery()
        Finally
            Conex.Close()
        End Try

        SelecionOK = True

        ' DoEvents repaints the form so the waiting label appears before the blocking web request.
        ' Disabling the button stops a second submit.
        LabUnMomento.Visible = True
        System.Windows.Forms.Application.DoEvents()
        BtnSiguiente.Enabled = False
        Timer1.Start()

        Dim Parametros As String = ""

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.registro.example/gestion/registro.aspx")

            request.Method = "POST"

            request.ContentType = "application/x-www-form-urlencoded"

            Dim encoding As New ASCIIEncoding()

            ' Each value is escaped with Uri.EscapeDataString, so the body is pure ASCII. The
            ' extras field joins address, town, postcode and phone with semicolons.
            Parametros = "aplicacion=norbebex&nombre=" & Uri.EscapeDataString(TexEmpresa.Text) & "&telefono=" & Uri.EscapeDataString(TexTelefono.Text) & "&nif=" & _
            Uri.EscapeDataString(TexCIF.Text) & "&correoe=" & Uri.EscapeDataString(TexCorreoE.Text) & "&extras=" & Uri.EscapeDataString(TexDireccion.Text) & ";" & Uri.EscapeDataString(TexLocalidad.Text) & ";" & _
            Uri.EscapeDataString(TexCP.Text) & ";" & Uri.EscapeDataString(TexTelefono.Text)
            Dim byteArray As Byte() = encoding.GetBytes(Parametros)

            Dim dataStream As Stream = request.GetRequestStream()

            dataStream.Write(byteArray, 0, byteArray.Length)

            dataStream.Close()

            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

            Dim status As String = CInt(response.StatusCode)

            Dim statusd As String = response.StatusDescription

            dataStream = request.GetResponse().GetResponseStream()

            Dim reader As New StreamReader(dataStream)

            Dim responseFromServer As String = reader.ReadToEnd()

            response.Close()

        Catch ex As Exception
            ' On any exception from the request, the same escaped parameters are passed as a query
            ' string to the registration page, which opens through the shell's default handler.
            System.Diagnostics.Process.Start("http://www.registro.example/RegistroAplicacion.aspx?" & Parametros)
        End Try

        ' The form closes whether the registration post succeeded or fell back to the browser.
        LabUnMomento.Visible = False
        Timer1.Stop()
        Me.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick advances the progress bar by one step while registration is pending.
        Me.ProgressBar1.Value += 1
    End Sub

    Private Sub FrmDatosIniciales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
