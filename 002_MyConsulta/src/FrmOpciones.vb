' Shows a picker of predefined text options from the Opciones_Predefinidas table for one window
' and field (Ventana, Campo), and returns the chosen description in ValorRetornado when Enter or a
' click closes it. Load builds the list query in SQL, fills Tabla through the form's own open
' connection CN, and loads the group combo; the group combo and BtnBuscar then swap in filtered
' results. Ticking CheEditar turns the grid into an editor: each finished cell edit goes to
' _Salvar, and a confirmed deletion goes to _DeleteFila. Pressing Escape twice closes with an
' empty result.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class FrmOpciones
    Public SQL As String
    Public Ventana As String
    Public Campo As String
    ''' <summary>
    ''' Caller-supplied screen point; Load places the form 10 pixels right of and below it.
    ''' </summary>
    Public X As Integer
    Public Y As Integer
    ''' <summary>
    ''' Zero keeps the designer width; any larger value replaces it in Load.
    ''' </summary>
    Public AnchoFormulario As UInt16 = 0

    Public Titulo As String = "Opciones"

    ''' <summary>
    ''' Stays empty when the form is closed with Escape, so callers can tell a cancel from a choice.
    ''' </summary>
    Public ValorRetornado As String = ""

    ''' <summary>
    ''' True from Load until FormClosing, so other code can check whether this picker is open.
    ''' </summary>
    Public Presente As Boolean = False

    Dim x0 As UInt16
    Dim y0 As UInt16

    ''' <summary>
    ''' Tabla, DA and CN are created in Load and passed to BusquedaTipoGoogle when Enter is pressed
    ''' in the search box, so they must stay alive and CN stays open.
    ''' </summary>
    Dim Tabla As New DataTable
    Dim DA As OleDbDataAdapter
    Dim CN As OleDbConnection

    Private Sub FrmOpciones_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' Moves the form so the drag point keeps the offset held in x0 and y0.
        Me.Left = e.X - x0
        Me.Top = e.Y - y0
    End Sub

    Private Sub FrmOpciones_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim n As Integer = 0
        For Each f As Form In MDI.MdiChildren
            If f.Name = "FrmOpciones" Then
                n += 1
            End If
        Next


        Presente = False
    End Sub
    ''' <summary>
    ''' Enter searches while the search box has focus, otherwise it picks the current row unless
    ''' editing is on; Down moves from the search box into the grid.
    ''' </summary>
    Private Sub FrmOpciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Static, so the count survives between key presses: two Escapes in a row close the form,
        ' and any key outside the listed cases resets it to zero.
        Static esc As Integer
        Select Case e.KeyCode
            Case Keys.Enter
                If TexBuscar.Focused Then
                    BusquedaTipoGoogle(TexBuscar.Text, "", Tabla, CN, DA, Ventana, SQL, "", False, "")

                ElseIf CheEditar.Checked = False Then

                    ValorRetornado = DGV.CurrentRow.Cells("descripcion").Value
                    Me.Close()
                End If
            Case Keys.Down

                If TexBuscar.Focused Then
                    DGV.Focus()
                End If
            Case Keys.Escape

                esc += 1

                If esc = 2 Then
                    ValorRetornado = ""
                    Me.Close()
                    Exit Sub
                End If
            Case Keys.F1
                TexBuscar.Focus()
            Case Keys.F3
            Case Keys.F4
            Case Else

                esc = 0
        End Select
    End Sub

    ''' <summary>
    ''' Opens a connection of its own for the delete; Id is a Long, so concatenating it into the
    ''' statement can only yield a number.
    ''' </summary>
    Private Sub _DeleteFila(ByVal Id As Long)
        Dim CN As New OleDbConnection(BasMyConsulta.pCadenaConexion)
        Dim resultado As Long
        Dim n As Integer
        Dim CMD As New OleDbCommand

        CMD.CommandText = "DELETE  FROM Opciones_Predefinidas WHERE Id=" & Id & ";"
        CMD.Connection = CN

        CN.Open()

        resultado = CMD.ExecuteNonQuery()

        CN.Close()
        If Not resultado = 0 Then

        End If

        CN.Close()

    End Sub

    ''' <summary>
    ''' Saves one edited row and returns True only when exactly one row was written; a blank
    ''' description returns False without touching the database.
    ''' </summary>
    Function _Salvar(ByVal id As String, ByVal descripcion As String, ByVal grupo As String) As Boolean

        If descripcion.Trim = "" Then
            Return False
        End If

        Dim CMD As OleDbCommand
        Dim resultado As UInt16
        Dim n As UInt16
        Dim CN As OleDbConnection
        Dim s As String
        Dim columnas As String

        Dim cuentagrupos As Int16
        Dim RS As OleDbDataReader

        columnas = "VENTANA,CAMPO,DESCRIPCION,GRUPO"
        Dim New_contado As Boolean = False

        '2. Crear el RecordSet
        s = "SELECT COUNT(Grupo) AS cuenta FROM Opciones_Predefinidas WHERE ventana=? AND  campo=? AND grupo=?;"

        ' Counts rows already in the group typed in CmbGrupos; zero means the group is new, so the
        ' combo is reloaded after the save. This query runs on the shared pConexion, which must
        ' already be open.
        CMD = New OleDbCommand(s, pConexion)
        ' OleDb binds ? parameters by position, not by name, so each AddWithValue must follow the
        ' order of the ? marks in the statement.
        CMD.Parameters.AddWithValue("@ventana", "" & Ventana)
        CMD.Parameters.AddWithValue("@campo", "" & Campo)
        CMD.Parameters.AddWithValue("@grupo", CmbGrupos.Text.Trim())


        cuentagrupos = CMD.ExecuteScalar

        If cuentagrupos = 0 Then
            New_contado = True
        End If
        '------------------------------------
        s = "SELECT Id,ventana,campo,descripcion,grupo FROM Opciones_Predefinidas WHERE ventana=? AND campo=? AND descripcion=? AND grupo=?;"

        CN = New OleDbConnection(pCadenaConexion)

        CMD = New OleDbCommand
        CMD.Connection = CN
        CMD.CommandText = s
        ' Concatenating with an empty string turns Nothing into an empty string, so no parameter
        ' is sent as null.
        CMD.Parameters.AddWithValue("@ventana", "" & Ventana)
        CMD.Parameters.AddWithValue("@campo", "" & Campo)
        CMD.Parameters.AddWithValue("@descripcion", "" & descripcion)
        CMD.Parameters.AddWithValue("@grupo", "" & grupo)

        CN.Open()

        RS = CMD.ExecuteReader
        If RS.HasRows Then
            ' Closing the connection also ends the open reader, which the UPDATE on the same
            ' command needs before CN is reopened.
            CN.Close()
            s = "UPDATE opciones_predefinidas SET ventana=?,campo=?,descripcion=?,grupo=? WHERE ID=" & id
            CMD.CommandText = s
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@ventana", "" & Ventana)
            CMD.Parameters.AddWithValue("@campo", "" & Campo)
            CMD.Parameters.AddWithValue("@descripcion", Trim(descripcion))
            CMD.Parameters.AddWithValue("@grupo", Trim(grupo))
            CN.Open()

            resultado = CMD.ExecuteNonQuery
        Else
            CN.Close()
            s = "INSERT INTO Opciones_Predefinidas (" & columnas & ") VALUES (?,?,?,?)"
            CMD.CommandText = s
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@ventana", "" & Ventana)
            CMD.Parameters.AddWithValue("@campo", "" & Campo)
            CMD.Parameters.AddWithValue("@descripcion", Trim(descripcion))
            CMD.Parameters.AddWithValue("@grupo", Trim(grupo))
            CN.Open()

            resultado = CMD.ExecuteNonQuery
            ' The grid's new row gets the Id just written (on this connection), so Borrar can delete it.
            If resultado = 1 AndAlso id = "0" Then DGV.CurrentRow.Cells("ID").Value = New OleDbCommand("SELECT @@IDENTITY;", CN).ExecuteScalar
        End If

        If New_contado Then
            ' Passing the typed group keeps it as the combo's text after the list is rebuilt.
            Cargargrupos(CmbGrupos.Text)
        End If

        If resultado = 1 Then

            Return True
        Else


            Return False

        End If

    End Function

    Private Sub Cargargrupos(ByVal PosicionarEnGrupo As String)
        Dim CMD As OleDbCommand
        Dim DA As OleDbDataAdapter
        Dim DT As DataTable
        Dim SQL As String ' the form's SQL is the list's query, which Enter in Buscar searches with

        ' GROUP BY returns each group once, and ORDER BY puts an empty group first; single quotes
        ' are doubled so names containing them stay valid SQL literals.
        SQL = "SELECT Grupo FROM Opciones_Predefinidas WHERE ventana='" & Replace("" & Ventana, "'", "''") & "' AND  campo='" & Replace("" & Campo, "'", "''") & "' GROUP BY grupo  ORDER BY grupo"

        CMD = New OleDbCommand(SQL, pConexion)
        DA = New OleDbDataAdapter(CMD)
        DT = New DataTable

        DA.Fill(DT)
        ' With no stored groups the combo is left as it was rather than cleared.
        If DT.Rows.Count = 0 Then
            Exit Sub
        End If
        CmbGrupos.Items.Clear()
        ' Guarantees an empty first entry for choosing no group: stored groups "A" and "B" give
        ' the items "", "A", "B", while "" and "A" give just "", "A".
        If DT.Rows(0).Item("grupo") <> "" Then
            CmbGrupos.Items.Add("")
        End If

        For Each r As DataRow In DT.Rows
            CmbGrupos.Items.Add(r.Item("grupo"))
        Next

        CmbGrupos.Text = PosicionarEnGrupo

    End Sub

    Private Sub FrmOpciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Presente = True

        LabGrupo.Text = My.Resources.Idioma.Grupo
        LabBuscar.Text = My.Resources.Idioma.Buscar
        CheEditar.Text = My.Resources.Idioma.Editar

        DGV.Left = 3
        ' The grid sits under the options panel with a 3-pixel margin on each side and a 4-pixel
        ' one at the bottom.
        DGV.Top = PanOpciones.Top + PanOpciones.Height


        If AnchoFormulario > 0 Then
            Me.Width = AnchoFormulario
        End If

        If Titulo <> "" Then
            Me.Text = Titulo
        End If

        DGV.Width = Me.ClientRectangle.Width - 3 - 3
        DGV.Height = Me.ClientRectangle.Height - 3 - 1 - DGV.Top


        Cargargrupos("")

        ' Kept without ORDER BY, which is appended only for the DA below.
        SQL = "SELECT ID, descripcion FROM Opciones_Predefinidas WHERE ventana='" & Replace("" & Ventana, "'", "''") & "' AND  campo='" & Replace("" & Campo, "'", "''") & "'"

        '1. Crear la cnn
        CN = New OleDbConnection(pCadenaConexion)

        '2. Crear el DA
        DA = New OleDbDataAdapter(SQL & " ORDER BY descripcion", CN)
        ' CN is opened here and left open for the later searches that receive it.
        CN.Open()
        DA.Fill(Tabla)
        DGV.DataSource = Tabla


        DGV.BorderStyle = BorderStyle.None
        DGV.CellBorderStyle = DataGridViewCellBorderStyle.None

        DGV.ReadOnly = True
        DGV.AllowUserToResizeRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AllowUserToAddRows = False
        DGV.RowHeadersVisible = False
        DGV.ColumnHeadersVisible = False


        ' The description column fills the grid except for 16 pixels; Id is hidden but stays in
        ' the table for saving and deleting.
        DGV.Columns("descripcion").Width = DGV.Width - 16

        DGV.Columns("Id").Visible = False

        Me.Left = X + 10
        Me.Top = Y + 10
    End Sub

    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseUp ' Mono's CellClick comes on the press: closing then gave the rest of it to the form below as a drag
        If CheEditar.Checked = False Then
            ValorRetornado = DGV.CurrentRow.Cells("descripcion").Value
            Me.Close()
        End If
    End Sub

    Private Sub FrmOpciones_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Not IsNothing(DGV.Columns("descripcion")) Then
                ' Tracks the form width while resizing; any error during the resize is ignored.
                DGV.Columns("descripcion").Width = Me.Width - 42
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmOpciones_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus starts in the search box, so typing goes straight into a search.
        TexBuscar.Focus()
    End Sub

    Private Sub TexBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TexBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit

        Dim id As String
        ' A row typed in edit mode has no Id yet; "0" tells _Salvar to insert and then write the
        ' new Id back into the grid.
        If IsDBNull(DGV.CurrentRow.Cells("ID").Value) Then
            id = "0"
        Else
            id = CType(DGV.CurrentRow.Cells("ID").Value, String)
        End If
        _Salvar(id, "" & DGV.CurrentRow.Cells("descripcion").Value, CmbGrupos.Text)
    End Sub

    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus

    End Sub

    Private Sub DGV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.LostFocus

    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch each time and replaces the grid's data source with a new
    ''' table, so Tabla is no longer the one displayed.
    ''' </summary>
    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        SQL = "SELECT ID, descripcion FROM Opciones_Predefinidas WHERE ventana='" & Replace("" & Ventana, "'", "''") & "' AND  campo='" & Replace("" & Campo, "'", "''") & "'"

        If CmbGrupos.Text <> "" Then
            SQL &= " AND grupo='" & CmbGrupos.Text.Replace("'", "''") & "' "
        End If
        If TexBuscar.Text.Trim <> "" Then
            ' The pattern has a wildcard only in front, so it matches descriptions that end with
            ' the typed text.
            SQL &= " AND descripcion LIKE '%" & TexBuscar.Text.Replace("'", "''") & "' "
        End If

        SQL &= " ORDER BY descripcion"

        Dim CMD As New OleDbCommand(SQL, pConexion)
        Dim DA As New OleDbDataAdapter(CMD)
        Dim DT As New DataTable
        DA.Fill(DT)
        DGV.DataSource = DT

    End Sub

    Private Sub CheEditar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheEditar.CheckedChanged
        If CheEditar.Checked Then

            DGV.ReadOnly = False
            ' New options are typed on an empty table row: Mono's own new row loses them.
            FilaNuevaEnTabla(DGV, DGV.DataSource)
            DGV.AllowUserToDeleteRows = True
            DGV.CellBorderStyle = DataGridViewCellBorderStyle.Single


            DGV.RowHeadersVisible = True


            ' Row headers are shown in edit mode, so their width is taken from the description
            ' column.
            DGV.Columns("descripcion").Width = DGV.Width - 16 - DGV.RowHeadersWidth


            BtnBorrar.Visible = True
            DGV.AllowUserToResizeRows = True
            ' DropDown lets a new group name be typed, which _Salvar then stores with the row;
            ' DropDownList restores choosing only from the list.
            CmbGrupos.DropDownStyle = ComboBoxStyle.DropDown
            TexBuscar.Visible = False
            BtnBuscar.Visible = False

        Else

            DGV.ReadOnly = True
            DGV.AllowUserToAddRows = False
            DGV.AllowUserToDeleteRows = False
            ' Relies on that empty row still being the last row of whatever table is bound.
            DGV.DataSource.Rows.RemoveAt(DGV.DataSource.Rows.Count - 1) ' FilaNuevaEnTabla's empty row
            DGV.CellBorderStyle = DataGridViewCellBorderStyle.None
            DGV.RowHeadersVisible = False
            DGV.Columns("descripcion").Width = DGV.Width - 16

            BtnBorrar.Visible = False
            DGV.AllowUserToResizeRows = False
            CmbGrupos.DropDownStyle = ComboBoxStyle.DropDownList
            TexBuscar.Visible = True
            BtnBuscar.Visible = True
        End If


    End Sub

    Private Sub TexBuscar_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus


    End Sub

    Private Sub TexBuscar_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.LostFocus

    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Passes DGV_UserDeletingRow along, so deletions started with the Delete key get the same
        ' confirmation.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub

    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        ' Answering No cancels the grid's removal; Yes lets the grid drop the row.
        If MsgBox("¿Borrar " & e.Row.Cells("descripcion").Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar borrado") = MsgBoxResult.No Then

            e.Cancel = True
        Else

            ' The database row is removed before the grid drops its row; a row never stored (no Id) has none.
            If Not IsDBNull(e.Row.Cells("Id").Value) Then _DeleteFila(e.Row.Cells("Id").Value)

        End If
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click


        DGV.Focus()
        ' Giving Delete to the grid's KeyDown makes the deletion go through DGV_UserDeletingRow, so the confirmation and
        ' the database delete both apply.
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))

    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub

    Private Sub CmbGrupos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGrupos.SelectedIndexChanged

        ' Choosing a group reruns the search at once; the empty entry lists every group.
        BtnBuscar.PerformClick()


    End Sub
End Class
