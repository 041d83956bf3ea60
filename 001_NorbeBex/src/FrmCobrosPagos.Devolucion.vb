' Handles the closing actions of the charges-and-payments form: posting the amounts entered for
' each payment method, settling a refund against the customer's documents that still have amounts
' pending, and an optional date picker for the form's date label. Each payment method is posted
' through RegistrarMetodo, which records a method in MetodosRegistrados once it succeeds. Pressing
' accept again after a failure therefore carries on with the methods not yet posted. The refund
' reads the pending documents from the database and posts paired "DEVO" movements, one on the
' pending document and one on ElDocumento. Both accept handlers set SeleccionOK and close the form
' only when they finish their work.
Imports System.Collections.Generic

Partial Public Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

    ' Payment methods already posted while this form is open, so they are not posted twice.
    Private MetodosRegistrados As New List(Of String)

    ''' <summary>
    ''' A method already in the list returns True without posting again, so a repeated call does
    ''' nothing. A method is added only after NuevoMovimiento_Y_EntregaAcuenta succeeds, so a failed
    ''' method is attempted again on the next call.
    ''' </summary>
    Private Function RegistrarMetodo(ByVal Metodo As String, ByVal Importe As Object, _
    ByVal Concepto As String, ByVal ConceptoSalida As String) As Boolean
        If MetodosRegistrados.Contains(Metodo) Then Return True
        If Not NuevoMovimiento_Y_EntregaAcuenta(Metodo, Importe, Concepto, ConceptoSalida) Then Return False
        MetodosRegistrados.Add(Metodo)
        Return True
    End Function

    Private Sub BtnAceptarEC_Click(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles BtnAceptarEC.Click

        ' Each amount is rounded to decimalesPVP places before it is compared, so a leftover below
        ' the last decimal counts as zero. With 2 places, 0.004 rounds to 0.00 and is treated as
        ' not supplied.
        If Math.Round(LabSaldoEC.Tag, decimalesPVP) < 0 Then
            MsgBox("No puede quedar saldo negativo. Rectifique los importes suministrados", vbCritical)

        ElseIf Math.Round(LabSuministradoEC.Tag, decimalesPVP) = 0 Then
            MsgBox("No ha suministrado ningún importe", vbCritical)

        Else

            '-----------------------------------------------------------------------------
            If Math.Round(TexECefectivo.Tag, decimalesPVP) > 0 Then
                'facturamos la cantidad
                If Not RegistrarMetodo("EFEC", TexECefectivo.Tag, _
                "Pago desde E.C.EFECTIVO", "Salida E.C. EFEC") Then
                    ' Exiting here leaves the earlier methods posted and listed in
                    ' MetodosRegistrados while the form stays open. A second press of accept skips
                    ' them and retries from this method.
                    MsgBox("No se pudo registrar movimiento. Intentalo de nuevo en unos segundos", vbCritical)
                    Exit Sub
                End If
            End If
            '------------------------------------------------------------------------------
            If Math.Round(TexECrecibo.Tag, decimalesPVP) > 0 Then
                'facturamos la cantidad
                If Not RegistrarMetodo("RECI", TexECrecibo.Tag, _
                "Pago desde E.C.RECIBO", "Salida E.C. RECI") Then
                    MsgBox("No se pudo registrar movimiento. Intentalo de nuevo en unos segundos", vbCritical)
                    Exit Sub
                End If
            End If
            '-------------------------------------------------------------------------------
            If Math.Round(TexECtalon.Tag, decimalesPVP) > 0 Then
                'facturamos la cantidad
                If Not RegistrarMetodo("TALO", TexECtalon.Tag, _
                    "Pago desde E.C.TALON", "Salida E.C. TALO") Then
                    MsgBox("No se pudo registrar movimiento. Intentalo de nuevo en unos segundos", vbCritical)
                    Exit Sub
                End If
            End If
            '-------------------------------------------------------------------------------
            If Math.Round(TexECtarjeta.Tag, decimalesPVP) > 0 Then
                'facturamos la cantidad
                If Not RegistrarMetodo("TARJ", TexECtarjeta.Tag, _
                    "Pago desde E.C.TARJETA", "Salida E.C. TARJ") Then
                    MsgBox("No se pudo registrar movimiento. Intentalo de nuevo en unos segundos", vbCritical)
                    Exit Sub
                End If
            End If

            '-------------------------------------------------------------------------------
            If Math.Round(TexECtransferencia.Tag, decimalesPVP) > 0 Then
                'facturamos la cantidad
                If Not RegistrarMetodo("TRAN", TexECtransferencia.Tag, _
                    "Pago desde E.C.TRANSFERENCIA", "Salida E.C. TRAN") Then
                    MsgBox("No se pudo registrar movimiento. Intentalo de nuevo en unos segundos", vbCritical)
                    Exit Sub
                End If
            End If

            ' Reached only when every method with a positive amount was posted or had already been
            ' posted. SeleccionOK is set only on this path.
            SeleccionOK = True
            MVcursor(Me, Cursors.Default)
            Me.Close()

        End If


    End Sub

    ''' <summary>
    ''' Hides the refund panel without posting anything.
    ''' </summary>
    Private Sub BtnCancelarDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarDevolucion.Click
        PanDevolucion.Visible = False
    End Sub

    Private Sub BtnAceptarDevolucion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarDevolucion.Click

        Dim MiConn As New OleDb.OleDbConnection
        MiConn.ConnectionString = pCadenaConexion
        MiConn.Open()

        Dim strCon As String
        strCon = "SELECT * FROM v_pendientes_cobro WHERE id_cuenta= ?"

        Dim MiComando As OleDb.OleDbCommand
        Dim MiAdaptador As OleDb.OleDbDataAdapter
        Dim MiTabla As DataTable

        MiComando = New OleDb.OleDbCommand(strCon, MiConn)
        ' OleDb binds parameters by their position against "?", so the name given here is not used
        ' for matching.
        MiComando.Parameters.AddWithValue("@id_cuenta", EstaCuenta.Id_cuenta)

        MiAdaptador = New OleDb.OleDbDataAdapter(MiComando)
        MiTabla = New DataTable()
        MiAdaptador.Fill(MiTabla)

        If MiTabla.Rows.Count > 0 Then


            For Each Fila As DataRow In MiTabla.Rows


                ' First pass: the first document, in row order, whose pending amount covers the
                ' absolute refund takes the whole refund, and the handler ends there.
                If Fila("pendiente") >= Math.Abs(LabImportePendiente.Tag) Then

                    Dim ClasDoc As New ClaseDocumento(Fila("numDoc"))

                    ' The pending document gets the absolute amount, while ElDocumento gets the
                    ' Tag value with its own sign. A refund of -25 posts +25 on the document and
                    ' -25 on ElDocumento.
                    ClasDoc.NuevoMovimiento(Math.Abs(LabImportePendiente.Tag), "DEVO", _
                    "DEVOLUCION " & Me.ElDocumento.NumDoc, Now.ToString, 0, _
                     pConfiguracion.Horizontal("id_tpv"), -1)

                    'le anotamos a la factura el movimiento contrario pero sin motivo
                    Me.ElDocumento.NuevoMovimiento(LabImportePendiente.Tag, "DEVO", "DEVOLUCION " & Fila("numDoc"), _
                    Now.ToString, 0, pConfiguracion.Horizontal("id_tpv"), -1)

                    MsgBox("Se ha aceptado la devolución con cargo al docuemnto " & Fila("numDoc"), vbCritical)

                    SeleccionOK = True
                    Me.Close()

                    ' Exit Sub skips the close at the end of the method, so the connection is
                    ' closed here instead.
                    MiConn.Close()
                    Exit Sub

                End If

            Next

            'llegados a este punto hemos de repartir la devolucion entre varios documentos
            Dim Faltante As Decimal = Math.Abs(CDec(LabImportePendiente.Tag))
            ' Collects the numbers of the charged documents, separated by spaces, for the final
            ' message.
            Dim Docus As String = ""
            For Each Fila As DataRow In MiTabla.Rows

                ' The second pass applies to each document, in row order, as much of the remaining
                ' refund as its pending amount allows. For example, with a refund of 100 and pending
                ' amounts of 60, 30 and 50, it posts 60, 30 and 10.
                If Math.Round(Faltante, decimalesPVP) > 0 Then
                    ' Parte is limited both by this document's pending amount and by what is still
                    ' left of the refund.
                    Dim Parte As Decimal = Math.Min(CDec(Fila("pendiente")), Faltante)
                    Dim ClasDoc As New ClaseDocumento(Fila("numDoc"))
                    ' ElDocumento's matching movement takes the refund's sign times Parte. A
                    ' refund of -100 split 60/40 posts +60 and +40 on the documents and -60 and
                    ' -40 on ElDocumento.
                    ClasDoc.NuevoMovimiento(Parte, "DEVO", "DEVOLUCION " & Fila("numDoc"), _
                    Now.ToString, 0, pConfiguracion.Horizontal("id_tpv"), -1)
                    Faltante -= Parte
                    Docus &= " " & Fila("numDoc")

                    'le anotamos a la factura el movimiento contrario pero sin motivo
                    Me.ElDocumento.NuevoMovimiento(Math.Sign(CDec(LabImportePendiente.Tag)) * Parte, "DEVO", "DEVOLUCION " & Fila("numDoc"), _
                    Now.ToString, 0, pConfiguracion.Horizontal("id_tpv"), -1)

                End If


            Next


            MsgBox("Se ha aceptado la devolución con cargo a los docuemntos " & Docus, vbCritical)

            SeleccionOK = True
            Me.Close()


        Else
            ' Shown when the query returns no pending rows for the account; nothing is posted and
            ' the form stays open.
            MsgBox("Este cliente no tiene saldo pendiente de pago.", vbCritical)
        End If


        MiConn.Close()


    End Sub


    Private Sub LabFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFecha.Click
        ' The date picker opens only on a Shift-click; a plain click does nothing.
        If Not My.Computer.Keyboard.ShiftKeyDown Then Exit Sub

        If PanFecha.Visible = True Then
            PanFecha.Visible = False
        Else
            ' CDate parses the label text, so the label must hold a date it can read.
            MonthCalendar1.SelectionStart = CDate(LabFecha.Text)
            LabFechaSel.Text = LabFecha.Text
            PanFecha.Visible = True
            PanFecha.BringToFront()
            ' Centers the calendar in the panel: a panel 300 wide and a calendar 220 wide give a
            ' Left of 40.
            MonthCalendar1.Left = (PanFecha.Width - MonthCalendar1.Width) / 2
        End If
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        LabFechaSel.Text = Me.MonthCalendar1.SelectionStart.ToShortDateString
        ' Text shows the short date, while Tag keeps the full date-time string of the selection.
        LabFechaSel.Tag = Me.MonthCalendar1.SelectionStart.ToString
    End Sub

    Private Sub BtnCancelarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarFecha.Click
        PanFecha.Visible = False
    End Sub

    Private Sub BtnAceptarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarFecha.Click
        LabFecha.Text = MonthCalendar1.SelectionRange.Start
        ' Tag pairs the chosen date with the current time of day, so a later reader of Tag gets a
        ' full timestamp.
        LabFecha.Tag = MonthCalendar1.SelectionRange.Start & " " & Now.ToShortTimeString
        PanFecha.Visible = False
    End Sub
End Class
