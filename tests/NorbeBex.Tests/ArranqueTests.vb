Imports System.IO
Imports Xunit

''' <summary>El arranque de NorbeBex.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    Const PuertoWeb As Integer = 18391

    <Fact>
    Sub PrimerArranqueRegistraElPCySegundoLlegaALaVentanaPrincipal()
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

        ' El color de la aplicación elegido con FrmColor (Configuración › Color) lo aplica el siguiente arranque.
        Dim verde = Drawing.Color.FromArgb(0, 128, 0)
        pConfiguracion = New ClaseSetup
        Dialogos.Contestar(Sub(f)
                               Controles(f).OfType(Of Panel).First.BackColor = verde
                               Controles(f).OfType(Of Button).First(Function(b) b.Text = "Aceptar").PerformClick()
                           End Sub)
        Call New FrmColor().ShowDialog()

        ' Segundo arranque: la web de registro del fabricante es el sustituto local, alcanzado como proxy.
        Dim web = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/web-registro.sh") & """ " & PuertoWeb) With {.WorkingDirectory = carpeta, .UseShellExecute = False})
        web.WaitForExit()
        Dim entorno As New Dictionary(Of String, String) From {{"http_proxy", "http://127.0.0.1:" & PuertoWeb}, {"no_proxy", "127.0.0.1,localhost"}}
        Try
            Using p As New Programa("NorbeBex.exe", carpeta, "", entorno)
                Assert.True(p.EsperarVentana("Contol de acceso"), "entrada de usuario")
                Threading.Thread.Sleep(2000)
                p.Escribir("xx") : p.Teclas("Return")
                Assert.True(p.EsperarVentana("Atenci", 10), "clave errónea rechazada")
                p.Teclas("Return", "BackSpace", "BackSpace")
                p.Escribir("api") : p.Teclas("Return")
                Assert.True(p.EsperarVentana("^OK$"), "aviso de que falta el logotipo")
                p.Teclas("Return")
                Assert.True(p.EsperarVentana("^No$"), "pregunta del año en curso")
                p.Teclas("Return")          ' contadores del año a cero
                Assert.True(p.EsperarVentana("Datos Iniciales"), "datos de la empresa")
                p.Escribir("Clinica Prueba") : p.Teclas("Tab")
                p.Escribir("B12345678") : p.Teclas("Tab")
                p.Escribir("prueba@ejemplo.es") : p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "space")
                Dim limite = Now.AddSeconds(20)
                Do While Not File.Exists(carpeta & "registro-web.log") And Now < limite : Threading.Thread.Sleep(300) : Loop
                Threading.Thread.Sleep(2000)
                Assert.False(p.EsperarVentana("Datos Iniciales", 2))
                Assert.True(p.EsperarVentana("Documento"), "ventana principal")
                Assert.False(p.Proceso.HasExited)
                Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                    g.CopyFromScreen(60, 700, 0, 0, New Size(1, 1))   ' el panel izquierdo, bajo sus botones
                    Assert.Equal(verde.ToArgb, bmp.GetPixel(0, 0).ToArgb)
                End Using
            End Using
        Finally
            Dim pid = Process.Start(New ProcessStartInfo("bash", "-c ""fuser " & PuertoWeb & "/tcp 2>/dev/null""") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd.Trim
            If pid <> "" Then Process.GetProcessById(CInt(pid)).Kill()
        End Try
        Assert.Contains("nif=B12345678", File.ReadAllText(carpeta & "registro-web.log"))
        Assert.Equal("Clinica Prueba", CStr(Consulta("SELECT valor1 FROM confi_vertical WHERE clave='EMPRESA'")))
        Assert.NotEqual("", "" & Consulta("SELECT valor1 FROM confi_vertical WHERE clave='CLAVE PRIMARIA'"))
    End Sub
End Class
