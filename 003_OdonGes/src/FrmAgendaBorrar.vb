' Asks for a cutoff day and, once confirmed, deletes every appointment dated before it in a single
' statement. The same command object runs both queries: it first counts the affected rows, so the
' prompt can show the number, then it is switched to DELETE.
Imports System.Data.OleDb

''' <summary>
''' Borra de agenda_citacion las citas anteriores al día elegido, de todas las agendas, tras
''' confirmarlo.
''' </summary>
Public Class FrmAgendaBorrar

    Private Sub FrmAgendaBorrar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picker starts one year back, so accepting the default keeps the last twelve months
        ' of appointments.
        DTPfecha.Value = DateAdd(DateInterval.Year, -1, Today)
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        ' The time part is dropped and the test is strict "<". Appointments on the chosen day
        ' itself are always kept.
        Dim fecha As Date = DTPfecha.Value.Date
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM agenda_citacion WHERE fecha<?", cn)
        cmd.Parameters.Add("?", OleDbType.Date).Value = fecha
        cn.Open()
        Try
            Dim n As Integer = CInt(cmd.ExecuteScalar)
            If n = 0 Then
                MsgBox("No hay citas anteriores al " & fecha.ToShortDateString, MsgBoxStyle.Information, Me.Text)
            ElseIf MsgBox("Se van a borrar " & n & " citas anteriores al " & fecha.ToShortDateString & ". ¿Borrar?", vbQuestion + vbYesNo, "Confirmar") = vbYes Then
                MVcursor(Me, Cursors.WaitCursor)
                ' Only CommandText changes. The date parameter already bound for the count is
                ' reused as the DELETE's only placeholder.
                cmd.CommandText = "DELETE FROM agenda_citacion WHERE fecha<?"
                n = cmd.ExecuteNonQuery
                MVcursor(Me, Cursors.Default)
                MsgBox(n & " citas borradas.", MsgBoxStyle.Information, Me.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MVcursor(Me, Cursors.Default)
            SalvarError("FrmAgendaBorrar: " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        ' Runs after success, after cancel and after a caught error, so the connection is closed
        ' on every path.
        cn.Close()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
