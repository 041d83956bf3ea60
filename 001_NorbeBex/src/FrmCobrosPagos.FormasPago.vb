' Handles the payment-method side of a collection or payment form. Each method button stores its
' code in Forma, refills the bank and cash buttons through BotonesBancos, and opens PanForma with
' TexEntregado cleared and focused for the amount. ElDocumento.TipoDocCorto ("F" or anything else)
' decides whether the wording and bank lists are for collections or payments. The sign of
' LabImportePendiente.Tag decides which buttons stay enabled and whether the voucher button issues
' a refund voucher or spends an existing one. PDvale prints a voucher ticket whose barcode is
' built from TexVale, and the deposits button fills PanEC with one amount per method.
Imports NorbeBex.ModuleBas

Partial Public Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills up to six TPV buttons, one per row of pConfiguracion.TPVs() in row order, then shows
    ''' PanTPVs on top and gives it focus; the title wording follows the same "F" test as
    ''' BotonesBancos.
    ''' </summary>
    Private Sub BotonesBancosTPVs(ByVal Id_BancoSelecciondo As String)
        If ElDocumento.TipoDocCorto = "F" Then
            LabTituloTPVs.Text = "Seleccione el TPV por donde se hará el cobro."
        Else
            LabTituloTPVs.Text = "Seleccione el TPV por donde se hará el pago."
        End If

        Dim TbTPV As DataTable
        TbTPV = pConfiguracion.TPVs()

        ' All six are hidden first, so a button filled by an earlier call never stays visible when
        ' the table now has fewer rows.
        BtnTPV0.Visible = False
        BtnTPV1.Visible = False
        BtnTPV2.Visible = False
        BtnTPV3.Visible = False
        BtnTPV4.Visible = False
        BtnTPV5.Visible = False


        '-0-
        Try
            ' Each row is read inside its own Try: when the table is shorter, Rows(n) throws, the
            ' exception is swallowed and that button stays hidden, so with three TPVs buttons 0 to
            ' 2 show and 3 to 5 do not. Visible is set last, so a failed read never shows a
            ' button.
            BtnTPV0.Text = TbTPV.Rows(0).Item("banco")
            BtnTPV0.Tag = TbTPV.Rows(0).Item("id_banco")
            BtnTPV0.Visible = True
        Catch ex As Exception
        End Try
        '-1-
        Try
            BtnTPV1.Text = TbTPV.Rows(1).Item("banco")
            BtnTPV1.Tag = TbTPV.Rows(1).Item("id_banco")
            BtnTPV1.Visible = True
        Catch ex As Exception
        End Try
        '-2-
        Try
            BtnTPV2.Text = TbTPV.Rows(2).Item("banco")
            BtnTPV2.Tag = TbTPV.Rows(2).Item("id_banco")
            BtnTPV2.Visible = True
        Catch ex As Exception
        End Try
        '-3-
        Try
            BtnTPV3.Text = TbTPV.Rows(3).Item("banco")
            BtnTPV3.Tag = TbTPV.Rows(3).Item("id_banco")
            BtnTPV3.Visible = True
        Catch ex As Exception
        End Try
        '-4-
        Try
            BtnTPV4.Text = TbTPV.Rows(4).Item("banco")
            BtnTPV4.Tag = TbTPV.Rows(4).Item("id_banco")
            BtnTPV4.Visible = True
        Catch ex As Exception
        End Try
        '-5-
        Try
            BtnTPV5.Text = TbTPV.Rows(5).Item("banco")
            BtnTPV5.Tag = TbTPV.Rows(5).Item("id_banco")
            BtnTPV5.Visible = True
        Catch ex As Exception
        End Try
        '--------------

        PanTPVs.Visible = True
        PanTPVs.BringToFront()
        PanTPVs.Focus()
    End Sub

    ''' <summary>
    ''' Resets the bank choice and then either fixes it or offers buttons. Id_banco starts at -1
    ''' (nothing chosen) and TexNotas is cleared, so a caller that writes notes must do it after
    ''' this call.
    ''' </summary>
    Private Sub BotonesBancos(ByVal forma As String)
        Dim DtBancos As DataTable

        Id_banco = -1
        BtnBanco0.Visible = False
        BtnBanco1.Visible = False
        BtnBanco2.Visible = False
        BtnBanco3.Visible = False
        BtnBanco4.Visible = False
        TexNotas.Text = ""

        ' "DEVO" skips the configuration: bank 0, labelled "CAJA CENTRAL", is chosen at once, and
        ' its button gets text and tag but stays hidden along with the prompt.
        If forma = "DEVO" Then
            BtnBanco0.Text = "CAJA CENTRAL"
            BtnBanco0.Tag = 0
            Id_banco = 0
            LabBanco.Visible = False
        Else

            ' The second key of the lookup is "COBROS" for "F" documents and "PAGOS" for every
            ' other kind, paired with the method code in forma.
            If ElDocumento.TipoDocCorto = "F" Then
                DtBancos = pConfiguracion(forma, "COBROS")
                LabBanco.Text = "Seleccione el banco o caja por donde se hará el cobro"
            Else
                DtBancos = pConfiguracion(forma, "PAGOS")
                LabBanco.Text = "Seleccione el banco o caja por donde se hará el pago"
            End If

            ' The row count drives the layout: 0 shows an error and leaves Id_banco at -1, 2 to 5
            ' show that many buttons and leave Id_banco at -1 until the user picks one. For
            ' example, three rows show buttons 0 to 2. A count above five matches no case, so
            ' every button stays hidden and Id_banco stays -1.
            Select Case DtBancos.Rows.Count
                Case Is = 0
                    MsgBox("No está defindas las formas de Cobro / Pago para este equipo.", MsgBoxStyle.Critical)
                ' With a single row the choice is made here and the user is never asked; the
                ' button is filled but left hidden.
                Case Is = 1
                    BtnBanco0.Text = DtBancos.Rows(0).Item("banco")
                    BtnBanco0.Tag = DtBancos.Rows(0).Item("id_banco")
                    Id_banco = DtBancos.Rows(0).Item("id_banco")
                    LabBanco.Visible = False
                Case Is = 2
                    BtnBanco0.Visible = True
                    BtnBanco0.Text = DtBancos.Rows(0).Item("banco")
                    BtnBanco0.Tag = DtBancos.Rows(0).Item("id_banco")
                    BtnBanco1.Visible = True
                    BtnBanco1.Text = DtBancos.Rows(1).Item("banco")
                    BtnBanco1.Tag = DtBancos.Rows(1).Item("id_banco")
                    LabBanco.Visible = True
                Case Is = 3
                    BtnBanco0.Visible = True
                    BtnBanco0.Text = DtBancos.Rows(0).Item("banco")
                    BtnBanco0.Tag = DtBancos.Rows(0).Item("id_banco")
                    BtnBanco1.Visible = True
                    BtnBanco1.Text = DtBancos.Rows(1).Item("banco")
                    BtnBanco1.Tag = DtBancos.Rows(1).Item("id_banco")
                    BtnBanco2.Visible = True
                    BtnBanco2.Text = DtBancos.Rows(2).Item("banco")
                    BtnBanco2.Tag = DtBancos.Rows(2).Item("id_banco")
                    LabBanco.Visible = True
                Case Is = 4
                    BtnBanco0.Visible = True
                    BtnBanco0.Text = DtBancos.Rows(0).Item("banco")
                    BtnBanco0.Tag = DtBancos.Rows(0).Item("id_banco")
                    BtnBanco1.Visible = True
                    BtnBanco1.Text = DtBancos.Rows(1).Item("banco")
                    BtnBanco1.Tag = DtBancos.Rows(1).Item("id_banco")
                    BtnBanco2.Visible = True
                    BtnBanco2.Text = DtBancos.Rows(2).Item("banco")
                    BtnBanco2.Tag = DtBancos.Rows(2).Item("id_banco")
                    BtnBanco3.Visible = True
                    BtnBanco3.Text = DtBancos.Rows(3).Item("banco")
                    BtnBanco3.Tag = DtBancos.Rows(3).Item("id_banco")
                    LabBanco.Visible = True
                Case Is = 5
                    BtnBanco0.Visible = True
                    BtnBanco0.Text = DtBancos.Rows(0).Item("banco")
                    BtnBanco0.Tag = DtBancos.Rows(0).Item("id_banco")
                    BtnBanco1.Visible = True
                    BtnBanco1.Text = DtBancos.Rows(1).Item("banco")
                    BtnBanco1.Tag = DtBancos.Rows(1).Item("id_banco")
                    BtnBanco2.Visible = True
                    BtnBanco2.Text = DtBancos.Rows(2).Item("banco")
                    BtnBanco2.Tag = DtBancos.Rows(2).Item("id_banco")
                    BtnBanco3.Visible = True
                    BtnBanco3.Text = DtBancos.Rows(3).Item("banco")
                    BtnBanco3.Tag = DtBancos.Rows(3).Item("id_banco")
                    BtnBanco4.Visible = True
                    BtnBanco4.Text = DtBancos.Rows(4).Item("banco")
                    BtnBanco4.Tag = DtBancos.Rows(4).Item("id_banco")
                    LabBanco.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Forma holds the chosen method code as form state, and the same code is the key BotonesBancos
    ''' uses to fetch the bank list; the cheque and cancel handlers below follow the identical
    ''' sequence with their own code and captions.
    ''' </summary>
    Private Sub ComPagoTransferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTransferencia.Click
        MVcursor(Me, Cursors.WaitCursor)

        Forma = "TRAN"

        BotonesBancos(Forma)

        PanForma.Visible = True
        TexEntregado.Text = ""

        LabTituloSuministrado.Text = "Trasferencia"
        LabFraseSuministrado.Text = "Importe transferencia"

        ' Focus is requested only after PanForma is made visible, because a hidden control cannot
        ' take focus.
        TexEntregado.Focus()

        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Same flow as the transfer handler, with code "TALO".
    ''' </summary>
    Private Sub ComPagoTalon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTalon.Click
        MVcursor(Me, Cursors.WaitCursor)

        Forma = "TALO"

        BotonesBancos(Forma)

        PanForma.Visible = True
        TexEntregado.Text = ""

        LabTituloSuministrado.Text = "Talon / Pagaré"
        LabFraseSuministrado.Text = "Importe talón"

        TexEntregado.Focus()

        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' A cancellation goes through the configured bank list like any other method, keyed by "ANUL".
    ''' </summary>
    Private Sub BtnAnular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnular.Click
        MVcursor(Me, Cursors.WaitCursor)

        Forma = "ANUL"

        BotonesBancos(Forma)

        PanForma.Visible = True
        TexEntregado.Text = ""

        LabTituloSuministrado.Text = "Anulado"
        LabFraseSuministrado.Text = "Importe anulado"

        TexEntregado.Focus()

        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Draws "3" in the top-left corner, 4 pixels in, after the button has painted itself; the
    ''' other Paint handlers do the same with their own label.
    ''' </summary>
    Private Sub ComPagoTalon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnTalon.Paint
        e.Graphics.DrawString("3", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)

    End Sub

    Private Sub ComPagoTransferencia_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnTransferencia.Paint
        e.Graphics.DrawString("4", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)
    End Sub

    Private Sub ComPagoRecibo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnRecibo.Paint
        e.Graphics.DrawString("6", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)
    End Sub

    Private Sub BtnAnular_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAnular.Paint
        e.Graphics.DrawString("7", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)

    End Sub

    ''' <summary>
    ''' Works in two modes chosen by the sign of LabImportePendiente.Tag: below zero it issues a
    ''' refund voucher to a customer, otherwise it spends an existing voucher whose number is typed
    ''' into TexVale. BotonesBancos("VALE") runs first in both modes, which also clears TexNotas.
    ''' </summary>
    Private Sub BtnValeDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValeDevolucion.Click
        MVcursor(Me, Cursors.WaitCursor)
        BotonesBancos("VALE") ' el banco de los vales (VALE.n del operario), como las demás formas

        If LabImportePendiente.Tag < 0 Then
            ' For account codes 0 or 1 the user must pick a customer from CUENTAS rows with tipo
            ' 'C'; any other code is used as the customer already.
            If ElDocumento.CodigoDeLaCuenta = 0 Or ElDocumento.CodigoDeLaCuenta = 1 Then
                MVcursor(Me, Cursors.WaitCursor)
                Dim Frm As New FrmVistaH
                With Frm
                    .SqlString = "SELECT id_cuenta, Nombre1, telefono,Observaciones FROM CUENTAS WHERE tipo='C' "
                    .SqlStringInicial = .SqlString & " ORDER BY nombre1"
                    .Titulo = "Clientes"

                    .NombreTabla = "CUENTAS"
                    .CampoClave = "id_cuenta"

                    Dim Anchos As New Hashtable
                    Anchos.Add("nombre1", 300)
                    .AnchosColumnas = Anchos

                    Dim Cambios As New Hashtable
                    Cambios.Add("nombre1", "Nombre")

                    .ColorFondo = pCOLOR_CLIENTE

                    .CamposOcultos = "id_cuenta"

                    .PermitirAñadir = False
                    .PermitirModificar = False

                    .OcultarBotonImprimir = True

                    .BotonRetornaFila = New Button
                    .BotonRetornaFila.Text = "Cojer.."

                    .Titulo = "Selecione el cliente"

                    ' The cursor is restored before the modal picker opens, so the picker is never
                    ' shown with the wait cursor, and a cancelled pick also leaves the cursor
                    ' normal.
                    MVcursor(Me, Cursors.Default)

                    .ShowDialog()

                    ' A pick replaces the document's account with the chosen id and writes the
                    ' name into TexNotas. This comes after BotonesBancos cleared that box.
                    ' Cancelling returns before Forma is set and before PanForma opens.
                    If .SeleccionOK Then
                        Forma = "VALE"
                        ElDocumento.CodigoDeLaCuenta = .FilaDevuelta.Cells("id_cuenta").Value
                        TexNotas.Text = "" & .FilaDevuelta.Cells("nombre1").Value
                    Else
                        Exit Sub
                    End If

                End With
            Else
                Forma = "VALE"
                ' Loads the existing customer by code only to show its name in the notes.
                Dim Cliente As New ClaseCuenta(ElDocumento.CodigoDeLaCuenta)
                TexNotas.Text = Cliente.Nombre
            End If
            LabTituloSuministrado.Text = "Vale Devolución"
            LabFraseSuministrado.Text = "Importe devolución"
            PanForma.Visible = True
            TexEntregado.Text = ""
            TexEntregado.Focus()
        Else
            'Devolvemos portadoVale.
            LabTituloSuministrado.Text = "Pago con Vale Devolución"
            LabFraseSuministrado.Text = "Importe a extraer de vale"
            ' To spend a voucher, TexVale is put at TexAdevolver's location and its caption
            ' becomes the voucher number, so the panel asks for a number instead of change.
            TexAdevolver.Visible = False
            TexVale.Location = TexAdevolver.Location
            TexVale.Visible = True
            LabDescripcionAdevolver.Text = "Nº de vale"

            Forma = "VALE"
            PanForma.Visible = True
            TexEntregado.Text = ""

            TexEntregado.Focus()
        End If

        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub BtnValeDevolucion_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnValeDevolucion.Paint
        e.Graphics.DrawString("5", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)
    End Sub

    Private Sub TexVale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexVale.KeyUp
        ' Key code 13 is Enter; it accepts the operation exactly as a click on ComAceptarOperacion
        ' would.
        If e.KeyCode = 13 Then Me.ComAceptarOperacion.PerformClick()
    End Sub

    ''' <summary>
    ''' Reads LabImportePendiente.Tag, not the Text whose change fired the event, so whoever updates
    ''' the label must set the Tag before the Text. All eight buttons are re-enabled first; a
    ''' negative or positive amount keeps them all on, and only exactly zero turns them all off and
    ''' shows the fully-paid message.
    ''' </summary>
    Private Sub LabImportePendiente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabImportePendiente.TextChanged
        BtnEntregasAcuenta.Enabled = True
        BtnEfectivo.Enabled = True
        BtnTarjeta.Enabled = True
        BtnTalon.Enabled = True
        BtnTransferencia.Enabled = True
        BtnRecibo.Enabled = True
        BtnValeDevolucion.Enabled = True
        BtnAnular.Enabled = True

        If LabImportePendiente.Tag < 0 Then
            Exit Sub
        ElseIf LabImportePendiente.Tag = 0 Then
            BtnEntregasAcuenta.Enabled = False
            BtnEfectivo.Enabled = False
            BtnTarjeta.Enabled = False
            BtnTalon.Enabled = False
            BtnTransferencia.Enabled = False
            BtnRecibo.Enabled = False
            BtnValeDevolucion.Enabled = False
            BtnAnular.Enabled = False
            LabAabonar.Text = "DOCUENTO TOTALMENTE ABONADO"
        End If

    End Sub
    ''' <summary>
    ''' Lays out the voucher ticket in millimetres, top to bottom: configured blank lead lines, the
    ''' barcode, an optional logo, then sTicketDevolucion.
    ''' </summary>
    Private Sub PDvale_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDvale.PrintPage
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim L As ClaseLienzo = e.Graphics

        Dim nTamFuente As Single = pConfiguracion.Horizontal("TamañoImpresoraTickets")
        Dim sFuente As String = pConfiguracion.Horizontal("LetraImpresoraTickets")

        ' An empty font name or a zero size from the configuration falls back to arial at 9.
        If sFuente = "" Then sFuente = "arial"
        If nTamFuente = 0 Then nTamFuente = 9

        Dim elFont As Font = New Font(sFuente, nTamFuente, FontStyle.Bold)

        Dim nY As Single
        Dim nX As Single
        ' An offset that throws when read falls back to 0; X and Y are read separately, so one
        ' failing does not reset the other.
        Try
            nY = pConfiguracion.Horizontal("yImpresoraTickets")
        Catch ex As Exception
            nY = 0
        End Try
        Try
            nX = pConfiguracion.Horizontal("xImpresoraTickets")
        Catch ex As Exception
            nX = 0
        End Try

        '-Saltamos lineas de cabecera-------------------------------
        Dim iLineas As Integer
        ' For 0 To n runs n+1 times: the default "5" gives six lines, each advancing nY by
        ' nTamFuente and drawing "." at the left edge, so with size 9 the barcode starts 54 below
        ' the configured Y.
        For iLineas = 0 To pConfiguracion.VerticalClave("LINEAS EN BLANCO INICIO IMPRESORA TICKETS", "5")
            nY = nY + nTamFuente
            L.DrawString(".", elFont, System.Drawing.Brushes.Black, 0, nY)
        Next

        '-Código de barras------------------------------------------
        TexVale.Text = Trim(TexVale.Text)

        ' The barcode text is "VD" plus the voucher number left-padded with zeros to five digits,
        ' chosen on Len-1: "42" gives 1, so "000" is added and the result is "VD00042". Five or
        ' more digits are appended unchanged, and an empty box gives -1, which falls to Case Else
        ' and yields just "VD". ImprimeCB's return value then moves nY below the printed barcode.
        Dim sCodigo As String = "VD"

        Select Case Len(TexVale.Text) - 1
            Case 0
                sCodigo = sCodigo & "0000" & TexVale.Text
            Case 1
                sCodigo = sCodigo & "000" & TexVale.Text
            Case 2
                sCodigo = sCodigo & "00" & TexVale.Text
            Case 3
                sCodigo = sCodigo & "0" & TexVale.Text
            Case Else
                sCodigo = sCodigo & TexVale.Text
        End Select


        '---Valores reales-----------------------------------------------
        nY = nY + ImprimeCB(e.Graphics, sCodigo, 0, nY, False, 10.2, 0.3)

        '-Tamos produciendo Tickets para el TPV------------------------
        If pConfiguracion.VerticalClave("IMPRIMIR LOGOTIPO EN IMPRESORA TICKETS", "1") = "1" Then
            ' The logo is drawn only when the configuration value is "1", which is also the
            ' default when the key is absent.
            Dim RectImagen As RectangleF = e.Graphics.VisibleClipBounds
            ' Mono's printer surface has no bounds (VisibleClipBounds 0 x 0): there it is the paper's width
            ' (PageBounds, in hundredths of an inch).
            If RectImagen.Width = 0 Then RectImagen.Width = e.PageBounds.Width * 0.254

            Dim nAnchoImagen As Single = RectImagen.Width
            ' The height keeps the PicLogo aspect ratio at the full printable width, e.g. a 400 by
            ' 200 picture across 72 mm gets 36 mm. nY then moves past it so the ticket text starts
            ' below the logo.
            Dim nAltoImagen As Single = (FrmImagenes.PicLogo.Height * nAnchoImagen) / FrmImagenes.PicLogo.Width

            e.Graphics.DrawImage(FrmImagenes.PicLogo.Image, nX, nY, nAnchoImagen, nAltoImagen)
            nY = nY + nAltoImagen
        End If

        ' The ticket text is drawn at the configured X offset, below everything printed above it.
        L.DrawString(sTicketDevolucion, elFont, Brushes.Black, nX, nY)

    End Sub


    ''' <summary>
    ''' Labels the accept button with "Intro", matching the Enter handling on TexVale.
    ''' </summary>
    Private Sub ComAceptarCobro_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ComAceptarOperacion.Paint

        e.Graphics.DrawString("Intro", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard modally, typing into TexNotas in plain (non-password) mode.
    ''' </summary>
    Private Sub BtnTecladoQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoQ.Click
        Dim Tec As New FrmTecladoQ
        Tec.Caja = TexNotas
        Tec.ModoContraseña = False
        Tec.ShowDialog()

    End Sub

    ''' <summary>
    ''' Documents with a negative total stop here with a message. Otherwise the value of
    ''' EC.SaldoTotalEntregasAcuenta for the document's account is kept in ImporteEntregasACuenta,
    ''' and only a value above zero opens PanEC.
    ''' </summary>
    Private Sub BtnEntregasAcuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntregasAcuenta.Click
        If ElDocumento.TotalConIgic < 0 Then
            MsgBox("En desarrollo......")
            Exit Sub
        End If

        MVcursor(Me, Cursors.WaitCursor)
        '-Calcularemos el importe de las entregas a cuenta-------------------------
        ImporteEntregasACuenta = EC.SaldoTotalEntregasAcuenta(ElDocumento.CodigoDeLaCuenta)

        If ImporteEntregasACuenta > 0 Then
            ' Text and Tag of the five entry boxes and the two summary labels are reset, so
            ' amounts from an earlier opening of PanEC never carry over.
            TexECefectivo.Text = ""
            TexECrecibo.Text = ""
            TexECtalon.Text = ""
            TexECtarjeta.Text = ""
            TexECtransferencia.Text = ""
            LabSaldoEC.Text = ""
            LabSuministradoEC.Text = ""

            TexECefectivo.Tag = 0
            TexECrecibo.Tag = 0
            TexECtalon.Tag = 0
            TexECtarjeta.Tag = 0
            TexECtransferencia.Tag = 0
            LabSaldoEC.Tag = 0
            LabSuministradoEC.Tag = 0


            '----------------------------------------------------------------------
            BtnECefectivo.Tag = EC("EFEC")
            ' Each method button keeps the EC value for its code in Tag: EFEC just above, then
            ' TARJ, TALO, TRAN and RECI. Its Text shows that value formatted "N2" in the current
            ' culture, two decimals with group separators.
            BtnECtarjeta.Tag = EC("TARJ")
            BtnECtalon.Tag = EC("TALO")
            BtnECtransferencia.Tag = EC("TRAN")
            BtnECrecibo.Tag = EC("RECI")

            BtnECefectivo.Text = Format(BtnECefectivo.Tag, "N2")
            BtnECtarjeta.Text = Format(BtnECtarjeta.Tag, "N2")
            BtnECtalon.Text = Format(BtnECtalon.Tag, "N2")
            BtnECtransferencia.Text = Format(BtnECtransferencia.Tag, "N2")
            BtnECrecibo.Text = Format(BtnECrecibo.Tag, "N2")
            '----------------------------------------------------------------------

            OmitirEjecucion = False
            PanEC.Show()
            PanEC.BringToFront()
            MVcursor(Me, Cursors.Default)
        Else
            ' The cursor is restored before the message box, so the modal message never shows the
            ' wait cursor.
            MVcursor(Me, Cursors.Default)
            MsgBox("Este cliente no tiene entregas a cuenta.", MsgBoxStyle.Critical, "Atención Error")

        End If
    End Sub

    Private Sub BtnEntregasAcuenta_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnEntregasAcuenta.Paint
        e.Graphics.DrawString("8", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 4, 4)
    End Sub


    ''' <summary>
    ''' The delete-row button follows whether the grid has any rows; CellContentClick below repeats
    ''' the same test so either kind of click updates it.
    ''' </summary>
    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        If DGV.Rows.Count > 0 Then
            BtnBorrarFila.Enabled = True
        Else
            BtnBorrarFila.Enabled = False
        End If
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        If DGV.Rows.Count > 0 Then
            BtnBorrarFila.Enabled = True
        Else
            BtnBorrarFila.Enabled = False
        End If
    End Sub
End Class
