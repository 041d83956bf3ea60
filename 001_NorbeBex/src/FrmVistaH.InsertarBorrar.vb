' Browses a table in a grid and lets the user open a document, pick rows for a calling form,
' navigate, and insert or delete records through OleDb. A click on the numdoc column opens one
' FrmTPV MDI child per document number. Rows go back to the caller in three ways: copied into
' DGVdevuelta, exposed through DGVdevuelta or FilaDevuelta before closing, or appended as text to
' CajaTextoRetorno and CajaTextoRetorno2. Deletion asks for confirmation, runs _DeleteFila, then
' reads _BorradoFallido to decide whether the grid drops the row. _InsertarFila builds its INSERT
' from the visible, editable columns and writes the new autonumber back into the CampoClave cell.
Imports System.Data.OleDb

Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles DGV.CellContentClick

        ' A negative row index is a header click, and it does nothing.
        If e.RowIndex < 0 Then 'Se está clickando en la cabecera
        Else
            LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
            Dim frm As FrmTPV
            If Not IsNothing(DGV.CurrentRow) Then
                ' Only the numdoc column, compared in lower case, opens a document; clicks on
                ' other cells just update the label.
                If DGV.Columns(e.ColumnIndex).Name.ToLower = "numdoc" Then
                    'comprobar si existe en el mdi un child con el mismo nombre
                    For Each frmvh As Form In MDI.MdiChildren
                        If frmvh.Name = "FrmTPV" Then
                            Dim tpv As FrmTPV = frmvh
                            If tpv.NumeroDocumento = DGV.CurrentRow.Cells("numdoc").Value Then
                                frmvh.BringToFront()
                                Exit Sub
                            End If
                        End If
                    Next
                    frm = New FrmTPV
                    frm.MdiParent = MDI
                    frm.NumeroDocumento = DGV.CurrentRow.Cells("numdoc").Value
                    frm.Show()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies one grid row into DGVdevuelta and paints it with ColorMutiSeleccion. That colour also
    ''' marks the row as already copied, so a second click on the same header adds no duplicate.
    ''' Cells are copied by position, so DGVdevuelta needs at least as many columns as DGV.
    ''' </summary>
    Private Sub SelectRowPulsandoEnCualquierSitioDeLaFila(ByVal IndiceFila As Integer)
        If IsNothing(ColorMutiSeleccion) Then Exit Sub

        If IndiceFila < 0 Then Exit Sub
        If DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = ColorMutiSeleccion Then Exit Sub
        If Not IsNothing(DGVdevuelta) Then
            DGVdevuelta.Rows.Add()
            Dim x As UInt16 = DGVdevuelta.Rows.Count - 1
            Dim y As UInt16 = 0
            For y = 0 To DGV.Rows(IndiceFila).Cells.Count - 1
                DGVdevuelta.Rows(x).Cells(y).Value = DGV.Rows(IndiceFila).Cells(y).Value
            Next
            ' The selection is cleared so the row shows the marking colour rather than the
            ' selection highlight.
            DGV.Rows(IndiceFila).Selected = False
            DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = ColorMutiSeleccion
        End If
    End Sub

    Private Sub BtnProgramable_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles BtnProgramButton.Click
        ' The form closes only when CerrarCuandoClick is set. Pulsado and the returned grid or row
        ' are assigned before Close, so the caller can read them once the form is gone.
        If BotonProgramable.CerrarCuandoClick Then
            BotonProgramable.Pulsado = True
            ' QueRetorna 0 returns nothing, 1 returns the whole grid and 2 returns the current
            ' row.
            Select Case BotonProgramable.QueRetorna
                Case 0
                    'Retorna nada
                Case 1
                    'Retorna datagridview
                    DGVdevuelta = DGV
                Case 2
                    'Retorna la fila
                    FilaDevuelta = DGV.CurrentRow
            End Select
            Me.Close()
        End If
    End Sub

    Private Sub DGV_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
    Handles DGV.RowHeaderMouseClick
        If e.RowIndex < 0 Then Exit Sub
        SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Inserts a row into NombreTabla. A DT column is included only when the DGV column at the same
    ''' index is visible and not read-only. Both loops apply this test, so the column list and the
    ''' VALUES list line up only while DT and DGV columns stay in the same order.
    ''' </summary>
    Private Sub _InsertarFila(ByVal fila As DataGridViewRow)
        Dim conn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        Dim sql As String = "INSERT INTO [" & NombreTabla & "] ("

        For i As Integer = 0 To DT.Columns.Count - 1
            If DGV.Columns(i).Visible = True Then
                If DGV.Columns(i).ReadOnly = False Then
                    sql &= "[" & DGV.Columns(i).Name & "], "
                End If
            End If
        Next

        ' Removes the trailing ", " from the column list.
        sql = sql.Remove(Len(sql) - 2, 2)
        sql &= ") VALUES ("
        For i As Integer = 0 To DT.Columns.Count - 1
            ' An empty cell takes its value from ValoresPredefinidos under the column name when
            ' one exists. This also runs for hidden columns. Any error from the lookup is
            ' swallowed, and the cell stays DBNull.
            If IsDBNull(fila.Cells(i).Value) Then
                Try
                    Dim columna As String = DT.Columns.Item(i).ColumnName
                    If Not IsNothing(ValoresPredefinidos(columna)) Then fila.Cells(i).Value = ValoresPredefinidos(columna)
                Catch
                End Try
            End If
            If DGV.Columns(i).Visible = True Then
                If DGV.Columns(i).ReadOnly = False Then
                    ' Values that are present become positional ? placeholders, and each
                    ' AddWithValue must follow placeholder order. Empty values become literals.
                    ' Example: Nombre="Ana", Cant empty, Activo="Sí" gives "INSERT INTO [T]
                    ' ([Nombre], [Cant], [Activo]) VALUES (?, 0, 1)" with one parameter, "Ana".
                    Select Case DT.Columns(i).DataType.ToString.ToLower
                        Case "system.int64", "system.int32", "system.int16", "system.int", "system.byte"
                            If IsDBNull(fila.Cells(i).Value) Then
                                sql &= "0, "
                            Else
                                sql &= "?, "
                                cmd.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If
                        Case "system.single", "system.double", "system.decimal"
                            If IsDBNull(fila.Cells(i).Value) Then
                                sql &= "0, "
                            Else
                                sql &= "?, "
                                cmd.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If

                        ' An empty date becomes Null when the column default is DBNull, and ''
                        ' otherwise.
                        Case "system.datetime"
                            If "" & fila.Cells(i).Value = "" Then
                                If IsDBNull(DT.Columns(i).DefaultValue) Then
                                    sql &= "Null, "
                                Else
                                    sql &= "'', "
                                End If
                            Else
                                sql &= "?, "
                                cmd.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If
                        ' Booleans go in as the literal 1 or 0, never as a parameter. 1, -1, si,
                        ' sí, true and on, trimmed and in any case, count as true. Anything else,
                        ' including a value that fails to convert, counts as false.
                        Case "system.boolean"
                            Dim valor As String
                            If IsDBNull(fila.Cells(i).Value) Then
                                valor = "0"
                            Else
                                Try
                                    valor = fila.Cells(i).Value
                                    Select Case valor.Trim.ToLower
                                        Case "1", "-1", "si", "sí", "true", "on"
                                            valor = "1"
                                        Case Else
                                            valor = "0"
                                    End Select
                                Catch ex As Exception
                                    valor = "0"
                                End Try
                            End If
                            sql &= "" & valor & ", "
                        Case "system.string"
                            If "" & fila.Cells(i).Value = "" Then
                                If DT.Columns(i).DefaultValue.Equals("{System.DBNull}") Then
                                    sql &= "Null, "
                                Else
                                    sql &= "'', "
                                End If
                            Else
                                sql &= "?, "
                                cmd.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If
                        Case Else
                            MsgBox(DT.Columns(i).DataType.ToString)
                    End Select
                End If
            End If
        Next
        ' Removes the last ", " and closes the VALUES list.
        sql = sql.Remove(Len(sql) - 2, 2) : sql &= ")"
        cmd.CommandText = sql
        conn.Open()
        Try
            ' If the insert fails, the error and the SQL are shown and the row keeps no key.
            Dim i As UInt16 = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(Err.Description & vbCrLf & sql)
            conn.Close()
            Exit Sub
        End Try
        'El IDAUTONUMERICO lo ponemos al final
        cmd.Parameters.Clear()
        ' @@IDENTITY is read on the same open connection, so it returns the autonumber this insert
        ' generated. It must run before conn.Close.
        cmd.CommandText = "SELECT @@IDENTITY AS ultimo"
        Try
            Dim idultimo As Long = cmd.ExecuteScalar
            fila.Cells(CampoClave).Value = idultimo
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & cmd.CommandText)
        End Try
        conn.Close()
    End Sub

    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) _
    Handles DGV.UserDeletingRow
        ' The confirmation text joins the deleted row's visible cells with spaces. Hidden columns
        ' are left out.
        Dim linea As String = ""
        Dim columna As Integer
        For columna = 0 To DGV.Columns.Count - 1
            Try
                If DGV.Columns(columna).Visible Then
                    ' Each cell is read inside its own Try, so an unreadable value is skipped and
                    ' does not abort the prompt.
                    linea &= " " & e.Row.Cells(columna).Value
                    linea = linea.Trim
                End If
            Catch ex As Exception

            End Try
        Next
        ' Answering No cancels the deletion. Answering Yes deletes from the database first, and
        ' the grid removes the row only if that succeeded.
        If MsgBox("¿Borrar " & linea & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirmar borrado") = MsgBoxResult.No Then
            e.Cancel = True
        Else
            _DeleteFila(e.Row.Cells(CampoClave).Value)
            If _BorradoFallido Then e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Set by _DeleteFila and read by DGV_UserDeletingRow straight after the call. It is reset at
    ''' the start of each delete.
    ''' </summary>
    Private _BorradoFallido As Boolean
    Private Sub _DeleteFila(ByVal Id As Object)
        _BorradoFallido = False
        Dim conn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        ' A numeric key is written straight into the SQL text. Any other key becomes a ? parameter
        ' converted to text, so Nothing is sent as an empty string. The table name comes from
        ' NombreTablaParaDelete, not NombreTabla.
        If IsNumeric(Id) Then
            cmd.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=" & Id & ";"
        Else
            cmd.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=?;"
            cmd.Parameters.AddWithValue("?", "" & Id)
        End If
        cmd.Connection = conn
        conn.Open()
        Dim numeroregistros As Long
        Try
            ' The affected count is not checked, so a delete that matches no record still counts
            ' as a success.
            numeroregistros = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is shown and the deletion is cancelled, so the grid keeps the row.
            _BorradoFallido = True
            MsgBox(ex.Message & vbCrLf & cmd.CommandText)
        End Try
        conn.Close()
        conn.Close()
    End Sub

    Private Sub DGV_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
    Handles DGV.UserAddedRow
        ' Marks the grid with "NUEVA" as soon as the user starts a new row.
        DGV.Tag = "NUEVA"
    End Sub

    ''' <summary>
    ''' One handler serves five buttons and picks its action from the sender's Name, so renaming a
    ''' button silently disables its branch.
    ''' </summary>
    Private Sub BtnSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles BtnSiguiente.Click, BtnPrevio.Click, BtnPrimero.Click, BtnUltimo.Click, BtnAñadir.Click

        Dim columna As UInt16
        ' The target column is the first visible one among indices 0 to 2, and stays 0 if none of
        ' them is visible. The Catch runs only when a tested index does not exist, for example a
        ' grid whose single column is hidden.
        Try
            If DGV.Columns(0).Visible Then
                columna = 0
            ElseIf DGV.Columns(1).Visible Then
                columna = 1
            ElseIf DGV.Columns(2).Visible Then
                columna = 2
            End If
        Catch ex As Exception
            Beep()
            MsgBox("No hay columnas visibles")
            Exit Sub
        End Try
        Dim ObjetoSel As Button = sender
        Dim opcion As String = ObjetoSel.Name
        If opcion = "BtnSiguiente" Then
            Try
                ' Moving past the first or last row throws, and the only response is a beep.
                DGV.CurrentCell = DGV.Rows(DGV.CurrentCell.RowIndex + 1).Cells(columna)
            Catch ex As Exception
                Beep()
            End Try
        ElseIf opcion = "BtnPrevio" Then
            Try
                DGV.CurrentCell = DGV.Rows(DGV.CurrentCell.RowIndex - 1).Cells(columna)
            Catch ex As Exception
                Beep()
            End Try
        ElseIf opcion = "BtnPrimero" Then
            Try
                DGV.CurrentCell = DGV.Rows(0).Cells(columna)
            Catch ex As Exception
                Beep()
                MsgBox(ex.Message)
            End Try
        ElseIf opcion = "BtnUltimo" Then
            Try
                ' When the grid allows adding rows, the last row is the new-row placeholder. With
                ' 5 data rows Count is 6, so the last data row is index 4.
                If DGV.AllowUserToAddRows Then
                    DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 2).Cells(columna)
                Else
                    DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(columna)
                End If
            Catch ex As Exception
                Beep()
                MsgBox(ex.Message)
            End Try
        ElseIf opcion = "BtnAñadir" Then
            Try
                ' Moves to the new-row placeholder and starts editing, which makes the grid create
                ' a row. BeginEdit(False) leaves the cell text unselected.
                If DGV.AllowUserToAddRows Then
                    DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(columna)
                Else
                    DGV.CurrentCell = DGV.Rows(DGV.Rows.Count).Cells(columna)
                End If
                DGV.BeginEdit(False)
            Catch ex As Exception
                Beep()
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
    Handles DGV.DataError
        ' The message names the column by its header text and adds the conversion error.
        Dim mensaje As String = "Error en la columna: " & DGV.Columns(e.ColumnIndex).HeaderText & "." & vbCrLf
        mensaje &= e.Exception.Message
        MsgBox(mensaje, MsgBoxStyle.Critical, "Atención error")
        DGV.CancelEdit() : DGV.Focus() ' the bad text goes, or the window manager's next activation commits it again; the keys come back to this cell
    End Sub

    Private Sub BtnVista_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles BtnVista.Paint
    End Sub


    Private Sub BtnCoger_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles BtnRetornarFila.Paint
    End Sub

    Private Sub BtnBuscar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles BtnBuscar.Paint
    End Sub

    Private Sub DGV_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
    Handles DGV.RowPostPaint
    End Sub

    Private Sub BtnCajaRetorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles BtnRetornaTexto.Click
        ' Appends the chosen column of each selected row to the return box, one line per row. The
        ' existing text is kept. Each row is deselected after it is used.
        If DGV.SelectedRows.Count > 0 Then
            For Each fila As DataGridViewRow In DGV.SelectedRows
                CajaTextoRetorno.Text = CajaTextoRetorno.Text & fila.Cells(ColumnaRetornoCajaTexto).Value & vbCrLf
                If Not IsNothing(CajaTextoRetorno2) Then
                    CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & fila.Cells(ColumnaRetornoCajaTexto2).Value & vbCrLf
                End If
                fila.Selected = False
            Next
            If SalirAlPulsarBotonRetorna Then Me.Close()
        Else
            Beep()
            MsgBox("Debe seleccionar al menos una línea", MsgBoxStyle.Critical, "Atención")
        End If
    End Sub


    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles DGV.KeyDown
        ' The Supr key is passed to TeclaSuprEnRejilla together with the row-deleting handler.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
        ' Enter acts like each visible return button, but for the current row only. The DGV copy
        ' path does not paint the row, so pressing Enter again on the same row appends it again.
        If e.KeyCode = Keys.Return Then
            If BtnRetornaTexto.Visible Then
                CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto).Value & vbCrLf
                If Not IsNothing(CajaTextoRetorno2) Then
                    CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto2).Value & vbCrLf
                End If
            End If
            If BtnRetornarFila.Visible Then
                BtnRetornarFila.PerformClick()
            End If
            If BtnRetornaDGV.Visible Then
                DGVdevuelta.Rows.Add()
                Dim x As UInt16 = DGVdevuelta.Rows.Count - 1
                Dim y As UInt16 = 0
                For y = 0 To DGV.CurrentRow.Cells.Count - 1
                    DGVdevuelta.Rows(x).Cells(y).Value = DGV.CurrentRow.Cells(y).Value
                    For Each fila As DataGridViewRow In DGV.SelectedRows
                        fila.Selected = False
                    Next
                Next
            End If
        End If
    End Sub

End Class
