' Finishes a collection or payment from this form once the user accepts. It checks that a bank is
' chosen, applies the rule for the current Forma (cash, refund voucher, on account, cancel),
' records a movement on ElDocumento and, for a cash TPV, posts a bank entry before closing with
' SeleccionOK set. Refund vouchers are created or drawn down in VALES_DEVOLUCIONES, and
' GenerarStringImpresion appends a ticket to sTicketDevolucion and prints it through PDvale. Form
' fields such as Forma, Id_banco, Id_TPV and SeleccionOK are set by other handlers and must be in
' place before accepting. When the station is not a TPV, acceptance waits on PanTPVs until a TPV
' is picked.
Imports System.Data.OleDb
Imports System.Drawing.Printing


Partial Public Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

    Private Sub ComAceptarOperaciono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComAceptarOperacion.Click
        Dim ImporteDelAsiento As Single
        Dim ImporteADistribuir As Single
        Dim ContabilizarBanco As Boolean
        ' Holds the id of a voucher drawn down on this accept, so the draw-down can be undone if
        ' no TPV is chosen later.
        Dim ValeConsumido As String = ""
        Dim ImporteConsumidoVale As Single


        ModuleBas.MVcursor(Me, Cursors.WaitCursor)

        ' Tag holds the numeric amount and Text the formatted one; a zero or empty amount is taken
        ' to mean the full pending amount.
        If Val(TexEntregado.Tag) = 0 Then
            TexEntregado.Tag = LabImportePendiente.Tag
            TexEntregado.Text = Format(TexEntregado.Tag, "N2")
        End If

        ' Id_banco -1 means no bank was chosen; the method stops here before any database write.
        If Id_banco = -1 Then
            ModuleBas.MVcursor(Me, Cursors.Default)
            MsgBox("Hay que indicar el banco.", MsgBoxStyle.Critical, "Atención")
            Exit Sub
        Else
            TexEntregado.ReadOnly = False
            TexEntregado.BackColor = Color.White
            BtnTeclado.Visible = True
            BtnFlechaDn.Visible = True
            ' Starts true; only the cash-for-expense path where the user answers No turns it off,
            ' which changes the last argument passed to NuevoMovimiento from 0 to -1.
            ContabilizarBanco = True

            Select Case Forma
                Case "EFEC"
                    ' Only documents of short type "C" or "G" ask about taking cash from the till;
                    ' these are also the types that get a negative bank entry further down.
                    If ElDocumento.TipoDocCorto = "C" Or ElDocumento.TipoDocCorto = "G" Then

                        If MsgBox("Sacar efectivo de la caja para pagar el GASTO?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            Dim SaldoDeBanco As Single
                            Dim ImporteEnEstaCajaEfectivo As Single

                            ' Available cash is the bank balance plus the sum of still-open
                            ' (Id_Cierre = 0) cash movements on this bank, e.g. balance 100 and
                            ' open cash -30 give 70, so paying 80 triggers the warning.
                            SaldoDeBanco = ModuleBas.SaldoBanco(Id_banco, "")
                            'ahora hay que contar en la caja y restarselo al saldo del banco
                            'tambien hay que restar el saldo que haya en la caja EFECTIVO de esta propia caja
                            Dim cn As New OleDbConnection(pCadenaConexion)
                            cn.Open()
                            Dim sSql As String = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 " & _
                                    " AND id_banco=" & Id_banco & " AND forma='EFEC';"
                            Dim cm As OleDbCommand = New OleDbCommand(sSql, cn)
                            Dim dr As OleDbDataReader = cm.ExecuteReader
                            dr.Read()
                            ImporteEnEstaCajaEfectivo = 0
                            ' Sum returns NULL when no open cash movements exist, so the open
                            ' amount stays 0 in that case.
                            If Not IsDBNull(dr("total")) Then ImporteEnEstaCajaEfectivo = Math.Round(dr("total"), 2)
                            dr.Close()
                            cn.Close()


                            'la caja no tiene suficiente efectivo para sacar
                            If TexEntregado.Tag > (SaldoDeBanco + ImporteEnEstaCajaEfectivo) Then
                                ModuleBas.MVcursor(Me, Cursors.Default)
                                ' The shortfall is only a warning; answering Yes carries on with
                                ' the payment.
                                If MsgBox("No hay saldo efectivo suficiente en caja: " & SaldoDeBanco + ImporteEnEstaCajaEfectivo & "." & vbCrLf & "¿Aún así desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Atención") = MsgBoxResult.No Then
                                    Exit Sub
                                End If

                            End If
                        Else
                            ' The movement is still recorded, but flagged so it is not posted to
                            ' the bank.
                            ContabilizarBanco = False
                        End If
                    End If
                Case "VALE"
                    Dim IdValeDevolucion As String = ""

                    ' A negative pending amount means money is owed back, so a new refund voucher
                    ' is issued instead; InsertarValeDevolucionEnBD fills TexVale only on success,
                    ' so an empty TexVale means the insert failed and the accept is abandoned.
                    If LabImportePendiente.Tag < 0 Then
                        TexVale.Text = ""
                        InsertarValeDevolucionEnBD(TexEntregado.Tag, ElDocumento.CodigoDeLaCuenta, TexNotas.Text)
                        If TexVale.Text = "" Then
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            Exit Sub
                        End If
                    Else
                        ' The voucher number is accepted with or without the "VD" prefix, e.g.
                        ' "VD0045" and "45" both give Val 45; Str adds a leading space, which the
                        ' SQL tolerates.
                        If Mid(TexVale.Text, 1, 2) = "VD" Then
                            IdValeDevolucion = Str(Val(Mid(TexVale.Text, 3)))
                        Else
                            IdValeDevolucion = Str(Val(TexVale.Text))
                        End If

                        ' Val returns 0 for empty or non-numeric input, so this also catches an
                        ' unreadable voucher number.
                        If Val(IdValeDevolucion) = 0 Then
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            MsgBox("Hay que especificar el numero de vale")
                            TexVale.Focus()
                            Exit Sub
                        End If
                        'comprobar si hay saldo suficiente
                        Dim cn As New OleDbConnection(pCadenaConexion)
                        Dim comando As New OleDbCommand
                        Dim dr As OleDbDataReader

                        comando.Connection = cn
                        comando.CommandText = "SELECT * FROM VALES_DEVOLUCIONES WHERE Id_vale=" & IdValeDevolucion
                        cn.Open()
                        dr = comando.ExecuteReader
                        If Not dr.HasRows Then
                            dr.Close()
                            cn.Close()
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            MsgBox("No existe el Vale Devolución nº " & IdValeDevolucion)
                            Exit Sub
                        End If
                        dr.Read()
                        ' Age in days is compared with the configured expiry (default 60); an
                        ' expired voucher can still be accepted if the user answers Yes.
                        If DateDiff(DateInterval.Day, CDate(dr("fecha")), Now) > pConfiguracion.VerticalClave("DIAS CADUCIDAD VALE DEVOLUCION", "60") Then
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            If MsgBox("¡Vale Devolución caducado!" & vbCrLf & "¿Admitir el vale?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                                dr.Close()
                                cn.Close()
                                Exit Sub
                            End If
                        End If
                        ' A voucher whose used amount has reached its face value is rejected
                        ' outright.
                        If dr("consumido") >= dr("importe") Then
                            dr.Close()
                            cn.Close()
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            MsgBox("Este Vale Devolución figura como consumido.")
                            Exit Sub
                        End If
                        ' The amount is capped at the voucher's remaining balance and processing
                        ' continues with it, e.g. face value 50, used 30, entered 25 becomes 20.
                        If TexEntregado.Tag > dr("importe") - dr("consumido") Then
                            ModuleBas.MVcursor(Me, Cursors.Default)
                            MsgBox("El Vale Devolución tiene un saldo máximo de " & dr("importe") - dr("consumido") & " que es menor que el Importe a extraer de vale.")
                            TexEntregado.Tag = dr("importe") - dr("consumido")
                            TexEntregado.Text = Format(TexEntregado.Tag, "n2")
                        End If
                        'hay que actualizar el registro
                        dr.Close()
                        ' Rounded to two decimals and the comma swapped for a dot, because
                        ' Single.ToString follows the current culture while the SQL literal needs
                        ' a dot, e.g. 12,5 becomes "12.5".
                        Dim Consumido As Single = CSng(TexEntregado.Tag)
                        Consumido = Math.Round(Consumido, 2)
                        comando.CommandText = "UPDATE VALES_DEVOLUCIONES SET consumido=consumido+" & Consumido.ToString.Replace(",", ".") & " WHERE Id_vale=" & IdValeDevolucion
                        comando.ExecuteNonQuery()
                        ' Remembered so the block before the "no TPV" message can subtract this
                        ' same amount back.
                        ValeConsumido = IdValeDevolucion
                        ImporteConsumidoVale = Consumido
                        cn.Close()
                        'para imprimir
                        comando.CommandText = "SELECT * FROM VALES_DEVOLUCIONES WHERE Id_vale=" & IdValeDevolucion
                        cn.Open()
                        dr = comando.ExecuteReader
                        dr.Read()
                        ' A voucher left with nothing only beeps; a ticket is printed only when
                        ' some balance remains.
                        If dr("importe") - dr("consumido") <= 0 Then
                            Beep()
                        Else
                            Dim Sobrante As Single
                            Sobrante = Math.Round(dr("importe") - dr("consumido"), 2)
                            'Generar el string de impresión
                            GenerarStringImpresion(dr("Id_vale"), dr("fecha"), dr("nombre"), Sobrante)
                        End If
                        dr.Close()
                        cn.Close()
                    End If
                ' On-account payments only show a notice here; the recording steps after the
                ' Select still run.
                Case "ACUE" 'A cuenta
                    MsgBox("las entregas a cuenta ya no se hacen aqui")
                Case "ANUL"
                    ' When cancelling, the amount cannot exceed what is pending.
                    If TexEntregado.Tag > LabImportePendiente.Tag Then
                        TexEntregado.Tag = LabImportePendiente.Tag
                        TexEntregado.Text = LabImportePendiente.Text
                    End If
            End Select

            ImporteSuministrado = TexEntregado.Tag()
            Dim Pendiente As Single = ElDocumento.ImportePendiente
            If ImporteSuministrado = "" Then ImporteSuministrado = Pendiente
            ' Only the smaller of supplied and pending is distributed, e.g. pending 30 and
            ' supplied 50 distribute 30.
            If Pendiente > ImporteSuministrado Then
                ImporteADistribuir = ImporteSuministrado
            Else
                ImporteADistribuir = Pendiente
            End If

            ' On a non-TPV station, Id_TPV is reset to -1 and the TPV buttons are shown. DoEvents
            ' keeps the form responsive while waiting for PanTPVs to be hidden, so a value still
            ' at -1 afterwards means no TPV was picked.
            If pConfiguracion.EsTPV = False Then
                Id_TPV = -1
                BotonesBancosTPVs("")
                While PanTPVs.Visible = True
                    Application.DoEvents()
                End While

                'el TPV puede venir generado de la clase DOCUMENTO
                If Id_TPV = -1 Then
                    ' Only a drawn-down existing voucher is rolled back here; OleDb binds the ?
                    ' placeholders by position, so the parameters must be added in this order.
                    If ValeConsumido <> "" Then
                        Dim cnVale As New OleDbConnection(pCadenaConexion)
                        Dim cmVale As New OleDbCommand("UPDATE VALES_DEVOLUCIONES SET consumido=consumido-? WHERE Id_vale=?", cnVale)
                        cmVale.Parameters.AddWithValue("@consumido", ImporteConsumidoVale)
                        cmVale.Parameters.AddWithValue("@Id_vale", CInt(Val(ValeConsumido)))
                        cnVale.Open()
                        cmVale.ExecuteNonQuery()
                        cnVale.Close()
                    End If
                    ModuleBas.MVcursor(Me, Cursors.Default)
                    MsgBox("No ha seleccionado ningún TPV. La operación no se puede terminar", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                ' Both calls add the operator and PC name to the notes and stamp the current time;
                ' they differ only in the last argument, 0 when the bank is posted and -1 when it
                ' is not.
                If ContabilizarBanco Then
                    ElDocumento.NuevoMovimiento(ImporteADistribuir, Forma, Trim(TexNotas.Text & " " & pConfiguracion.NombreDelOperario & "." & pConfiguracion.NombreDelPC), Now.ToString, Id_banco, Id_TPV, 0)
                Else
                    ElDocumento.NuevoMovimiento(ImporteADistribuir, Forma, Trim(TexNotas.Text & " " & pConfiguracion.NombreDelOperario & "." & pConfiguracion.NombreDelPC), Now.ToString, Id_banco, Id_TPV, -1)
                End If
                'contabilizar venta
                Select Case Id_TPV
                    ' Only TPV 0 (cash) posts a bank entry, positive for "F" documents and
                    ' negative for "C" and "G". Amounts are rounded, e.g. 25.456 becomes 25.46 or
                    ' -25.46. Other document types leave ImporteDelAsiento at 0.
                    Case 0 'efectivo
                        Select Case ElDocumento.TipoDocCorto
                            Case "F"
                                ImporteDelAsiento = Math.Round(ImporteADistribuir, 2)
                            Case "C", "G"
                                ImporteDelAsiento = -1 * Math.Round(ImporteADistribuir, 2)
                        End Select
                        ModuleBas.AsientoBanco(Id_banco, Now, EstaCuenta.Nombre & " " & Forma & " " & ElDocumento.NombreExtra, "", ElDocumento.NumDoc, ImporteDelAsiento)
                End Select

            Else
                ' On a TPV station the TPV id comes from the "id_tpv" setting and the date from
                ' LabFecha.Tag, and the notes get no operator or PC suffix.
                If ContabilizarBanco Then
                    ElDocumento.NuevoMovimiento(ImporteADistribuir, Forma, TexNotas.Text, LabFecha.Tag, Id_banco, CInt(pConfiguracion.Horizontal("id_tpv")), 0)
                Else
                    ElDocumento.NuevoMovimiento(ImporteADistribuir, Forma, TexNotas.Text, LabFecha.Tag, Id_banco, CInt(pConfiguracion.Horizontal("id_tpv")), -1)
                End If
            End If

            ' SeleccionOK tells whoever opened the form that the operation completed; ComCancelar
            ' sets it False.
            SeleccionOK = True
            ModuleBas.MVcursor(Me, Cursors.Default)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Inserts a voucher for the absolute rounded amount, e.g. a pending -15.2 gives a voucher of
    ''' 15.2, with the name bound as a parameter and the date as Now.ToString. On an insert error it
    ''' shows the message and returns leaving TexVale empty, which the caller checks. Otherwise it
    ''' takes the row with the highest Id_vale as the new voucher, puts its number in TexVale and
    ''' prints its ticket.
    ''' </summary>
    Private Sub InsertarValeDevolucionEnBD(ByVal importe As Single, ByVal Id_cuenta As Long, ByVal Nombre As String)
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim comando As New OleDbCommand

        comando.Connection = cn
        importe = Math.Round(importe, 2)
        importe = Math.Abs(importe)
        comando.CommandText = "INSERT INTO VALES_DEVOLUCIONES (Id_Cuenta,Nombre,Importe,Fecha) VALUES (" & Id_cuenta & ",?," & importe.ToString.Replace(",", ".") & ",'" & Now.ToString & "') "
        comando.Parameters.AddWithValue("Nombre", If(Nombre, ""))
        cn.Open()
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        'tengo que sacar el id del vale para indicarlo en el movimiento y en el recibo
        cn.Close()
        ' The command object is reused, so the Nombre parameter is cleared before the SELECT.
        comando.Parameters.Clear()
        comando.CommandText = "SELECT TOP 1 * FROM VALES_DEVOLUCIONES ORDER BY Id_vale DESC;"
        cn.Open()
        Dim dr As OleDbDataReader = comando.ExecuteReader
        dr.Read()
        'y extraer los campos para el recibo
        TexVale.Text = Trim(Str(dr("id_vale")))
        GenerarStringImpresion(dr("Id_vale"), dr("fecha"), dr("nombre"), dr("importe"))
        cn.Close()
    End Sub

    ''' <summary>
    ''' Appends to sTicketDevolucion with += and never resets it. It builds the company header from
    ''' configuration keys, the voucher number, the date and expiry, the holder name and the
    ''' dot-padded amount, then closing phrases and filler lines. It then picks the ticket printer
    ''' and calls PDvale.Print, which raises the PrintDocument's PrintPage event.
    ''' </summary>
    Private Sub GenerarStringImpresion(ByVal Id_vale As String, ByVal fecha As String, ByVal nombre As String, ByVal importe As Single)
        Dim Lin As String
        Dim sLinea As String
        Dim Ancho As Single = 40
        Dim OtroAncho As Integer

        ' One run is 40 dashes; every separator below uses two of them, giving 80 characters.
        sLinea = New String("-", Ancho)

        Lin = ""
        Lin = pConfiguracion.VerticalClave("EMPRESA", "")
        sTicketDevolucion += Lin & vbCrLf
        Lin = pConfiguracion.VerticalClave("DIRECCION", "")
        sTicketDevolucion += Lin & vbCrLf
        Lin = pConfiguracion.VerticalClave("cPostal", "") & " " & pConfiguracion.VerticalClave("LOCALIDAD", "")
        sTicketDevolucion += Lin & vbCrLf
        Lin = "Tfno." & pConfiguracion.VerticalClave("TELEFONO", "") & "   " & "Fax " & pConfiguracion.VerticalClave("FAX", "")
        sTicketDevolucion += Lin & vbCrLf
        Lin = "C.I.F.: " & pConfiguracion.VerticalClave("CIF", "")
        sTicketDevolucion += Lin & vbCrLf

        sTicketDevolucion += sLinea & sLinea & vbCrLf

        Lin = "VALE DEVOLUCION Nº " & Id_vale
        sTicketDevolucion += Lin & vbCrLf
        sTicketDevolucion += sLinea & sLinea & vbCrLf

        Dim DiasCaducidadDelVale As Integer
        DiasCaducidadDelVale = pConfiguracion.VerticalClave("DIAS CADUCIDAD VALE DEVOLUCION", "60")
        ' The expiry uses the same configured day count as the check in the accept handler, added
        ' to the voucher date parsed by CDate.
        Lin = "Fecha :" & fecha & "   Caduca : " & DateAdd(DateInterval.Day, DiasCaducidadDelVale, CDate(fecha))
        sTicketDevolucion += Lin & vbCrLf
        sTicketDevolucion += sLinea & sLinea & vbCrLf

        Lin = "A NOMBRE DE:"
        sTicketDevolucion += Lin & vbCrLf
        Lin = nombre
        sTicketDevolucion += Lin & vbCrLf
        sTicketDevolucion += sLinea & sLinea & vbCrLf

        OtroAncho = 0
        ' The amount is right-aligned to a width of 40. The label takes 24 characters, leaving 16,
        ' so a 5-character amount such as "12.50" is preceded by 11 dots. An amount wider than 16
        ' characters would make the dot count negative, which New String rejects.
        Lin = Space(15) & "IMPORTE: "
        OtroAncho = Ancho - Len(Lin)
        sTicketDevolucion += Lin
        Lin = Format(importe, "N2")
        OtroAncho = OtroAncho - Len(Lin)
        sTicketDevolucion += New String(".", OtroAncho) & Lin & vbCrLf
        'y ahora lo que queda hasta rellenar el ancho

        sTicketDevolucion += sLinea & sLinea & vbCrLf
        Dim Frase As DataRow()
        ' Each row of the configured group contributes its valor1 column as one closing line.
        Frase = pConfiguracion.VerticalGrupo("FRASE FINAL IMPRESORA VALES")
        Dim F As Integer
        For F = 0 To Frase.Length - 1
            sTicketDevolucion += Frase(F)("valor1") & vbCrLf
        Next


        'GENERAR unas cuantas lineas en blanco medio de linea
        For F = 1 To pConfiguracion.VerticalClave("LINEAS EN BLANCO FINAL IMPRESORA TICKETS", "5")
            ' The count of filler lines comes from configuration (default 5); each is a line
            ' holding a single dot.
            sTicketDevolucion += "." & vbCrLf
        Next

        ' The printer is chosen by an exact name match with the configured ticket printer; if none
        ' matches, PDvale keeps whatever printer it already had.
        For I As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
            If PrinterSettings.InstalledPrinters(I).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                PDvale.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters(I).ToString
                Exit For
            End If
        Next

        PDvale.Print()

    End Sub

    Private Sub ComCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the pending-amount label copies both its numeric Tag and formatted Text into the
    ''' amount box.
    ''' </summary>
    Private Sub LabTotalFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabImportePendiente.Click
        TexEntregado.Tag = LabImportePendiente.Tag
        TexEntregado.Text = LabImportePendiente.Text
    End Sub

    ''' <summary>
    ''' Enter in the notes box triggers the accept button.
    ''' </summary>
    Private Sub TexNotas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNotas.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComAceptarOperacion.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The numeric keypad is shown modally and given TexEntregado as its target box.
    ''' </summary>
    Private Sub BtnTeclado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTeclado.Click
        Dim Form As New FrmTecladoNumerico()
        Form.Caja = TexEntregado
        Form.MostrarComa = True
        Form.ShowDialog()
    End Sub

    ''' <summary>
    ''' This and the following Paint handlers draw a keyboard shortcut hint in the top-left corner
    ''' of their button.
    ''' </summary>
    Private Sub ComCobroEfectivo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnEfectivo.Paint
        Using fnt As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("1", fnt, Brushes.Black, 4, 4)
        End Using
    End Sub

    Private Sub ComCobroTarjeta_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnTarjeta.Paint
        Using fnt As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("2", fnt, Brushes.Black, 4, 4)
        End Using
    End Sub

    Private Sub CheNOticket_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CheNOticket.Paint
        Using fnt As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("F9", fnt, Brushes.Black, 4, 4)
        End Using
    End Sub

    Private Sub ComCancelarEfectivo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ComCancelarOperacion.Paint
        Using fnt As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("ESC", fnt, Brushes.Black, 4, 4)
        End Using
    End Sub

    Private Sub ComCancelar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ComCancelar.Paint
        Using fnt As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("ESC", fnt, Brushes.Black, 4, 4)
        End Using
    End Sub

    ''' <summary>
    ''' Sets the form to "RECI", which matches no Case in the accept handler, so accepting goes
    ''' straight to recording the movement. The bank buttons are listed for that form and the amount
    ''' box is cleared for the receipt amount.
    ''' </summary>
    Private Sub ComPagoRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecibo.Click
        ModuleBas.MVcursor(Me, Cursors.WaitCursor)
        Forma = "RECI"
        BotonesBancos(Forma)
        PanForma.Visible = True
        TexEntregado.Text = ""
        LabTituloSuministrado.Text = "Recibo"
        LabFraseSuministrado.Text = "Importe recibo"
        TexEntregado.Focus()
        ModuleBas.MVcursor(Me, Cursors.Default)
    End Sub

End Class
