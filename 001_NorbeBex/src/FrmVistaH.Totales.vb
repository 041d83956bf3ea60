' Handles the events of a form built around the grid DGV: row resizing, picking a search column,
' sending selected rows to DGVdevuelta, a right-click cut/copy/paste/delete menu, column totals,
' tab-separated export, printing and two one-shot timers. DGV_MouseUp stores the clicked column
' index as text in LabColumna, and MenTotalizar_Click reads it back. Totalizar writes each total
' into the column's Tag, which BtnCopiarPP_Click later puts in its last line. Totalizar also fills
' CamposTotalizadosValores, which BtnImprimir_Click passes to ClasePrintDGV. The cell edits from
' the menu mark the current row's Tag as "MODIFICADO".
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's Name. The new height
    ''' comes from row 0, so the grid must have at least one row, and it is then applied to every
    ''' row. For example, a row 0 height of 22 gives 11 for BtnCeldaMenos and 44 for BtnCeldaMas.
    ''' </summary>
    Private Sub BtnCeldaMenos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCeldaMenos.Click, BtnCeldaMas.Click
        Dim row As DataGridViewRow
        Dim altoCeldas As Integer

        Me.Cursor = Cursors.AppStarting
        With DirectCast(sender, Button)
            If .Name = "BtnCeldaMenos" Then
                ' CInt rounds the Double quotient to even on a tie, so a height of 23 gives 12 and
                ' 21 gives 10. Any result under AltoCeldasMinimo beeps and is clamped to that
                ' minimum.
                altoCeldas = CInt(DGV.Rows(0).Height / 2)
                If altoCeldas < AltoCeldasMinimo Then
                    Beep()
                    altoCeldas = AltoCeldasMinimo
                End If
            Else
                altoCeldas = DGV.Rows(0).Height * 2
            End If
            For Each row In DGV.Rows
                row.Height = altoCeldas
            Next
        End With
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' LabCampoSel keeps the Name of the last clicked header, and
        ' CheBuscarEnTodos_CheckedChanged only shows or hides it.
        LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
    End Sub

    ''' <summary>
    ''' Copies each selected row into a new row appended to DGVdevuelta, cell by cell and by
    ''' position, so DGVdevuelta needs at least as many columns as DGV. Each sent row is then
    ''' deselected and painted with ColorMutiSeleccion to mark it as already returned.
    ''' </summary>
    Private Sub BtnRetonarDGV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRetornaDGV.Click
        Dim row As DataGridViewRow
        Dim c As UShort
        Dim nF As UShort

        If DGV.SelectedRows.Count > 0 Then
            For Each row In DGV.SelectedRows
                DGVdevuelta.Rows.Add()
                nF = DGVdevuelta.Rows.Count - 1
                c = 0
                For c = 0 To row.Cells.Count - 1
                    DGVdevuelta.Rows(nF).Cells(c).Value = row.Cells(c).Value
                Next
                row.Selected = False
                row.DefaultCellStyle.BackColor = ColorMutiSeleccion
            Next
            ' Whether the form closes after sending depends only on SalirAlPulsarBotonRetorna.
            If SalirAlPulsarBotonRetorna Then Close()
        Else
            Beep()
            MsgBox("Debe seleccionar al menos una línea", MsgBoxStyle.Critical, "Atención")
        End If

    End Sub

    Private Sub CheBuscarEnTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheBuscarEnTodos.CheckedChanged
        Dim column As DataGridViewColumn
        If CheBuscarEnTodos.Checked Then
            LabCampoSel.Visible = False
            CheBuscarEnTodos.Text = "Buscar en todos"
        Else
            LabCampoSel.Visible = True
            CheBuscarEnTodos.Text = "Buscar solo en..."
            ' When no column was chosen yet, the first visible column in collection order is used,
            ' which is not necessarily the leftmost one on screen.
            If LabCampoSel.Text = "" Then
                For Each column In DGV.Columns
                    If column.Visible Then
                        LabCampoSel.Text = column.Name
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub LabFecha1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabFecha1.Click
        ' The visibility toggled here also shapes the print title, since BtnImprimir_Click uses
        ' "dia" instead of a date range when DateTimePicker2 is hidden.
        If DateTimePicker1.Visible Then
            DateTimePicker1.Visible = False
        Else
            DateTimePicker1.Visible = True
        End If
    End Sub

    Private Sub LabFecha2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabFecha2.Click
        If DateTimePicker2.Visible Then
            DateTimePicker2.Visible = False
        Else
            DateTimePicker2.Visible = True
        End If
    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' No menu is offered while a cell is being edited, so the grid's own editing keeps the
        ' right click.
        If DGV.IsCurrentCellInEditMode Then Exit Sub
        ' Only right clicks below the header band count, which is the area of data rows or row
        ' headers.
        If e.Button = MouseButtons.Right And e.Y > DGV.ColumnHeadersHeight Then
            If IsNothing(DGV.CurrentCell) Then Exit Sub
            ' The index is kept as text in LabColumna, and MenTotalizar_Click converts it back to
            ' an Integer.
            LabColumna.Text = DGV.CurrentCell.ColumnIndex
            If e.X < DGV.RowHeadersWidth Then
                'quiere decir que hace click en el campo del número de línea
                Dim nDoc As String
                'ACTUALMENTE NINGUNA VISTA HISTORICA (DGV) MUESTRA EL CAMPO numDoc
                'POR CUYO MOTIVO, ESTA OPCION SE DEJA ABIERTA PARA AMPLIACIONES
                Try
                    nDoc = DGV.CurrentRow.Cells("numdoc").Value
                Catch ex As Exception
                    Exit Sub
                End Try

            Else
                ' All four items start enabled and are then narrowed down according to whether the
                ' cell can be written and whether it holds text.
                ContextMenuStrip1.Items("MenEliminar").Enabled = True
                ContextMenuStrip1.Items("MenCortar").Enabled = True
                ContextMenuStrip1.Items("MenCopiar").Enabled = True
                ContextMenuStrip1.Items("MenPegar").Enabled = True
                ' In a read-only grid or column only copying can stay on, and only for a value
                ' that is neither DBNull nor blank after Trim.
                If DGV.ReadOnly Or DGV.Columns(DGV.CurrentCell.ColumnIndex).ReadOnly Then
                    ContextMenuStrip1.Items("MenEliminar").Enabled = False
                    ContextMenuStrip1.Items("MenCortar").Enabled = False
                    ContextMenuStrip1.Items("MenPegar").Enabled = False
                    If IsDBNull(DGV.CurrentCell.Value) Then
                        ContextMenuStrip1.Items("MenCopiar").Enabled = False
                    Else
                        If Trim(DGV.CurrentCell.Value) <> "" Then
                            ContextMenuStrip1.Items("MenCopiar").Enabled = True
                        Else
                            ContextMenuStrip1.Items("MenCopiar").Enabled = False
                        End If
                    End If
                Else
                    ' Prefixing "" turns DBNull or Nothing into an empty string, so an empty cell
                    ' counts as blank and disables delete, cut and copy.
                    If Trim("" & DGV.CurrentCell.Value) <> "" Then
                        ContextMenuStrip1.Items("MenEliminar").Enabled = True
                        ContextMenuStrip1.Items("MenCortar").Enabled = True
                        ContextMenuStrip1.Items("MenCopiar").Enabled = True
                    Else
                        ContextMenuStrip1.Items("MenEliminar").Enabled = False
                        ContextMenuStrip1.Items("MenCortar").Enabled = False
                        ContextMenuStrip1.Items("MenCopiar").Enabled = False
                    End If
                    Dim textClipBoard As String = ""
                    ' Reading the clipboard can throw when another process holds it; the error is
                    ' swallowed, textClipBoard stays empty and paste is disabled.
                    Try
                        textClipBoard = Clipboard.GetText(TextDataFormat.UnicodeText)
                    Catch ex As Exception
                    End Try
                    If textClipBoard <> "" Then
                        ContextMenuStrip1.Items("MenPegar").Enabled = True
                    Else
                        ContextMenuStrip1.Items("MenPegar").Enabled = False
                    End If
                End If
                ContextMenuStrip1.Show()
                Exit Sub
            End If 'If e.X < DGV.RowHeadersWidth Then
        End If 'If e.Button = MouseButtons.Right And e.Y > DGV.ColumnHeadersHeight Then
    End Sub

    Private Sub MenCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCortar.Click
        Clipboard.Clear()
        ' The menu enables cut only for a non-blank value, which matters because Clipboard.SetText
        ' rejects an empty string.
        Clipboard.SetText(DGV.CurrentCell.Value)
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCopiar.Click
        Clipboard.Clear()
        ' As with cut, copy is enabled only for non-blank values, so SetText receives text.
        Clipboard.SetText(DGV.CurrentCell.Value)
    End Sub

    Private Sub MenPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenPegar.Click
        ' Prefixing "" makes the pasted value an empty string rather than Nothing when the
        ' clipboard has no text.
        DGV.CurrentCell.Value = "" & Clipboard.GetText()
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenEliminar.Click
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    ''' <summary>
    ''' A bold copy of the grid's default cell font, created on the first Totalizar that finds rows
    ''' and reused for every total label after that.
    ''' </summary>
    Private fuenteTotales As Font

    Private Sub QuitarTotales()
        ' The loop runs backwards because disposing a control removes it from PanTotales.Controls,
        ' which would shift the later indexes during a forward loop.
        For k As Integer = PanTotales.Controls.Count - 1 To 0 Step -1
            PanTotales.Controls(k).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' For each visible column whose DT column name matches an entry of CamposTotalizadosTitulos,
    ''' ignoring case, the cells are summed and the total is stored in the column's Tag. A label
    ''' under the column shows it, and its text goes into CamposTotalizadosValores at the same index
    ''' as the title. Because DGV and DT are indexed with the same col, both must have their columns
    ''' in the same order.
    ''' </summary>
    Private Sub Totalizar()
        Dim row As Integer
        Dim rect As Rectangle
        Dim l As Label
        Dim total As Long
        Dim totaldecimal As Decimal
        Dim f As Font

        ' With no rows, the previous totals are removed and nothing is recalculated.
        If DGV.Rows.Count = 0 Then
            QuitarTotales()
            ' Here hidden columns are also cleared, so no stale Tag or value text survives an
            ' empty result.
            For col As Integer = 0 To DGV.Columns.Count - 1
                For i As Integer = 0 To CamposTotalizadosTitulos.Length - 1
                    If CamposTotalizadosTitulos(i).ToLower = DT.Columns(col).ColumnName.ToLower Then
                        DGV.Columns(col).Tag = Nothing
                        CamposTotalizadosValores(i) = ""
                    End If
                Next
            Next
            Exit Sub
        End If
        If fuenteTotales Is Nothing Then fuenteTotales = New Font(DGV.DefaultCellStyle.Font, FontStyle.Bold)
        f = fuenteTotales
        ' Old labels are removed before new ones are added, so repeated calls do not stack labels
        ' in PanTotales.
        QuitarTotales()
        For col As Integer = 0 To DGV.Columns.Count - 1
            If DGV.Columns(col).Visible Then
                For i As Integer = 0 To CamposTotalizadosTitulos.Length - 1
                    If CamposTotalizadosTitulos(i).ToLower = DT.Columns(col).ColumnName.ToLower Then
                        ' The type is matched by its lowercased full name, so an Int32 column
                        ' arrives as "system.int32".
                        Select Case DT.Columns(col).DataType.ToString.ToLower
                            Case "system.int64", "system.int32", "system.int16", "system.int", "system.byte"
                                total = 0
                                For row = 0 To DGV.Rows.Count - 1
                                    Try
                                        ' Each cell is converted implicitly to Long. A cell that
                                        ' cannot be converted, such as DBNull, throws and is
                                        ' skipped, so it counts as zero.
                                        total += DGV.Rows(row).Cells(col).Value
                                    Catch ex As Exception
                                    End Try
                                Next
                                DGV.Columns(col).Tag = total
                                ' The label's position comes from row 0's cell as currently
                                ' displayed. With cutOverflow False the whole cell rectangle is
                                ' used even when the cell is partly scrolled out; the decimal
                                ' branch below passes True and gets only the visible part.
                                rect = DGV.GetCellDisplayRectangle(col, 0, False)
                                l = New Label
                                ' Only integer totals get a Name on their label; the decimal
                                ' labels are left unnamed.
                                l.Name = "Labtotal" & DT.Columns(col).ColumnName.ToLower
                                l.Font = f
                                ' Formatting with the column's own DefaultCellStyle.Format makes
                                ' the total look like the cells above it, and an empty format
                                ' string gives the general format.
                                l.Text = Format(total, DGV.Columns(col).DefaultCellStyle.Format)
                                l.Top = 1
                                ' rect.X is relative to the grid, so DGV.Left is added to shift it
                                ' by the grid's offset within its parent.
                                l.Left = DGV.Left + rect.X
                                l.AutoSize = False
                                l.Width = rect.Width - 1
                                l.Height = PanTotales.Height - 2
                                l.BackColor = Color.White
                                l.ForeColor = Color.Black
                                l.TextAlign = ContentAlignment.MiddleRight
                                PanTotales.Controls.Add(l)
                                CamposTotalizadosValores(i) = l.Text
                            ' Fractional columns are added up in a Decimal.
                            Case "system.single", "system.double", "system.decimal"
                                totaldecimal = 0
                                For row = 0 To DGV.Rows.Count - 1
                                    ' DBNull is filtered here before adding, and any other
                                    ' conversion failure is still caught and skipped.
                                    If CBool(Not IsDBNull(DGV.Rows(row).Cells(col).Value)) Then
                                        Try
                                            totaldecimal += DGV.Rows(row).Cells(col).Value
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                                DGV.Columns(col).Tag = totaldecimal
                                rect = DGV.GetCellDisplayRectangle(col, 0, True)
                                l = New Label
                                l.Font = f
                                l.Text = Format(totaldecimal, DGV.Columns(col).DefaultCellStyle.Format)
                                l.Top = 1
                                l.Left = DGV.Left + rect.X
                                l.AutoSize = False
                                l.Width = rect.Width - 1
                                l.Height = PanTotales.Height - 2
                                l.BackColor = Color.White
                                l.ForeColor = Color.Black
                                l.TextAlign = ContentAlignment.MiddleRight
                                PanTotales.Controls.Add(l)
                                CamposTotalizadosValores(i) = l.Text
                            Case Else
                                ' A matching column of a type not listed above shows this message
                                ' on every run and gets neither a Tag nor a label.
                                MsgBox("Totalizar columna tipo no definido")
                        End Select
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives a one-off total for the column last right-clicked, whose index comes from LabColumna,
    ''' and shows it in a message box without storing it anywhere. Non-numeric cells, including
    ''' DBNull, are skipped by IsNumeric. For example, 3.5 and 2.25 in a double column show "5.75"
    ''' through the N2 format, while integer totals are shown unformatted.
    ''' </summary>
    Private Sub MenTotalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenTotalizar.Click
        Dim row As Long
        Dim total As Long
        Dim totaldecimal As Decimal
        Dim col As Integer = LabColumna.Text

        If col > -1 Then
            Select Case DT.Columns(col).DataType.ToString.ToLower
                Case "system.int64", "system.int32", "system.int16", "system.int", "system.byte"
                    For row = 0 To DGV.Rows.Count - 1
                        If IsNumeric(DGV.Rows(row).Cells(col).Value) Then
                            total += DGV.Rows(row).Cells(col).Value
                        End If
                    Next
                    MsgBox("Total " & DGV.Columns(col).Name & ": " & total, MsgBoxStyle.Information, "Totalización de columna")
                Case "system.single", "system.double", "system.decimal"
                    For row = 0 To DGV.Rows.Count - 1
                        If IsNumeric(DGV.Rows(row).Cells(col).Value) Then
                            totaldecimal += DGV.Rows(row).Cells(col).Value
                        End If
                    Next
                    MsgBox("Total " & DGV.Columns(col).Name & ": " & Format(totaldecimal, "N2"), MsgBoxStyle.Information, "Totalización de columna")
                Case Else
                    Beep()
                    MsgBox("Esta columna no es totalizable.(No se puede sumar)", MsgBoxStyle.Critical, "Error")
            End Select
        End If
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        ' Deletion is done by giving the Delete key to the grid's KeyDown, so it follows the grid's own
        ' delete rules.
        If IsNothing(DGV.CurrentRow) Then Exit Sub
        DGV.Focus()
        ' DGV_KeyDown is called directly with a synthetic Delete key, after focusing the grid so
        ' the grid is the active control when the handler runs.
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the whole grid as tab-separated text and puts it on the clipboard. The text has a
    ''' header line of visible column names, one line per row, and a final line taken from each
    ''' visible column's Tag, which is the Totalizar total or empty. Embedded CrLf pairs become
    ''' "&lt;BR&gt;" so a multi-line value does not split its row.
    ''' </summary>
    Private Sub BtnCopiarPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiarPP.Click
        Me.Cursor = Cursors.WaitCursor
        Dim col As UShort
        Dim row As Integer
        Dim t As String = ""

        DGV.SelectAll()
        ' DoEvents lets the form handle pending messages, such as repainting the SelectAll
        ' highlight, before the long loop starts.
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        For col = 0 To DGV.Columns.Count - 1
            If DGV.Columns(col).Visible Then
                Try
                    t &= "" & DGV.Columns(col).Name.ToString & vbTab
                Catch ex As Exception
                    t &= "X" & col.ToString & vbTab
                End Try
            End If
        Next col
        t &= vbCrLf
        For row = 0 To DGV.Rows.Count - 1
            For col = 0 To DGV.Columns.Count - 1
                If DGV.Columns(col).Visible Then
                    Try
                        Dim numeric As Boolean = IsNumeric(DGV.Rows(row).Cells(col).Value)
                        If numeric Then
                            ' Numeric values are rounded to two decimals, so 3.14159 becomes
                            ' "3.14", while 2.5 stays "2.5" since no fixed format is applied.
                            t &= "" & Replace(Math.Round(DGV.Rows(row).Cells(col).Value, 2).ToString, vbCrLf, "<BR>") & vbTab
                        Else
                            t &= "" & Replace(DGV.Rows(row).Cells(col).Value.ToString, vbCrLf, "<BR>") & vbTab
                        End If
                    Catch ex As Exception
                        ' A cell whose value is Nothing throws on ToString, and it is written as
                        ' an empty field so the columns stay aligned.
                        t &= vbTab
                    End Try
                End If
            Next col
            t &= vbCrLf
        Next row
        For col = 0 To DGV.Columns.Count - 1
            If DGV.Columns(col).Visible Then
                Try
                    ' Concatenating with "" turns a Tag of Nothing into an empty field for columns
                    ' that were never totalled.
                    t &= "" & DGV.Columns(col).Tag & Chr(9)
                Catch ex As Exception
                    t &= vbTab
                End Try
            End If
        Next col
        t &= vbCrLf
        Clipboard.Clear()
        Clipboard.SetText(t)
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        DGV.ClearSelection()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ' All four margins are set to 40 before each print, and the orientation comes from
        ' ImpresionDGVapaisado.
        ClasePrintDGV.MargenIzquierdo = 40
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenInferior = 40
        ClasePrintDGV.Apaisado = ImpresionDGVapaisado
        ' Total titles and values are passed only when totals were requested; the values are the
        ' texts left by the last Totalizar run.
        If TotalizarColumnas.Trim <> "" Then
            ClasePrintDGV.CamposTotalizadosTitulos = CamposTotalizadosTitulos
            ClasePrintDGV.CamposTotalizadosValores = CamposTotalizadosValores
        End If
        Dim t As String = Titulo
        ' With the date panel showing, the title becomes "Titulo desde <fecha1> hasta <fecha2>".
        ' When DateTimePicker2 is hidden it becomes "Titulo dia <fecha1>" instead.
        If PanFechas.Visible Then
            t = Titulo & " desde " & DateTimePicker1.Value.ToShortDateString & " hasta " & DateTimePicker2.Value.ToShortDateString
            If Not DateTimePicker2.Visible Then t = Titulo & " dia " & DateTimePicker1.Value.ToShortDateString
        End If
        ClasePrintDGV.ImprimirDataGridView(DGV, t, True, "")
    End Sub

    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        ' Marking Enter as handled on key press stops the picker from processing it as a
        ' character, and the search itself is started by the KeyUp handler.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub DateTimePicker1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyUp
        If e.KeyCode = Keys.Enter Then BtnBuscar.PerformClick()
    End Sub

    Private Sub DateTimePicker2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyUp
        If e.KeyCode = Keys.Enter Then BtnBuscar.PerformClick()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer disables itself first, so each start yields exactly one search. DoEvents then
        ' lets the form repaint without PanUnMomento before Busca runs.
        Timer1.Enabled = False
        PanUnMomento.Visible = False
        Application.DoEvents()
        Busca()
    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        ' Only the "id_documento" key is acted on. It copies the row's numdoc and id_documento
        ' into MDI.TexNumDoc's Text and Tag, and a missing column throws and is ignored.
        If IsNothing(DGV.CurrentRow) Then Exit Sub
        Select Case CampoClave
            Case "id_documento"
                Try
                    MDI.TexNumDoc.Text = DGV.CurrentRow.Cells("numdoc").Value
                    MDI.TexNumDoc.Tag = DGV.CurrentRow.Cells("id_documento").Value
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub TimerTotalizar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerTotalizar.Tick
        ' This is a one-shot timer like Timer1, and an empty TotalizarColumnas means no totals are
        ' computed.
        TimerTotalizar.Enabled = False
        If TotalizarColumnas <> "" Then
            Totalizar()
        End If
    End Sub

    Private Sub PanCampos_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanCampos.Paint
    End Sub

    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click

    End Sub

    ''' <summary>
    ''' A value type grouping a button's display settings (Visible, Text, Icono, ancho) with
    ''' CerrarCuandoClick, Pulsado and QueRetorna; being a Structure, each assignment copies all of
    ''' its fields.
    ''' </summary>
    Public Structure EXTBotonProgramable
        Dim Visible As Boolean
        Dim Text As String
        Dim Icono As Image
        Dim CerrarCuandoClick As Boolean
        Dim Pulsado As Boolean
        Dim QueRetorna As Integer
        Dim ancho As Integer
    End Structure

End Class
