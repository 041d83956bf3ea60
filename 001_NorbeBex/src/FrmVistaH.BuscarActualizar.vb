' Runs the search for this grid form, builds an optional date filter, and writes grid edits back
' to the table named by NombreTabla. Busca starts from the search button, from Enter in TexBuscar,
' and once on Shown when TotalizarColumnas is set. It reloads DT through BusquedaTipoGoogle and
' then updates the buttons, the status text and the title. Editing works by row marks: CellEndEdit
' tags a row "MODIFICADO", and RowLeave turns that tag into an insert or an _UpdateFila call.
' Double clicks and BtnVista hand the current row to text boxes, a return grid, an editor form or
' a FrmVistaV detail view.
Imports System.Data.OleDb

Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    Private Sub Busca()
        Me.Cursor = Cursors.AppStarting

        ' The grid stays hidden while DT is reloaded and is shown again near the end of Busca.
        DGV.Visible = False
        Dim SqlFechas As String = ""
        Dim T As Single
        ' The date filter applies only when both the date panel and the first picker are visible;
        ' otherwise SqlFechas stays empty and is passed on as is.
        If PanFechas.Visible = True Then
            If DateTimePicker1.Visible = True Then
                Dim F1 As Date
                ' Days 1 to 12 take the MM/dd/yyyy string and later days take the short date
                ' string; F1 is a Date, so either string is converted back to a date before it is
                ' joined into the SQL text.
                If CDate(DateTimePicker1.Value).Day < 13 Then
                    F1 = Format(DateTimePicker1.Value, "MM/dd/yyyy")
                Else
                    F1 = DateTimePicker1.Value.ToShortDateString
                End If
                Dim F2 As Date
                If CDate(DateTimePicker2.Value).Day < 13 Then
                    F2 = Format(DateTimePicker2.Value, "MM/dd/yyyy")
                Else
                    F2 = CDate(DateTimePicker2.Value).ToShortDateString
                End If
                If DateTimePicker2.Visible = False Then F2 = F1 ' un solo día: el "hasta" oculto no cuenta
                ' With CampoFecha "Fecha" this gives "Fecha BETWEEN #F1 00:00:00# AND #F2
                ' 23:59:59# ", so both end days are included whole; the # marks delimit Access
                ' date literals.
                SqlFechas = CampoFecha & " BETWEEN #" & F1 & " 00:00:00#" & " AND #" & F2 & " 23:59:59# "
            End If
        Else
            SqlFechas = ""
        End If

        ' When searching all fields, SqlStringInicial is used with CamposEnLosQueBuscar if that
        ' list is set, or SqlString with an empty list if not; when unchecked, only the field name
        ' in LabCampoSel is searched, which DGV_CellClick sets.
        If CheBuscarEnTodos.Checked = True Then
            If (("" & CamposEnLosQueBuscar) <> "") Then
                ' T is the value BusquedaTipoGoogle returns, and it is shown as the time in the
                ' status label.
                T = BusquedaTipoGoogle(TexBuscar.Text, SqlFechas, DT, CN, DA, NombreTabla, SqlStringInicial, CamposEnLosQueBuscar, EntrComilladoAutomatico, CampoOrdenadoPor)
            Else
                T = BusquedaTipoGoogle(TexBuscar.Text, SqlFechas, DT, CN, DA, NombreTabla, SqlString, "", EntrComilladoAutomatico, CampoOrdenadoPor)
            End If
        Else
            T = BusquedaTipoGoogle(TexBuscar.Text, SqlFechas, DT, CN, DA, NombreTabla, SqlString, LabCampoSel.Text, EntrComilladoAutomatico, CampoOrdenadoPor)
        End If
        ' BtnVista works on the current row, so it is disabled when the search finds nothing.
        If DT.Rows.Count = 0 Then
            BtnVista.Enabled = False
        Else
            BtnVista.Enabled = True
        End If
        ' If building the status text throws, the label shows "?" instead of the count.
        Try
            SSlabTotalRegistros.Text = "Total registros: " & DT.Rows.Count & "  Tiempo: " & T
        Catch ex As Exception
            SSlabTotalRegistros.Text = "Total registros: ?"
        End Try

        If DateTimePicker1.Visible = True Then
            If DateTimePicker2.Visible Then
                Me.Text = Titulo & " desde " & DateTimePicker1.Value.ToShortDateString & " hasta " & DateTimePicker2.Value.ToShortDateString
            Else
                Me.Text = Titulo & " dia " & DateTimePicker1.Value.ToShortDateString
            End If
        End If
        DGV.Focus()
        ' With RetornarFilaSiSoloUna, a single result is returned at once through BtnRetornarFila,
        ' which closes the form; the remaining lines of Busca still run after the click returns.
        If RetornarFilaSiSoloUna = True And DT.Rows.Count = 1 Then
            BtnRetornarFila.PerformClick()
        End If
        DGV.Visible = True
        TimerTotalizar.Enabled = True

        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscar.Click
        ' Empty or whitespace-only text skips the search only when NoBuscarSiTextoAbuscarVacio is
        ' set; otherwise Busca runs with the empty text.
        If Trim(TexBuscar.Text) = "" And Me.NoBuscarSiTextoAbuscarVacio Then
            Exit Sub
        End If
        Busca()
    End Sub


    Private Sub FrmVistaH_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Each repaint pulls the window back down if its top has moved above zero, then draws
        ' TituloCorto at (4,3) in 16pt bold using ColorPrimerPlano. The font and brush are created
        ' for each paint and disposed afterwards.
        If Me.Top < 0 Then Me.Top = 0
        Dim _objetoBrush As SolidBrush
        Dim _fuente As New Font("Microsoft Sans Serif", 16, FontStyle.Bold)
        _objetoBrush = New SolidBrush(ColorPrimerPlano)
        e.Graphics.DrawString(TituloCorto, _fuente, _objetoBrush, 4, 3)
        _fuente.Dispose()
        _objetoBrush.Dispose()

    End Sub

    Private Sub FrmVistaH_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The count first shows DT as it was before any search; a search runs automatically only
        ' when TotalizarColumnas is not empty.
        SSlabTotalRegistros.Text = "Total registros: " & DT.Rows.Count
        TexBuscar.Focus()
        If Me.TotalizarColumnas <> "" Then
            Busca()
        End If

        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub TexBuscar_Click(sender As System.Object, e As System.EventArgs) Handles TexBuscar.Click
        UltimoObjetoEnfocado(TexBuscar) ' para que si hay que cambiar el valor de dicho objeto o recalcularlo ... OK
    End Sub

    Private Sub TexBuscar_GotFocus(sender As Object, e As System.EventArgs) Handles TexBuscar.GotFocus
        ' The search box turns yellow while focused and white again in LostFocus.
        TexBuscar.BackColor = Color.Yellow
    End Sub

    Private Sub TexBuscar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        Select Case e.KeyCode
            ' The "[" key is suppressed, and Enter runs the search through the button; KeyPress
            ' below also marks Enter as handled.
            Case Keys.OemOpenBrackets
                e.SuppressKeyPress = True ' no escribe el carácter.
            Case Keys.Return
                BtnBuscar.PerformClick()
        End Select
    End Sub

    Private Sub BtnRetornarFila_Click(sender As System.Object, e As System.EventArgs) Handles BtnRetornarFila.Click
        ' The result is exposed through SeleccionOK and FilaDevuelta before the form closes.
        Me.SeleccionOK = True
        Me.FilaDevuelta = Me.DGV.CurrentRow
        Me.Close()
    End Sub

    Private Sub DGV_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' The index is stored before any early exit, so BtnVista can check it even in a read-only
        ' grid. It is -1 for header clicks, which is why BtnVista reads it inside a Try.
        Me.IndiceFilaUltimoClic = e.RowIndex ' para cuando se pulse en VistaV ... ok
        If DGV.ReadOnly Then Exit Sub
        If PermitirModificar = False Then Exit Sub
        ' Row-header clicks (column -1) stop here; otherwise the clicked column's name becomes the
        ' field for single-field searches.
        If e.ColumnIndex < 0 Then Exit Sub
        Me.LabCampoSel.Text = Me.DGV.Columns(e.ColumnIndex).Name
        SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
        UltimoObjetoEnfocado(DGV.CurrentCell) ' para que si hay que cambiar el valor de dicho objeto o recalcularlo ... OK
    End Sub

    Private Sub DGV_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Dim FilaCJ     As DataGridViewRow
        '------------------------ PRIMERO ----------------------------------
        If Me.BtnRetornaTexto.Visible = True Then
            ' Each double click appends the ColumnaRetornoCajaTexto value plus CRLF, so repeated
            ' double clicks build up one line per row. The second box is filled from
            ' ColumnaRetornoCajaTexto2 only when it is assigned.
            CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(Me.ColumnaRetornoCajaTexto).Value & Chr(13) & Chr(10)
            If Not IsNothing(CajaTextoRetorno2) Then
                CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(Me.ColumnaRetornoCajaTexto2).Value & Chr(13) & Chr(10)
            End If

        End If
        ' This runs after the text boxes are filled, because returning the row closes the form.
        If Me.BtnRetornarFila.Visible = True Then
            BtnRetornarFila.PerformClick()
        End If

        If Me.BtnRetornaDGV.Visible = True Then
            ' The current row is copied by position into a new last row of DGVdevuelta, so that
            ' grid needs at least as many columns as DGV.
            DGVdevuelta.Rows.Add() ' anyade una fila
            Dim indice As UShort = CUShort(DGVdevuelta.Rows.Count - 1)
            Dim ini As UShort = 0
            Dim fin As UShort = CUShort(Me.DGV.CurrentRow.Cells.Count - 1)
            Dim i As UShort
            For i = ini To fin
                DGVdevuelta.Rows(indice).Cells(i).Value = DGV.CurrentRow.Cells(i).Value

                ' This clears the selection in DGV; it sits inside the cell loop, so it repeats
                ' once for each copied cell.
                For Each FilaCJ In Me.DGV.SelectedRows
                    FilaCJ.Selected = False
                Next
            Next
        End If
    End Sub

    Private Sub BtnVista_Click(sender As System.Object, e As System.EventArgs) Handles BtnVista.Click
        ' Both Nothing and an empty CampoClave stop here with the same message, because the key
        ' selects the record to show.
        If IsNothing(CampoClave) Then
            MsgBox("No se puede mostrar la vista sin campo clave", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If CampoClave = "" Then
            MsgBox("No se puede mostrar la vista sin campo clave", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If IsNothing(DGV.CurrentRow) Then
            Beep()
            Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As Form
        If Not IsNothing(Me.FormularioEditable) Then
            ' The name of FormularioEditable picks which editor to open as a new instance. For
            ' FrmTPV, an MDI child already showing the same numdoc is brought to front instead.
            ' Any other name shows a warning and reuses FormularioEditable itself.
            Select Case Me.FormularioEditable.Name.ToLower
                Case "frmtpv"
                    For Each CH As Form In My.Forms.MDI.MdiChildren
                        If CH.Name = "FrmTPV" Then
                            With CType(CH, FrmTPV)
                                If .NumeroDocumento = DGV.CurrentRow.Cells("numdoc").Value Then
                                    CH.BringToFront()
                                    Exit Sub
                                End If
                            End With
                        End If
                    Next
                    Frm = New FrmTPV
                Case "frmarticulosedicion"
                    Frm = New FrmArticulosEdicion
                Case "frmcuentas"
                    Frm = New FrmCuentas
                Case Else
                    MVcursor(Me, Cursors.Default)
                    MsgBox("No esta definido el FormularioEditable. Ver BtnVista de FrmVistaH")
                    Frm = Me.FormularioEditable
            End Select

            ' The editor gets the current row's key value in Tag. The modal path blocks until the
            ' editor closes; the other path makes it a child of FormularioEditableMDI when that is
            ' set.
            Frm.Tag = DGV.CurrentRow.Cells(CampoClave).Value
            If FormularioEditableModal Then
                Frm.ShowDialog()

            Else
                If Not IsNothing(Me.FormularioEditableMDI) Then
                    Frm.MdiParent = Me.FormularioEditableMDI
                End If
                Frm.Show()
                Frm.BringToFront()
                MVcursor(Me, Cursors.Default)
            End If
        Else
            ' With no FormularioEditable, a FrmVistaV detail view takes this form's settings and
            ' links back to it through FrmVistaHllamante.
            Dim vista As New FrmVistaV
            vista.Titulo = Me.Titulo
            vista.NombreTabla = Me.NombreTabla

            vista.CampoClave = Me.CampoClave

            vista.FrmVistaHllamante = Me

            ' If the key cell can't be read, key 0 is used, and the view opens as a new record
            ' when adding is allowed.
            Try
                vista.valorCampoClave = DGV.CurrentRow.Cells(Me.CampoClave).Value
            Catch ex As Exception
                vista.valorCampoClave = 0
                If PermitirAñadir Then
                    vista.NuevoRegistro = True
                End If
            End Try
            vista.ColorFondo = Me.ColorFondo
            vista.colorPrimerPlano = Me.ColorPrimerPlano
            vista.PermitirModificar = Me.PermitirModificar
            vista.PermitirAñadir = Me.PermitirAñadir

            vista.CamposBloqueados = Me.CamposBloqueados
            vista.CamposOcultos = Me.CamposOcultos

            vista.ValoresPredefinidos = Me.ValoresPredefinidos

            vista.TitulosColumnas = Me.TitulosColumnas

            ' The default query names every DT column in brackets and trims the last ", ". For
            ' example, columns Id and Nombre, table Clientes and key Id = 5 give "SELECT [Id],
            ' [Nombre] FROM [Clientes] WHERE [Id] = 5". A custom SqlStringVista gets the same
            ' WHERE appended and sets PermitirModificar to True.
            If Me.SqlStringVista = "" Then
                Dim s As String = "SELECT "
                Dim i As Integer
                For i = 0 To Me.DT.Columns.Count - 1
                    s = s & "[" & Me.DT.Columns(i).ColumnName & "], "
                Next
                s = s.Remove(Len(s) - 2, 2)
                s = s & " FROM [" & Me.NombreTabla & "]"
                s = s & " WHERE [" & Me.CampoClave & "] = " & vista.valorCampoClave
                vista.SqlString = s
            Else
                vista.SqlString = Me.SqlStringVista & " WHERE [" & Me.CampoClave & "] = " & vista.valorCampoClave
                vista.PermitirModificar = True
            End If
            ' The Try absorbs an index that isn't a valid row, such as -1 left by a header click.
            Try
                ' A click on the grid's blank line for new rows (read-only lists have none) opens the
                ' detail as a new record.
                If Me.DGV.Rows(Me.IndiceFilaUltimoClic).IsNewRow Then
                    vista.NuevoRegistro = True ' solo funciona con cursores estaticos o en microtor del Access
                End If
            Catch ex As Exception
            End Try
            vista.Show()
            vista.BringToFront()
            MVcursor(Me, Cursors.Default)
        End If
        ' The cursor is reset here too, which covers the modal path once ShowDialog returns.
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGV_RowHeaderMouseDoubleClick(sender As Object, _
         e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseDoubleClick
        ' Double-clicking a row header returns that row, the same as the button.
        BtnRetornarFila.PerformClick()
    End Sub



    Private Sub _UpdateFila(fila As DataGridViewRow)

        Dim CN As OleDbConnection
        Dim CM As OleDbCommand
        ' A separate connection is opened from pCadenaConexion just for this statement and closed
        ' after it.
        CN = New OleDbConnection(pCadenaConexion)
        CM = New OleDbCommand
        CM.Connection = CN

        Dim SQL As String
        SQL = "UPDATE [" & Me.NombreTabla & "] SET "

        Dim ValDate As String
        Dim ValStr As String
        Dim ValBoo As String
        For i = 0 To Me.DT.Columns.Count - 1
            If Me.DGV.Columns(i).Visible Then
                If Not Me.DGV.Columns(i).ReadOnly Then
                    If DT.Columns(i).ColumnName = Me.CampoClave Then
                        Continue For
                    End If
                    Dim tip As String
                    tip = DT.Columns(i).DataType.ToString.ToLower
                    Select Case tip
                        Case "system.int64", "system.int32", "system.int16", _
                        "system.int", "system.byte", "system.int16"
                            ' A Null number is written as the literal 0, not Null; other values
                            ' are converted to the DT column type and passed as a parameter.
                            If IsDBNull(fila.Cells(i).Value) Then
                                SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=0, "
                            Else
                                SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=?, "
                                CM.Parameters.AddWithValue("@p" & i, Convert.ChangeType(fila.Cells(i).Value, DT.Columns(i).DataType))
                            End If
                        Case "system.single", "system.double", "system.decimal"
                            If IsDBNull(fila.Cells(i).Value) Then
                                SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=0, "
                            Else
                                SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=?, "
                                CM.Parameters.AddWithValue("@p" & i, Convert.ChangeType(fila.Cells(i).Value, DT.Columns(i).DataType))
                            End If
                        Case "system.datetime"
                            If IsDate(fila.Cells(i).Value) Then
                                ' Dates go in as a parameter, time included. A cell that is not a
                                ' date writes Null.
                                ValDate = "?"
                                CM.Parameters.AddWithValue("@p" & i, CDate(fila.Cells(i).Value))
                            Else
                                ValDate = "Null"
                            End If
                            SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=" & _
                                ValDate & ", "
                        Case "system.boolean"
                            ' Booleans go in as the literal 1 or 0. Trimmed, lower-case "1", "-1",
                            ' "si", "sí", "true" or "on" give 1; for example, a cell holding True
                            ' becomes "true" and gives 1. Any other text, or a value that fails
                            ' conversion to a string, gives 0.
                            If IsDBNull(fila.Cells(i).Value) Then
                                ValBoo = "0"
                            Else
                                Try
                                    ValStr = fila.Cells(i).Value
                                    Select Case ValStr.Trim.ToLower
                                        Case "1", "-1", "si", "sí", "true", "on"
                                            ValBoo = "1"
                                        Case Else
                                            ValBoo = "0"
                                    End Select
                                Catch ex As Exception
                                    ValBoo = "0"
                                End Try
                            End If
                            SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=" & _
                                ValBoo & ", "
                        Case "system.string"
                            SQL = SQL & "[" & DT.Columns(i).ColumnName & "]=?, "
                            ' Strings are always passed as parameters; joining to "" turns a Null
                            ' cell into an empty string.
                            CM.Parameters.AddWithValue("@p" & i, "" & fila.Cells(i).Value)
                        Case Else
                            ' Any other type only shows its type name, and that column is left out
                            ' of SET.
                            MsgBox(DT.Columns(i).DataType.ToString)
                    End Select
                End If
            End If
        Next
        ' This removes the trailing ", " left by the last assignment.
        SQL = SQL.Remove(Len(SQL) - 2, 2)

        SQL = SQL & " WHERE [" & Me.CampoClave & "] = ?"
        ' The key parameter is added last, to match the final "?".
        CM.Parameters.AddWithValue("@clave", fila.Cells(Me.CampoClave).Value)
        CM.CommandText = SQL

        ' An execution error is only shown in a message along with the SQL text, and the
        ' connection is still closed afterwards.
        CN.Open()
        Try
            Dim R As UShort
            R = CM.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(Err.Description & vbCrLf & SQL)
        End Try
        CN.Close()


    End Sub

    Private Sub DGV_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Any finished cell edit marks the row, and RowLeave uses up that mark.
        DGV.Rows(e.RowIndex).Tag = "MODIFICADO"
    End Sub

    Private Sub DGV_RowLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowLeave
        If Not PermitirModificar Then Exit Sub
        ' The mark is cleared before saving, so the row is saved again only after a new edit.
        If DGV.Rows(e.RowIndex).Tag = "MODIFICADO" Then
            DGV.Rows(e.RowIndex).Tag = ""
            ' A "NUEVA" tag on the grid sends the row to _InsertarFila and then clears the tag.
            ' Without it, a Null or 0 key also counts as a new row to insert, and any other key is
            ' updated.
            If DGV.Tag = "NUEVA" Then
                Beep()
                If PermitirAñadir = False Then
                    MsgBox("Esta ventana esta configurada para no permitir añadir registros", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                _InsertarFila(DGV.Rows(e.RowIndex))
                DGV.Tag = ""
            Else
                Beep()

                If IsDBNull(DGV.Rows(e.RowIndex).Cells(Me.CampoClave).Value) _
                        OrElse DGV.Rows(e.RowIndex).Cells(Me.CampoClave).Value = 0 Then
                    If PermitirAñadir = False Then
                        MsgBox("Esta ventana esta configurada para no permitir añadir registros", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                    _InsertarFila(DGV.Rows(e.RowIndex))
                Else

                    If Me.PermitirModificar = False Then
                        MsgBox("Esta ventana esta configurada para no permitir modificar registros", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                    _UpdateFila(DGV.Rows(e.RowIndex))
                End If
            End If
        End If
    End Sub

    Private Sub TexBuscar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscar.KeyPress
        ' Enter already runs the search in KeyDown; marking it handled here stops the text box
        ' from processing the character too.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexBuscar_LostFocus(sender As Object, e As System.EventArgs) Handles TexBuscar.LostFocus
        TexBuscar.BackColor = Color.White
    End Sub

End Class
