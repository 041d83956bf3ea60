''' <summary>
''' Holds the company logo used when printing documents, in a form kept out of sight, loading it at
''' startup from the application folder and preferring logo.png over logo.jpg.
''' </summary>
Public Class FrmImagenes

    Private Sub FrmImagenes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Visible = False
        ' Negative coordinates place the form outside the visible screen area.
        Me.Left = -1000
        Me.Top = -1000


        'Cargar imágenes 
        Try
            PicLogo.Image = System.Drawing.Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "logo.png"))
        Catch Ex As Exception

            Try
                ' Any failure loading the PNG, not only a missing file, falls through to this JPG
                ' attempt.
                PicLogo.Image = System.Drawing.Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "logo.jpg"))
            Catch ExN As Exception
                ' Reached only when both files fail; the user is warned and the form still
                ' finishes loading.
                MsgBox("No encontrado logotipo de empresa para imprimir los documentos." & vbCrLf & "Debe colocarse en la misma carpeta que la base de datos y llamarse" & vbCrLf & "logo.png o logo.jpg" & vbCrLf & "El logo debe tener una altura de 20-25 mm. El ancho lo adapta automáticamente.", MsgBoxStyle.Critical)
            End Try

        End Try

    End Sub




End Class
