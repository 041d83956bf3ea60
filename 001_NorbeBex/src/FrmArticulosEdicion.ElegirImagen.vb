' Lets the user pick an image file and puts its path into TexImagen, leaving the working directory
' unchanged.
Partial Public Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    Private Sub BtnImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImagen.Click
        Dim path As String = My.Computer.FileSystem.CurrentDirectory

        OpenFileDialog1.Filter = "Ficheros de imagen(*.PNG;*.JPG;*.GIF;*.BMP)|*.PNG;*.JPG;*.GIF;*.BMP|All files (*.*)|*.*"
        ' Cleared first so that a cancelled dialog leaves FileName empty rather than repeating an
        ' earlier choice.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            TexImagen.Text = OpenFileDialog1.FileName
        End If

        ' Restores the directory saved at the start, since browsing in the dialog can change it.
        My.Computer.FileSystem.CurrentDirectory = path
    End Sub
End Class
