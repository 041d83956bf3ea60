' A bulk SMS form that copies the recipients from the grid passed in through DGVin and lets the
' user tick rows and send each one through ClaseMensario, immediately or at a chosen time. Load
' reads the platform credentials from the vertical configuration and builds the local grid. The
' send button confirms, then posts one message per qualifying row, colouring each row by its
' result. Resize and Shown keep the message column filling the free width, and clicking the
' balance label queries the remaining credit.
Imports System.Windows.Forms

Public Class FrmSMSmensarioEnvioMasivo
    ''' <summary>
    ''' Must be set before the form loads. Its rows are read by the column names nombreSMS,
    ''' mensajeSMS and movilSMS.
    ''' </summary>
    Public DGVin As DataGridView 'como se le pasan los destinatarios
    Private Ususario As String = ""
    Private Clave As String = ""
    Private Licencia As String = ""
    Private Remitente As String = ""
    Private CodigoPais As String = ""
    Private Enviando As Boolean = False

    Private Sub FrmEnvioSMSmasivo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.Idioma.EnvioMasivoSMS
        LabMsg.Text = My.Resources.Idioma.MarcarSMS
        LabPosponerEnvio.Text = My.Resources.Idioma.PosponerEnvioA
        CheEnvioInmediato.Text = My.Resources.Idioma.EnvioInmediato


        ' The fields start empty, so each value comes from configuration unless it was set
        ' earlier. The sender and country code fall back to defaults.
        If Ususario = "" Then Ususario = pConfiguracion.VerticalClave("SMS USUARIO PLATAFORMA MENSARIO", "")
        If Clave = "" Then Clave = pConfiguracion.VerticalClave("SMS CLAVE PLATAFORMA MENSARIO", "")
        If Licencia = "" Then Licencia = pConfiguracion.VerticalClave("SMS LICENCIA PLATAFORMA MENSARIO", "")
        If Remitente = "" Then Remitente = pConfiguracion.VerticalClave("SMS REMITENTE PLATAFORMA MENSARIO", "CLINICA")
        If CodigoPais = "" Then CodigoPais = pConfiguracion.VerticalClave("SMS CODIGO PAIS PLATAFORMA MENSARIO", "34")

        DGV.Columns.Add("nombreSMS", "Nombre")
        DGV.Columns("nombreSMS").Width = 300
        DGV.Columns.Add("movilSMS", "Movil")
        DGV.Columns.Add("mensajeSMS", "Mensaje")
        Dim m As New DataGridViewCheckBoxColumn
        m.Name = "CheEnviar"
        m.HeaderText = "SMS?"
        m.Width = 60
        DGV.Columns.Add(m)

        Dim r As DataGridViewRow
        Dim i = 0
        ' Rows whose name is empty are skipped. Here the & turns Nothing into "". i is the index
        ' of the row just added, which keeps the copied cells aligned with the new grid row.
        For Each r In DGVin.Rows
            If "" & r.Cells("nombreSMS").Value <> "" Then
                DGV.Rows.Add()
                DGV.Rows(i).Cells("nombreSMS").Value = r.Cells("nombreSMS").Value
                DGV.Rows(i).Cells("mensajeSMS").Value = r.Cells("mensajeSMS").Value
                DGV.Rows(i).Cells("movilSMS").Value = r.Cells("movilSMS").Value
                i = i + 1
            End If
        Next

        ' Only user, key and licence are required, because the sender and country code always have
        ' defaults. Without them the form stays open read-only, with the send and cancel buttons
        ' and the balance label hidden.
        If Ususario = "" Or Clave = "" Or Licencia = "" Then
            LabMsg.Text = "No se han definido los parámetros de la plataforma SMS " & _
                          "configuración vertical"
            LabMsg.ForeColor = Color.Pink
            BtnEnviar.Visible = False
            BtnCancelar.Visible = False
            LabSaldoSMS.Visible = False
        End If
    End Sub

    Private Sub BtnMarcarDesmarcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMarcarDesmarcar.Click
        If DGV.Rows.Count = 0 Then Exit Sub
        ' The state is held in the button caption itself, so the caption must read exactly
        ' "Marcar" for the mark branch to run.
        If BtnMarcarDesmarcar.Text = "Marcar" Then
            Dim r As DataGridViewRow
            For Each r In DGV.Rows
                r.Cells("CheEnviar").Value = True
                r.Cells("CheEnviar").Style.BackColor = Color.White
            Next
            BtnMarcarDesmarcar.Text = "Desmarcar"
        Else
            Dim r As DataGridViewRow
            For Each r In DGV.Rows
                r.Cells("CheEnviar").Value = False
                r.Cells("CheEnviar").Style.BackColor = Color.White
            Next
            BtnMarcarDesmarcar.Text = "Marcar"
        End If
    End Sub

    ''' <summary>
    ''' The confirmation text describes either an immediate send or the delay until the picked time.
    ''' </summary>
    Private Sub BtnEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviar.Click
        Dim n As Integer
        Dim nOK As Integer

        Dim dFechaHoraSMS As Date
        Dim dFechaHora As Date
        Dim sFechaHora As String = "00000000000000"
        Dim Cuestion As String
        Dim diamin As Long
        Dim horamin As Short
        Dim minmin As Short
        Dim canmin As Long

        ' Only a picker value later than now, with immediate send unticked, schedules the send.
        ' Otherwise the all-zero string stays and is passed as the send time.
        If Not CheEnvioInmediato.Checked AndAlso DateTimePicker1.Value > Now Then
            dFechaHoraSMS = DateTimePicker1.Value
            ' The string sent is one hour later than the picked time, while the countdown in the
            ' question uses the picked time itself. For example, a pick of 10:30 gives a time part
            ' of 113000.
            dFechaHora = DateAdd(DateInterval.Hour, 1, dFechaHoraSMS)
            sFechaHora = Format(dFechaHora, "yyyyMMddHHmm00")
        End If


        Cuestion = ""
        ' Checks whether the block above left the initial string unchanged.
        If sFechaHora = "00000000000000" Then
            Cuestion = "¿Enviar SMS(s) ahora?"
        Else
            diamin = 0
            horamin = 0
            ' DateDiff returns a Long, which canmin holds whole. For example, 1500 minutes gives "
            ' 1 dia(s) 1 hora(s)".
            canmin = DateDiff(DateInterval.Minute, Now, dFechaHoraSMS)
            diamin = canmin \ 1440
            If diamin > 0 Then
                Cuestion = " " & diamin.ToString & " dia(s)"
                canmin = canmin - (diamin * 1440)
            End If
            horamin = canmin \ 60
            If horamin > 0 Then
                Cuestion = Cuestion & " " & horamin.ToString & " hora(s)"
                canmin = canmin - (horamin * 60)
            End If
            If canmin > 0 Then
                Cuestion = Cuestion & " " & canmin.ToString & " minuto(s)"
            End If
            Cuestion = "¿Enviar SMS(s) en " & Cuestion & "?"
        End If

        Me.Cursor = Cursors.Default
        If MsgBox(Cuestion, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.Default

        n = 0
        Me.Cursor = Cursors.WaitCursor
        Enviando = True
        Dim pMensario As New ClaseMensario(Ususario, Clave, Licencia, Remitente)
        Dim r As DataGridViewRow
        For Each r In DGV.Rows

            ' A row is sent only if it is ticked, has a non-empty message and has a mobile value
            ' of exactly nine characters. Prefixes are added through CodigoPais, not stored in the
            ' cell.
            If r.Cells("CheEnviar").Value = True AndAlso
                "" & r.Cells("mensajeSMS").Value <> "" AndAlso
                Not IsDBNull(r.Cells("movilSMS").Value) AndAlso
                r.Cells("movilSMS").Value IsNot Nothing AndAlso
                r.Cells("movilSMS").Value.ToString().Length = 9 Then

                If Ususario = "" Or Clave = "" Or Licencia = "" Then
                    LabMsg.Text = "No se han definido los parámetros de la plataforma SMS configuración vertical"
                    Exit Sub
                End If
                BtnEnviar.Enabled = False
                PicWait.Visible = True
                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor

                ' The raw HTTP answer goes into the Tag whatever the outcome. nOK counts
                ' successes, while n below counts every attempt.
                If pMensario.EnviarSMS(CodigoPais, r.Cells("movilSMS").Value, r.Cells("mensajeSMS").Value, sFechaHora) Then
                    TexRespuesta.Tag = pMensario.RespuestaHTTP
                    TexRespuesta.Text = "ENVIO OK"
                    nOK += 1
                    r.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    TexRespuesta.Tag = pMensario.RespuestaHTTP
                    TexRespuesta.Text = "NO ENVIO"
                    r.DefaultCellStyle.BackColor = Color.Pink
                End If
                ' Each attempt blocks the UI thread for a further second. The DoEvents calls let
                ' the status label and row colours repaint between sends.
                System.Threading.Thread.Sleep(1000)
                TexRespuesta.Text = ""
                n += 1
                LabMsg.Text = "Enviando..." & n
                Application.DoEvents()
                Application.DoEvents()
            End If
        Next
        ' The balance is asked for once, after the loop, using the same client object.
        LabSaldoSMS.Text = My.Resources.Idioma.SaldoSMS & " " & pMensario.Saldo
        PicWait.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default
        Enviando = False
        ' n is zero only when no row met the conditions, so that case reports that no recipient
        ' was selected instead of a count.
        If n > 0 Then
            MsgBox(My.Resources.Idioma.MensajesEnviados & " :" & nOK, MsgBoxStyle.Information)
        Else
            MsgBox(My.Resources.Idioma.NoSeleccionDestinatario, MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FrmEnvioSMSmasivo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        CalcularAnchos()
    End Sub

    Private Sub CalcularAnchos() ' calcular ancho de columnas
        Try
            ' Resize can fire before Load has added the columns. The name lookup then returns
            ' Nothing and the method leaves.
            If IsNothing(DGV.Columns("nombreSMS")) Then Exit Sub
            ' The message column takes what is left. For example, a grid 1000 wide with 40 for row
            ' headers, 300 for the name, 100 for the mobile and 60 for the tick box gives
            ' 1000-40-300-100-60-22 = 478.
            DGV.Columns("mensajeSMS").Width = DGV.Width - DGV.RowHeadersWidth - DGV.Columns("nombreSMS").Width - DGV.Columns("movilSMS").Width - DGV.Columns("CheEnviar").Width - 22
        Catch ex As Exception
            'hay veces se produce el error parece ser al realizar cambios en la columna de mensaje o no existe esa columna
        End Try
    End Sub

    Private Sub FrmEnvioSMSmasivo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CalcularAnchos()
    End Sub

    Private Sub CheEnvioInmediato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheEnvioInmediato.CheckedChanged
        ' The picker is only read when immediate send is off, so it is disabled to match.
        If CheEnvioInmediato.Checked Then
            DateTimePicker1.Enabled = False
        Else
            DateTimePicker1.Enabled = True
        End If
    End Sub


    Private Sub LabSaldoSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabSaldoSMS.Click
        PicWait.Visible = True
        Application.DoEvents()
        Dim pMensario As New ClaseMensario(Ususario, Clave, Licencia, Remitente)
        Dim TextoSaldo As String = pMensario.Saldo
        ' With a reply of "120" the label shows ": 120". Any non-numeric reply becomes -1, so the
        ' raw HTTP response is shown instead.
        Dim Saldo As Integer = If(IsNumeric(TextoSaldo), CInt(TextoSaldo), -1) 'a failed query answers with its error text
        If Saldo < 0 Then
            MsgBox(pMensario.RespuestaHTTP)
        Else
            LabSaldoSMS.Text = My.Resources.Idioma.SaldoSMS & " : " & Saldo.ToString
        End If

        PicWait.Visible = False
    End Sub

End Class
