Imports System.IO
Imports Xunit

Public Class BasMyConsultaTests
    <Fact>
    Sub PrimeraEjecucionCreaLaBaseDeDatosConUnMedico()
        Dim carpeta As String = NuevaInstalacion()
        Assert.True(File.Exists(carpeta & "MyConsulta.accdb"))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM agenda_medicos WHERE ControlUsuario")) >= 1)
    End Sub

    <Fact>
    Sub ClaveDeRegistroSeCifraYDescifra()
        Dim registro As New claseRegistro
        Dim cifrado As String = registro.Encriptar("B12345678")
        Assert.NotEqual("B12345678", cifrado)
        Assert.Equal("B12345678", registro.Desencriptar(cifrado))
        Assert.Equal(3, registro.DiasTrascurridosDesdeFecha(Today.AddDays(-3)))
    End Sub

    <Fact>
    Sub EdadEnAñosCumplidos()
        Assert.Equal("30", calculaEdad(Today.AddYears(-30)))
        Assert.Equal("29", calculaEdad(Today.AddYears(-30).AddDays(1)))
    End Sub
End Class
