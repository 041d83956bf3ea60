' Handles the TPV form's closing and its keyboard shortcuts. On closing, a loaded document with
' unsaved changes is checked and saved, and a failed save keeps the form open. The document number
' is then kept, and the document reference and cursor are cleared. Function keys trigger buttons
' or open panels. Escape first closes an open detail or note panel, and otherwise closes the form
' on the second consecutive press, which in turn runs the closing handler.
Imports System.Data.SqlClient

Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form


#Region "Eventos form"

    Private Sub FrmTPV_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not IsNothing(EsteDocumento) Then
            ' Set by the Escape shortcut when the user declines to save, so closing skips the save
            ' check.
            If Not SalirSinVerificar Then
                If EsteDocumento.HayCambios Then
                    If Not VerificarDatosYsalvarDocumento(True) Then    'Si devuelve True es que no hay foco en tabla detalle y verifica si salva
                        ' Cancelling and exiting here also skips the clean-up below, so the
                        ' document stays loaded for further editing.
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Runs only after a successful save, and only when Comando is 3 and an
                    ' external code is present, passing the saved document's Id and IDcita.
                    If Comando = 3 And Codigo_Externo <> "" Then ActualizarMyConsultaImportePaciente(EsteDocumento.Id_Documento, IDcita)

                    pRefrescar = True
                End If
            End If

            ' Read before the reference is cleared below, so the last document number is still
            ' available after the form closes.
            NumeroDocumento = EsteDocumento.NumDoc

        End If 'If Not IsNothing(EsteDocumento) Then

        Me.Tag = ""
        EsteDocumento = Nothing
        MVcursor(Me, Cursors.Default)

    End Sub

#Region "Atajos de teclado"
    ''' <summary>
    ''' Counts consecutive Escape presses. It is reset when a panel is cancelled, when the form
    ''' closes, or by any key not listed in the Select.
    ''' </summary>
    Private w As Integer

    Private Sub FrmTPV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F9
                e.SuppressKeyPress = True
                BtnCobroPago.PerformClick()
            Case Keys.Escape
                If PanDetalles.Visible Then
                    BtnCancelarDetalles.PerformClick()
                    w = 0
                    Exit Sub
                ElseIf PanObservaciones.Visible Then
                    BtnCancelarNota.PerformClick()
                    w = 0
                    Exit Sub
                End If
                ' For example, the first Escape with no panel open sets w to 1 and does nothing
                ' else; a second Escape makes it 2 and closes the form.
                w = w + 1

                If w = 2 Then   'dos veces para cerrar

                    ' The prompt appears only when this configuration key is true; its default of
                    ' "0" skips it.
                    If CBool(pConfiguracion.VerticalClave("PREGUNTAR POR SALVAR TPV CUANDO ESC", "0")) Then
                        If EsteDocumento.HayCambios Then
                            If MsgBox("¿Desea guardar cambios?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                                ' Answering No discards the changes, so FormClosing neither saves
                                ' nor cancels. Answering Yes leaves HayCambios set, so FormClosing
                                ' saves.
                                EsteDocumento.HayCambios = False
                                SalirSinVerificar = True
                            End If
                        End If
                    End If
                    w = 0
                    Me.Close()
                End If
            Case Keys.F1
                TexCB.Focus()
                e.SuppressKeyPress = True
            Case Keys.F2
                e.SuppressKeyPress = True
                BuscarYCargarClienteOproveedor()

            Case Keys.F3
                If LabFactura.Visible Then
                    e.SuppressKeyPress = True
                    LabFactura_Click(sender, e)
                End If
            Case Keys.F4
                e.SuppressKeyPress = True
                LabOperario_Click(sender, e)
                LisOperarios.Focus()
            Case Keys.F5

                e.SuppressKeyPress = True
                If Not PanDetalles.Visible Then
                    If Not IsNothing(DGV.CurrentRow) Then
                        MostarDetalles()
                    End If
                End If

            Case Keys.F7
                e.SuppressKeyPress = True
                LabFecha_Click(sender, e)
                MonthCalendar1.Focus()
            Case Keys.F10
                e.SuppressKeyPress = True
                If BtnImprimirTicket.Enabled Then
                    BtnImprimirTicket.PerformClick()
                End If

            Case Keys.F11
                e.SuppressKeyPress = True
                If BtnImprimirDocumento.Enabled Then
                    BtnImprimirDocumento.PerformClick()
                End If
            Case Keys.F12
                e.SuppressKeyPress = True
                If BtnImprimirRecibo.Enabled Then
                    BtnImprimirRecibo.PerformClick()
                End If

            Case Keys.S
                ' The S key only acts with Ctrl while the detail panel is visible, and its key
                ' press is not suppressed.
                If PanDetalles.Visible Then
                    If e.Control Then
                        BtnAceptarDetalles.PerformClick()
                    End If
                End If

            Case Keys.Delete

                ' Restricts row deletion to when the tracked focused control is a grid, so Delete
                ' still edits text in other boxes.
                If TypeOf oCajaEnfocadaActual Is DataGridView Then  'solo si estamos en el DGV
                    If Not PanDetalles.Visible Then
                        If Not IsNothing(DGV.CurrentRow) Then
                            BorrarFilaDGV()
                        End If

                    End If
                End If

            Case Else
                w = 0
        End Select


    End Sub

#End Region


#End Region

End Class
