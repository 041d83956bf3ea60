' Loads into a grid the rows of table NombreTabla whose cp equals the number in ValorCampoClave,
' and writes the user's inserts, edits and deletions back through OleDb. Cargar fills dt and binds
' it to the grid. Guardar walks the row states in dt, runs one INSERT, UPDATE or DELETE per
' changed row on a single connection, then calls Cargar so dt starts again with no pending
' changes. Deleting rows and closing the form both end in Guardar.
Imports System.Data.OleDb

''' <summary>
''' Las filas de un paciente (cp = ValorCampoClave) en una tabla de tratamientos (NombreTabla),
''' para consultarlas, cambiarlas, añadirlas y borrarlas en la rejilla. La primera columna de la
''' tabla se toma como su clave (autonumérica); ni ella ni cp se muestran.
''' </summary>
Public Class FrmTratamiento
    Public Titulo As String = ""
    Public Paciente As String = ""
    Public NombreTabla As String = ""
    Public ValorCampoClave As String = ""
    Dim dt As DataTable

    Private Sub FrmTratamiento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Titulo & " - " & Paciente
        LabPaciente.Text = Paciente
        Cargar()
    End Sub

    Private Sub Cargar()
        dt = New DataTable
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim da As New OleDbDataAdapter("SELECT * FROM [" & NombreTabla & "] WHERE cp=?", cn)
        ' Val reads only the leading number, so "12abc" gives 12 and an empty or non-numeric value
        ' gives 0, loading the rows with cp 0.
        da.SelectCommand.Parameters.AddWithValue("?", CInt(Val(ValorCampoClave)))
        Try
            ' If the fill fails, the error is logged and shown, and the empty dt is still bound
            ' below.
            da.Fill(dt)
        Catch ex As Exception
            SalvarError("FrmTratamiento " & NombreTabla & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        ' Rows typed into the grid take this patient's cp, so the INSERT in Guardar, which writes
        ' every column after the first, stores them under the right patient.
        If dt.Columns.Contains("cp") Then dt.Columns("cp").DefaultValue = CInt(Val(ValorCampoClave))
        DGV.DataSource = dt
        ' Column 0 is the key that Guardar matches on and never writes, so it is hidden.
        If dt.Columns.Count > 0 Then DGV.Columns(0).Visible = False
        If DGV.Columns.Contains("cp") Then DGV.Columns("cp").Visible = False
    End Sub

    Private Function Guardar() As Boolean
        DGV.EndEdit()
        ' Commits the row still being edited into dt. Without it that row would be missing from
        ' GetChanges and would not be saved.
        Me.BindingContext(dt).EndCurrentEdit()
        If dt.GetChanges Is Nothing Then Return True
        Dim clave As String = "[" & dt.Columns(0).ColumnName & "]"
        Dim cn As New OleDbConnection(pCadenaConexion)
        cn.Open()
        Try
            ' If a command fails, rows already written stay written, and dt keeps its pending
            ' changes because Cargar runs only on success.
            For Each r As DataRow In dt.Rows
                Dim cmd As New OleDbCommand
                cmd.Connection = cn
                Dim columnas As New List(Of String)
                If r.RowState = DataRowState.Added Or r.RowState = DataRowState.Modified Then
                    ' Column 0 is skipped so the database assigns the key. OleDb binds each ? by
                    ' position, so parameters follow column order: with columns Id, cp and Pieza,
                    ' an added row gives INSERT INTO [T] ([cp],[Pieza]) VALUES (?,?).
                    For i As Integer = 1 To dt.Columns.Count - 1
                        columnas.Add("[" & dt.Columns(i).ColumnName & "]")
                        cmd.Parameters.AddWithValue("?", r(i))
                    Next
                End If
                Select Case r.RowState
                    Case DataRowState.Added
                        cmd.CommandText = "INSERT INTO [" & NombreTabla & "] (" & String.Join(",", columnas) & ") VALUES (" & String.Join(",", columnas.Select(Function(x) "?")) & ")"
                    Case DataRowState.Modified
                        cmd.CommandText = "UPDATE [" & NombreTabla & "] SET " & String.Join(",", columnas.Select(Function(x) x & "=?")) & " WHERE " & clave & "=?"
                        ' The key's original value finds the stored row even if the key cell was
                        ' edited. It is added last to match the WHERE placeholder.
                        cmd.Parameters.AddWithValue("?", r(0, DataRowVersion.Original))
                    Case DataRowState.Deleted
                        cmd.CommandText = "DELETE FROM [" & NombreTabla & "] WHERE " & clave & "=?"
                        ' A deleted row exposes only its Original version, so the key is read from
                        ' there.
                        cmd.Parameters.AddWithValue("?", r(0, DataRowVersion.Original))
                    Case Else
                        Continue For
                End Select
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            cn.Close()
            SalvarError("FrmTratamiento Guardar " & NombreTabla & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            Return False
        End Try
        cn.Close()
        ' Se vuelve a leer para tener las claves de las filas nuevas.
        Cargar()
        Return True
    End Function

    Private Sub BtnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGuardar.Click
        MVcursor(Me, Cursors.WaitCursor)
        Guardar()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        Dim filas As New List(Of DataGridViewRow)
        For Each c As DataGridViewCell In DGV.SelectedCells
            ' A row can be reached both through a selected cell and as a selected row. The
            ' Contains check adds it only once, and the grid's blank new row is left out.
            If Not c.OwningRow.IsNewRow AndAlso Not filas.Contains(c.OwningRow) Then filas.Add(c.OwningRow)
        Next
        For Each r As DataGridViewRow In DGV.SelectedRows
            If Not r.IsNewRow AndAlso Not filas.Contains(r) Then filas.Add(r)
        Next
        If filas.Count = 0 Then
            MsgBox("Para borrar debe seleccionar al menos una fila.", vbCritical, "Atención")
            Exit Sub
        End If
        If MsgBox("Se van a borrar " & filas.Count & " filas. ¿Borrar?", vbQuestion + vbYesNo, "Confirmar") = vbYes Then
            For Each r As DataGridViewRow In filas
                ' Removing a bound row deletes it from dt, so Guardar then sends a DELETE for rows
                ' already stored.
                DGV.Rows.Remove(r)
            Next
            Guardar()
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmTratamiento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DGV.EndEdit()
        ' Yes saves and keeps the form open if saving fails. No closes without saving. Cancel
        ' keeps the form open.
        If dt IsNot Nothing AndAlso dt.GetChanges IsNot Nothing Then
            Select Case MsgBox("¿Guardar los cambios?", vbQuestion + vbYesNoCancel, Me.Text)
                Case vbYes
                    If Not Guardar() Then e.Cancel = True
                Case vbCancel
                    e.Cancel = True
            End Select
        End If
    End Sub
End Class
