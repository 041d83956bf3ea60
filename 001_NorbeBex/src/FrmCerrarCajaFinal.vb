''' <summary>
''' Closes a till by taking the cash handed to the supervisor, showing what stays in the till,
''' optionally printing a ticket and posting two bank entries. The caller sets TotalEfectivoCaja,
''' NumCaja and Operario before the form loads. Each edit of TexEntrega updates Entrega and Resto,
''' and the accept button is disabled while Resto is negative. On accept, the ticket text is built
''' into L and printed through PDarqueo's PrintPage handler, which draws L. The two bank entries are
''' then posted with opposite signs.
''' </summary>
Public Class FrmCerrarCajaFinal
    Public TotalEnCaja As Single
    Public TotalEfectivoCaja As Single
    Public NumCaja As String
    Dim Entrega As Single
    Dim Resto As Single
    Public Operario As String
    Dim L As String
    Private Sub FrmCerrarCajaFinal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TexEntrega.Text = ""
        ' The label is formatted before rounding, so it shows the passed value at two decimals
        ' while Resto is later computed from the rounded field.
        LabTotalEfectivoCaja.Text = Format(TotalEfectivoCaja, "c2")
        TotalEfectivoCaja = Math.Round(TotalEfectivoCaja, 2)
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        If (pConfiguracion.VerticalClave("ENTREGAS EFECTIVO AL SUPERVISOR IMPRIMIR", "0") = "1") Then
            Dim i As Integer
            ' Picks the installed printer whose name equals the configured ticket printer; if none
            ' matches, PDarqueo keeps its current printer.
            For i = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
                If Printing.PrinterSettings.InstalledPrinters(i).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                    PDarqueo.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters(i).ToString
                    Exit For
                End If
            Next
            ' Amounts are right-aligned in a 36-character line: padding = 36 − label length −
            ' amount length, e.g. a 24-character label and an 8-character amount get 4 spaces.
            Dim Longitud As Integer = 36
            Dim Line As String = New String("-"c, Longitud)
            L = "ENTREGA DE EFECTIVO SUPERVISOR" & vbNewLine
            L = L & Line & vbNewLine
            L = L & "FECHA-HORA: " & Now.ToString & vbNewLine
            L = L & "OPERARIO: " & Operario & vbNewLine
            L = L & Line & vbNewLine
            Dim Medio As String = "TOTAL EFECTIVO EN CAJA: "
            Dim Total As String = LabTotalEfectivoCaja.Text
            If Longitud - Medio.Length - Total.Length > 0 Then
                L = L & Medio & Space(Longitud - Medio.Length - Total.Length) & Total & vbNewLine
            Else
                L = L & Medio & " " & Total & vbNewLine
            End If
            Medio = "ENTREGA A SUPERVISOR: "
            ' Assigning the text raises TextChanged, which refreshes Resto and LabResto before
            ' LabResto is read for the ticket.
            If Not IsNumeric(TexEntrega.Text) Then
                TexEntrega.Text = LabTotalEfectivoCaja.Text
            End If
            Total = Format(CSng(TexEntrega.Text), "c2")
            L = L & Medio & Space(Longitud - Medio.Length - Total.Length) & Total & vbNewLine
            L = L & Line & vbNewLine
            Medio = "QUEDA FONDO DE CAJA: "
            Total = LabResto.Text
            L = L & Medio & Space(Longitud - Medio.Length - Total.Length) & Total & vbNewLine
            L = L & Line & vbNewLine
            L = L & "." & vbNewLine
            ' Print raises PrintPage, which draws L, so L must be complete by this point.
            PDarqueo.Print()
        End If

        Dim aux As Object
        aux = pConfiguracion.Horizontal("id_tpv")      'Identificador de la caja
        Dim TotalEnBanco As Single
        TotalEnBanco = SaldoBanco(aux, "Saldo Inicial " & pConfiguracion.NombreBanco(aux))
        ' The same rounded amount leaves this till's account as a negative entry and enters
        ' account 0 as a positive one. For example, a balance of 300 with Resto 50 posts −250 and
        ' +250.
        Call ModuleBas.AsientoBanco(aux, Now, "ENTRAGA A SUPERVISOR. CIERRE DE CAJA Nº:" & NumCaja, "", "", -Math.Round(TotalEnBanco - Resto, 2))
        Call ModuleBas.AsientoBanco(0, Now, "ENTRADA CIERRE DE CAJA Nº:" & NumCaja, "", "", Math.Round(TotalEnBanco - Resto, 2))
        Me.Close()
    End Sub

    Private Sub FrmCerrarCajaFinal_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.TexEntrega.Focus()
        Call UltimoObjetoEnfocado(TexEntrega)
        Call MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub TexEntrega_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexEntrega.KeyUp
        SoloNumero(e.KeyCode, TexEntrega, "-,", False, False)
        ' Enter accepts directly from the keyboard, but PerformClick does nothing while the button
        ' is disabled.
        If e.KeyCode = Keys.Enter Then
            BtnAceptar.PerformClick()
        End If
    End Sub


    Private Sub TexEntrega_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexEntrega.TextChanged
        Try
            ' CSng throws on empty or non-numeric text; that case counts as 0, so Resto becomes
            ' the whole cash total.
            Entrega = CSng(TexEntrega.Text)
        Catch ex As Exception
            Entrega = 0
        End Try
        Try
            Resto = TotalEfectivoCaja - Entrega
            ' A negative remainder means handing over more than the till holds; LabResto keeps its
            ' previous value.
            If Resto < 0 Then
                Beep()
                BtnAceptar.Enabled = False
            Else
                Resto = Math.Round(Resto, 2)
                LabResto.Text = Format(Resto, "n2")
                BtnAceptar.Enabled = True
            End If
        Catch ex As Exception
            BtnAceptar.Enabled = False
            LabResto.Text = ""
        End Try
    End Sub

    Private Sub PDarqueo_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDarqueo.PrintPage
        Dim LetraFicha As New Font("COURIER NEW", 12, FontStyle.Bold)
        ' Offsets come from configuration and default to 0; an X offset of 0 also switches to the
        ' smaller 9-point font.
        Dim Xdocumento As Integer = CInt(pConfiguracion.VerticalClave("X MM ARQUEO DE CAJA", "0"))
        Dim Ydocumento As Integer = CInt(pConfiguracion.VerticalClave("Y MM ARQUEO DE CAJA", "0"))
        If Xdocumento = 0 Then
            LetraFicha.Dispose()
            LetraFicha = New Font("COURIER NEW", 9, FontStyle.Bold)
        End If
        e.Graphics.DrawString(L, LetraFicha, Brushes.Black, Xdocumento, Ydocumento)
        LetraFicha.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Fills the entry with the whole cash total, which raises TextChanged and gives a
        ' remainder of 0.
        TexEntrega.Text = LabTotalEfectivoCaja.Text
    End Sub

    Private Sub BtnTeclado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTeclado.Click
        Dim FrmTec As New FrmTecladoNumerico
        FrmTec.Caja = TexEntrega
        FrmTec.MostrarComa = True
        ' ShowDialog blocks until the keypad form closes.
        FrmTec.ShowDialog()
    End Sub
End Class
