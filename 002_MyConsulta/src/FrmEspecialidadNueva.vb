''' <summary>
''' Lets the user name a new specialty and pick its background color, then hands both back through
''' the public fields once the form closes. Accepting fills both fields, while cancelling leaves
''' Especialidad empty.
''' </summary>
Public Class FrmEspecialidadNueva

    Public Especialidad As String = ""
    Public ColorFondo As Color

    Private Sub PanColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanColor.Click

        ColorDialog1.AnyColor = True
        ' The panel's BackColor holds the chosen color, so cancelling the dialog keeps the
        ' previous one.
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            PanColor.BackColor = ColorDialog1.Color
        End If

    End Sub


    Private Sub PanColor_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanColor.Paint
        e.Graphics.DrawString("Hacer clic aqui para el color", Font, Brushes.Black, 10, 30)
    End Sub


    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' Straight apostrophes become acute accents before validation, so the returned name never
        ' contains one.
        TexNombre.Text = TexNombre.Text.Replace("'", "´")
        If TexNombre.Text.Trim = "" Then
            MsgBox("Hay que pone nombre a la consulta. Por ejemplo Enfermería, Radiología, etc", 16)
            Exit Sub
        End If
        ' Answering No keeps the form open with both fields unchanged.
        If MsgBox("Crear la especialidad o consulta " & TexNombre.Text & "?", vbQuestion + vbYesNo) = vbYes Then
            Especialidad = TexNombre.Text
            ColorFondo = PanColor.BackColor
            Me.Close()
        End If
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' Only the name is cleared; ColorFondo keeps whatever value it had.
        Especialidad = ""
        Me.Close()
    End Sub


End Class
