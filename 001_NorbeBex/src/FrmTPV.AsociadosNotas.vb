' Partial piece of the point-of-sale document form that handles the side tools around the current
' document (EsteDocumento): invoice numbering by shift-click, linking other documents, public and
' internal notes, the article picker, receipt printing, cloning, and shortcuts to the account's
' balance and record. Each handler works on the shared EsteDocumento and EstaCuenta. Changes made
' through the document object are then reflected in labels, panels and the DGV grid. The associate
' panel (PanAsociados) and notes panel (PanObservaciones) are shown by one label click and hidden
' by their save or cancel buttons. TimerNotas makes LabNotas blink while the document carries
' notes.
Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    ' Para entrar articulos

    ' Para poner observaciones en el DataGridView del documento

    Private Sub LabFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFactura.Click
        ' Only a shift-click acts, so an ordinary click on the invoice label changes nothing.
        If My.Computer.Keyboard.ShiftKeyDown = False Then
            Exit Sub
        End If

        ' An empty label means the document has no invoice number yet, so one is requested. A
        ' label with text takes the Else branch, which calls DevolverNumeroDeFactura and shows
        ' whatever Factura then holds.
        If LabFactura.Text = "" Then
            ' Account 4 is refused here, as the message explains, before any number is generated
            ' or the document saved.
            If EstaCuenta.Id_cuenta = 4 Then
                MsgBox("Las entregas a cuenta no llevan número de factura. El número de factura va en la factura al cliente", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' First try to generate directly; if that yields an empty string, save the document
            ' without prompting and try once more.
            If EsteDocumento.GenerarNumeroDeFactura <> "" Then
                LabFactura.Text = EsteDocumento.Factura
            Else
                Dim Guardado As Boolean = VerificarDatosYsalvarDocumento(False)

                If Guardado = True Then
                    If EsteDocumento.GenerarNumeroDeFactura <> "" Then
                        LabFactura.Text = EsteDocumento.Factura
                    ElseIf IsNothing(EsteDocumento.NumDoc) Then
                        MsgBox("Para pedir número de factura, primero debe añadir líneas al documento.", MsgBoxStyle.Critical, "Error")
                    Else
                        MsgBox("No se ha podido generar el número de factura", MsgBoxStyle.Critical, "Error")
                    End If
                End If
            End If

            Dim Dias As Long = DateDiff(DateInterval.Day, EsteDocumento.Fecha, Now)

            ' DateDiff by day counts calendar boundaries crossed, so a document dated two days ago
            ' gives 2 and prompts, while one dated yesterday gives 1 and does not.
            If DateDiff(DateInterval.Day, EsteDocumento.Fecha, Now) > 1 Then
                If MsgBox("El documento original tiene fecha de factura " & EsteDocumento.Fecha.ToShortDateString & ". (Hace " & Dias & " dias)" & vbCrLf & "¿ Actualizar fecha de factura a dia de hoy?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    LabFecha.Text = Now.ToString
                    ToolTip1.SetToolTip(LabFecha, LabFecha.Text)
                    ' The document date takes the text just written to LabFecha, so the label, the
                    ' tooltip and the document stay the same.
                    EsteDocumento.Fecha = LabFecha.Text
                End If
            End If

        Else
            EsteDocumento.DevolverNumeroDeFactura()
            LabFactura.Text = EsteDocumento.Factura
        End If
    End Sub


    ''' <summary>
    ''' Reuses an open window whose caption equals the clicked label's text. Only when none matches
    ''' does it load the document through the MDI search box.
    ''' </summary>
    Private Sub Click_Asociados(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Label = sender
        For Each ventana As Form In Application.OpenForms
            If ventana.Text = obj.Text Then
                ventana.WindowState = FormWindowState.Normal
                ventana.BringToFront()
                Exit Sub
            End If
        Next

        Dim etiq As Label = sender

        MDI.TexNumDoc.Text = etiq.Text
        MDI.TexNumDoc.Tag = Nothing
        MDI.BtnBuscarDocumento_Click(Nothing, EventArgs.Empty) ' el panel del botón está oculto: PerformClick no haría nada

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanLinks.Paint

    End Sub


    Private Sub LabAsociados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabAsociados.Click

        If IsNothing(EsteDocumento) Then
            Beep()
            Exit Sub
        End If

        ' A Nothing result means no associations; the delete button is then disabled because the
        ' list stays empty.
        Dim DocAsociados() As String = EsteDocumento.DocumentosAociados

        LisAsociados.Items.Clear()

        If IsNothing(DocAsociados) Then
            BtnBorrarAsociado.Enabled = False
        Else
            BtnBorrarAsociado.Enabled = True
            For i As Integer = 0 To DocAsociados.Length - 1
                LisAsociados.Items.Add(DocAsociados(i))
            Next

        End If

        ' The entry box starts blank, so BtnAsociar stays disabled until TexAsociado_TextChanged
        ' sees a valid length.
        TexAsociado.Text = ""
        BtnAsociar.Enabled = False
        PanAsociados.Visible = True
        TexAsociado.Focus()

    End Sub

    Private Sub BtnAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociar.Click
        If TexAsociado.Text.Trim = "" Then
            Beep()
            MsgBox("Debe poner un documento a asociar.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Checks, in order, that the text is present, that the document exists, and that the
        ' association is stored. Each failure stops with the panel still open so the user can
        ' correct it.
        If ExisteDocumento(TexAsociado.Text) = False Then
            Beep()
            MsgBox("No exist el documento o está mal escrito.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If EsteDocumento.AsociarDocumento(TexAsociado.Text) = False Then
            MsgBox("no se ha podido asociar el documento", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Runs only after a successful association. The panel then closes.
        CrearLabelAsociados()

        PanAsociados.Visible = False

    End Sub

    Private Sub BtnBorrarAsociado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarAsociado.Click
        If LisAsociados.SelectedIndex < 0 Then
            MsgBox("Selccione un documento de la lista antes de pulsar este botón.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim numDoc As String = LisAsociados.Items(LisAsociados.SelectedIndex).ToString

        ' The list entry is removed only after the association is deleted in the document. A
        ' failure leaves the list unchanged.
        If EsteDocumento.EliminarAsociacionDocumento(numDoc) = False Then
            MsgBox("no se ha podido eliminar la asocición del documento", MsgBoxStyle.Critical)
            Exit Sub
        End If

        LisAsociados.Items.RemoveAt(LisAsociados.SelectedIndex)

        ' Link labels are matched by their text and only hidden, not removed from PanLinks.
        For Each obj As Control In PanLinks.Controls
            If obj.Text = numDoc Then
                obj.Visible = False
            End If
        Next

    End Sub

    Private Sub BtnPegarDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPegarDoc.Click
        Try
            ' Clipboard access can throw, for example when another process holds it, so the error
            ' is shown instead of escaping the handler.
            TexAsociado.Text = Clipboard.GetText

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub TexAsociado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexAsociado.TextChanged
        ' Exactly nine characters enables the button. An eight- or ten-character entry keeps it
        ' disabled.
        If TexAsociado.Text.Length = 9 Then
            BtnAsociar.Enabled = True
        Else
            BtnAsociar.Enabled = False

        End If
    End Sub

    Private Sub LabNumDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabNumDoc.Click

    End Sub

    Private Sub BtnCancelarAsociar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarAsociar.Click
        PanAsociados.Visible = False

    End Sub

    Private Sub DGV_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DGV.Paint
        ' Poner las observaciones debajo de las columnas que soporten texto libre(Descripcion y RefProveedor)

        Dim Ypos As Integer
        ' Adds up the row heights to find the bottom of the grid rows. For example, three rows of
        ' 22 pixels give 66, plus 32 makes 98, where DetallesLineas is drawn at x=40.
        For Each Row As DataGridViewRow In DGV.Rows()
            Ypos = Ypos + Row.Height
        Next

        Ypos = Ypos + 32

        Using Fuente As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString(DetallesLineas, Fuente, Brushes.Black, 40, Ypos)
        End Using

    End Sub

    Private Sub LabBorrarDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabBorrarDetalle.Click
        TexDetalle.Text = ""

    End Sub

    Private Sub LabNotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabNotas.Click
        ' Stretches the notes panel over the whole client area of the form before showing it.
        PanObservaciones.Width = Me.ClientRectangle.Width
        PanObservaciones.Height = Me.ClientRectangle.Height
        PanObservaciones.Left = 0
        PanObservaciones.Top = 0
        PanObservaciones.Show()
        PanObservaciones.BringToFront()
        TexNotasInternas.Focus()

    End Sub

    Private Sub BtnCancelarNota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarNota.Click
        PanObservaciones.Visible = False

    End Sub

    Private Sub BtnSalvarNota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvarNota.Click

        ' Observaciones holds the public notes first. When internal notes are present, they follow
        ' after the "~~~#~~~~" marker; with blank internal notes no marker is added.
        EsteDocumento.Observaciones = TexNotasPublicas.Text

        If TexNotasInternas.Text.Trim <> "" Then
            EsteDocumento.Observaciones &= "~~~#~~~~" & TexNotasInternas.Text
        End If

        ' The blinking of LabNotas follows whether any notes remain after trimming.
        If EsteDocumento.Observaciones.Trim = "" Then
            TimerNotas.Enabled = False
        Else
            TimerNotas.Enabled = True
        End If


        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDb.OleDbCommand
        ' OleDb binds "?" placeholders by position, so the parameter name added below is not used
        ' for matching.
        cmd.CommandText = "UPDATE documentos SET Observaciones=? "
        cmd.CommandText &= " WHERE Id_documento=" & EsteDocumento.Id_Documento & ";"
        cmd.Parameters.AddWithValue("@Observaciones", EsteDocumento.Observaciones)

        cmd.Connection = cn
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try

        PanObservaciones.Visible = False
    End Sub

    Private Sub TimerNotas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNotas.Tick
        ' Each tick swaps the label between blue and red, producing the blink while notes exist.
        If LabNotas.ForeColor = Color.Blue Then
            LabNotas.ForeColor = Color.Red
        Else
            LabNotas.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub BtnPredefinidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPredefinidos.Click
        Dim Datos As String

        ' Clearing the reference makes the following call work on a fresh options window instead
        ' of a previously used one.
        FrmOpciones = Nothing

        Datos = FrmOpciones.MostrarVentanaOpciones(TexNotasPublicas, Me, False, "")

        ' An empty return adds nothing. Otherwise the chosen text goes on a new line after the
        ' existing public notes.
        If Datos <> "" Then
            TexNotasPublicas.Text = TexNotasPublicas.Text & vbCrLf & Datos
        End If

    End Sub

    Private Sub PanObservaciones_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanObservaciones.Paint
        Using Fuente As New Font(Me.Font.Name, 16, FontStyle.Bold)
            e.Graphics.DrawString("NOTAS", Fuente, Brushes.Black, Label9.Left, 4)
        End Using

    End Sub

    Private Sub BtnPredefinidosI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPredefinidosI.Click
        Dim Datos As String

        FrmOpciones = Nothing

        ' Same flow as the public-notes button, but it fills the internal-notes box.
        Datos = FrmOpciones.MostrarVentanaOpciones(TexNotasInternas, Me, False, "")

        If Datos <> "" Then
            TexNotasInternas.Text = TexNotasInternas.Text & vbCrLf & Datos
        End If
    End Sub

    Private Sub LisCliPro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisCliPro.SelectedIndexChanged

    End Sub

    Private Sub BtnArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArticulos.Click
        If IsNothing(EsteDocumento) Then
            Beep()
            Exit Sub
        End If

        ' With cadena set to "%", the pattern becomes LIKE '%%', which matches every description
        ' in group 0.
        Dim cadena As String = "%"

        FrmArticulosSeleccion.TipoDoc = EsteDocumento.TipoDocCorto
        FrmArticulosSeleccion.TipoPVP = EstaCuenta.TipoPVP
        FrmArticulosSeleccion.sql = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE id_grupo=0 AND descripcion LIKE '%" & cadena & "'"
        FrmArticulosSeleccion.Descripcion = "Artículos o similares que contengan '" & cadena & "'"
        MVcursor(Me, Cursors.Default)
        FrmArticulosSeleccion.ShowDialog()

        ' Reads the row and quantity left on the dialog after it closes. SumarDocumento then
        ' recomputes the totals.
        AtrapaFilaDevuelta(FrmArticulosSeleccion.filaDevuelta, FrmArticulosSeleccion.CantidadDevuelta)

        SumarDocumento()

    End Sub

    Private Sub BtnCancelarRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarRecibo.Click
        PanRecibo.Visible = False

    End Sub

    Private Sub BtnImprimirReciboPorTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimirReciboPorTotal.Click, BtnImprimirReciboX.Click, BtnImprimirReciboPorSuministrado.Click
        Dim obj As Button = sender

        Dim ImporteSuministrado As Single

        ' The pressed button decides the amount. The total button uses 0, the X button uses the
        ' typed amount, and the supplied-amount button uses the value kept in its Tag.
        If obj.Name = "BtnImprimirReciboPorTotal" Then
            ImporteSuministrado = 0
        ElseIf obj.Name = "BtnImprimirReciboX" Then
            If IsNumeric(TexReciboX.Text) = False Then

                MsgBox("Introducir importe", MsgBoxStyle.Critical)
                TexReciboX.Focus()
                Exit Sub
            End If
            ImporteSuministrado = TexReciboX.Text

        Else ' BtnImprimirReciboPorSuministrado
            ImporteSuministrado = obj.Tag

        End If
        ' The document is reloaded by the number in LabNumDoc before printing. If that fails,
        ' nothing prints and the panel just closes.
        If EsteDocumento.RecuperarDocumento(LabNumDoc.Text) = True Then

            ' The configuration key picks the viewer. Only the plain FrmVisor receives the receipt
            ' date from dtpFecharecibo.
            If pConfiguracion.VerticalClave("USAR LIBRERIA PDFCREATOR", "0") = "1" Then
                Dim Visor As New FrmVisorConPdfCreator

                Visor.ImprimirSolorSuministrado = ImporteSuministrado
                Visor.Documento = EsteDocumento
                Visor.Impresora = pConfiguracion.Horizontal("ImpresoraDocumentos")
                Visor.CortarPapel = False
                Visor.QueImprimir = "RECIBO"
                Visor.Show()
                ' Lets the new viewer process pending messages before it is raised in front.
                Application.DoEvents()
                Visor.BringToFront()

            Else

                Dim Visor As New FrmVisor
                Visor.FechaRecibo = dtpFecharecibo.Value.ToShortDateString

                Visor.ImprimirSolorSuministrado = ImporteSuministrado
                Visor.Documento = EsteDocumento
                Visor.Impresora = pConfiguracion.Horizontal("ImpresoraDocumentos")
                Visor.CortarPapel = False
                Visor.QueImprimir = "RECIBO"
                Visor.Show()
                Application.DoEvents()
                Visor.BringToFront()
            End If
        End If

        PanRecibo.Visible = False
    End Sub

    Private Sub BtnClonar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClonar.Click
        ' Cloning needs a saved document number. Clonar returns the new number, and an empty
        ' result opens no window.
        If IsNothing(EsteDocumento.NumDoc) Then
            MsgBox("Primero hay Salvar el presupuesto previo", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("¿Clonar presupuesto " & EsteDocumento.NumDoc & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim NumNuevo As String = EsteDocumento.Clonar("P", False)
            If NumNuevo <> "" Then
                Dim NuevaVentana As New FrmTPV
                NuevaVentana.MdiParent = MDI
                NuevaVentana.ModoTPV = False
                NuevaVentana.NumeroDocumento = NumNuevo
                NuevaVentana.Show()
                NuevaVentana.BringToFront()
                MsgBox("El nuevo documento clonado es " & NumNuevo, MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub CheAlbaranSinprecios_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheAlbaranSinprecios.CheckedChanged
        ' Checking blanks the total label. Unchecking recomputes the totals so the figure returns.
        If CheAlbaranSinprecios.Checked = True Then
            EsteDocumento.AlbaranSinPrecios = True
            LabTotalConIgic.Text = ""
        Else
            EsteDocumento.AlbaranSinPrecios = False
            SumarDocumento()
        End If
    End Sub

    Private Sub TimerMsgMomentaneo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMsgMomentaneo.Tick
        LabMsgMomentaneo.Visible = False
        TimerMsgMomentaneo.Enabled = False
    End Sub

    Private Sub MsgBoxXsegundos(ByVal mensaje As String, ByVal tiempoMsg As Short)
        ' tiempoMsg goes straight into Timer.Interval, so it is in milliseconds and must be at
        ' least 1. Being a Short, it tops out at 32767.
        TimerMsgMomentaneo.Interval = tiempoMsg
        LabMsgMomentaneo.Text = mensaje
        LabMsgMomentaneo.Visible = True
        ' The timer's first tick hides the label and turns itself off, so each call shows the
        ' message once.
        TimerMsgMomentaneo.Enabled = True
    End Sub

    ' LabMsgMomentaneo evento para que la etiqueta se oculte cuando hagas clik encima
    Private Sub LabMsgMomentaneo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMsgMomentaneo.Click
        LabMsgMomentaneo.Visible = False

    End Sub

    Private Sub TexReciboX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexReciboX.KeyUp
        If e.KeyCode = Keys.Return Then
            ' Enter prints the receipt for the typed amount, just as clicking the X button does.
            BtnImprimirReciboX.PerformClick()
            e.Handled = True

        End If
        ' Runs for every key, Enter included, filtering the box to numbers with a comma decimal
        ' separator.
        SoloNumero(e.KeyCode, TexReciboX, ",", False, False)
    End Sub

    Private Sub TexReciboX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexReciboX.TextChanged

    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        Beep()
        ' Only the quantity column gets a message and Cancel. Errors in other columns just
        ' beep.
        If e.ColumnIndex = DGV.Columns("cantidad").Index Then

            MsgBox("Error en la cantidad", MsgBoxStyle.Critical)
            e.Cancel = True
            DGV.CancelEdit() : DGV.Focus() ' the bad text goes, or the window manager's next activation commits it again; the keys come back to this cell

        End If
    End Sub

    Private Sub LabSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabSaldo.Click
        Dim nuevo As New FrmSaldoCuenta
        nuevo.MdiParent = MDI

        ' The balance window covers the account from a fixed start date up to the last second of
        ' today.
        nuevo.Id_cuenta = LabId_cuenta.Text
        nuevo.FechaI = "01/01/2010"
        nuevo.FechaF = Now.ToShortDateString & " 23:59:59"

        nuevo.Show()

    End Sub

    Private Sub LabId_cuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabId_cuenta.Click
        ' A blank label or "0" means the document has no account, so there is nothing to open.
        If LabId_cuenta.Text = "" Or LabId_cuenta.Text = "0" Then
            Exit Sub
        End If

        ' The account form is disposed first, so that for a default form instance the next
        ' reference yields a new window loaded for this account.
        FrmCuentas.Dispose()
        FrmCuentas.Id_cuenta = LabId_cuenta.Text
        FrmCuentas.Show()

    End Sub

End Class
