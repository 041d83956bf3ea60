' Lists the rows of the CONFI_VERTICAL table in the DGV grid and writes edits and deletions
' straight back to that table by ID. CargarConfiguracion fills the grid through its own connection
' from pCadenaConexion, while saving and deleting go through the shared pConexion, which must
' already be open. A Shift+click on the form switches between rows of the '_OCULTO' group and all
' other rows, then reloads the grid.
Imports System.Data.OleDb

Public Class FrmConfiVerticalListado
  ''' <summary>
  ''' Picks which query CargarConfiguracion runs; it is flipped only by the Shift+click handler.
  ''' </summary>
  Private mostrarOcultos As Boolean = False ' Se hara True pulsando la tecla shift al clicar
  Private Sub FrmConfiVerticalListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
    ' A plain click without Shift leaves both the flag and the grid as they are.
    If Not My.Computer.Keyboard.ShiftKeyDown() Then Exit Sub
    mostrarOcultos = Not mostrarOcultos
    CargarConfiguracion()
  End Sub


  Private Sub FrmConfiVerticalListado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    MVcursor(Me, Cursors.WaitCursor)

    CargarConfiguracion()

    Me.Top = 0
    Me.Height = Screen.PrimaryScreen.WorkingArea.Height 'Nos da el alto disponible en la pantalla (descontando la barra de tareas de Windows)


    MVcursor(Me, Cursors.Default)
  End Sub
  ''' <summary>
  ''' Columns are laid out after binding because they come from the query result, so the table must
  ''' have every column named below.
  ''' </summary>
  Private Sub CargarConfiguracion()
    Dim cn As New OleDbConnection(pCadenaConexion)
    cn.Open()
    Dim da As OleDbDataAdapter
    If mostrarOcultos Then
      da = New OleDbDataAdapter("SELECT * from CONFI_VERTICAL WHERE GRUPO = '_OCULTO' ORDER BY grupo, clave ", cn)
    Else
      ' GRUPO IS NULL is needed because a NULL group fails the <> test in SQL, and rows with no
      ' group would otherwise appear in neither view.
      da = New OleDbDataAdapter("SELECT * from CONFI_VERTICAL WHERE GRUPO <> '_OCULTO' OR GRUPO IS NULL ORDER BY grupo, clave ", cn)
    End If
    Dim ds As New DataSet
    Dim dt As New DataTable
    Try
      da.Fill(dt)
      DGV.DataSource = dt
    Finally
      cn.Close()
    End Try
    ' Without the empty new-row line, rows cannot be added from this grid.
    DGV.AllowUserToAddRows = False
    DGV.Columns("id").Visible = False
    DGV.Columns("tipo").Visible = False
    DGV.Columns("valor2").Visible = False
    DGV.Columns("por_defecto").Visible = False
    DGV.Columns("grupo").Width = 200
    DGV.Columns("clave").Width = 400
    DGV.Columns("valor1").Width = 340
    DGV.Columns("comentario").Width = 200
    DGV.Columns("valor1").HeaderText = "VALOR"
    DGV.Columns("grupo").DefaultCellStyle.BackColor = Color.Gainsboro
    DGV.Columns("clave").DefaultCellStyle.BackColor = Color.Gainsboro
    DGV.Columns("grupo").ReadOnly = True
    DGV.Columns("clave").ReadOnly = True
  End Sub

  Private Sub BtnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub
  ''' <summary>
  ''' Saves only valor1 and comentario of the current row, matched by ID; prefixing "" turns a
  ''' DBNull cell into an empty string.
  ''' </summary>
  Private Sub DGV_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
    Dim cm As New OleDbCommand("UPDATE confi_vertical SET  valor1=?, " & _
                               " comentario=? " & _
                               " WHERE ID=?", pConexion)
    cm.Parameters.AddWithValue("@valor1", "" & DGV.CurrentRow.Cells("valor1").Value)
    cm.Parameters.AddWithValue("@comentario", "" & DGV.CurrentRow.Cells("comentario").Value)
    cm.Parameters.AddWithValue("@id", DGV.CurrentRow.Cells("ID").Value)
    cm.ExecuteNonQuery()

  End Sub

  Private Sub DGV_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseUp
    ' A negative column index means the row header was clicked, so there is no column name to
    ' check.
    If e.ColumnIndex < 0 Then Exit Sub
    If DGV.Columns(e.ColumnIndex).Name.ToUpper() = "GRUPO" Then
      ' Tag keeps the group name only when the grupo column was clicked; any other column clears
      ' it.
      LabSelec.Tag = "" & DGV.CurrentRow.Cells("grupo").Value
      LabSelec.Text = DGV.CurrentRow.Cells("grupo").Value & " -> " & DGV.CurrentRow.Cells("clave").Value
    Else
      LabSelec.Tag = ""
      LabSelec.Tag = ""
      If IsDBNull(DGV.CurrentRow.Cells("clave").Value) Then
        LabSelec.Text = ""
      Else
        LabSelec.Text = (DGV.CurrentRow.Cells("clave").Value)
      End If
    End If
  End Sub
  Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
    ' Hands DGV_UserDeletingRow to TeclaSuprEnRejilla as the deletion routine.
    TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
  End Sub

  ''' <summary>
  ''' The row is deleted in the database before the grid drops it; answering No sets Cancel, so the
  ''' row stays.
  ''' </summary>
  Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
    If MsgBox("¿Borrar la clave " & e.Row.Cells("clave").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
      Dim cm As New OleDbCommand("DELETE FROM confi_vertical WHERE ID=?", pConexion)
      cm.Parameters.AddWithValue("@id", e.Row.Cells("ID").Value)
      cm.ExecuteNonQuery()
      Application.DoEvents()
    Else
      e.Cancel = True
    End If
  End Sub
  Private Sub FrmConfiVerticalListado_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' Gives valor1 the width left over, e.g. grid 1400, row header 41, other columns 200+400+200
    ' gives 559.
    DGV.Columns("valor1").Width = DGV.Width - DGV.RowHeadersWidth - DGV.Columns("grupo").Width - DGV.Columns("clave").Width - DGV.Columns("comentario").Width
  End Sub

  Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

  End Sub

  Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
    DGV.Focus()
    ' Giving Delete to the grid's KeyDown routes the delete through DGV_UserDeletingRow, so the button
    ' gets the same confirmation as the keyboard.
    DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
  End Sub
End Class
