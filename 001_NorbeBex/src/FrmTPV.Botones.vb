' Sets up the point-of-sale form's action buttons and side panels. PreparaBontones reads
' EsteDocumento's outstanding amount and short document type, then sets the pay/collect button's
' caption and colour, enables or disables the three print buttons, and counts the account's other
' pending documents. FrmTPV_Shown starts TimerPreparaBotones, and its first tick runs
' PreparaBontones once the form is on screen; LabBorrarFilas runs it again after a successful
' save. The ticket and document print handlers call RecuperarDocumento with the number in
' LabNumDoc before printing. Paint handlers draw shortcut-key hints on buttons, and small panels
' handle the date, the operator and the receipt amount.
Imports System.Drawing.Printing

Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared across all form instances, so the shortcut-hint font is created once rather than on
    ''' every paint.
    ''' </summary>
    Private Shared ReadOnly FuenteTeclas As New Font("tahoma", 8, FontStyle.Regular)

    Private Sub PreparaBontones()
        Dim NOTPV2 As Integer
        Dim Pendiente As Single
        Dim PendienteFra As Single
        Dim Documento As String

        ' Format turns the amount into a two-decimal string, which converts back to Single, so the
        ' cases below compare rounded values: a pending 0.004 becomes 0 and counts as fully
        ' settled.
        PendienteFra = Format(EsteDocumento.ImportePendiente(), "n2")
        Documento = EsteDocumento.TipoDocCorto
        ' "F" uses collection wording, "C" and "G" use payment wording, and any other type skips
        ' the pending check and only offers Salvar with printing enabled.
        Select Case Documento
            Case "F"
                BtnCobroPago.Enabled = True
                Pendiente = PendienteFra
                ' Three outcomes: exactly zero is settled, positive means money is still owed, and
                ' negative (for example -5) falls to Case Else, which offers Salvar and disables
                ' all printing.
                Select Case Pendiente
                    Case 0
                        ' A settled document whose total is negative shows "Saldado!" instead of
                        ' "Cobrado!".
                        If EsteDocumento.TotalConIgic < 0 Then
                            BtnCobroPago.Text = "Saldado!"
                        Else
                            BtnCobroPago.Text = "Cobrado!"
                        End If

                        BtnCobroPago.BackColor = Color.Lime
                        BtnImprimirDocumento.Enabled = True
                        BtnImprimirTicket.Enabled = True
                        BtnImprimirRecibo.Enabled = True

                        ' Runs on every refresh that finds the invoice settled, as long as an
                        ' external code is set. Comando 1 or 2 picks which update routine receives
                        ' the document id and IDcita; any other Comando skips both.
                        If Comando = 1 And Codigo_Externo <> "" Then
                            ActualizarDermaGesImportePaciente(EsteDocumento.Id_Documento, IDcita)
                        ElseIf Comando = 2 And Codigo_Externo <> "" Then
                            ActualizarOdonGesImportePaciente(EsteDocumento.Id_Documento, IDcita)
                        End If
                    Case Is > 0
                        ' Pendiente is a Single, so concatenation drops trailing zeros (12.50
                        ' shows as 12.5 in the culture's format). The currency symbol comes from
                        ' configuration, with "€" as the default.
                        BtnCobroPago.Text = "Cobro Pte. " & Pendiente & "" & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                        BtnCobroPago.BackColor = Color.Red
                        BtnImprimirDocumento.Enabled = True
                        BtnImprimirTicket.Enabled = True
                        BtnImprimirRecibo.Enabled = True
                    Case Else
                        BtnCobroPago.Text = "Salvar"
                        BtnCobroPago.Enabled = True
                        BtnImprimirDocumento.Enabled = False
                        BtnImprimirTicket.Enabled = False
                        BtnImprimirRecibo.Enabled = False
                        ' Borrowing BtnAceptarDetalles' colour clears any red or lime left by an
                        ' earlier refresh.
                        BtnCobroPago.BackColor = BtnAceptarDetalles.BackColor
                End Select
            Case "C", "G"
                BtnCobroPago.Enabled = True
                Pendiente = PendienteFra
                Select Case Pendiente
                    Case 0
                        BtnCobroPago.Text = "Pagado!"
                        BtnCobroPago.BackColor = Color.Lime
                        BtnImprimirDocumento.Enabled = True
                        BtnImprimirTicket.Enabled = True
                        BtnImprimirRecibo.Enabled = True
                    Case Is > 0
                        BtnCobroPago.Text = "Pago Pte. " & Pendiente & "" & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                        BtnCobroPago.BackColor = Color.Red
                        BtnImprimirDocumento.Enabled = True
                        BtnImprimirTicket.Enabled = True
                        BtnImprimirRecibo.Enabled = True
                    Case Else
                        BtnCobroPago.Text = "Pagar"
                        BtnCobroPago.Enabled = True
                        BtnImprimirDocumento.Enabled = False
                        BtnImprimirTicket.Enabled = False
                        BtnImprimirRecibo.Enabled = False
                        BtnCobroPago.BackColor = BtnAceptarDetalles.BackColor
                End Select
            ' For other types the button colour is left unchanged.
            Case Else
                BtnCobroPago.Enabled = True
                BtnImprimirDocumento.Enabled = True
                BtnImprimirTicket.Enabled = True
                BtnImprimirRecibo.Enabled = True
                BtnCobroPago.Text = "Salvar"

        End Select
        ' The label is enabled only when the count is nonzero; a disabled label raises no Click,
        ' so LabOtrosPendientes_Click is reachable only when there is something to list.
        NOTPV2 = NumeroDocumentosPendites(EsteDocumento.CodigoDeLaCuenta, EsteDocumento.TipoDocCorto)
        If NOTPV2 = 0 Then
            LabOtrosPendientes.Text = "No Tiene documentos pendientes"
            LabOtrosPendientes.Enabled = False
        Else
            LabOtrosPendientes.Text = "Tiene " & NOTPV2 & " documentos pendientes"
            LabOtrosPendientes.Enabled = True
        End If
    End Sub
    Private Sub TexCB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexCB.TextChanged
    End Sub
    ''' <summary>
    ''' If no installed printer name matches the configured ticket printer exactly, PDticket prints
    ''' to whatever printer it already had. The print counter rises after Print returns and before
    ''' the paper cut, so a failing cut does not change the count.
    ''' </summary>
    Private Sub BtnImprimirTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirTicket.Click
        EsteDocumento.RecuperarDocumento(LabNumDoc.Text)
        Dim i As Integer
        Dim printDialog1 As New PrintDialog
        ' The search stops at the first exact match.
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            If PrinterSettings.InstalledPrinters.Item(i).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                PDticket.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters.Item(i).ToString
                Exit For
            End If
        Next
        PDticket.Print()
        EsteDocumento.IncrementaNumeroImpresiones()
        Try
            ' The configuration value is converted to Boolean implicitly. A value that cannot be
            ' converted throws, the empty Catch swallows it, and no cut is sent.
            If pConfiguracion.Horizontal("cortarPapel") Then
                printDialog1 = New PrintDialog()
                ' Raw escape sequence for the paper cut. It goes to the printer named in
                ' PDticket's settings, not through PDticket.
                Dim raw As String = ChrW(27) & "i"
                RawPrinterHelper.SendStringToPrinter(PDticket.PrinterSettings.PrinterName, raw)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both viewer branches give the form the same document, printer, no paper cut and "DOCUMENTO",
    ''' then show it modelessly.
    ''' </summary>
    Private Sub BtnImprimirDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirDocumento.Click
        Dim Encontrado As Boolean
        Dim FD As DataRow()
        FD = pConfiguracion.VerticalGrupo("DATOS EMPRESA FACTURA DINA4")

        ' Only the first row of the group is checked, and a group with no rows counts as empty.
        ' If the user answers No, printing goes on without company data. If Yes, printing is
        ' abandoned after the configuration screen closes.
        If FD.Length = 0 OrElse FD(0).Item("valor1").ToString = "" Then
            If MsgBox("No se han establecido los datos de la empresa para poder imprimir." & vbNewLine _
                      & "¿Desea configurar los datos de empresa?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim VLista As New FrmConfiVerticalListado
                VLista.ShowDialog()
                MsgBox("Se recomienda que cierre el programa para que los cambios surtan efecto.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' RecuperarDocumento's return value decides between opening a viewer and showing "No
        ' encontrado".
        Encontrado = EsteDocumento.RecuperarDocumento(LabNumDoc.Text)

        If Encontrado Then
            ' Only an exact "1" selects the PdfCreator viewer; a missing key returns "0".
            If pConfiguracion.VerticalClave("USAR LIBRERIA PDFCREATOR", "0") = "1" Then

                Dim frmVisor As New FrmVisorConPdfCreator
                frmVisor.Documento = EsteDocumento
                frmVisor.Impresora = pConfiguracion.Horizontal("ImpresoraDocumentos")
                frmVisor.CortarPapel = False
                frmVisor.QueImprimir = "DOCUMENTO"
                frmVisor.Show()
                ' DoEvents lets the new window process its pending messages before it is brought
                ' to the front.
                Application.DoEvents()
                frmVisor.BringToFront()

            Else
                Dim frmVisor As New FrmVisor
                frmVisor.Documento = EsteDocumento
                frmVisor.Impresora = pConfiguracion.Horizontal("ImpresoraDocumentos")
                frmVisor.CortarPapel = False
                frmVisor.QueImprimir = "DOCUMENTO"
                frmVisor.Show()
                Application.DoEvents()
                frmVisor.BringToFront()
            End If
        Else
            MsgBox("No encontrado " & LabNumDoc.Text)
        End If
    End Sub

    Private Sub TexNombreExtra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNombreExtra.Click
        UltimoObjetoEnfocado(TexNombreExtra)
    End Sub

    ''' <summary>
    ''' Prefixing "" turns a Nothing NombreExtra into an empty string, so the comparison works. The
    ''' property is written only when the text really differs.
    ''' </summary>
    Private Sub TexNombreExtra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNombreExtra.TextChanged
        If TexNombreExtra.Text <> "" & EsteDocumento.NombreExtra Then
            EsteDocumento.NombreExtra = TexNombreExtra.Text
        End If
    End Sub

    ''' <summary>
    ''' A one-shot timer: disabling it first means each enable yields exactly one PreparaBontones
    ''' call, running after FrmTPV_Shown has returned.
    ''' </summary>
    Private Sub TimerPreparaBotones_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPreparaBotones.Tick
        TimerPreparaBotones.Enabled = False
        PreparaBontones()
    End Sub
    ''' <summary>
    ''' Each hint is drawn 4 px from the left, either 4 px from the top or 18 px above the button's
    ''' bottom edge.
    ''' </summary>
    Private Sub BtnCobroPago_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCobroPago.Paint
        e.Graphics.DrawString("F9", FuenteTeclas, Brushes.Black, 4, 4)
    End Sub

    Private Sub BtnImprimirTicket_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnImprimirTicket.Paint
        e.Graphics.DrawString("F10", FuenteTeclas, Brushes.Black, 4, BtnImprimirTicket.Height - 18)
    End Sub
    Private Sub BtnImprimirDocumento_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnImprimirDocumento.Paint
        e.Graphics.DrawString("F11", FuenteTeclas, Brushes.Black, 4, BtnImprimirDocumento.Height - 18)
    End Sub
    ''' <summary>
    ''' Any edit to the detail text marks the document changed; BtnCancelarDetalles_Click puts the
    ''' flag back from TexDetalle.Tag.
    ''' </summary>
    Private Sub TexDetalle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexDetalle.TextChanged
        EsteDocumento.HayCambios = True
    End Sub
    ''' <summary>
    ''' Rebuilds each row's icons and gathers every non-empty DETALLES value into DetallesLineas,
    ''' each followed by a newline. Two rows with "a" and "b" give "a", newline, "b", newline.
    ''' </summary>
    Private Sub ActualizaBotonesDGV()
        DetallesLineas = ""
        For Each Fila As DataGridViewRow In DGV.Rows
            ' The DBNull test comes first because VB's = is not defined between DBNull and a
            ' string; DBNull and "" both get the plain icon.
            If IsDBNull(Fila.Cells("DETALLES").Value) Then
                Fila.Cells("ColumnaImgDetalles").Value = PicLineas.Image
            Else
                If Fila.Cells("DETALLES").Value = "" Then
                    Fila.Cells("ColumnaImgDetalles").Value = PicLineas.Image
                Else
                    Fila.Cells("ColumnaImgDetalles").Value = PicLineasAzul.Image
                    DetallesLineas = DetallesLineas & Fila.Cells("DETALLES").Value & vbNewLine
                End If
            End If
            ' A DBNull or empty "borrada" gets the delete icon; any other value leaves the cell's
            ' image as it was.
            If IsDBNull(Fila.Cells("borrada").Value) Then
                Fila.Cells("ColumnaImgborrar").Value = PicBorrar.Image
            Else
                If Fila.Cells("borrada").Value = "" Then
                    Fila.Cells("ColumnaImgborrar").Value = PicBorrar.Image
                End If
            End If

        Next

    End Sub
    Private Sub FrmTPV_MinimumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MinimumSizeChanged
    End Sub

    ''' <summary>
    ''' Runs on every repaint. The two labels take the RebajarColor-derived shade only while the
    ''' form's back colour equals pCOLOR_FACTURA.
    ''' </summary>
    Private Sub FrmTPV_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim Color2 As Color
        Dim colorOpaco As SolidBrush
        Color2 = RebajarColor(Me.BackColor, 25)
        colorOpaco = New SolidBrush(Color2)
        colorOpaco.Dispose()
        If BackColor = pCOLOR_FACTURA Then
            LabFactura.BackColor = Color2
            LabOperario.BackColor = Color2
        End If
    End Sub

    Private Sub FrmTPV_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Fixes the button and list state once the form is visible. In ModoTPV the document is bound
    ''' to an account, and an Id_cuenta of 0 is treated as a missing account. Outside that mode,
    ''' only account types "P" and "C" fill the list.
    ''' </summary>
    Private Sub FrmTPV_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ActualizaBotonesDGV()
        TimerPreparaBotones.Enabled = True

        If ModoTPV Then
            ' An empty account code falls back to "1" before EsteDocumento and EstaCuenta are
            ' built from it.
            If C_Cuenta = "" Then
                C_Cuenta = "1"
            End If

            EsteDocumento.CodigoDeLaCuenta = C_Cuenta
            EstaCuenta = New ClaseCuenta(EsteDocumento.CodigoDeLaCuenta)
            If EstaCuenta.Id_cuenta = 0 Then
                Beep()
                LisCliPro.Items.Clear()
                LisCliPro.Items.Add("LA CUENTA GENERICA DE CLIENTE NO EXISTE")
                LisCliPro.ForeColor = Color.Red
            Else
                LLenarListaClienteProveedor()
            End If
            TexCB.Focus()
        Else

            Select Case EsteDocumento.TipoCuenta
                Case "P"
                    LLenarListaClienteProveedor()
                Case "C"
                    LLenarListaClienteProveedor()
            End Select
        End If
        LabMsgMomentaneo.Width = DGV.Width
        ' Puts the message label's bottom edge on the bottom of DGV's header row: with DGV.Top
        ' 100, header 30 and label height 20, Top becomes 110 and the bottom lands at 130.
        LabMsgMomentaneo.Top = DGV.Top + DGV.ColumnHeadersHeight - LabMsgMomentaneo.Height
        LabMsgMomentaneo.Left = DGV.Left
        MVcursor(Me, Cursors.Default)
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub BtnAceptarDetalles_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptarDetalles.Paint
        e.Graphics.DrawString("Ctrl+S", FuenteTeclas, Brushes.Black, 4, 4)
    End Sub

    ''' <summary>
    ''' TexDetalle.Tag is converted to Boolean (Nothing becomes False), undoing the True set by
    ''' TexDetalle_TextChanged during the cancelled edit.
    ''' </summary>
    Private Sub BtnCancelarDetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarDetalles.Click
        EsteDocumento.HayCambios = TexDetalle.Tag
        PanDetalles.Visible = False
        DGV.Enabled = True
        DGV.Focus()
    End Sub

    Private Sub BtnCancelarDetalles_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCancelarDetalles.Paint

        e.Graphics.DrawString("ESC", FuenteTeclas, Brushes.Black, 4, 4)
    End Sub


    ''' <summary>
    ''' Fills the receipt panel's amount buttons, each keeping its amount in Tag. The Suministrado
    ''' option is offered only when that value is numeric, otherwise its Tag is 0 and it is hidden.
    ''' The receipt date starts at the document date.
    ''' </summary>
    Private Sub BtnImprimirRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirRecibo.Click
        If IsNumeric(Suministrado) Then
            BtnImprimirReciboPorSuministrado.Text = "Imprimir recibo por " & Suministrado
            BtnImprimirReciboPorSuministrado.Tag = Suministrado
            BtnImprimirReciboPorSuministrado.Visible = True
        Else
            BtnImprimirReciboPorSuministrado.Tag = 0
            BtnImprimirReciboPorSuministrado.Visible = False
        End If
        BtnImprimirReciboPorTotal.Text = "Imprimir recibo por " & CStr(LabTotalConIgic.Tag)
        BtnImprimirReciboPorTotal.Tag = LabTotalConIgic.Tag
        dtpFecharecibo.Value = EsteDocumento.Fecha

        ' Places the panel against the bottom of the client area: a client height of 600 and a
        ' panel of 150 give Top 450.
        PanRecibo.Top = Me.ClientRectangle.Height - PanRecibo.Height
        PanRecibo.Left = BtnImprimirRecibo.Left
        PanRecibo.Show()
    End Sub

    Private Sub BtnImprimirRecibo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnImprimirRecibo.Paint
        e.Graphics.DrawString("F12", FuenteTeclas, Brushes.Black, 4, BtnImprimirDocumento.Height - 18)
    End Sub

    ''' <summary>
    ''' Click and Enter (next handler) do the same thing: HToperarios maps the list text to an id,
    ''' and the label shows the name read back from the document.
    ''' </summary>
    Private Sub LisOperarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisOperarios.Click
        EsteDocumento.Id_Operario = HToperarios(LisOperarios.Text)
        LabOperario.Text = EsteDocumento.NombreOperario
        LisOperarios.Visible = False
    End Sub

    Private Sub LisOperarios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LisOperarios.KeyDown
        If e.KeyCode = Keys.Enter Then
            EsteDocumento.Id_Operario = HToperarios(LisOperarios.Text)
            LabOperario.Text = EsteDocumento.NombreOperario
            LisOperarios.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Scrolls so the newly added last row stays in view.
    ''' </summary>
    Private Sub DGV_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV.UserAddedRow
        DGV.FirstDisplayedScrollingRowIndex = DGV.Rows.Count - 1
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        ' The wait cursor is set before Close so it shows while the form closes.
        MVcursor(Me, Cursors.WaitCursor)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a list view of the account's pending documents. Sales ("F") and purchase ("C", "G")
    ''' use different views and colours, and the purchase list does not allow editing. A new FrmTPV
    ''' is handed over as the form for editing entries. Other document types open nothing, but the
    ''' cursor is still restored.
    ''' </summary>
    Private Sub LabOtrosPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabOtrosPendientes.Click
        MVcursor(Me, Cursors.WaitCursor)
        Select Case EsteDocumento.TipoDocCorto
            Case "F"
                Dim FHV As New FrmVistaH
                ' The account code is concatenated directly into the SQL filter.
                FHV.SqlString = "SELECT * FROM v_pendientes_cobro WHERE id_cuenta=" & EsteDocumento.CodigoDeLaCuenta
                FHV.Titulo = "Pendientes de Cobro"
                FHV.NombreTabla = "v_pendientes_cobro"
                FHV.CampoClave = "Id_documento"
                Dim AC As New Hashtable
                AC.Add("nombre1", 260)
                AC.Add("nombre", 260)
                FHV.AnchosColumnas = AC
                Dim EC As New Hashtable
                EC.Add("importe", "N2")
                EC.Add("subtotal", "N2")
                EC.Add("pendiente", "N2")
                FHV.EstilosColumnas = EC
                Dim TC As New Hashtable
                TC.Add("nombre1", "Cuenta")
                TC.Add("subtotal", "Abonado")
                FHV.TitulosColumnas = TC
                ' Column names are space-separated here, while CamposOcultos below uses
                ' semicolons.
                FHV.TotalizarColumnas = "importe subtotal pendiente"
                FHV.CamposOcultos = "Id_documento;tipod;cp"
                FHV.TextoAbuscar = ""
                FHV.Ancho = 0
                FHV.ColorFondo = pCOLOR_FACTURA
                Dim TPV As New FrmTPV
                FHV.FormularioEditable = TPV
                FHV.Show()
                FHV.BringToFront()
            Case "C", "G"
                Dim FHV As New FrmVistaH
                FHV.SqlString = "SELECT * FROM v_pendientes_pago WHERE id_cuenta=" & EsteDocumento.CodigoDeLaCuenta
                FHV.Titulo = "Pendientes de pago"
                FHV.NombreTabla = "v_pendientes_pago"
                FHV.CampoClave = "Id_documento"
                Dim AC As New Hashtable
                AC.Add("nombre1", 300)
                FHV.AnchosColumnas = AC
                Dim EC As New Hashtable
                EC.Add("importe", "N2")
                EC.Add("subtotal", "N2")
                EC.Add("pendiente", "N2")
                EC.Add("abonado", "N2")
                FHV.EstilosColumnas = EC
                FHV.TotalizarColumnas = "importe subtotal pendiente"
                Dim TC As New Hashtable
                TC.Add("nombre1", "Cuenta")
                TC.Add("subtotal", "Abonado")
                FHV.TitulosColumnas = TC
                FHV.CamposOcultos = "Id_documento;tipod"
                FHV.TextoAbuscar = ""
                FHV.Ancho = 0
                FHV.ColorFondo = pCOLOR_COMPRA
                Dim TPV As New FrmTPV
                FHV.FormularioEditable = TPV
                FHV.PermitirModificar = False
                FHV.Show()
                FHV.BringToFront()

        End Select
        MVcursor(Me, Cursors.Default)

    End Sub

    ''' <summary>
    ''' Saves only when the document has changes. A successful VerificarDatosYsalvarDocumento(False)
    ''' refreshes the buttons; in every other case a two-second message is shown.
    ''' </summary>
    Private Sub LabBorrarFilas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabBorrarFilas.Click
        If EsteDocumento.HayCambios Then
            If VerificarDatosYsalvarDocumento(False) Then
                PreparaBontones()
            Else
                MsgBoxXsegundos("No hay lineas marcadas para borrar.", 2000)
            End If
        Else
            MsgBoxXsegundos("No hay lineas marcadas para borrar.", 2000)
        End If
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' LabFechaSel previews the selection until it is accepted.
        LabFechaSel.Text = MonthCalendar1.SelectionStart.ToString
    End Sub

    Private Sub BtnAceptarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarFecha.Click

        ' The new date is the chosen day plus the current time; picking a day at 10:35 stores that
        ' day with 10:35. The same string goes to the tooltip and to EsteDocumento.Fecha.
        LabFecha.Text = MonthCalendar1.SelectionRange.Start & " " & Now.ToShortTimeString
        ToolTip1.SetToolTip(LabFecha, LabFecha.Text)
        EsteDocumento.Fecha = LabFecha.Text
        PanFecha.Visible = False
    End Sub

    Private Sub BtnCancelarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarFecha.Click
        PanFecha.Visible = False
    End Sub

    Private Sub LabFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFecha.Click
        ' The date panel opens only on a Shift+click; a plain click does nothing.
        If Not My.Computer.Keyboard.ShiftKeyDown Then
            Exit Sub
        End If

        If PanFecha.Visible Then
            PanFecha.Visible = False
        Else
            ' LabFecha.Text is converted implicitly to a date here, so the label must hold a
            ' parseable date.
            MonthCalendar1.SelectionStart = LabFecha.Text
            LabFechaSel.Text = LabFecha.Text
            PanFecha.Visible = True
            PanFecha.BringToFront()
        End If
    End Sub

    Private Sub LabOperario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabOperario.Click
        ' The operator cannot be changed once the document has TieneAsientos set; the click only
        ' beeps.
        If EsteDocumento.TieneAsientos Then
            Beep()
        Else
            If LisOperarios.Visible Then
                LisOperarios.Visible = False
            Else
                LisOperarios.Show()
            End If
        End If
    End Sub

End Class
