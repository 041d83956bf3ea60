' Lists the CONFI_VERTICAL table in the grid DGV and writes edits and deletions straight back to
' the database, opening a new connection from pCadenaConexion for each operation.
' CargarConfiguracion fills the grid and sets which columns are visible, their widths and which
' are read-only. Load calls it first; Shown then sizes valor1 from the column widths already set.
' Editing a cell saves valor1 and comentario by ID, and the button, the Delete key and the grid's
' own row deletion remove rows by ID. The mostrarOcultos flag, flipped by Shift-clicking LabSelec,
' decides which rows CargarConfiguracion loads.
Imports System.Data.OleDb
Public Class FrmConfiVerticalListado

    ''' <summary>
    ''' When True, the grid shows only rows whose grupo is '_OCULTO'; when False, it shows every
    ''' other row, including rows with no grupo.
    ''' </summary>
    Dim mostrarOcultos As Boolean = False

    Private Sub FrmConfiVerticalListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        ' After confirmation, deletes the selected row by its hidden ID. It then reloads the whole
        ' grid instead of removing the row locally, so the view matches the table.
        If IsNothing(Me.DGV.CurrentRow) = False Then
            If MsgBox("¿Quitar clave " & Me.DGV.CurrentRow.Cells("clave").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' DoEvents lets the wait panel paint before the blocking database work starts.
                Me.PanUnMomento.Show()
                Application.DoEvents()
                Dim micn As OleDbConnection = New OleDbConnection
                micn.ConnectionString = pCadenaConexion
                Dim micommand As OleDbCommand
                Dim strsql As String

                micn.Open()

                strsql = "DELETE FROM confi_vertical WHERE ID=?"
                micommand = New OleDbCommand(strsql, micn)
                micommand.Parameters.AddWithValue("?", Me.DGV.CurrentRow.Cells("id").Value)
                micommand.ExecuteNonQuery()


                micn.Close()
                Threading.Thread.Sleep(800)

                Application.DoEvents()
                CargarConfiguracion()
                Me.PanUnMomento.Visible = False
            End If
        Else
            MsgBox("No se ha seleccionado ninguna fila", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub FrmConfiVerticalListado_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub

    Private Sub FrmConfiVerticalListado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MVcursor(Me, Cursors.WaitCursor)
        CargarConfiguracion()
        ' Stretches the form to the primary screen's full working-area height, which the valor1
        ' width set in Shown depends on.
        Me.Top = 0
        Me.Height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height


        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Binds DGV to a new DataTable on each call. The column settings must come after the bind,
    ''' because the columns come from SELECT *.
    ''' </summary>
    Private Sub CargarConfiguracion()
        Dim micn As New OleDbConnection(pCadenaConexion)
        Dim midata As OleDbDataAdapter
        micn.Open()
        If mostrarOcultos = True Then
            midata = New OleDbDataAdapter("SELECT * from CONFI_VERTICAL WHERE GRUPO = '_OCULTO' ORDER BY grupo, clave ", micn)
        Else
            ' GRUPO IS NULL is needed because a NULL grupo fails the <> test, so those rows would
            ' otherwise appear in neither view.
            midata = New OleDbDataAdapter("SELECT * from CONFI_VERTICAL WHERE GRUPO <> '_OCULTO' OR GRUPO IS NULL ORDER BY grupo, clave ", micn)
        End If


        Dim mids As New DataSet
        Dim midt As New DataTable
        Try
            ' Finally closes the connection even when the fill throws; the exception still
            ' propagates.
            midata.Fill(midt)

            Me.DGV.DataSource = midt
        Finally
            micn.Close()
        End Try

        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = True


        Me.DGV.Columns("ID").Visible = False
        Me.DGV.Columns("tipo").Visible = False
        Me.DGV.Columns("valor2").Visible = False
        Me.DGV.Columns("por_defecto").Visible = False
        Me.DGV.Columns("grupo").Width = 300
        Me.DGV.Columns("clave").Width = 400
        Me.DGV.Columns("valor1").Width = 340
        Me.DGV.Columns("comentario").Width = 200
        Me.DGV.Columns("valor1").HeaderText = "VALOR"

        Me.DGV.Columns("grupo").DefaultCellStyle.BackColor = Color.Gainsboro
        Me.DGV.Columns("clave").DefaultCellStyle.BackColor = Color.Gainsboro
        ' grupo and clave identify a setting, so they are grey and locked; only valor1 and
        ' comentario are saved on edit.
        Me.DGV.Columns("grupo").ReadOnly = True
        Me.DGV.Columns("clave").ReadOnly = True
    End Sub


    ''' <summary>
    ''' After any cell edit, rewrites both editable fields of the current row by ID, whichever
    ''' column changed. Prefixing with "" turns DBNull into empty text.
    ''' </summary>
    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dim micn As OleDbConnection = New OleDbConnection
        micn.ConnectionString = pCadenaConexion
        Dim micommand As OleDbCommand
        Dim strsql As String

        micn.Open()

        strsql = "UPDATE confi_vertical SET " & _
           " valor1=?, " & _
           " comentario=? " & _
           " WHERE ID=?"
        micommand = New OleDbCommand(strsql, micn)
        ' OleDb binds ? markers by position, so parameters must be added in the order valor1,
        ' comentario, ID.
        micommand.Parameters.AddWithValue("?", "" & Me.DGV.CurrentRow.Cells("valor1").Value)
        micommand.Parameters.AddWithValue("?", "" & Me.DGV.CurrentRow.Cells("comentario").Value)
        micommand.Parameters.AddWithValue("?", Me.DGV.CurrentRow.Cells("ID").Value)
        micommand.ExecuteNonQuery()
        micn.Close()
    End Sub


    ''' <summary>
    ''' Clicking the grupo column shows "grupo -&gt; clave" and keeps grupo in Tag; any other column
    ''' shows only clave and clears Tag. Header clicks with a negative column index are ignored.
    ''' </summary>
    Private Sub DGV_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseUp
        If e.ColumnIndex < 0 Then Return
        If Me.DGV.Columns(e.ColumnIndex).Name.ToUpper = "GRUPO" Then
            Me.LabSelec.Tag = "" & Me.DGV.CurrentRow.Cells("grupo").Value
            Me.LabSelec.Text = Me.DGV.CurrentRow.Cells("grupo").Value & " -> " & Me.DGV.CurrentRow.Cells("clave").Value
        Else
            Me.LabSelec.Tag = ""
            If IsDBNull(Me.DGV.CurrentRow.Cells("clave").Value) Then
                Me.LabSelec.Text = ""
            Else
                Me.LabSelec.Text = Me.DGV.CurrentRow.Cells("clave").Value
            End If
        End If
    End Sub


    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Sends the Delete key through TeclaSuprEnRejilla, with DGV_UserDeletingRow as the
        ' deletion handler.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub

    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        ' The table row with this ID is deleted only when the user confirms.
        If MsgBox("¿Borrar la clave " & e.Row.Cells("clave").Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim micn As OleDbConnection = New OleDbConnection
            micn.ConnectionString = pCadenaConexion
            Dim micommand As OleDbCommand
            Dim strsql As String

            micn.Open()

            strsql = "DELETE FROM confi_vertical WHERE ID=?"
            micommand = New OleDbCommand(strsql, micn)
            micommand.Parameters.AddWithValue("?", e.Row.Cells("ID").Value)
            micommand.ExecuteNonQuery()
            micn.Close()
            Application.DoEvents()
        End If
    End Sub

    Private Sub FrmConfiVerticalListado_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Gives valor1 the width left after the row headers and the other three visible columns.
        ' For example, a 1400-pixel grid with 40-pixel headers and widths of 300, 400 and 200
        ' leaves 460.
        Me.DGV.Columns("valor1").Width = Me.DGV.Width - Me.DGV.RowHeadersWidth - Me.DGV.Columns("grupo").Width - Me.DGV.Columns("clave").Width - Me.DGV.Columns("comentario").Width
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(Me.DGV.Rows.Count)
    End Sub

    Private Sub LabSelec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabSelec.Click
        ' Only a Shift-click switches between hidden and normal rows and reloads the grid.
        If My.Computer.Keyboard.ShiftKeyDown = False Then
            Exit Sub
        End If
        mostrarOcultos = Not mostrarOcultos
        CargarConfiguracion()
    End Sub

End Class
