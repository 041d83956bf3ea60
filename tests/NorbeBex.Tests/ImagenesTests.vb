Imports System.IO
Imports Xunit

''' <summary>El logo que NorbeBex carga por su ruta para imprimir los documentos.</summary>
Public Class ImagenesTests
    ' logo.png junto al programa es el logo con el que se imprimen los documentos (FrmImagenes, que abre la ventana principal).
    <Fact>
    Sub LogoJuntoAlProgramaParaLosDocumentos()
        Puesto()
        Dim logo = Path.Combine(Application.StartupPath, "logo.png")
        Using bm As New Bitmap(60, 20)
            bm.Save(logo, Imaging.ImageFormat.Png)
        End Using
        Dialogos.Contestar()
        Using imagenes = Predeterminado(Of FrmImagenes)()
            imagenes.Show()
            Esperar()
            Assert.Equal(New Size(60, 20), Ctl(Of PictureBox)(imagenes, "PicLogo").Image.Size)
        End Using
        File.Delete(logo)
        Assert.Empty(Dialogos.Vistos)
    End Sub
End Class
