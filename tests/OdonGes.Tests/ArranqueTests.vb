' Tests the program's first start-up. The first test runs the real executable three times in one
' new install folder, driving it only with the keyboard. Each run relies on what the run before it
' saved: first the administrator user, then the initial clinic data, then the login to the main
' window. After each run, the database is checked for what that step stored. The other two tests
' build the forms directly and check the user list and the registration request sent to a local
' HTTP listener.
Imports Xunit

''' <summary>El primer arranque de OdonGes.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    <Fact>
    Sub PrimerArranqueUsuarioClaveDatosInicialesYVentanaPrincipal()
        Dim carpeta As String = NuevaInstalacion()
        Using p As New Programa("OdonGes.exe", carpeta)
            Assert.True(p.EsperarVentana("Introducir el nombre completo", 60), "InputBox")
            ' The fixed three-second pause before the first keystroke is repeated after each
            ' launch's first window, so the typing does not start before the window is ready.
            Threading.Thread.Sleep(3000)
            p.Escribir("Doctor Uno") : p.Teclas("Return")   ' nombre del administrador
            Assert.True(p.EsperarVentana("^No$"), "¿otro usuario?")
            ' Tab moves the focus off the default button onto No, so Return answers that no other
            ' user follows.
            p.Teclas("Tab", "Return")                        ' No
            Assert.True(p.EsperarVentana("^OK$"), "aviso de reinicio")
            p.Teclas("Return")                               ' se cierra para reiniciar
            Assert.True(p.Terminado(), "fin tras crear el usuario")
        End Using
        ' These checks run after Using has ended the process. They show that the first run created
        ' user 1 and gave its agenda a morning start of 09:00.
        Assert.Equal("Doctor Uno", CStr(Consulta("SELECT Nombre FROM Agenda_Usuarios WHERE C_Medico=1")))
        Assert.Equal("09:00", CStr(Consulta("SELECT HoraC1 FROM Agenda_Setup WHERE C_Medico=1")))

        Using p As New Programa("OdonGes.exe", carpeta)
            ' Now that a user exists, the second run opens the access window instead of the name
            ' prompt.
            Assert.True(p.EsperarVentana("Contol de acceso", 60), "login 2")
            Threading.Thread.Sleep(3000)
            p.Escribir("mala") : p.Teclas("Return")          ' clave errónea
            Assert.True(p.EsperarVentana("Atenci"), "clave errónea")
            ' Return closes the warning, ctrl+a and BackSpace clear the wrong key, and the last
            ' Return sends an empty key.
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
        ' Concatenating with "" turns a Null into an empty string, so this fails both when the key
        ' was never stored and when it is blank.
        Assert.NotEqual("", "" & Consulta("SELECT valor1 FROM Confi_vertical WHERE clave='CLAVE INICIAL'"))

        Using p As New Programa("OdonGes.exe", carpeta)
            Assert.True(p.EsperarVentana("Contol de acceso", 60))
            Threading.Thread.Sleep(3000)
            ' The empty key from the second run logs straight in.
            p.Teclas("Return")
            Assert.True(p.EsperarVentana("OdonGes Lite   33", 60), "ventana principal con los días de prueba")
            Assert.True(p.EsperarVentana("1-Doctor Uno"), "botón de la agenda del usuario")
            p.Cerrar("^OdonGes Lite")
            Assert.True(p.EsperarVentana("^Confirmar$"), "¿salir del programa?")
            p.Teclas("Return")              ' Sí: la copia de prueba abre en sus días la página de compra, que aquí falla
            Assert.True(p.Terminado(), "fin al cerrar la ventana principal")
        End Using
    End Sub

    ' Dos usuarios con el mismo nombre: la ventana de entrada se abre, con ese nombre una vez.
    <Fact>
    Sub EntradaConDosUsuariosDelMismoNombre()
        Preparar()
        ' The inserted row gives a second user with the same name. pMedicos is rebuilt afterwards,
        ' before the form is created.
        Consulta("INSERT INTO Agenda_Usuarios (Nombre,ControlUsuario) VALUES ('Doctor Uno',1)")
        pMedicos = New ClaseMedicos
        Using f As New FrmClave With {.CerrarPrograma = False}
            f.Show()
            ' Only one entry is expected even though the table now holds two users with that name.
            Assert.Equal({"Doctor Uno"}, Ctl(Of ListBox)(f, "LisUsuarios").Items.Cast(Of String).ToArray)
        End Using
    End Sub

    ' Los datos iniciales con una web de registro que contesta con error: la ventana termina, y los datos llegan enteros.
    <Fact>
    Sub DatosInicialesConRegistroQueFalla()
        Preparar()
        Dim web As New Net.HttpListener, cuerpo As String = Nothing, proxy = Net.WebRequest.DefaultWebProxy
        ' The port is 19000 plus the process id modulo 1000. For example, pid 4321 gives 19321, so
        ' it always falls between 19000 and 19999.
        web.Prefixes.Add("http://*:" & (19000 + Process.GetCurrentProcess.Id Mod 1000) & "/")
        web.Start()
        ' Only one BeginGetContext is made, so just the first request is answered. Its body is
        ' kept and it gets status 500.
        web.BeginGetContext(Sub(r)
                                Dim c = web.EndGetContext(r)
                                cuerpo = New IO.StreamReader(c.Request.InputStream).ReadToEnd
                                c.Response.StatusCode = 500
                                c.Response.Close()
                            End Sub, Nothing)
        ' Pointing the default proxy at the listener sends any outgoing WebRequest from the form
        ' to it.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & (19000 + Process.GetCurrentProcess.Id Mod 1000))
        Try
            Using f As New FrmDatosIniciales
                f.Show()
                Ctl(Of TextBox)(f, "TexEmpresa").Text = "Clínica Pérez & Hijos"
                Ctl(Of TextBox)(f, "TexCIF").Text = "B12345678"
                Ctl(Of TextBox)(f, "TexCorreoE").Text = "consulta@prueba.es"
                Dialogos.Contestar(Resultado(DialogResult.OK))
                Ctl(Of Button)(f, "BtnSiguiente").PerformClick()
                Assert.False(f.Visible)
            End Using
        Finally
            ' The proxy is restored in Finally so later tests do not route requests through a
            ' closed listener.
            Net.WebRequest.DefaultWebProxy = proxy
            web.Close()
        End Try
        ' The name arrives in UTF-8 percent-encoding with its ampersand as %26, so it stays one
        ' field. StartsWith leaves room for the fields after nif.
        Assert.StartsWith("aplicacion=odongeslite&nombre=Cl%C3%ADnica%20P%C3%A9rez%20%26%20Hijos&telefono=&nif=B12345678&", cuerpo)
    End Sub
End Class
