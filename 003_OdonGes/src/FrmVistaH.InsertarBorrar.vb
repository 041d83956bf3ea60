' Works the grid DGV as an editor and picker over a database table through OleDb. _InsertarFila
' turns a grid row into an INSERT and writes the new autonumber back into the key cell.
' DGV_UserDeletingRow asks for confirmation and calls _DeleteFila, which reports failure through
' the shared flag _BorradoFallido. The remaining handlers move between rows and keep the
' navigation buttons in step with the current row. They also resize rows and hand selected values
' back through CajaTextoRetorno, CajaTextoRetorno2 or DGVdevuelta.
Imports System.Data.OleDb
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

#Region "ADD y Remove"
    ''' <summary>
    ''' Both loops walk DT's columns by index and read DGV.Columns and fila.Cells at that same
    ''' index, so the grid columns must sit in the same order as the table's columns.
    ''' </summary>
    Private Sub _InsertarFila(ByVal fila As DataGridViewRow)
        Dim i As Integer
        Dim oconexion As New OleDbConnection(BasOdonGes.pCadenaConexion)
        Dim ocoman As New OleDbCommand
        ocoman.Connection = oconexion
        ' Table and column names are wrapped in square brackets so names with spaces or reserved
        ' words still parse.
        Dim Insert As String = "INSERT INTO [" & NombreTabla & "] ("
        'Construimos la insert sin incluir los campos no visibles,
        '-- ni readonly, pues se generan automáticamente.
        For i = 0 To DT.Columns.Count - 1
            If DGV.Columns.Item(i).Visible Then
                If DGV.Columns.Item(i).ReadOnly = False Then
                    Insert = Insert & "[" & DGV.Columns.Item(i).Name & "], "
                End If
            End If
        Next
        ' Cuts the trailing ", " left by the loop, so "INSERT INTO [T] ([A], [B], " becomes
        ' "INSERT INTO [T] ([A], [B]) VALUES (".
        Insert = Insert.Remove(Len(Insert) - 2, 2) & ") VALUES ("
        Dim Nombre As String
        For i = 0 To DT.Columns.Count - 1
            ' A null cell takes the value stored in ValoresPredefinidos under its column name when
            ' one exists; any exception from the lookup or assignment is swallowed and the cell
            ' stays null.
            If IsDBNull(fila.Cells.Item(i).Value) Then
                Try
                    Nombre = DT.Columns.Item(i).ColumnName
                    If Not IsNothing(ValoresPredefinidos.Item(Nombre)) Then
                        fila.Cells.Item(i).Value = ValoresPredefinidos.Item(Nombre)
                    End If
                Catch
                End Try
            End If
            ' Repeats the visibility and read-only test of the first loop so the values line up
            ' one for one with the column list.
            If DGV.Columns.Item(i).Visible Then
                If DGV.Columns.Item(i).ReadOnly = False Then
                    Select Case DT.Columns.Item(i).DataType.ToString.ToLower
                        ' Null numbers are written as the literal 0, and other values become a ?
                        ' placeholder. OleDb binds placeholders by position, not by the "@p" name,
                        ' so parameters must be added in the same order as their ? marks appear in
                        ' the text.
                        Case "system.int64", "system.int32", "system.int16", "system.int", "system.byte"

                            If IsDBNull(fila.Cells(i).Value) Then
                                Insert = Insert & "0, "
                            Else
                                Insert = Insert & "?, "
                                ocoman.Parameters.AddWithValue("@p" & i, fila.Cells(i).Value)
                            End If

                        Case "system.single", "system.double", "system.decimal"

                            If IsDBNull(fila.Cells(i).Value) Then
                                Insert = Insert & "0, "
                            Else
                                Insert = Insert & "?, "
                                ocoman.Parameters.AddWithValue("@p" & i, fila.Cells(i).Value)
                            End If

                        Case "system.datetime"

                            ' Concatenating with "" turns both Nothing and DBNull into an empty
                            ' string, so either counts as empty here; a filled date is sent as its
                            ' string form.
                            If "" & fila.Cells(i).Value = "" Then
                                If IsDBNull(DT.Columns.Item(i).DefaultValue) Then
                                    Insert = Insert & "Null, "
                                Else
                                    Insert = Insert & "'', "
                                End If
                            Else
                                Insert = Insert & "?, "
                                ocoman.Parameters.AddWithValue("@p" & i, "" & fila.Cells(i).Value)
                            End If

                        Case "system.boolean"
                            Dim encadenar As String

                            ' Booleans go into the text directly as 1 or 0. A True cell converts
                            ' to "True", lower-cases to "true" and gives "1", while "no" or a
                            ' value that fails to convert to a string gives "0".
                            If IsDBNull(fila.Cells(i).Value) Then
                                encadenar = "0"
                            Else
                                Try
                                    encadenar = fila.Cells(i).Value
                                    Select Case encadenar.Trim.ToLower
                                        Case "1", "-1", "si", "sí", "true", "on"
                                            encadenar = "1"
                                        Case Else
                                            encadenar = "0"
                                    End Select
                                Catch ex As Exception
                                    encadenar = "0"
                                End Try
                            End If

                            Insert = Insert & encadenar & ", "


                        Case "system.string"

                            If "" & fila.Cells(i).Value = "" Then
                                If DT.Columns.Item(i).DefaultValue.Equals("{System.DBNull}") Then
                                    Insert = Insert & "Null, "
                                Else
                                    Insert = Insert & "'', "
                                End If
                            Else
                                Insert = Insert & "?, "
                                ocoman.Parameters.AddWithValue("@p" & i, fila.Cells(i).Value)
                            End If

                        Case Else
                            ' Any other data type is only reported by showing its type name, and
                            ' no value is appended for that column.
                            MsgBox(DT.Columns.Item(i).DataType.ToString)
                    End Select
                End If
            End If

        Next
        ' Same trailing ", " removal, then closes the values list before the command text is set.
        Insert = Insert.Remove(Len(Insert) - 2, 2) & ")"
        ocoman.CommandText = Insert
        oconexion.Open()
        Try
            Dim NumRecordsAffected As UInt16
            ' On failure the error is logged through SalvarError and shown with the SQL text, and
            ' the method returns before the identity read, so the key cell keeps its old value.
            NumRecordsAffected = ocoman.ExecuteNonQuery
            If NumRecordsAffected = 1 Then
            End If
        Catch ex As Exception
            SalvarError(ex, "FrmVistaH _insertarFila")
            MsgBox(Err.Description & ControlChars.CrLf & Insert)
            oconexion.Close()
            Exit Sub
        End Try

        'Aunque estamos en insert vamos a recoger el autonumérico a ver si esto funciona
        ocoman.Parameters.Clear()
        ' SELECT @@IDENTITY returns the last autonumber generated on this connection, so it has to
        ' run on the same still-open connection right after the insert. The parameters were
        ' cleared because this query has no placeholders.
        ocoman.CommandText = "SELECT @@IDENTITY"
        Try
            Dim RegistroEsteAñadido As Long
            RegistroEsteAñadido = ocoman.ExecuteScalar
            ' ExecuteScalar's result is converted to Long and stored in the cell of the column
            ' named by CampoClave, tying the grid row to its new record.
            fila.Cells(CampoClave).Value = RegistroEsteAñadido
        Catch ex As Exception
            SalvarError(ex, "FrmVistaH _InsertaFila2")
            MsgBox(ex.Message & ControlChars.CrLf & ocoman.CommandText)
        End Try
        oconexion.Close()

    End Sub
    ''' <summary>
    ''' Builds a label from the first three columns when they are visible, each in its own Try so a
    ''' missing column is just skipped. Answering No cancels the removal; Yes deletes the record
    ''' first and lets the grid drop the row only if that succeeded.
    ''' </summary>
    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        Dim contenido As String = ""
        Try
            If DGV.Columns.Item(0).Visible Then contenido = contenido & " " & e.Row.Cells.Item(0).Value
        Catch
        End Try
        Try
            If DGV.Columns.Item(1).Visible Then contenido = contenido & " " & e.Row.Cells.Item(1).Value
        Catch
        End Try
        Try
            If DGV.Columns.Item(2).Visible Then contenido = contenido & " " & e.Row.Cells.Item(2).Value
        Catch
        End Try

        If MsgBox("¿Borrar " & contenido & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar borrado") = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        Else
            _DeleteFila(e.Row.Cells.Item(CampoClave).Value)
            ' _BorradoFallido is set by _DeleteFila, so it is read right after that call returns.
            If _BorradoFallido Then e.Cancel = True
        End If


    End Sub
    ''' <summary>
    ''' Failure flag written by _DeleteFila and read by DGV_UserDeletingRow; it is reset at the
    ''' start of every delete.
    ''' </summary>
    Private _BorradoFallido As Boolean
    Private Sub _DeleteFila(ByVal Id As Object)
        _BorradoFallido = False
        Dim oconexion As New OleDbConnection(BasOdonGes.pCadenaConexion)
        Dim ocoman As New OleDbCommand

        Dim registrosafectados As Long
        ' A numeric key is written straight into the text, and any other key is passed as a
        ' positional ? parameter.
        If IsNumeric(Id) Then
            ocoman.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=" & Id & ";"
        Else
            ocoman.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=?;"
            ocoman.Parameters.AddWithValue("@Id", Id)
        End If
        ocoman.Connection = oconexion
        oconexion.Open()
        Try
            registrosafectados = ocoman.ExecuteNonQuery
        Catch ex As Exception
            ' Setting the flag here is what makes DGV_UserDeletingRow keep the row in the grid
            ' when the delete throws.
            SalvarError("FrmVistaH _deleteFila")
            _BorradoFallido = True
            MsgBox(ex.Message & ControlChars.CrLf & ocoman.CommandText)
        End Try
        oconexion.Close()
        If registrosafectados = 0 Then
        Else
        End If
        oconexion.Close()
    End Sub
    ''' <summary>
    ''' Marks DGV.Tag with "NUEVA" whenever the user starts a row through the grid's new-row line.
    ''' </summary>
    Private Sub DGV_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV.UserAddedRow
        DGV.Tag = "NUEVA"
    End Sub
#End Region 'ADD y Remove
    ''' <summary>
    ''' One handler serves five buttons and picks the action by the sender's Name. The target column
    ''' is the first visible one among columns 0 to 2, and Columna stays 0 if none of the three is
    ''' visible. The Catch only fires when the grid has fewer columns than the ones checked.
    ''' </summary>
    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUltimo.Click, BtnSiguiente.Click, BtnPrevio.Click, BtnPrimero.Click, BtnAñadir.Click
        Dim Columna As UInt16
        Try
            If DGV.Columns.Item(0).Visible Then
                Columna = 0
            Else
                If DGV.Columns.Item(1).Visible Then
                    Columna = 1
                Else
                    If DGV.Columns.Item(2).Visible Then
                        Columna = 2
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("No hay columnas visibles")
            Exit Sub
        End Try


        Dim Boton As Button = CType(sender, Button)
        Select Case Boton.Name
            Case "BtnSiguiente"
                Try
                    ' Going past the last or first row throws, and the exception is ignored so the
                    ' current cell simply stays where it was.
                    DGV.CurrentCell = DGV.Rows.Item(DGV.CurrentCell.RowIndex + 1).Cells(Columna)
                Catch

                End Try

            Case "BtnPrevio"
                Try
                    DGV.CurrentCell = DGV.Rows.Item(DGV.CurrentCell.RowIndex - 1).Cells(Columna)
                Catch

                End Try

            Case "BtnPrimero"
                Try
                    DGV.CurrentCell = DGV.Rows.Item(0).Cells(Columna)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Case "BtnUltimo"
                Try
                    ' With AllowUserToAddRows on, the last row is the empty new-row line, so the
                    ' last data row is Count - 2: 10 data rows plus the new row give Count 11 and
                    ' index 9.
                    If DGV.AllowUserToAddRows Then
                        DGV.CurrentCell = DGV.Rows.Item(DGV.Rows.Count - 2).Cells(Columna)
                    Else
                        DGV.CurrentCell = DGV.Rows.Item(DGV.Rows.Count - 1).Cells(Columna)
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Case "BtnAñadir"
                Try
                    ' With the new-row line present, Count - 1 is that line; moving there and
                    ' calling BeginEdit starts a new record.
                    If DGV.AllowUserToAddRows Then
                        DGV.CurrentCell = DGV.Rows.Item(DGV.Rows.Count - 1).Cells(Columna)
                    Else
                        DGV.CurrentCell = DGV.Rows.Item(DGV.Rows.Count).Cells(Columna)
                    End If
                    DGV.BeginEdit(False)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

        End Select

    End Sub
    ''' <summary>
    ''' Handling DataError shows which column failed by its header text and the exception message,
    ''' and stops the grid from showing its own default error dialog.
    ''' </summary>
    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        Dim mensaje As String
        mensaje = "Error en la columna: " & DGV.Columns.Item(e.ColumnIndex).HeaderText & "." & ControlChars.CrLf
        mensaje = mensaje & e.Exception.Message
        MsgBox(mensaje, MsgBoxStyle.Critical, "Atención error")
    End Sub


    Private Sub BtnVista_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnVista.Paint

    End Sub
    Private Sub BtnCoger_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnRetornarFila.Paint

    End Sub
    Private Sub BtnBuscar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnBuscar.Paint

    End Sub

    ''' <summary>
    ''' Each row repaint re-evaluates the navigation buttons against the current row, so their state
    ''' follows selection changes without another event.
    ''' </summary>
    Private Sub DGV_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGV.RowPostPaint
        DGV_RowEnterDGVfrmVistaH(DGV.CurrentRow)
    End Sub

    ''' <summary>
    ''' The navigation buttons follow the current row: first/previous off on the first row,
    ''' next/last off on the last one.
    ''' </summary>
    Private Sub DGV_RowEnterDGVfrmVistaH(ByVal Fila As DataGridViewRow)
        ' n is -1 when there is no current row, which disables all four buttons. With RowCount 5
        ' and n = 4, 4 < 4 is false, so Siguiente and Ultimo turn off while Primero and Previo
        ' stay on.
        Dim n As Integer = If(Fila Is Nothing, -1, Fila.Index)
        BtnPrimero.Enabled = n > 0
        BtnPrevio.Enabled = n > 0
        BtnSiguiente.Enabled = n >= 0 And n < DGV.RowCount - 1
        BtnUltimo.Enabled = BtnSiguiente.Enabled
    End Sub

    Private Sub BtnCajaRetorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRetornaTexto.Click
        'si hay mas de uno
        If DGV.SelectedRows.Count > 0 Then
            ' Each selected row appends its ColumnaRetornoCajaTexto cell as a new line of
            ' CajaTextoRetorno, and its ColumnaRetornoCajaTexto2 cell to CajaTextoRetorno2 when
            ' that box is set. The row is then deselected.
            For Each Fila As DataGridViewRow In DGV.SelectedRows

                CajaTextoRetorno.Text = CajaTextoRetorno.Text & Fila.Cells.Item(ColumnaRetornoCajaTexto).Value & ControlChars.CrLf
                If Not IsNothing(CajaTextoRetorno2) Then CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & Fila.Cells.Item(ColumnaRetornoCajaTexto2).Value & ControlChars.CrLf
                Fila.Selected = False

            Next
            If SalirAlPulsarBotonRetorna Then Close()

        Else

            MsgBox("Debe seleccionar al menos una línea", MsgBoxStyle.Critical, "Atención")
        End If
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' TeclaSuprEnRejilla receives the grid, the key event and DGV_UserDeletingRow as its
        ' callback.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
        '20.11.2011 pasamos valor a botones
        'retornar txt y dgv
        If e.KeyCode = Keys.Enter Then
            If BtnRetornaTexto.Visible Then
                CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto).Value & ControlChars.CrLf
                If Not IsNothing(CajaTextoRetorno2) Then CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto2).Value & ControlChars.CrLf
            End If
            If BtnRetornarFila.Visible Then
                BtnRetornarFila.PerformClick()
            End If
            If BtnRetornaDGV.Visible Then
                DGVdevuelta.Rows.Add()
                Dim N As UInt16
                Dim j As UInt16
                N = DGVdevuelta.Rows.Count - 1
                For j = 0 To DGV.CurrentRow.Cells.Count - 1
                    ' Cells are copied by index into the new last row of DGVdevuelta, so that grid
                    ' needs at least as many columns as DGV.
                    DGVdevuelta.Rows.Item(N).Cells(j).Value = DGV.CurrentRow.Cells(j).Value

                    For Each Fila As DataGridViewRow In DGV.SelectedRows

                        Fila.Selected = False

                    Next
                Next
            End If

        End If

    End Sub

    Private Sub BtnCeldaMenos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCeldaMas.Click, BtnCeldaMenos.Click
        Me.Cursor = Cursors.AppStarting
        Dim Boton As Button = CType(sender, Button)
        Dim Filas As Integer

        If Boton.Name = "BtnCeldaMenos" Then
            ' The new height comes from row 0 and is applied to every row, so rows of different
            ' heights all end up equal. Halving 22 gives 11, which is raised to AltoCeldasMinimo
            ' if it is below it; doubling has no upper limit.
            Filas = DGV.Rows.Item(0).Height / 2
            If Filas < AltoCeldasMinimo Then
                Filas = AltoCeldasMinimo
            End If
        Else
            Filas = DGV.Rows.Item(0).Height * 2
        End If

        For Each fila As DataGridViewRow In DGV.Rows
            fila.Height = Filas

        Next
        ' The cursor set to AppStarting at the start is put back through MVcursor.
        BasOdonGes.MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' The clicked column's name goes into LabCampoSel, marking the field used when the search
        ' is not run over all fields.
        LabCampoSel.Text = DGV.Columns.Item(e.ColumnIndex).Name
    End Sub


    Private Sub BtnRetonarDGV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRetornaDGV.Click
        Dim N As UInt16
        Dim j As UInt16


        If DGV.SelectedRows.Count > 0 Then
            ' Each selected row is copied cell by cell into a new row of DGVdevuelta, then
            ' deselected and painted with ColorMutiSeleccion so already returned rows stand out.
            For Each Fila As DataGridViewRow In DGV.SelectedRows

                DGVdevuelta.Rows.Add()
                N = DGVdevuelta.Rows.Count - 1
                For j = 0 To Fila.Cells.Count - 1
                    DGVdevuelta.Rows.Item(N).Cells(j).Value = Fila.Cells(j).Value
                Next

                Fila.Selected = False
                Fila.DefaultCellStyle.BackColor = ColorMutiSeleccion

            Next
            If SalirAlPulsarBotonRetorna Then Close()
        Else

        End If
        If SalirAlPulsarBotonRetorna Then Close()
    End Sub


    Private Sub CheBuscarEnTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheBuscarEnTodos.CheckedChanged
        ' LabCampoSel is hidden while CheBuscarEnTodos is checked, since no single field is being
        ' searched then.
        If CheBuscarEnTodos.Checked Then
            LabCampoSel.Visible = False
        Else
            LabCampoSel.Visible = True
        End If
    End Sub

    Private Sub LabFecha1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabFecha1.Click
        ' Each date label toggles the visibility of its own DateTimePicker on every click.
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

End Class
