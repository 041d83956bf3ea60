''' <summary>
''' Waiting-list window: edits in the grid are saved row by row, and every change sends a refresh
''' order through FrmUDP so other open screens reload.
''' </summary>
Public Class FrmListaEspera
    Public Titulo As String

    ''' <summary>
    ''' Refilled in place by _CargarDGV, which binds it to DGV again after each fill.
    ''' </summary>
    Private tListaEspera As New DataTable
    Private Sub FrmListaEspera_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops at Count - 2 because the last grid row is the empty new-row placeholder, which has
        ' no data to save.
        For i As Integer = 0 To DGV.Rows.Count - 2
            ' Rows edited but not yet saved by RowLeave (for example, the row still selected when
            ' closing) are written here.
            If DGV.Rows(i).Tag = "MODIFICADO" Then
                ' Cleared before saving so the same row is not written twice.
                DGV.Rows(i).Tag = ""
                ' A DBNull Id means the row was never stored, so it must be inserted rather than
                ' updated.
                If IsDBNull(DGV.Rows(i).Cells("Id_ListaEspera").Value) Then
                    _InsertarFila(DGV.Rows(i))
                Else
                    _UpdateFila(DGV.Rows(i))
                End If
            End If
        Next
    End Sub


    Private Sub FrmListaEspera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Text = My.Resources.Idioma.ListaEspera
        DGV.ScrollBars = ScrollBars.Vertical

        _CargarDGV()
        DGV.ContextMenuStrip = ContextMenuStrip1
    End Sub
    ''' <summary>
    ''' Public so other screens can ask for a reload; errors are shown, not thrown to the caller.
    ''' </summary>
    Public Sub RefrescarListaEspera()
        Try
            _CargarDGV()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Private Sub _CargarDGV()
        Dim celda As Point = DGV.CurrentCellAddress
        Dim Cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM Agenda_ListaEspera ORDER BY Id_ListaEspera", Cn)
        Cn.Open()
        ' The grid lets go of the table while it is refilled. An edit left open, or the row Mono's
        ' grid begins on entering its new row, was written back into rows that are gone ("Error en
        ' la fecha"), and the rows the table got after Clear were not shown.
        CType(BindingContext(tListaEspera), CurrencyManager).CancelCurrentEdit()
        DGV.CancelEdit()
        DGV.DataSource = Nothing
        ' Clear keeps the columns and drops the rows, so Fill does not append duplicates.
        tListaEspera.Clear()
        da.Fill(tListaEspera)
        Cn.Close()
        ' Bound once the table has its columns: Mono's grid makes no columns for ones added later.
        DGV.DataSource = tListaEspera
        ' Mono's own new ("*") row keeps, once a patient typed into it is committed, a pending row of the table's view as
        ' its new row: the next patient typed there overwrote the one before. A new patient is typed into an empty table row.
        FilaNuevaEnTabla(DGV, tListaEspera)

        DGV.Columns("Id_ListaEspera").Visible = False
        DGV.Columns("nombre").Width = 300
        DGV.Columns("nombre").HeaderText = "Nombre"
        DGV.Columns("motivoC").Width = 150
        DGV.Columns("motivoC").HeaderText = "Teléfono"
        DGV.Columns("fecha").Width = 90
        DGV.Columns("hora").Width = 60

        ' Back to the cell it was on: Mono's grid leaves the hidden Id of the first row current, and the keys typed next went
        ' there (this PC's own saves order a reload too, and Mono's grid saves on every cell change of a row being typed).
        If celda.X > 0 AndAlso celda.Y < DGV.Rows.Count Then DGV.CurrentCell = DGV(celda.X, celda.Y)

    End Sub






    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        DGV.Rows(e.RowIndex).Tag = "MODIFICADO"
    End Sub
    ''' <summary>
    ''' Overload used by paste, taking values from ppAgenda instead of grid cells.
    ''' </summary>
    Private Sub _UpdateFila(ByVal nombre As String, ByVal motivoC As String, ByVal fecha As String, ByVal hora As String, ByVal Id As Long)
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn

        Dim pFecha As New OleDb.OleDbParameter("@fecha", OleDb.OleDbType.Date)
        ' Text that is not a date is stored as NULL rather than failing the command.
        If Not IsDate(fecha) Then
            pFecha.Value = DBNull.Value
        Else
            pFecha.Value = CDate(fecha)
        End If
        ' OLE DB binds "?" by position, not by name, so parameters must be added in this exact
        ' order: nombre, motivoC, fecha, hora.
        cm.CommandText = "UPDATE Agenda_ListaEspera SET nombre=? ,motivoC=? ,fecha=? ,hora=?  WHERE Id_ListaEspera=" & Id & ";"
        ' Concatenating with "" makes a Nothing value a string.
        cm.Parameters.AddWithValue("@nombre", "" & nombre)
        cm.Parameters.AddWithValue("@motivoC", "" & motivoC)
        cm.Parameters.Add(pFecha)
        cm.Parameters.AddWithValue("@hora", "" & hora)
        cn.Open()
        Try
            cm.ExecuteNonQuery()

        Catch ex As Exception
            SalvarError(ex, "FrmListaEspera Update Fila")
        End Try
        cn.Close()
        FrmUDP.Orden_Refrescar_ListaEspera()

    End Sub
    Private Sub _UpdateFila(ByVal fila As DataGridViewRow)
        ' Concatenating with "" makes an empty cell yield a string rather than Nothing.
        Dim nombre As String = "" & fila.Cells("nombre").Value
        Dim motivoC As String = "" & fila.Cells("motivoc").Value
        Dim fecha As String = "" & fila.Cells("fecha").Value
        Dim hora As String = "" & fila.Cells("hora").Value
        Dim Id As String = "" & fila.Cells("Id_ListaEspera").Value
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn

        Dim pFecha As New OleDb.OleDbParameter("@fecha", OleDb.OleDbType.Date)
        If Not IsDate(fecha) Then
            pFecha.Value = DBNull.Value
        Else
            pFecha.Value = CDate(fecha)
        End If
        cm.CommandText = "UPDATE Agenda_ListaEspera SET nombre=? ,motivoC=? ,fecha=? ,hora=?  WHERE Id_ListaEspera=" & Id & ";"
        cm.Parameters.AddWithValue("@nombre", nombre)
        cm.Parameters.AddWithValue("@motivoC", motivoC)
        cm.Parameters.Add(pFecha)
        cm.Parameters.AddWithValue("@hora", hora)
        cn.Open()
        Try
            cm.ExecuteNonQuery()

        Catch ex As Exception
            SalvarError(ex, "UpdateFila Lista espera")
        End Try
        cn.Close()
        FrmUDP.Orden_Refrescar_ListaEspera()


    End Sub


    Private Sub _InsertarFila(ByVal nombre As String, ByVal motivoC As String, ByVal fecha As String, ByVal hora As String)
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn

        Dim pFecha As New OleDb.OleDbParameter("@fecha", OleDb.OleDbType.Date)
        If Not IsDate(fecha) Then
            pFecha.Value = DBNull.Value
        Else
            pFecha.Value = CDate(fecha)
        End If
        cm.CommandText = "INSERT INTO Agenda_ListaEspera (nombre,motivoC,fecha,hora) VALUES (?,?,?,?)"
        cm.Parameters.AddWithValue("@nombre", "" & nombre)
        cm.Parameters.AddWithValue("@motivoC", "" & motivoC)
        cm.Parameters.Add(pFecha)
        cm.Parameters.AddWithValue("@hora", "" & hora)
        cn.Open()
        Try
            cm.ExecuteNonQuery()

        Catch ex As Exception
            SalvarError("InsertarFila Listaespera")
        End Try
        cn.Close()
        FrmUDP.Orden_Refrescar_ListaEspera()

    End Sub
    ''' <summary>
    ''' After inserting, reads the new row's Id on the same connection and writes it into the row, so
    ''' later edits on that row update it instead of inserting again.
    ''' </summary>
    Private Sub _InsertarFila(ByVal fila As DataGridViewRow)
        Dim nombre As String = "" & fila.Cells("nombre").Value
        Dim motivoC As String = "" & fila.Cells("motivoc").Value
        Dim fecha As String = "" & fila.Cells("fecha").Value
        Dim hora As String = "" & fila.Cells("hora").Value

        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn

        Dim pFecha As New OleDb.OleDbParameter("@fecha", OleDb.OleDbType.Date)
        If Not IsDate(fecha) Then
            pFecha.Value = DBNull.Value
        Else
            pFecha.Value = CDate(fecha)
        End If
        Dim retorno As UInt16

        cm.CommandText = "INSERT INTO Agenda_ListaEspera (nombre,motivoC,fecha,hora) VALUES (?,?,?,?)"
        cm.Parameters.AddWithValue("@nombre", nombre)
        cm.Parameters.AddWithValue("@motivoC", motivoC)
        cm.Parameters.Add(pFecha)
        cm.Parameters.AddWithValue("@hora", hora)
        cn.Open()
        Try
            retorno = cm.ExecuteNonQuery()

        Catch ex As Exception
            SalvarError("InsertarFila Listaespera 2")
        End Try

        Dim dr As OleDb.OleDbDataReader

        cm.Parameters.Clear()
        cm.CommandText = "SELECT @@IDENTITY AS ultimo"
        Try
            dr = cm.ExecuteReader
        Catch ex As Exception
            SalvarError("InsertarFila Listaespera 3")
            Exit Sub
        End Try


        dr.Read()
        fila.Cells("Id_ListaEspera").Value = dr("ultimo")


        cn.Close()
        FrmUDP.Orden_Refrescar_ListaEspera()


    End Sub


    ''' <summary>
    ''' Answering No cancels the delete, so the row stays in the grid and in the table.
    ''' </summary>
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub

    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        If MsgBox("¿Borrar " & e.Row.Cells("nombre").Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar borrado") = MsgBoxResult.No Then
            e.Cancel = True
        Else
            e.Row.Tag = "" ' borrada: DGV_RowLeave no la vuelve a guardar
            If Not IsDBNull(e.Row.Cells("Id_ListaEspera").Value) Then _DeleteFila(e.Row.Cells("Id_ListaEspera").Value) ' sin Id, nunca guardada
            FrmUDP.Orden_Refrescar_ListaEspera()

        End If
    End Sub


    Private Sub _DeleteFila(ByVal Id As Long)
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)

        Dim cm As New OleDb.OleDbCommand
        cm.CommandText = "DELETE  FROM Agenda_ListaEspera WHERE Id_ListaEspera=" & Id & ";"
        cm.Connection = cn
        cn.Open()

        Dim retorno As Long

        Try
            retorno = cm.ExecuteNonQuery()

        Catch ex As Exception
            SalvarError(ex, "Deletefila ListaEspera")
        End Try
        cn.Close()
        FrmUDP.Orden_Refrescar_ListaEspera()
    End Sub


    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp


        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A DBNull Id means the row is not stored yet, so only paste can be offered.
            If IsDBNull(DGV.CurrentRow.Cells("Id_ListaEspera").Value) Then
                ContextMenuStrip1.Items("CopiarCitaToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items("CortarCitaToolStripMenuItem").Enabled = False

                ' Paste is enabled only when a name is held in ppAgenda from an earlier cut.
                If ppAgenda.Paciente <> "" Then
                    ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = True
                Else
                    ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = False
                End If
                ContextMenuStrip1.Items("AnularCitaToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Show()
                Return
            End If

            ' No menu while a cell is being edited.
            If DGV.IsCurrentCellInEditMode Then Return
            ' A name that is blank or just two single quotes counts as an empty row.
            If Trim(DGV.CurrentRow.Cells("nombre").Value) <> "" And _
            Trim(DGV.CurrentRow.Cells("nombre").Value) <> "''" Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ContextMenuStrip1.Items("CopiarCitaToolStripMenuItem").Enabled = True
                    ContextMenuStrip1.Items("CortarCitaToolStripMenuItem").Enabled = True

                    If ppAgenda.Paciente <> "" Then
                        ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = True
                    Else
                        ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = False
                    End If
                    ContextMenuStrip1.Show()
                End If
                ContextMenuStrip1.Items("AnularCitaToolStripMenuItem").Enabled = True
            Else
                ContextMenuStrip1.Items("CopiarCitaToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Items("CortarCitaToolStripMenuItem").Enabled = False

                If ppAgenda.Paciente <> "" Then
                    ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = True
                Else
                    ContextMenuStrip1.Items("PegarCitaToolStripMenuItem").Enabled = False
                End If
                ContextMenuStrip1.Items("AnularCitaToolStripMenuItem").Enabled = False
                ContextMenuStrip1.Show()
            End If
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Holds the booking in ppAgenda, with Accion "cortar", so it can be pasted elsewhere, then
    ''' removes it from the list.
    ''' </summary>
    Private Sub CortarCitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarCitaToolStripMenuItem.Click
        ppAgenda.Paciente = DGV.CurrentRow.Cells("nombre").Value
        ppAgenda.MotivoC = DGV.CurrentRow.Cells("MotivoC").Value
        ppAgenda.IDcita = 0
        ppAgenda.Accion = "cortar"

        DGV.CurrentRow.Cells("nombre").Value = ""
        DGV.CurrentRow.Cells("MotivoC").Value = ""


        ' The grid is not reloaded here; Timer1 reloads it about 600 ms later and resets the wait
        ' cursor.
        _DeleteFila(DGV.CurrentRow.Cells("Id_ListaEspera").Value)
        Me.Cursor = Cursors.WaitCursor
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Holds the booking in ppAgenda, with Accion "copiar", and leaves it in the list.
    ''' </summary>
    Private Sub CopiarCitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarCitaToolStripMenuItem.Click
        ppAgenda.Paciente = DGV.CurrentRow.Cells("nombre").Value
        ppAgenda.MotivoC = DGV.CurrentRow.Cells("MotivoC").Value
        ppAgenda.IDcita = 0
        ppAgenda.Accion = "copiar"
    End Sub

    ''' <summary>
    ''' Pasting onto an unsaved row inserts a new entry, while pasting onto a stored row overwrites
    ''' it.
    ''' </summary>
    Private Sub PegarCitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarCitaToolStripMenuItem.Click
        If IsDBNull(DGV.CurrentRow.Cells("id_listaEspera").Value) Then
            _InsertarFila(ppAgenda.Paciente, ppAgenda.MotivoC, ppAgenda.Fecha, ppAgenda.Hora)
            Timer1.Enabled = True
        Else
            _UpdateFila(ppAgenda.Paciente, ppAgenda.MotivoC, ppAgenda.Fecha, ppAgenda.Hora, DGV.CurrentRow.Cells("id_listaEspera").Value)
            Me.Cursor = Cursors.WaitCursor
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub AnularCitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnularCitaToolStripMenuItem.Click
        If IsDBNull(DGV.CurrentRow.Cells("id_listaEspera").Value) Then
            Exit Sub
        End If
        If MsgBox("¿Borrar " & DGV.CurrentRow.Cells("nombre").Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar borrado") = MsgBoxResult.No Then
            Exit Sub
        End If

        _DeleteFila(DGV.CurrentRow.Cells("id_listaEspera").Value)
        Me.Cursor = Cursors.WaitCursor
        Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Disabled first so each start gives exactly one reload.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        _CargarDGV()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handling this event replaces the grid's default error dialog; the message assumes the bad
    ''' value is a date.
    ''' </summary>
    Private Sub DGV_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MsgBox("Error en la fecha. Pon una fecha válida o déjala en blanco.", MsgBoxStyle.Critical, "Atención")
        DGV.CancelEdit() : DGV.Focus() ' the bad text goes, or the window manager's next activation commits it again; the keys come back to this cell
    End Sub

    Private Sub DGV_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseUp

    End Sub

    ''' <summary>
    ''' The title is drawn three times, offset by one pixel each, to give a shadowed look.
    ''' </summary>
    Private Sub FrmListaEspera_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim Fuente As New Font("Microsoft Sans Serif", 18, FontStyle.Bold)
        e.Graphics.DrawString(Titulo, Fuente, Brushes.DarkGray, 6, 6)
        e.Graphics.DrawString(Titulo, Fuente, Brushes.Black, 5, 5)
        e.Graphics.DrawString(Titulo, Fuente, Brushes.White, 4, 4)

    End Sub
    ''' <summary>
    ''' Saves a modified row when the user moves off it.
    ''' </summary>
    Private Sub DGV_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowLeave
        ' La última fila es la vacía (FilaNuevaEnTabla): sin nada escrito, no hay nada que guardar (como en FormClosing).
        If DGV.Rows(e.RowIndex).Tag = "MODIFICADO" And e.RowIndex < DGV.Rows.Count - 1 Then
            DGV.Rows(e.RowIndex).Tag = ""
            ' "NUEVA" is set by UserAddedRow and forces an insert for the row just added. Mono's grid raises UserAddedRow
            ' as soon as its new row is pressed (a right-click for Pegar is enough), so a stored row is updated all the same.
            If DGV.Tag = "NUEVA" And IsDBNull(DGV.Rows(e.RowIndex).Cells("Id_ListaEspera").Value) Then
                _InsertarFila(DGV.Rows(e.RowIndex))
                DGV.Tag = ""
            ElseIf IsDBNull(DGV.Rows(e.RowIndex).Cells("Id_ListaEspera").Value) OrElse _
            DGV.Rows(e.RowIndex).Cells("Id_ListaEspera").Value = 0 Then
                _InsertarFila(DGV.Rows(e.RowIndex))

            Else
                _UpdateFila(DGV.Rows(e.RowIndex))


            End If
        End If

    End Sub

    Private Sub DGV_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV.UserAddedRow
        ' Marks that the next modified row saved on RowLeave is a new one.
        DGV.Tag = "NUEVA"

    End Sub
End Class
