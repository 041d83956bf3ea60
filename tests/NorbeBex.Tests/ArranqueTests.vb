Imports System.IO
Imports Xunit

''' <summary>El arranque de NorbeBex.exe en una carpeta nueva, manejado con el teclado.</summary>
Public Class ArranqueTests
    Const PuertoWeb As Integer = 18391

    <Fact>
    Sub PrimerArranqueRegistraElPCelSegundoLlegaALaVentanaPrincipalYelTerceroFacturaUnaCita()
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

        ' La numeración de facturas del año pasado: el arranque en el año nuevo pone los contadores a cero.
        Consulta("UPDATE contadores SET NumFac=7 WHERE Id_contador=1")
        Consulta("DELETE FROM confi_vertical WHERE clave='AÑO EN CURSO FORMATO 9999'")
        Consulta("INSERT INTO confi_vertical (tipo, grupo, clave, valor1) VALUES ('', '_OCULTO', 'AÑO EN CURSO FORMATO 9999', '" & (Now.Year - 1) & "')")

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
                Assert.True(p.EsperarVentana("Datos Iniciales"), "datos de la empresa")
                p.Escribir("Clinica Prueba") : p.Teclas("Tab")
                p.Escribir("B12345678") : p.Teclas("Tab")
                p.Escribir("prueba@ejemplo.es") : p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "space")
                Dim limite = Now.AddSeconds(20)
                Do While Not File.Exists(carpeta & "registro-web.log") And Now < limite : Threading.Thread.Sleep(300) : Loop
                Threading.Thread.Sleep(2000)
                Assert.False(p.EsperarVentana("Datos Iniciales", 2))
                Assert.True(p.EsperarVentana("Documento"), "ventana principal")
                Assert.True(p.EsperarVentana("^1$", 5), "días de prueba transcurridos (sin licencia)")
                Assert.False(p.Proceso.HasExited)
                Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                    g.CopyFromScreen(60, 700, 0, 0, New Size(1, 1))   ' el panel izquierdo, bajo sus botones
                    Assert.Equal(verde.ToArgb, bmp.GetPixel(0, 0).ToArgb)
                End Using
                p.Cerrar("^NorbeBex ")      ' la copia de prueba abre al cerrarse la página de compra, que aquí falla
                Assert.True(p.Terminado(), "fin al cerrar la ventana principal")
            End Using
        Finally
            ' El responde-web quedó en segundo plano (python3 - <puerto>): se para ese proceso.
            For Each pr In Process.GetProcesses()
                Try
                    If File.ReadAllText("/proc/" & pr.Id & "/cmdline").EndsWith(vbNullChar & "-" & vbNullChar & PuertoWeb & vbNullChar) Then pr.Kill()
                Catch
                End Try
            Next
        End Try
        Assert.Contains("nif=B12345678", File.ReadAllText(carpeta & "registro-web.log"))
        Assert.Equal("Clinica Prueba", CStr(Consulta("SELECT valor1 FROM confi_vertical WHERE clave='EMPRESA'")))
        Assert.NotEqual("", "" & Consulta("SELECT valor1 FROM confi_vertical WHERE clave='CLAVE PRIMARIA'"))
        Assert.Equal(CStr(Now.Year), CStr(Consulta("SELECT valor1 FROM confi_vertical WHERE clave='AÑO EN CURSO FORMATO 9999'")))
        Assert.Equal(0, CInt(Consulta("SELECT NumFac FROM contadores WHERE Id_contador=1")))

        ' Tercer arranque como lo hace MyConsulta al facturar una cita (FrmFacturar): la factura vuelve a la cita.
        BaseMyConsulta(carpeta)
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('A1', 'CONSULTA GENERAL', 30, 0)")
        Dim myConsulta = "Data Source=" & carpeta & "MyConsulta.accdb"
        Using p As New Programa("NorbeBex.exe", carpeta, "/comando=3 /codoper=1 /cp=77 /idcita=5 /nombre=ANA@GARCIA /telefono=555 /dni=123")
            Assert.True(p.EsperarVentana("^OK$"), "aviso de que falta el logotipo")
            p.Teclas("Return")
            Assert.True(p.EsperarVentana("Total: 0"), "factura de la cita")
            Threading.Thread.Sleep(1000)
            p.Escribir("A1") : p.Teclas("Return")
            Assert.True(p.EsperarVentana("Total: 30"), "línea del artículo")
            p.Teclas("Escape", "Escape")
            Dim limite = Now.AddSeconds(15)
            Do While CLng(Consulta("SELECT Id_Documento FROM agenda_citacion WHERE IDcita=5", myConsulta)) = 0 And Now < limite
                Threading.Thread.Sleep(300)
            Loop
        End Using
        Dim factura = Consulta("SELECT id_documento FROM documentos WHERE importe=30 AND id_cuenta=(SELECT id_cuenta FROM cuentas WHERE nombre1='ANA GARCIA' AND cp=77)")
        Assert.NotNull(factura)
        Assert.Equal(CLng(factura), CLng(Consulta("SELECT Id_Documento FROM agenda_citacion WHERE IDcita=5", myConsulta)))
        Assert.Equal("77", CStr(Consulta("SELECT cp FROM medidas WHERE id_documento=" & factura.ToString, myConsulta)))

        ' Cuarto arranque como lo hace OdonGes desde Explotación (el paciente por /cp): el saldo de su cuenta.
        Using p As New Programa("NorbeBex.exe", carpeta, "/comando=5 /codoper=1 /cp=77")
            Assert.True(p.EsperarVentana("^Saldo Paciente$"), "saldo de la cuenta del paciente")
        End Using
    End Sub
End Class
