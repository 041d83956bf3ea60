Imports System.IO
Imports Xunit

Public Class BasOdonGesTests
    <Fact>
    Sub PrimeraEjecucionCreaLasDosBasesDeDatos()
        Dim carpeta As String = NuevaInstalacion()
        Assert.True(File.Exists(carpeta & "OdonGes.accdb"))
        Assert.True(File.Exists(carpeta & "NorbeBex.accdb"))
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM Agenda_Usuarios")))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM O_Coordenadas")) >= 32)
        Assert.Equal(9, CInt(Consulta("SELECT COUNT(*) FROM cuentas WHERE id_cuenta<10", pCadenaConexionBrinoLix)))
    End Sub

    <Fact>
    Sub FechasParaAccessYEdad()
        Assert.Equal("12/5/2026", fechaUSA(New Date(2026, 12, 5)))
        Assert.Equal("30", calculaEdad(Format(Today.AddYears(-30), "dd/MM/yyyy")))
        Assert.Equal("", calculaEdad("no es fecha"))
    End Sub
End Class
