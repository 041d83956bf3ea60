Imports System.IO
Imports Xunit

Public Class ModuleBasTests
    <Fact>
    Sub PrimeraEjecucionCreaLaBaseDeDatosConLosOperarios()
        Dim carpeta As String = NuevaInstalacion()
        Assert.True(File.Exists(carpeta & pNombreBD))
        Assert.Equal("ADMINISTRADOR", CStr(Consulta("SELECT nombre FROM operarios WHERE id_operario=1")))
        Assert.Equal(20, CInt(Consulta("SELECT COUNT(*) FROM operarios")))
    End Sub

    <Fact>
    Sub FechaUSAyNumerosDeDocumento()
        Assert.Equal("12/05/2026", fechaUSA(New Date(2026, 12, 5)))
        Assert.Equal("12/05/2026", fechaUSA("05/12/2026"))
        Assert.True(SintaxisDocumento9digitos("F24000123", False))
        Assert.True(SintaxisDocumento9digitos(New Windows.Forms.TextBox With {.Text = "00012/24"}, False))
        Assert.False(SintaxisDocumento9digitos("F2400012", False))
        Assert.False(SintaxisDocumento9digitos("VD0001234", False))
    End Sub
End Class
