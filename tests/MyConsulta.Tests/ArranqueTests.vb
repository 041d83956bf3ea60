' Starts MyConsulta.exe twice in a new temporary folder and drives it with keystrokes, with a
' local registration web stub reached through http_proxy. The first run rejects a wrong password,
' takes the initial company data and must send the NIF to the stub. The second run must reach the
' main window without the initial-data form, then close after confirmation. A second test reads
' the trial-days label from the main window.
Imports System.IO
Imports Xunit

''' <summary>El primer arranque de MyConsulta.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    ''' <summary>
    ''' xUnit builds a new class instance for each test, so each test asks PuertoLibre for its own
    ''' port.
    ''' </summary>
    Private ReadOnly PuertoWeb As Integer = PuertoLibre()

    <Fact>
    Sub PrimerArranqueClaveDatosInicialesYSegundoArranqueAlLogin()
        ' The trailing "/" is needed because file names are later appended directly, as in carpeta
        ' & "registro-web.log".
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "myconsulta_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        SalvarSetupPuestoXml(carpeta, "1")      ' sin base de datos: la crea el programa
        ' La web de registro del fabricante es el sustituto local, alcanzado como proxy.
        Dim web = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/web-registro.sh") & """ " & PuertoWeb) With {.WorkingDirectory = carpeta, .UseShellExecute = False})
        ' The script is awaited, yet the stub keeps listening afterwards; the Finally block looks
        ' it up by port to stop it.
        web.WaitForExit()
        Dim entorno As New Dictionary(Of String, String) From {{"http_proxy", "http://127.0.0.1:" & PuertoWeb}, {"no_proxy", "127.0.0.1,localhost"}}
        Try
            Using p As New Programa("MyConsulta.exe", carpeta, "", entorno)
                Assert.True(p.EsperarVentana("Usuarios", 60), "entrada de usuario")
                Threading.Thread.Sleep(2000)
                p.Escribir("mala") : p.Teclas("Return")
                Assert.True(p.EsperarVentana("Atenci", 10), "clave errónea rechazada")
                ' Return dismisses the warning; ctrl+a and BackSpace then empty the password field
                ' before logging in.
                p.Teclas("Return", "ctrl+a", "BackSpace", "Return")   ' el médico sembrado no tiene clave
                Assert.True(p.EsperarVentana("Datos Iniciales"), "datos de la consulta")
                Threading.Thread.Sleep(2000)
                p.Escribir("Clinica Prueba") : p.Teclas("Tab")
                p.Escribir("B12345678") : p.Teclas("Tab")
                p.Escribir("prueba@ejemplo.es") : p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "space")
                Dim limite = Now.AddSeconds(20)
                ' Polls for up to 20 seconds for the stub's log, which shows that the registration
                ' request arrived.
                Do While Not File.Exists(carpeta & "registro-web.log") And Now < limite : Threading.Thread.Sleep(300) : Loop
                Threading.Thread.Sleep(2000)
                Assert.False(p.EsperarVentana("Datos Iniciales", 2))
                Assert.True(p.EsperarVentana("^MyConsulta$") And Not p.Proceso.HasExited, "ventana principal")
            End Using
            ' Reloads the post's setup so that Consulta reads the database the program has just
            ' created.
            CargarSetUpPuestoXml()
            Assert.Contains("nif=B12345678", File.ReadAllText(carpeta & "registro-web.log"))
            Assert.Equal("Clinica Prueba", CStr(Consulta("SELECT valor1 FROM confi_vertical WHERE clave='EMPRESA'")))
            ' Prefixing "" turns a null value into "", so a missing key also fails the check.
            Assert.NotEqual("", "" & Consulta("SELECT valor1 FROM confi_vertical WHERE clave='CLAVE PRIMARIA'"))

            Using p As New Programa("MyConsulta.exe", carpeta, "", entorno)
                Assert.True(p.EsperarVentana("Usuarios", 60), "segundo arranque: entrada de usuario")
                Threading.Thread.Sleep(2000)
                p.Teclas("Return")
                Assert.True(p.EsperarVentana("Mensajer"), "mensajería tras la entrada")
                Assert.False(p.EsperarVentana("Datos Iniciales", 4))
                Assert.True(p.EsperarVentana("^MyConsulta$") And Not p.Proceso.HasExited, "ventana principal")
                Assert.True(p.EsperarVentana("^Dr. Pablo Ortiz Ejemplo$", 5), "botón de la agenda de cada médico")
                p.Cerrar("^MyConsulta$")
                Assert.True(p.EsperarVentana("^Confirmar$"), "¿salir del programa?")
                p.Teclas("Return")          ' Sí: la copia de prueba abre entonces la página de compra, que aquí falla
                Assert.True(p.Terminado(), "fin al cerrar la ventana principal")
            End Using
        Finally
            ' fuser prints the PID still bound to the port. It runs in Finally, so the stub is
            ' stopped even when an assertion fails.
            Dim pid = Process.Start(New ProcessStartInfo("bash", "-c ""fuser " & PuertoWeb & "/tcp 2>/dev/null""") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd.Trim
            If pid <> "" Then Process.GetProcessById(CInt(pid)).Kill()
        End Try
    End Sub

    ' La licencia se comprueba contra el CIF recién dado: la primera sesión es de prueba (1 día), no registrada.
    <Fact>
    Sub LaPrimeraSesionCuentaLosDiasDePrueba()
        Preparar()
        Dim ventana = Principal()
        Dim dias = CType(ventana.GetType.GetProperty("ToolStripStatusLabDias", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem)
        ' The first session counts as trial day "1".
        Assert.Equal("1", dias.Text)
    End Sub
End Class
