' Manages the payment form's movement grid and its on-account delivery panel. Deleting a grid row
' removes its movimientos record inside a transaction. When the row's notes carry "E.C.", the
' matching entregas_a_cuenta row is removed too, and once numcaja is set the bancos_movimientos
' rows for the document go as well. In the delivery panel, each payment-method textbox keeps its
' amount in Tag, capped by the Tag of its matching maximum button, and every text change
' recomputes the supplied total and the balance. NuevoMovimiento_Y_EntregaAcuenta writes a
' movement and its delivery row together, using the shared ElDocumento, EstaCuenta, Id_banco and
' Id_TPV.
Option Explicit On
Imports System.Data.OleDb
Partial Public Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the grid drops the row and deletes its database records first. Declining the
    ''' confirmation, or a delete that fails, sets e.Cancel so the row stays. With numcaja set, the
    ''' linked bank movements are deleted as well.
    ''' </summary>
    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow

        'destino con bancos movimiento
        'destino con entregas a cuenta
        Dim Conexion = New OleDbConnection(pCadenaConexion)
        ' One command object serves every statement in the handler, so its Transaction property is
        ' set right after BeginTransaction and its Parameters are cleared between statements.
        Dim Comando = New OleDbCommand
        Comando.Connection = Conexion
        ' A DBNull numcaja means no cash closure covers this movement, so only the movement and
        ' any linked delivery are removed. The other branch asks a different confirmation and also
        ' deletes bank movements.
        If IsDBNull(e.Row.Cells("numcaja").Value) Then
            If MsgBox("¿Borrar el asiento: " & e.Row.Cells("fecha").Value & "  " & " Forma: " & e.Row.Cells("forma").Value & "  Importe: " & Format(e.Row.Cells("importe").Value, "N2") & " ?", vbYesNo + vbQuestion, "Confirmar") = vbYes Then
                Comando.CommandText = "DELETE  FROM movimientos WHERE Id_movimiento=" & e.Row.Cells("id_movimiento").Value & ";"

                Conexion.Open()
                ' The transaction ties the movement delete to the delivery delete, so a failure in
                ' either leaves both tables untouched.
                Dim Tran As OleDbTransaction = Conexion.BeginTransaction
                Comando.Transaction = Tran
                Try
                    Comando.ExecuteNonQuery()
                    Dim ConEc As Boolean = False
                    'compruebo si tiene entrega a cuenta
                    If InStr(e.Row.Cells("notas").Value, "E.C.") > 0 Then
                        ' The delivery is matched by document number and by salida equal to the
                        ' absolute amount, because NuevoMovimiento_Y_EntregaAcuenta stores the
                        ' amount as salida. For example, importe -25,5 becomes 25.5, and the comma
                        ' is swapped for a dot so the SQL literal parses. TOP 1 limits the lookup
                        ' to one row when several share that amount.
                        Comando.CommandText = "SELECT TOP 1 Id_entrega FROM entregas_a_cuenta WHERE numDoc = ? AND salida = " & Math.Abs(CDbl(e.Row.Cells("importe").Value)).ToString.Replace(",", ".")
                        ' OleDb binds parameters by position, so this value fills the single ?.
                        ' Appending "" turns a Nothing NumDoc into an empty string.
                        Comando.Parameters.AddWithValue("@numDoc", ElDocumento.NumDoc & "")
                        ' ExecuteScalar yields the first matching id. With no match it yields
                        ' Nothing, which becomes 0 when assigned to a Long.
                        Dim Eli As Long = Comando.ExecuteScalar
                        If IsNumeric(Eli) Then
                            ' The next statement has no placeholder, so the @numDoc parameter is
                            ' removed before it runs.
                            Comando.Parameters.Clear()
                            Comando.CommandText = "DELETE  FROM entregas_a_cuenta WHERE id_entrega = " & Eli
                            Comando.ExecuteNonQuery()
                            ConEc = True
                        End If

                    End If
                    ' The commit and close happen before the message box, so the connection is not
                    ' held open while the user reads it.
                    Tran.Commit()
                    Conexion.Close()

                    If ConEc Then
                        MsgBox("Se ha borrado también la salida de E.C. asociada.", 64)
                    End If

                Catch ex As Exception
                    ' Rolling back restores the movement too. Setting e.Cancel keeps the grid row,
                    ' so the grid and the database still match.
                    Tran.Rollback()
                    Conexion.Close()
                    e.Cancel = True
                    MsgBox(ex.Message)
                End Try

            Else
                ' Declining the confirmation cancels the grid deletion, and no SQL runs.
                e.Cancel = True

            End If
        Else

            ' Here the movement is already inside a cash closure, so the prompt warns the user
            ' before deleting.
            If MsgBox("Ya se ha hecho el cierre de caja de este documento." & vbCrLf & "¿Confirma borrado?", vbYesNo + vbQuestion, "Confirmar") = vbYes Then

                Conexion.Open()
                Dim Tran As OleDbTransaction = Conexion.BeginTransaction
                Comando.Transaction = Tran
                Try
                    Comando.CommandText = "DELETE  FROM movimientos WHERE Id_movimiento=" & e.Row.Cells("id_movimiento").Value & ";"
                    Comando.ExecuteNonQuery()
                    ' LIKE with % on both sides removes every bank movement whose documento
                    ' contains the document number anywhere in the text.
                    Comando.CommandText = "DELETE  FROM bancos_movimientos WHERE documento LIKE ?;"
                    Comando.Parameters.AddWithValue("@documento", "%" & ElDocumento.NumDoc & "%")
                    Comando.ExecuteNonQuery()
                    ' Clearing here matters because the delivery lookup below adds its own
                    ' @numDoc. Without it, the old parameter would be bound to the lookup's ?
                    ' instead.
                    Comando.Parameters.Clear()
                    Dim ConEC As Boolean = False
                    'compruebo si tiene entrega a cuenta
                    If InStr(e.Row.Cells("notas").Value, "E.C.") > 0 Then
                        Comando.CommandText = "SELECT TOP 1 Id_entrega FROM entregas_a_cuenta WHERE numDoc = ? AND salida = " & Math.Abs(CDbl(e.Row.Cells("importe").Value)).ToString.Replace(",", ".")
                        Comando.Parameters.AddWithValue("@numDoc", ElDocumento.NumDoc & "")
                        Dim Eli As Long = Comando.ExecuteScalar
                        If IsNumeric(Eli) Then
                            Comando.Parameters.Clear()
                            Comando.CommandText = "DELETE  FROM entregas_a_cuenta WHERE id_entrega = " & Eli
                            Comando.ExecuteNonQuery()
                            ConEC = True
                        End If

                    End If
                    Tran.Commit()
                    Conexion.Close()
                    If ConEC Then
                        MsgBox("Se ha borrado también la salida de E.C. asociada.", 64)
                    End If
                Catch ex As Exception
                    Tran.Rollback()
                    Conexion.Close()
                    e.Cancel = True
                    ' Style 16 shows the critical icon, while the success messages use 64 for the
                    ' information icon.
                    MsgBox(ex.Message, 16)
                End Try
            Else
                e.Cancel = True

            End If
        End If
    End Sub

    Private Sub LabAcobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabAabonar.Click

    End Sub
    Private Sub FrmCobrosPagos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The Tag holds the pending amount as a number. Zero means nothing is left to pay, so
        ' every payment action is disabled and the label says so.
        If LabImportePendiente.Tag = 0 Then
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
        ' Hands Cursors.Default to MVcursor once the form is on screen.
        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub PanForma_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanForma.Paint

    End Sub

    ''' <summary>
    ''' The five bank buttons share this handler. Each button's Tag carries the bank id kept in
    ''' Id_banco, which NuevoMovimiento_Y_EntregaAcuenta later writes into the movement. The button
    ''' text is shown and also copied into the notes.
    ''' </summary>
    Private Sub BtnBanco0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBanco0.Click, BtnBanco4.Click, BtnBanco3.Click, BtnBanco2.Click, BtnBanco1.Click
        Dim Boton As Button = sender
        LabBanco.Text = Boton.Text
        TexNotas.Text = Boton.Text
        Id_banco = Boton.Tag
    End Sub

    ''' <summary>
    ''' Copies both the numeric Tag and the formatted text, so the delivered box starts out equal to
    ''' the whole pending amount.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFlechaDn.Click
        TexEntregado.Tag = LabImportePendiente.Tag
        TexEntregado.Text = LabImportePendiente.Text

    End Sub

    Private Sub LabFraseSuministrado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFraseSuministrado.Click

    End Sub

    Private Sub BtnCancelarTPV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarTPV.Click
        PanTPVs.Visible = False
    End Sub

    ''' <summary>
    ''' The TPV button's Tag becomes Id_TPV, which the movement insert stores, and the picker panel
    ''' is then hidden.
    ''' </summary>
    Private Sub BtnTPV0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTPV5.Click, BtnTPV4.Click, BtnTPV3.Click, BtnTPV2.Click, BtnTPV1.Click, BtnTPV0.Click
        Dim Boton As Button = sender

        Id_TPV = Boton.Tag


        PanTPVs.Visible = False
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Passes the grid, the key event and the deleting handler to TeclaSuprEnRejilla.
        ' BtnBorrarFila_Click also calls this handler with a synthetic Delete key.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub

    Private Sub PanTPVs_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanTPVs.Paint

    End Sub

    ''' <summary>
    ''' The Delete key, given to the grid's KeyDown, routes the deletion through DGV_UserDeletingRow, with its
    ''' confirmation and database deletes. The DoEvents calls let the grid settle before the row
    ''' count is read.
    ''' </summary>
    Private Sub BtnBorrarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarFila.Click
        DGV.Focus()
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        ' The delete button stays enabled only while rows remain to delete.
        If DGV.Rows.Count > 0 Then
            BtnBorrarFila.Enabled = True
        Else
            BtnBorrarFila.Enabled = False
        End If
    End Sub

    Private Sub BtnCancelarEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarEC.Click
        ' Setting this flag makes the delivery TextChanged handler return at once, so its
        ' recalculation does not run while the panel is dismissed.
        OmitirEjecucion = True
        PanEC.Visible = False
    End Sub

    Private Sub BtnECefectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECefectivo.Click
        ' The button's Tag holds the maximum available for this method. The box receives the
        ' smaller of that and the pending delivery amount: with a Tag of 50 and 30 pending, it
        ' gets 30. The same rule repeats for the other four methods below.
        If BtnECefectivo.Tag > LabImportePendienteEC.Tag Then
            TexECefectivo.Text = LabImportePendienteEC.Text
            TexECefectivo.Tag = LabImportePendienteEC.Tag
        Else
            TexECefectivo.Text = BtnECefectivo.Text
            TexECefectivo.Tag = BtnECefectivo.Tag
        End If
    End Sub

    Private Sub BtnECtarjeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECtarjeta.Click
        If BtnECtarjeta.Tag > LabImportePendienteEC.Tag Then
            TexECtarjeta.Text = LabImportePendienteEC.Text
            TexECtarjeta.Tag = LabImportePendienteEC.Tag
        Else
            TexECtarjeta.Text = BtnECtarjeta.Text
            TexECtarjeta.Tag = BtnECtarjeta.Tag
        End If
    End Sub

    Private Sub BtnECtalon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECtalon.Click
        If BtnECtalon.Tag > LabImportePendienteEC.Tag Then
            TexECtalon.Text = LabImportePendienteEC.Text
            TexECtalon.Tag = LabImportePendienteEC.Tag
        Else
            TexECtalon.Text = BtnECtalon.Text
            TexECtalon.Tag = BtnECtalon.Tag
        End If
    End Sub

    Private Sub BtnECtransferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECtransferencia.Click
        If BtnECtransferencia.Tag > LabImportePendienteEC.Tag Then
            TexECtransferencia.Text = LabImportePendienteEC.Text
            TexECtransferencia.Tag = LabImportePendienteEC.Tag
        Else
            TexECtransferencia.Text = BtnECtransferencia.Text
            TexECtransferencia.Tag = BtnECtransferencia.Tag
        End If
    End Sub

    Private Sub BtnECrecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECrecibo.Click
        If BtnECrecibo.Tag > LabImportePendienteEC.Tag Then
            TexECrecibo.Text = LabImportePendienteEC.Text
            TexECrecibo.Tag = LabImportePendienteEC.Tag
        Else
            TexECrecibo.Text = BtnECrecibo.Text
            TexECrecibo.Tag = BtnECrecibo.Tag
        End If
    End Sub


    ''' <summary>
    ''' The five keypad buttons share this handler. The clicked button's Name picks both the target
    ''' textbox and the button whose Tag sets its limit.
    ''' </summary>
    Private Sub BtnTecladoEfectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECtecladoRecibo.Click, BtnECtecladoTransferencia.Click, BtnECtecladoTalon.Click, BtnECtecladoEfectivo.Click, BtnECtecladoTarjeta.Click
        Dim teclado = New FrmTecladoNumerico
        Dim EsteBoton As Button = sender
        Dim Caja As TextBox
        Dim BotonMaximo As Button
        Select Case EsteBoton.Name
            Case "BtnECtecladoEfectivo"
                Caja = TexECefectivo
                BotonMaximo = BtnECefectivo
            Case "BtnECtecladoRecibo"
                Caja = TexECrecibo
                BotonMaximo = BtnECrecibo
            Case "BtnECtecladoTalon"
                Caja = TexECtalon
                BotonMaximo = BtnECtalon
            Case "BtnECtecladoTarjeta"
                Caja = TexECtarjeta
                BotonMaximo = BtnECtarjeta
            Case "BtnECtecladoTransferencia"
                Caja = TexECtransferencia
                BotonMaximo = BtnECtransferencia
            Case Else
                MsgBox("No")
                Exit Sub
        End Select
        teclado.Caja = Caja
        teclado.MostrarComa = True
        ' The modal keypad edits Caja directly. Only a confirmed entry (SeleccionOK) is checked
        ' against the maximum.
        teclado.ShowDialog()
        If teclado.SeleccionOK Then
            CompruebaDisponibilidad(Caja, BotonMaximo)
        End If
    End Sub

    Private Sub CompruebaDisponibilidad(ByVal caja As TextBox, ByVal botonMaximo As Button)
        ' The numeric test runs on the text with its comma turned into a dot, while CSng below
        ' parses the original text.
        If IsNumeric(caja.Text.Replace(",", ".")) Then
            ' The limit is the button's Tag rounded to two decimals. A Tag of 20.004 gives 20.00,
            ' so typing 20,01 is rejected with a beep and a message. Mid(Name, 6) turns
            ' "TexECefectivo" into "efectivo", shown as "EFECTIVO".
            If CSng(caja.Text) > Math.Round(botonMaximo.Tag, 2) Then
                Beep()
                MsgBox("Máximo disponible entregas a cuenta -> " & Mid(caja.Name, 6).ToUpper & ": " & botonMaximo.Text, 16)
                ' Over the limit, or on non-numeric text, the box is emptied and its Tag set to 0,
                ' so it adds nothing to the totals.
                caja.Tag = 0
                caja.Text = ""
                Exit Sub
            Else
                ' Storing the parsed amount in Tag is what lets the totals handler add up the
                ' boxes numerically.
                caja.Tag = CSng(caja.Text)
            End If

        Else
            caja.Tag = 0
            caja.Text = ""
        End If

    End Sub

    Private Sub TexECefectivo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexECefectivo.KeyUp
        ' Each key release in a delivery box is handed to SoloNumero with the comma as its extra
        ' character. The four handlers below do the same for their boxes.
        SoloNumero(e.KeyCode, TexECefectivo, ",", False, False)
    End Sub

    Private Sub TexECtarjeta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexECtarjeta.KeyUp
        SoloNumero(e.KeyCode, TexECtarjeta, ",", False, False)
    End Sub

    Private Sub TexECtalon_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexECtalon.KeyUp
        SoloNumero(e.KeyCode, TexECtalon, ",", False, False)
    End Sub

    Private Sub TexECtransferencia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexECtransferencia.KeyUp
        SoloNumero(e.KeyCode, TexECtransferencia, ",", False, False)
    End Sub

    Private Sub TexECrecibo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexECrecibo.KeyUp
        SoloNumero(e.KeyCode, TexECrecibo, ",", False, False)
    End Sub

    Private Sub TexECefectivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexECtarjeta.TextChanged, TexECefectivo.TextChanged, TexECrecibo.TextChanged, TexECtransferencia.TextChanged, TexECtalon.TextChanged
        ' The flag from BtnCancelarEC_Click suppresses this whole recalculation.
        If OmitirEjecucion Then
            Exit Sub
        End If

        Dim Boton As Button
        Dim Caja As TextBox = sender
        ' The box's Name selects the maximum button that CompruebaDisponibilidad checks against.
        Select Case Caja.Name
            Case "TexECefectivo"
                Boton = BtnECefectivo
            Case "TexECrecibo"
                Boton = BtnECrecibo
            Case "TexECtalon"
                Boton = BtnECtalon
            Case "TexECtarjeta"
                Boton = BtnECtarjeta
            Case "TexECtransferencia"
                Boton = BtnECtransferencia
            Case Else
                MsgBox("no")
                Exit Sub
        End Select

        ' Text that is not numeric is wiped and counts as 0. Setting Text to "" raises this event
        ' again, but that second pass finds nothing to change.
        If IsNumeric(Caja.Text) Then
            Caja.Tag = CSng(Caja.Text)
        Else
            Caja.Text = ""
            Caja.Tag = 0
        End If
        CompruebaDisponibilidad(Caja, Boton)

        ' The supplied total is the sum of the five Tags, which relies on each Tag holding a
        ' number. For example, 10 in cash and 5.5 by card give 15.5, and with 20 pending the
        ' balance shows 4,50 in a comma locale.
        LabSuministradoEC.Tag = TexECefectivo.Tag + TexECrecibo.Tag + TexECtalon.Tag + TexECtarjeta.Tag + TexECtransferencia.Tag
        LabSuministradoEC.Text = Format(LabSuministradoEC.Tag, "N2")

        LabSaldoEC.Tag = LabImportePendienteEC.Tag - LabSuministradoEC.Tag
        LabSaldoEC.Text = Format(LabSaldoEC.Tag, "N2")

        ' Focus is returned to the box that was just edited.
        Caja.Focus()
    End Sub

    Private Sub BtnECborrarEfectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECborrarEfectivo.Click
        ' Emptying the text fires TextChanged, which zeroes the Tag anyway and recomputes the
        ' supplied total and balance. The other clear buttons work the same way.
        TexECefectivo.Text = ""
        TexECefectivo.Tag = 0
    End Sub

    Private Sub BtnECborrarTarjeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECborrarTarjeta.Click
        TexECtarjeta.Text = ""
        TexECtarjeta.Tag = 0
    End Sub

    Private Sub BtnECborrarTalon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECborrarTalon.Click
        TexECtalon.Text = ""
        TexECtalon.Tag = 0
    End Sub

    Private Sub BtnECborrarTransferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECborrarTransferencia.Click
        TexECtransferencia.Text = ""
        TexECtransferencia.Tag = 0
    End Sub

    Private Sub BtnECborrarRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnECborrarRecibo.Click
        TexECrecibo.Text = ""
        TexECrecibo.Tag = 0
    End Sub

    ''' <summary>
    ''' Writes a movement and its delivery row in one transaction. It returns True after committing
    ''' and sets Me.Forma, or rolls back, shows the error and returns False.
    ''' </summary>
    Private Function NuevoMovimiento_Y_EntregaAcuenta(ByVal Forma As String, ByVal Importe As Single, ByVal NotaMov As String, ByVal NotaEC As String) As Boolean
        'añade movimiento y entrega acuenta
        Dim Conexion = New OleDbConnection(pCadenaConexion)
        Dim Comando = New OleDbCommand
        Comando.Connection = Conexion

        Conexion.Open()
        Dim Tran As OleDbTransaction = Conexion.BeginTransaction
        Comando.Transaction = Tran

        Try
            ' The movement gets id_cierre 0 and the currently selected Id_banco and Id_TPV. The
            ' amount is written with a dot decimal, and the date is written as a quoted Now
            ' string. Forma and Notas fill the two ? placeholders in order.
            Comando.CommandText = "INSERT INTO MOVIMIENTOS (Id_documento,Importe,Forma,id_cierre, id_banco,Id_TPV,Notas,Fecha) VALUES (" & ElDocumento.Id_Documento & "," & Replace(Importe, ",", ".") & ",?," & 0 & "," & Id_banco & "," & Id_TPV & ",?,'" & Now.ToString & "');"
            Comando.Parameters.AddWithValue("@Forma", If(Forma, ""))
            Comando.Parameters.AddWithValue("@Notas", If(NotaMov, ""))

            Comando.ExecuteNonQuery()
            ' Parameters are cleared so the delivery insert binds only its own four values.
            Comando.Parameters.Clear()
            Comando.CommandText = "INSERT INTO entregas_a_cuenta("
            Comando.CommandText += "fecha, entrada,salida, Id_cuenta,numDoc, Nombre,forma,notas "
            Comando.CommandText += ") VALUES ("
            Comando.CommandText += "'" & Now.ToString & "',"
            ' Entrada is 0 and salida is the amount, which is the column the deletion lookup
            ' compares with the row's absolute importe.
            Comando.CommandText += "" & 0 & ","
            Comando.CommandText += "" & Importe.ToString.Replace(",", ".") & ","
            Comando.CommandText += "" & EstaCuenta.Id_cuenta & ","
            Comando.CommandText += "?,"
            Comando.CommandText += "?,"
            Comando.CommandText += "?,"
            Comando.CommandText += "?"
            Comando.CommandText += ")"
            ' These four parameters must be added in the order numDoc, Nombre, forma, notas,
            ' matching the ? positions listed above.
            Comando.Parameters.AddWithValue("@numDoc", ElDocumento.NumDoc & "")
            Comando.Parameters.AddWithValue("@Nombre", EstaCuenta.Nombre & "")
            Comando.Parameters.AddWithValue("@forma", If(Forma, ""))
            Comando.Parameters.AddWithValue("@notas", If(NotaEC, ""))
            Comando.ExecuteNonQuery()
            Tran.Commit()
            Conexion.Close()
            ' Me.Forma is updated only after the commit, so it records the last payment method
            ' saved successfully.
            Me.Forma = Forma
            Return True
        Catch ex As Exception
            Tran.Rollback()
            Conexion.Close()
            MsgBox(ex.Message)
            Return False

        End Try

    End Function
End Class
