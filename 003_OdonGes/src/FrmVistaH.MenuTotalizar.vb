' Handles the grid's right-click menu (cut, copy, paste, delete), column totals, copying the
' visible grid as tab-separated text, printing, and some key and timer handlers. DGV_MouseUp saves
' the clicked column index as text in LabColumna, and MenTotalizar_Click reads it back, so
' totalling acts on the column that was last right-clicked. Cut, paste and delete set the current
' row's Tag to "MODIFICADO". Totalizar looks up DT.Columns(i) with the grid's column index i, so
' grid column i and DT column i must match.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    Private t As Integer
    ''' <summary>
    ''' Bold font shared by every total label in PanTotales. Totalizar disposes it and replaces it
    ''' on each call.
    ''' </summary>
    Private FuenteTotales As Font


    Structure EXTBotonProgramable
        Dim Visible As Boolean
        Dim Text As String
        Dim Icono As System.Drawing.Image
        Dim CerrarCuandoClick As Boolean
        Dim Pulsado As Boolean
    End Structure

    ''' <summary>
    ''' Sets up the context menu on a right-click. Nothing happens while a cell is in edit mode or
    ''' when there is no current cell.
    ''' </summary>
    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If DGV.IsCurrentCellInEditMode = True Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If IsNothing(DGV.CurrentCell) Then Exit Sub
            ' The index is stored as text, and MenTotalizar_Click converts it back to an integer.
            LabColumna.Text = DGV.CurrentCell.ColumnIndex
            ContextMenuStrip1.Items.Item("MenEliminar").Enabled = True
            ContextMenuStrip1.Items.Item("MenCortar").Enabled = True
            ContextMenuStrip1.Items.Item("MenCopiar").Enabled = True
            ContextMenuStrip1.Items.Item("MenPegar").Enabled = True
            ' In a read-only grid or column only Copy can stay enabled, and only when the value is
            ' neither DBNull nor blank after trimming.
            If DGV.ReadOnly Or DGV.Columns(DGV.CurrentCell.ColumnIndex).ReadOnly Then
                ContextMenuStrip1.Items.Item("MenEliminar").Enabled = False
                ContextMenuStrip1.Items.Item("MenCortar").Enabled = False
                ContextMenuStrip1.Items.Item("MenPegar").Enabled = False
                If IsDBNull(DGV.CurrentCell.Value) Then
                    ContextMenuStrip1.Items.Item("MenCopiar").Enabled = False
                Else
                    If Trim(DGV.CurrentCell.Value) <> "" Then
                        ContextMenuStrip1.Items.Item("MenCopiar").Enabled = True
                    Else
                        ContextMenuStrip1.Items.Item("MenCopiar").Enabled = False
                    End If
                End If
            Else
                ' Prefixing "" turns a DBNull or Nothing value into an empty string, so a blank
                ' cell disables Delete, Cut and Copy instead of throwing.
                If Trim("" & DGV.CurrentCell.Value) <> "" Then
                    ContextMenuStrip1.Items.Item("MenEliminar").Enabled = True
                    ContextMenuStrip1.Items.Item("MenCortar").Enabled = True
                    ContextMenuStrip1.Items.Item("MenCopiar").Enabled = True
                Else
                    ContextMenuStrip1.Items.Item("MenEliminar").Enabled = False
                    ContextMenuStrip1.Items.Item("MenCortar").Enabled = False
                    ContextMenuStrip1.Items.Item("MenCopiar").Enabled = False
                End If

                Dim s As String = ""
                ' Any clipboard error is swallowed and leaves s empty, which disables Paste.
                Try
                    s = Clipboard.GetText(TextDataFormat.UnicodeText)
                Catch ex As Exception
                End Try

                If s <> "" Then
                    ContextMenuStrip1.Items.Item("MenPegar").Enabled = True
                Else
                    ContextMenuStrip1.Items.Item("MenPegar").Enabled = False
                End If
            End If
            ContextMenuStrip1.Show()
        End If

    End Sub

    ''' <summary>
    ''' Copies the cell to the clipboard, blanks the cell and flags the row as modified. Copy below
    ''' does the same without changing the cell.
    ''' </summary>
    Private Sub MenCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCortar.Click
        Clipboard.Clear()
        Clipboard.SetText(DGV.CurrentCell.Value)
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenCopiar.Click
        Clipboard.Clear()
        Clipboard.SetText(DGV.CurrentCell.Value)
    End Sub

    Private Sub MenPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenPegar.Click
        ' Concatenating with "" gives an empty string when the clipboard holds no text.
        DGV.CurrentCell.Value = "" & Clipboard.GetText()
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenEliminar.Click
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    ''' <summary>
    ''' Rebuilds the row of bold total labels for the visible columns whose DT column name appears
    ''' in TotalizarColumnas. The names are space-separated and compared case-insensitively, so
    ''' "Importe Cantidad" selects two columns.
    ''' </summary>
    Private Sub Totalizar()
        ' With no rows the previous labels are removed and nothing is totalled.
        If DGV.Rows.Count = 0 Then
            PanTotales.Controls.Clear()
            Exit Sub
        End If
        Dim Campos() As String
        Campos = Split(TotalizarColumnas, " ")
        Dim NEGRITA As Font
        NEGRITA = New Font(DGV.DefaultCellStyle.Font, FontStyle.Bold)
        ' Disposing a control removes it from the panel's collection, so this loop ends once the
        ' panel is empty.
        Do While PanTotales.Controls.Count > 0
            PanTotales.Controls(0).Dispose()
        Loop
        ' The old font is disposed only after the labels that used it are gone. The new font is
        ' then kept for the new labels.
        If FuenteTotales IsNot Nothing Then FuenteTotales.Dispose()
        FuenteTotales = NEGRITA
        Dim TipoDeValor As String

        Dim i, ii As Integer

        For i = 0 To DGV.Columns.Count - 1
            If DGV.Columns(i).Visible = True Then

                For ii = 0 To Campos.Length - 1
                    If Campos(ii).ToLower = DT.Columns(i).ColumnName.ToLower Then
                        TipoDeValor = DT.Columns(i).DataType.ToString.ToLower
                        ' Integer column types are summed into a Long. The floating-point types in
                        ' the branch below are summed into a Decimal.
                        If TipoDeValor = "system.int64" _
                          OrElse TipoDeValor = "system.int32" _
                          OrElse TipoDeValor = "system.int16" _
                          OrElse TipoDeValor = "system.int" _
                          OrElse TipoDeValor = "system.byte" Then
                            Dim V As Long = 0
                            Dim xx As Integer
                            For xx = 0 To DGV.Rows.Count - 1
                                ' A cell that cannot be added, such as DBNull or non-numeric text,
                                ' is skipped silently. For example, the values 3, DBNull and 5
                                ' give 8.
                                Try
                                    V += DGV.Rows(xx).Cells(i).Value
                                Catch ex As Exception

                                End Try
                            Next
                            ' The label takes the x position and width of the column's first-row
                            ' cell as currently displayed, so it sits under that column. The
                            ' position is worked out only when Totalizar runs.
                            Dim M As Rectangle = DGV.GetCellDisplayRectangle(i, 0, False)
                            Dim LAB As New Label
                            LAB.Font = NEGRITA
                            ' The total uses the column's own display format string, so it looks
                            ' like the cells above it.
                            LAB.Text = Format(V, DGV.Columns(i).DefaultCellStyle.Format)
                            LAB.Top = 0
                            LAB.Left = DGV.Left + M.X
                            LAB.AutoSize = False
                            LAB.Width = M.Width - 1
                            LAB.BackColor = Color.White
                            LAB.ForeColor = Color.Black
                            LAB.TextAlign = ContentAlignment.MiddleRight
                            PanTotales.Controls.Add(LAB)

                        ElseIf TipoDeValor = "system.single" _
                        OrElse TipoDeValor = "system.double" _
                        OrElse TipoDeValor = "system.decimal" Then
                            ' Same layout as the integer branch, but the sum is a Decimal so
                            ' fractional values are kept.
                            Dim V As Decimal = 0
                            Dim xx As Integer
                            For xx = 0 To DGV.Rows.Count - 1
                                Try
                                    V += DGV.Rows(xx).Cells(i).Value
                                Catch ex As Exception

                                End Try
                            Next
                            Dim M As Rectangle = DGV.GetCellDisplayRectangle(i, 0, False)
                            Dim LAB As New Label
                            LAB.Font = NEGRITA
                            LAB.Text = Format(V, DGV.Columns(i).DefaultCellStyle.Format)
                            LAB.Top = 0
                            LAB.Left = DGV.Left + M.X
                            LAB.AutoSize = False
                            LAB.Width = M.Width - 1
                            LAB.BackColor = Color.White
                            LAB.ForeColor = Color.Black
                            LAB.TextAlign = ContentAlignment.MiddleRight
                            PanTotales.Controls.Add(LAB)
                        End If
                    End If
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Shows a message box with the total of the column saved by DGV_MouseUp. A saved index of -1
    ''' or less does nothing.
    ''' </summary>
    Private Sub MenTotalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenTotalizar.Click
        ' Implicit conversion from the label's text back to an integer.
        Dim CC As Integer = LabColumna.Text
        If CC <= -1 Then Exit Sub

        Dim TipoDeValor As String

        TipoDeValor = DT.Columns(CC).DataType.ToString.ToLower
        Dim I As Long
        If TipoDeValor = "system.int64" _
          OrElse TipoDeValor = "system.int32" _
          OrElse TipoDeValor = "system.int16" _
          OrElse TipoDeValor = "system.int" _
          OrElse TipoDeValor = "system.byte" Then
            Dim Total As Long = 0
            For I = 0 To DGV.Rows.Count - 1
                ' Unlike Totalizar, non-numeric cells are filtered out with IsNumeric instead of a
                ' caught exception.
                If IsNumeric(DGV.Rows(I).Cells(CC).Value) Then
                    Total = Total + DGV.Rows(I).Cells(CC).Value
                End If
            Next
            MsgBox("Total " & DGV.Columns(CC).Name & ": " & Total, MsgBoxStyle.Information, "Totalización de columna")
        ElseIf TipoDeValor = "system.single" _
        OrElse TipoDeValor = "system.double" _
        OrElse TipoDeValor = "system.decimal" Then
            Dim Total As Decimal = 0
            For I = 0 To DGV.Rows.Count - 1
                If IsNumeric(DGV.Rows(I).Cells(CC).Value) Then
                    Total = Total + DGV.Rows(I).Cells(CC).Value
                End If
            Next
            ' Decimal totals are shown with "N2", for example 1234.5 becomes 1,234.50 under a
            ' culture that uses those separators.
            MsgBox("Total " & DGV.Columns(CC).Name & ": " & Format(Total, "N2"), MsgBoxStyle.Information, "Totalización de columna")
        Else
            MsgBox("Esta columna no es totalizable.(No se puede sumar)", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating


    End Sub

    Private Sub DGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowValidated


    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' Gives the grid focus, then calls the grid's own KeyDown handler with a made-up Delete key.
    ''' The button therefore follows the same path as pressing Delete.
    ''' </summary>
    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        DGV.Focus()
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Puts the visible columns on the clipboard as tab-separated text: a header line of column
    ''' names, then one line per row. Every field, including the last, is followed by a tab. A
    ''' Nothing value throws on ToString and is written as an empty field, so columns A and B with
    ''' the row (1, Nothing) give "A\tB\t\r\n1\t\t\r\n".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sDGV As String = ""
        Dim iFila, iCol As Integer

        ' The grid stays selected while the text is built, and DoEvents lets the selection
        ' repaint. The selection is cleared once the clipboard is set.
        DGV.SelectAll()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        For iCol = 0 To DGV.Columns.Count - 1
            If DGV.Columns(iCol).Visible Then
                Try
                    sDGV = sDGV & "" & DGV.Columns(iCol).Name.ToString & vbTab
                Catch ex As Exception
                    sDGV = sDGV & "X" & iCol.ToString & vbTab
                End Try
            End If
        Next
        sDGV = sDGV & vbCrLf

        For iFila = 0 To DGV.Rows.Count - 1
            For iCol = 0 To DGV.Columns.Count - 1
                If DGV.Columns(iCol).Visible Then
                    Try
                        sDGV = sDGV & "" & DGV.Rows(iFila).Cells(iCol).Value.ToString & vbTab
                    Catch ex As Exception
                        sDGV = sDGV & vbTab
                    End Try
                End If
            Next
            sDGV = sDGV & vbCrLf
        Next

        Clipboard.Clear()
        Clipboard.SetText(sDGV)
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        DGV.ClearSelection()
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ' Margins of 40 are set on the shared print class before every print.
        ClasePrintDGV.MargenIzquierdo = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenInferior = 40

        ClasePrintDGV.ImprimirDataGridView(DGV, Me.Titulo, True, "")

    End Sub


    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        ' Swallows the Enter keypress in the date picker. The KeyUp handler below runs the search
        ' instead.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    Private Sub DateTimePicker1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyUp
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    Private Sub DateTimePicker2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyUp
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer: it turns itself off, hides the PanUnMomento panel, pumps messages so the
    ''' panel disappears on screen, and then runs Busca.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        PanUnMomento.Visible = False
        Application.DoEvents()
        Me.Busca()
    End Sub

    Private Sub PanBotones_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanBotones.Paint

    End Sub

End Class
