' Shows a note for editing, can open an attached document, and on accept can blank the stored
' notes for this computer before closing. Callers set Nota, and may change Adjunto, before the
' form loads.
Imports System.Data.OleDb
Public Class FrmNota
    Public Nota As String
    ''' <summary>
    ''' Defaults to manual.doc beside the executable.
    ''' </summary>
    Public Adjunto As String = Application.StartupPath & "\manual.doc"
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' The supernotas column is blanked only when the box is ticked; otherwise the form just
        ' closes.
        If CheckBox1.Checked Then
            Dim vCnn As New OleDbConnection(pCadenaConexion)
            Dim vComando As New OleDbCommand
            vComando.CommandText = "UPDATE confi_horizontal Set supernotas='' WHERE nombrePC=?"
            ' OleDb matches parameters by position, so this single value fills the one "?".
            vComando.Parameters.AddWithValue("nombrePC", Convert.ToString(pConfiguracion.Horizontal("nombrePc")))
            vComando.Connection = vCnn
            Try
                vCnn.Open()
                Dim lReg As Long = vComando.ExecuteNonQuery

            Catch er As Exception
                SalvarError(er, "FrmNota BtnAceptar")
                MsgBox(er.Message & vbNewLine & vComando.CommandText)
            End Try
            ' Runs after the Try whether or not the update failed.
            vCnn.Close()
        End If
        Me.Close()
    End Sub

    Private Sub FrmNota_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TexNota.Text = Nota
        ' Puts the caret after the last character so typing continues at the end.
        TexNota.SelectionStart = TexNota.Text.Length + 1
    End Sub

    Private Sub BtnAdjunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdjunto.Click
        '''abre el word con la utilidad  
        Try
            ' Opens the file with the program the shell associates with it.
            System.Diagnostics.Process.Start(Adjunto)
        Catch er As Exception
            MsgBox(er.Message & vbNewLine & Adjunto)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
End Class
