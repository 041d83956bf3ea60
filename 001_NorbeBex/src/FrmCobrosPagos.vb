' Shows the collection or payment panel for one document, which is passed to the constructor and
' kept in ElDocumento. On load it reads the pending amount and uses TipoDocCorto to choose between
' a collection ("F") and a payment ("C", "G"). It shows the method buttons that configuration and
' user permissions allow, and it lists the document's existing movements from V_MOVIMIENTOS in
' DGV. Choosing a method sets the shared Forma code and reveals PanForma, where the typed amount
' is compared with the pending one. Amounts are kept as numbers in the controls' Tag and shown as
' N2 text in Text, and on close the ticket choice is published through ImprimirTicket.
Partial Public Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

    Private OmitirEjecucion As Boolean = True

    Public SeleccionOK As Boolean = False
    ''' <summary>
    ''' Recomputed on every close from the inverse of CheNOticket, so callers should read it only
    ''' after the form has closed.
    ''' </summary>
    Public ImprimirTicket As Boolean = False    'Se usará en FrmDocumentoCab para saber si se imprime o no.
    Private sTicketDevolucion As String = ""
    ''' <summary>
    ''' Balance of entregas a cuenta for the document's account. It is only looked up for type "F"
    ''' when the user may use ACUE, and a failed lookup leaves it at 0, which hides the button.
    ''' </summary>
    Private ImporteEntregasACuenta As Single = 0
    Private Id_banco As Integer = -1
    Private Id_TPV As Integer = -1

    ''' <summary>
    ''' ElDocumento must be assigned here because Load and Paint both read it. Load runs when the
    ''' form is first shown, which is after this constructor has finished.
    ''' </summary>
    Public Sub New(ByRef ElDoc As ClaseDocumento)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ElDocumento = ElDoc

    End Sub

    Private Sub CheNOticket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheNOticket.CheckedChanged
        ' A checked box means no ticket is printed. Images 3 and 4 of ImageList1 are the printing
        ' and not-printing icons.
        If CheNOticket.Checked Then
            CheNOticket.Text = "No Imprimir Ticket"
            CheNOticket.Image = ImageList1.Images.Item(4)
        Else
            CheNOticket.Text = "Imprimir Ticket"
            CheNOticket.Image = ImageList1.Images.Item(3)
        End If

    End Sub

    Private Sub FrmCobrosPagos_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs only when the amount typed exceeds the pending amount and the method is not already
        ' ACUE. For example, pending 23.50 with 30 typed leaves Tag 6.5, which offers an entrega a
        ' cuenta for 6.50.
        If TexAdevolver.Tag > 0 And Forma <> "ACUE" Then
            ' The prompt is skipped when the configuration value is "1".
            If pConfiguracion.VerticalClave("OMITIR PREGUNTA ENTREGAS A CUENTA", "1") <> "1" Then
                If MsgBox("Ha suministrado un importe mayor al pendiente. ¿Desea crear una entrega a cuenta por " & TexAdevolver.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Dim NE As New FrmEntregasAcuenta
                    NE.MdiParent = MDI
                    ' The fields are filled after Show, so the values are already in place once
                    ' the new form's Load has run and cannot be overwritten by it.
                    NE.Show()
                    System.Windows.Forms.Application.DoEvents()
                    NE.TexImporte.Text = TexAdevolver.Text
                    NE.LabForma.Text = Forma
                    ' The new form gets the method code, the account name and the account code of
                    ' this document, so the entrega is tied to the same account.
                    NE.LabNombre.Text = New ClaseCuenta(ElDocumento.CodigoDeLaCuenta).Nombre
                    NE.LabID_Cuenta.Text = ElDocumento.CodigoDeLaCuenta
                End If
            End If
        End If


    End Sub

    Private Sub FrmFormaPago_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Comprobamos si ha marcado el checkbox para imprimir el ticket.
        '-------------------------------------------------------
        If CheNOticket.Checked Then
            ImprimirTicket = False
        Else
            ImprimirTicket = True
        End If
    End Sub

    Private Sub FrmFormaPago_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Number keys act only while PanForma is hidden, so digits typed as an amount are never
        ' taken as method shortcuts. Keys 6 and 9 have no mapping, and BtnRecibo has no key.
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape first backs out of the amount panel, and only a second press closes the
                ' form.
                If PanForma.Visible = True Then
                    PanForma.Visible = False
                Else
                    Me.Close()
                End If
            Case Keys.D1, Keys.NumPad1
                If Not PanForma.Visible Then
                    BtnEfectivo.PerformClick()
                End If
            Case Keys.D2, Keys.NumPad2
                If Not PanForma.Visible Then
                    BtnTarjeta.PerformClick()
                End If
            Case Keys.D3, Keys.NumPad3
                If Not PanForma.Visible Then
                    BtnTalon.PerformClick()
                End If
            Case Keys.D4, Keys.NumPad4
                If Not PanForma.Visible Then
                    BtnTransferencia.PerformClick()
                End If
            Case Keys.D5, Keys.NumPad5
                If Not PanForma.Visible Then
                    BtnValeDevolucion.PerformClick()
                End If
            Case Keys.D7, Keys.NumPad7
                If Not PanForma.Visible Then
                    BtnAnular.PerformClick()
                End If
            Case Keys.D8, Keys.NumPad8
                If Not PanForma.Visible Then
                    ' Key 8 also checks Enabled, because this button can be present but disabled.
                    If BtnEntregasAcuenta.Enabled Then
                        BtnEntregasAcuenta.PerformClick()
                    End If
                End If
            Case Keys.F9
                ' F9 toggles whether a ticket will be printed without touching the mouse.
                CheNOticket.Checked = Not CheNOticket.Checked
            Case Keys.F1
                ' F1 fills in the exact pending amount. Setting Text raises
                ' TexEntregado_TextChanged, which reparses the Tag and recomputes the change, in
                ' this case to 0.
                TexEntregado.Tag = LabImportePendiente.Tag
                TexEntregado.Text = LabImportePendiente.Text
        End Select

    End Sub

    Private Sub FrmFormaPago_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 100
        Me.Top = 100
        '--------------
        'PANEL FORMA-P
        Me.Width = ComCancelar.Left + ComCancelar.Width + CheNOticket.Left
        PanForma.Width = Me.ClientRectangle.Width
        PanForma.Height = Me.ClientRectangle.Height
        PanForma.Left = 0
        PanForma.Top = 0
        PanForma.Visible = False
        ' PanForma is brought to the front so that, when shown, it covers the method buttons and
        ' they cannot be clicked underneath it.
        PanForma.BringToFront()
        '-----------
        'PANEL EC
        PanEC.Width = PanForma.Width
        PanEC.Height = PanForma.Height
        PanEC.Left = PanForma.Left
        PanEC.Top = PanForma.Top

        'PANEL DEVOLUCION
        PanDevolucion.Width = PanForma.Width
        PanDevolucion.Height = PanForma.Height
        PanDevolucion.Left = PanForma.Left
        PanDevolucion.Top = PanForma.Top

        ' The numeric pending amount is kept in Tag for calculations, and the formatted copy in
        ' Text is for display.
        LabImportePendiente.Tag = ElDocumento.ImportePendiente
        LabImportePendienteEC.Tag = LabImportePendiente.Tag
        LabImportePendiente.Text = Format(LabImportePendiente.Tag, "N2")
        LabImportePendienteEC.Text = Format(LabImportePendienteEC.Tag, "N2")
        TexEntregado.Text = ""
        TexEntregado.ReadOnly = False
        TexNotas.Text = ""
        TexVale.Text = ""
        TexVale.Visible = False
        TexAdevolver.Visible = True

        ' A configuration value greater than 0 makes ticket printing the default, and any other
        ' value starts the form with printing off.
        If Val(pConfiguracion.VerticalClave("POR DEFECTO IMPRIMIR TICKET TPV", "0")) > 0 Then
            CheNOticket.Checked = False
        Else
            CheNOticket.Checked = True
        End If
        EstaCuenta = New ClaseCuenta(ElDocumento.CodigoDeLaCuenta)
        Select Case ElDocumento.TipoDocCorto
            Case "F"
                'Botones Especificos 4
                '-------------------------------
                BtnEfectivo.Visible = pConfiguracion.PermitirCobroEFEC
                If BtnEfectivo.Visible = True Then
                    BtnEfectivo.Visible = pConfiguracion.PermitirUsuarioCobro("EFEC")
                End If
                BtnTalon.Visible = pConfiguracion.PermitirCobroTALO
                If BtnTalon.Visible = True Then
                    BtnTalon.Visible = pConfiguracion.PermitirUsuarioCobro("TALO")
                End If
                BtnTarjeta.Visible = pConfiguracion.PermitirCobroTARJ
                If BtnTarjeta.Visible = True Then
                    BtnTarjeta.Visible = pConfiguracion.PermitirUsuarioCobro("TARJ")
                End If
                BtnTransferencia.Visible = pConfiguracion.PermitirCobroTRAN
                If BtnTransferencia.Visible = True Then
                    BtnTransferencia.Visible = pConfiguracion.PermitirUsuarioCobro("TRAN")
                End If
                BtnRecibo.Visible = pConfiguracion.PermitirCobroRECI
                If BtnRecibo.Visible = True Then
                    BtnRecibo.Visible = pConfiguracion.PermitirUsuarioCobro("RECI")
                End If
                BtnAnular.Visible = pConfiguracion.PermitirCobroANUL
                If BtnAnular.Visible = True Then
                    BtnAnular.Visible = pConfiguracion.PermitirUsuarioCobro("ANUL")
                End If
                BtnValeDevolucion.Visible = pConfiguracion.PermitirCobroVALE
                If BtnValeDevolucion.Visible = True Then
                    BtnValeDevolucion.Visible = pConfiguracion.PermitirUsuarioCobro("VALE")
                End If

                BtnEntregasAcuenta.Visible = pConfiguracion.PermitirUsuarioCobro("ACUE")
                If BtnEntregasAcuenta.Visible = True Then
                    EC = New ClaseEntregasAcuenta
                    Try
                        ' If the balance lookup fails, the button is still labelled with 0 and
                        ' then hidden.
                        ImporteEntregasACuenta = EC.SaldoTotalEntregasAcuenta(ElDocumento.CodigoDeLaCuenta)
                    Catch ex As Exception
                        ImporteEntregasACuenta = 0
                    End Try
                    BtnEntregasAcuenta.Text = BtnEntregasAcuenta.Text & " (" & ImporteEntregasACuenta & ")"
                    If ImporteEntregasACuenta = 0 Then
                        BtnEntregasAcuenta.Visible = False
                    End If
                End If
                '-------------------------------
                LabRealizados.Text = "COBROS REALIZADOS"
                LabTituloTotalAcobrar.Text = "Total a cobrar"
                ' A negative pending amount on a collection document means money goes back to the
                ' customer, so the captions change to refunds and entregas a cuenta are not
                ' offered.
                If LabImportePendiente.Tag < 0 Then
                    LabAabonar.Text = "A devolver: " & LabImportePendiente.Text
                    BtnEfectivo.Text = "Devolución Efectivo"
                    BtnTarjeta.Text = "Devolución Tarjeta"
                    BtnTalon.Text = "Devolución Talón"
                    BtnTransferencia.Text = "Devolución Transf."
                    BtnRecibo.Text = "Devolución Recibo Bancario"
                    BtnAnular.Text = "Anular"
                    BtnEntregasAcuenta.Visible = False
                Else
                    LabAabonar.Text = "A cobrar: " & LabImportePendiente.Text
                    BtnEfectivo.Text = "Cobro Efectivo"
                    BtnTarjeta.Text = "Cobro Tarjeta"
                    BtnTalon.Text = "Cobro Talón"
                    BtnTransferencia.Text = "Cobro Transf."
                    BtnRecibo.Text = "Cobro Recibo Bancario"
                    BtnAnular.Text = "Anular"
                    ' The caption is rebuilt from scratch here, so the balance suffix added
                    ' earlier appears only once.
                    BtnEntregasAcuenta.Text = "Cobro E.C."
                    BtnEntregasAcuenta.Text = BtnEntregasAcuenta.Text & " (" & ImporteEntregasACuenta & ")"
                End If

            Case "C", "G"
                'Botones Especificos 9
                '-------------------------------
                BtnEfectivo.Visible = (pConfiguracion.PermitirPagoEFEC And pConfiguracion.PermitirUsuarioPago("EFEC"))
                BtnTalon.Visible = (pConfiguracion.PermitirPagoTALO And pConfiguracion.PermitirUsuarioPago("TALO"))
                BtnTarjeta.Visible = (pConfiguracion.PermitirPagoTARJ And pConfiguracion.PermitirUsuarioPago("TARJ"))
                BtnTransferencia.Visible = (pConfiguracion.PermitirPagoTRAN And pConfiguracion.PermitirUsuarioPago("TRAN"))
                BtnRecibo.Visible = (pConfiguracion.PermitirPagoRECI And pConfiguracion.PermitirUsuarioPago("RECI"))
                BtnAnular.Visible = (pConfiguracion.PermitirPagoANUL And pConfiguracion.PermitirUsuarioPago("ANUL"))
                BtnValeDevolucion.Visible = (pConfiguracion.PermitirPagoVALE And pConfiguracion.PermitirUsuarioPago("VALE"))

                BtnEntregasAcuenta.Visible = (pConfiguracion.PermitirPagoACUE And pConfiguracion.PermitirUsuarioPago("ACUE"))
                ' For payments no balance is looked up, so ImporteEntregasACuenta stays at 0 and
                ' the button's visibility depends only on permissions.
                EC = New ClaseEntregasAcuenta

                '-------------------------------

                LabRealizados.Text = "PAGOS REALIZADOS"
                LabTituloTotalAcobrar.Text = "Total a pagar"
                LabAabonar.Text = "A pagar: " & LabImportePendiente.Text

                BtnEfectivo.Text = "Pago Efectivo"
                BtnTarjeta.Text = "Pago Tarjeta"
                BtnTalon.Text = "Pago Talón"
                BtnTransferencia.Text = "Pago Transf."
                BtnRecibo.Text = "Pago Recibo Bancario"
                BtnValeDevolucion.Text = "Pago Vale"
                BtnAnular.Text = "Anular"
            ' Only "F", "C" and "G" are handled, and any other type just shows a message and
            ' leaves the designer defaults.
            Case Else
                MsgBox("No debria")
        End Select


        Dim systemData As System.Data.DataSet
        Dim DA As System.Data.OleDb.OleDbDataAdapter
        Dim CONN As OleDb.OleDbConnection

        systemData = New DataSet

        CONN = New OleDb.OleDbConnection(pCadenaConexion)
        ' OleDb binds parameters by position at "?", so the name given in AddWithValue is not used
        ' for matching. Rows come in creation order.
        DA = New OleDb.OleDbDataAdapter("SELECT id_movimiento,id_banco, Fecha,Importe,Forma, Notas, numCaja FROM V_MOVIMIENTOS WHERE numDoc=? ORDER BY id_movimiento", CONN)
        DA.SelectCommand.Parameters.AddWithValue("@numDoc", ElDocumento.NumDoc)
        CONN.Open()
        systemData.Clear()
        DA.Fill(systemData, "movi")
        DGV.DataSource = systemData.Tables("movi")
        DGV.AllowUserToAddRows = False


        DA.SelectCommand.Connection.Close()
        CONN.Close()
        ' The identifiers and box number are loaded but hidden, so other code can still read them
        ' from the bound rows.
        DGV.Columns.Item("id_movimiento").Visible = False
        DGV.Columns.Item("id_banco").Visible = False
        DGV.Columns.Item("numcaja").Visible = False
        DGV.RowHeadersVisible = False
        DGV.Columns.Item("forma").Width = 50
        DGV.Columns.Item("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns.Item("importe").DefaultCellStyle.Format = "N2"
        DGV.Columns.Item("importe").Width = 80
        ' The notes column takes the remaining width. For example, a 600 wide grid with fecha 100,
        ' forma 50 and importe 80 gives 600-100-50-80-20 = 350.
        DGV.Columns.Item("notas").Width = DGV.Width - DGV.Columns.Item("fecha").Width - DGV.Columns.Item("forma").Width - DGV.Columns.Item("importe").Width - 20
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' PanTPVs is centred on the form. With a form width of 800 and a panel width of 300, Left
        ' becomes 250.
        PanTPVs.Left = (Me.Width - PanTPVs.Width) / 2
        PanTPVs.Top = (Me.Height - PanTPVs.Height) / 2
        ' Row deletion starts disabled until something else enables it.
        BtnBorrarFila.Enabled = False

        BtnBorrarFila.BackColor = ElDocumento.ColorDocumento
        Me.BackColor = ElDocumento.ColorDocumento
        LabFecha.Text = Now.ToShortDateString


    End Sub


    Private Sub ComCobroEfectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEfectivo.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' Forma is the shared method code read by the amount handlers and by the close handler.
        Forma = "EFEC"
        BotonesBancos(Forma)
        PanForma.Visible = True
        ' Clearing the text raises TexEntregado_TextChanged, which resets the change amount left
        ' over from any earlier method.
        TexEntregado.Text = ""

        LabTituloSuministrado.Text = "Efectivo"
        LabFraseSuministrado.Text = "Importe suministrado"
        TexEntregado.Focus()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub TexEntregado_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TexEntregado.KeyUp
        SoloNumero(e.KeyCode, TexEntregado, ",", False, False)

        If e.KeyCode = Keys.Enter Then
            ' For vouchers with money still owed, Enter on an empty field takes the full pending
            ' amount and moves on to the voucher field instead of accepting.
            If (Forma = "VALE") And (LabImportePendiente.Tag > 0) Then
                If Trim(TexEntregado.Text) = "" Then
                    TexEntregado.Tag = LabImportePendiente.Tag
                    TexEntregado.Text = LabImportePendiente.Text
                End If
                TexVale.Focus()
            Else
                ' For every other case, Enter confirms the operation through the accept button.
                ComAceptarOperacion.PerformClick()
            End If
        End If
    End Sub

    Private Sub TexEntregado_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TexEntregado.TextChanged

        ' An empty field, or the literal "N2", resets the change to 0 rather than trying to parse
        ' it.
        If (TexEntregado.Text.Trim = "") Or (TexEntregado.Text.Trim = "N2") Then
            TexAdevolver.Text = ""
            TexAdevolver.Tag = 0
        Else
            Select Case Forma
                Case "ACUE"
            End Select
            Try
                ' Text that cannot be converted to Single falls into the Catch block, which clears
                ' the change.
                TexEntregado.Tag = CType(TexEntregado.Text, Single)
                ' Setting the caret keeps it at the end of the text after reformatting, so typing
                ' continues to the right.
                TexEntregado.SelectionStart = TexEntregado.Text.Length
                ' Entered minus pending gives the change. For example, 50 - 42.30 = 7.70 is to be
                ' returned, while a negative result means money is still owed.
                TexAdevolver.Tag = TexEntregado.Tag - LabImportePendiente.Tag
                ' Tag is set before Text because TexAdevolver_TextChanged reads the Tag to choose
                ' the colour and caption.
                TexAdevolver.Text = Format(TexAdevolver.Tag, "N2")
            Catch ex As Exception
                TexAdevolver.Text = ""
                TexAdevolver.Tag = 0
            End Try

        End If

    End Sub

    Private Sub ComCancelarEfectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComCancelarOperacion.Click
        PanForma.Visible = False
        ' Restores the editable white entry field and the on-screen keyboard buttons, which other
        ' code may have changed while the panel was open.
        TexEntregado.ReadOnly = False
        TexEntregado.BackColor = Drawing.Color.White
        BtnTeclado.Visible = True
        BtnFlechaDn.Visible = True

    End Sub

    Private Sub TexAdevolver_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TexAdevolver.TextChanged
        Try
            ' Red with "por entregar" means the customer still owes money, and lime with "a
            ' devolver" means change is due. The caption is swapped only when it holds one of
            ' these two texts.
            If TexAdevolver.Tag < 0 Then
                TexAdevolver.ForeColor = Color.Red
                If LabDescripcionAdevolver.Text = "Importe a devolver" Then
                    LabDescripcionAdevolver.Text = "Importe por entregar"
                End If
            Else
                TexAdevolver.ForeColor = Color.Lime
                If LabDescripcionAdevolver.Text = "Importe por entregar" Then
                    LabDescripcionAdevolver.Text = "Importe a devolver"
                End If
            End If
        Catch ex As Exception
            ' If the Tag cannot be compared as a number, the text is greyed out instead of raising
            ' an error.
            TexAdevolver.ForeColor = Color.LightGray
        End Try

    End Sub

    Private Sub FrmCobrosPagos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover


    End Sub

    Private Sub FrmFormaPago_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' The background fill is offset by 2 pixels and painted in the document's colour, the same
        ' colour Load gives the form.
        Dim Frm As Rectangle = New Rectangle(2, 2, Me.Width, Me.Height)
        Dim objPen As System.Drawing.Pen = New System.Drawing.Pen(Color.Black, 4)
        Dim objBrush As New System.Drawing.SolidBrush(ElDocumento.ColorDocumento)
        e.Graphics.FillRectangle(objBrush, Frm)
        objBrush.Dispose()
        objPen.Dispose()

        Dim PintaFormi As New ClaseDibujo

        Dim Titulo As String = ""
        Select Case ElDocumento.TipoDocCorto
            Case "F"
                ' The title follows the same rules as Load: type "F" with a negative pending
                ' amount is a refund, type "F" otherwise is a collection, and types "C" and "G"
                ' are payments.
                If LabImportePendiente.Tag < 0 Then
                    Titulo = "PANEL DE DEVOLUCION"
                Else
                    Titulo = "PANEL DE COBRO"
                End If
            Case "C", "G"
                Titulo = "PANEL DE PAGO"
            Case Else
                MsgBox("No debria")
        End Select

        PintaFormi.DibujarBarraTitulo(e.Graphics, Titulo, 0, True)


    End Sub

    Private Sub ComCobroTarjeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTarjeta.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' This follows the same steps as the cash button, apart from the TARJ code and the
        ' captions.
        Forma = "TARJ"
        BotonesBancos(Forma)
        PanForma.Visible = True
        TexEntregado.Text = ""


        LabTituloSuministrado.Text = "Tarjeta"
        LabFraseSuministrado.Text = "Importe tarjeta"

        TexEntregado.Focus()
        MVcursor(Me, Cursors.Default)
    End Sub
End Class
