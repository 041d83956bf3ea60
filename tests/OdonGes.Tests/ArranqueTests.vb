Imports Xunit

''' <summary>El primer arranque de OdonGes.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    <Fact>
    Sub PrimerArranqueUsuarioClaveDatosInicialesYVentanaPrincipal()
        Dim carpeta As String = NuevaInstalacion()
        Using p As New Programa("OdonGes.exe", carpeta)
            Assert.True(p.EsperarVentana("Introducir el nombre completo", 60), "InputBox")
            Threading.Thread.Sleep(3000)
            p.Escribir("Doctor Uno") : p.Teclas("Return")   ' nombre del administrador
            Assert.True(p.EsperarVentana("^No$"), "¿otro usuario?")
            p.Teclas("Tab", "Return")                        ' No
            Assert.True(p.EsperarVentana("^OK$"), "aviso de reinicio")
            p.Teclas("Return")                               ' se cierra para reiniciar
            Assert.True(p.Terminado(), "fin tras crear el usuario")
        End Using
        Assert.Equal("Doctor Uno", CStr(Consulta("SELECT Nombre FROM Agenda_Usuarios WHERE C_Medico=1")))
        Assert.Equal("09:00", CStr(Consulta("SELECT HoraC1 FROM Agenda_Setup WHERE C_Medico=1")))

        Using p As New Programa("OdonGes.exe", carpeta)
            Assert.True(p.EsperarVentana("Contol de acceso", 60), "login 2")
            Threading.Thread.Sleep(3000)
            p.Escribir("mala") : p.Teclas("Return")          ' clave errónea
            Assert.True(p.EsperarVentana("Atenci"), "clave errónea")
            p.Teclas("Return", "ctrl+a", "BackSpace", "Return") ' el usuario nuevo no tiene clave
            Assert.True(p.EsperarVentana("Datos Iniciales"), "datos iniciales")
            Threading.Thread.Sleep(3000)
            p.Escribir("Clinica Prueba") : p.Teclas("Tab")
            p.Escribir("B12345678") : p.Teclas("Tab")
            p.Escribir("consulta@prueba.es")
            p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "Return") ' Siguiente
            p.Teclas("Return")                               ' configurado
            p.Teclas("Return")                               ' se cierra para reiniciar
            Assert.True(p.Terminado(60), "fin tras los datos iniciales")
        End Using
        Assert.Equal("B12345678", CStr(Consulta("SELECT valor1 FROM Confi_vertical WHERE clave='CIF'")))
        Assert.NotEqual("", "" & Consulta("SELECT valor1 FROM Confi_vertical WHERE clave='CLAVE INICIAL'"))

        Using p As New Programa("OdonGes.exe", carpeta)
            Assert.True(p.EsperarVentana("Contol de acceso", 60))
            Threading.Thread.Sleep(3000)
            p.Teclas("Return")
            Assert.True(p.EsperarVentana("OdonGes Lite   33", 60), "ventana principal con los días de prueba")
            Assert.True(p.EsperarVentana("1-Doctor Uno"), "botón de la agenda del usuario")
            p.Cerrar("^OdonGes Lite")
            Assert.True(p.EsperarVentana("^Confirmar$"), "¿salir del programa?")
            p.Teclas("Return")              ' Sí: la copia de prueba abre en sus días la página de compra, que aquí falla
            Assert.True(p.Terminado(), "fin al cerrar la ventana principal")
        End Using
    End Sub
End Class
