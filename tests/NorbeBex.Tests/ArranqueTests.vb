Imports Xunit

''' <summary>El arranque de NorbeBex.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    <Fact>
    Sub PrimerArranqueRegistraEstePCcomoCajaYTermina()
        Dim carpeta As String = NuevaInstalacion()
        Using p As New Programa("NorbeBex.exe", carpeta)
            Assert.True(p.EsperarVentana("Consulta"), "pregunta de cierres de caja")
            p.Teclas("Return")          ' Sí: este ordenador hace cierres de caja
            p.Teclas("Return")          ' el aviso de que se cierra
            Assert.True(p.Terminado())
        End Using
        Dim maquina = Consulta("SELECT id_maquina FROM confi_horizontal WHERE nombrePC='" & SystemInformation.ComputerName & "'")
        Assert.NotNull(maquina)
        Assert.Equal(SystemInformation.ComputerName & ".TPV", CStr(Consulta("SELECT banco FROM bancos WHERE id_banco=" & maquina.ToString)))
    End Sub
End Class
