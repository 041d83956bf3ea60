Imports Xunit

''' <summary>La receta que MyConsulta toma de OdonGes (frmReceta) sale por la impresora PDF.</summary>
Public Class MilimetrosTests
    ' La trasera se imprime también sin impresora de recetas en los ajustes de este PC (Horizontal da DBNull), como la delantera.
    <Fact>
    Sub TraseraDeLaRecetaSinImpresoraDeRecetas()
        Preparar()
        Dim texto = "IBUPROFENO " & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper & ": un comprimido cada ocho horas"
        Using receta As New FrmReceta With {.Nombre = "ANA GIL SOSA"}
            receta.Show()
            Esperar()
            Ctl(Of TextBox)(receta, "TextBox2").Text = texto
            Dim desde = Now.AddSeconds(-1)
            Ctl(Of Button)(receta, "BtnImprimirTrasera").PerformClick()
            Assert.Contains(texto, TextoImpreso(desde, texto))
        End Using
    End Sub
End Class
