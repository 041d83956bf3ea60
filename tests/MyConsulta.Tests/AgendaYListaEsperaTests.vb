Imports Xunit

''' <summary>El botón derecho en B/C/E de la agenda, sus teclas con la rejilla en edición y la fila nueva de la lista de espera.</summary>
Public Class AgendaYListaEsperaTests
    Friend Shared Sub Xdotool(ByVal orden As String)
        Process.Start("xdotool", orden).WaitForExit()
        Esperar(800)
    End Sub

    ' Un clic en la casilla de esa columna y fila de la rejilla.
    Friend Shared Sub ClicCasilla(ByVal dgv As DataGridView, ByVal columna As String, ByVal fila As Integer, Optional ByVal boton As Integer = 1)
        Dim r = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, fila, False)
        Clic(dgv, r.X + r.Width \ 2, r.Y + r.Height \ 2, boton)
    End Sub

    ' La agenda del médico sembrado, abierta con su botón de la ventana principal (el día de hoy).
    Friend Shared Function AbrirAgenda() As FrmAgenda
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width      ' su mensajería sale delante
        Dim medico = CStr(Consulta("SELECT nombre FROM agenda_medicos WHERE C_Medico=1"))
        Dim boton = Ctl(Of Control)(ventana, "PanLeft").Controls.OfType(Of Button).First(Function(b) b.Text = medico)
        Clic(boton, 10, 10)
        Esperar(1000)
        Return ventana.MdiChildren.OfType(Of FrmAgenda).Last
    End Function

    Friend Shared Sub Citar(ByVal dia As Date, ByVal hora As String, ByVal nombre As String)
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre, EstadoFinal) VALUES (#" & dia.Month & "/" & dia.Day & "/" & dia.Year & "#, '" & hora & "', 1, 1, '" & nombre & "', '0')")
    End Sub

    ' Botón derecho en B, C y E de una cita: solo el menú; el izquierdo pasa el estado, abre las notas y borra.
    <Fact>
    Sub ElBotonDerechoEnLasColumnasBCESoloAbreElMenu()
        Preparar()
        Citar(Today, "12:00", "ROS VIDAL PIA")
        Dim agenda = AbrirAgenda()
        Try
            Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "12:00").Index
            Dim cita = Function() Consulta("SELECT EstadoFinal FROM agenda_citacion") & "/" & Consulta("SELECT Year(fecha) FROM agenda_citacion")
            Dialogos.Contestar(Resultado(DialogResult.Cancel), Resultado(DialogResult.Cancel), Resultado(DialogResult.Cancel))
            Dim menu = CType(agenda.GetType.GetProperty("ContextMenuYaCitado", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(agenda), ContextMenuStrip)
            For Each columna In {"llego", "ColorLedBtn", "borrar"}
                ClicCasilla(dgv, columna, fila, 3)
                Assert.True(menu.Visible)
                menu.Close()
            Next
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal("0/" & Today.Year, cita())
            Dialogos.Contestar(Resultado(DialogResult.Cancel), Resultado(DialogResult.Yes))
            For Each columna In {"llego", "ColorLedBtn", "borrar"}
                ClicCasilla(dgv, columna, fila)
            Next
            Assert.Equal(2, Dialogos.Vistos.Count)              ' las notas y "Borrar la cita"
            Assert.Equal("1/" & (Today.Year - 1000), cita())
        Finally
            agenda.Close()
        End Try
    End Sub

    ' Con la casilla de una hora libre en edición (Mono la empieza al pulsar la casilla actual), F5 recarga y AvPág,
    ' Inicio y RePág cambian el día.
    <Fact>
    Sub LasTeclasDeLaAgendaLleganDesdeLaRejilla()
        Preparar()
        Dim agenda = AbrirAgenda()
        Try
            Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "10:15").Index
            ClicCasilla(dgv, "paciente", fila)
            ClicCasilla(dgv, "paciente", fila)
            Assert.True(dgv.IsCurrentCellInEditMode)
            Citar(Today, "11:00", "PEREZ RUIZ LUIS")           ' otro puesto la escribe
            Xdotool("key F5")
            Assert.Contains("PEREZ RUIZ LUIS", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr("" & r.Cells("paciente").Value)))
            Xdotool("key Next")
            Assert.True(CDate(agenda.FechaSeleccionada) > Today)
            Xdotool("key Home")
            Assert.Equal(Today, CDate(agenda.FechaSeleccionada))
            Xdotool("key Prior")
            Assert.True(CDate(agenda.FechaSeleccionada) < Today)
        Finally
            agenda.Close()
        End Try
    End Sub

    ' Lista de espera (su botón): pegar en la fila nueva y luego cambiar el teléfono de un paciente no añade otro.
    <Fact>
    Sub TrasPegarEnLaFilaNuevaCambiarUnPacienteNoLoDuplica()
        Preparar()
        Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('GARCIA LOPEZ ANA', '')")
        Dim lista = AbrirLista()
        Try
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Menu(lista, dgv, 0, "CopiarCitaToolStripMenuItem")
            Menu(lista, dgv, dgv.Rows.Count - 1, "PegarCitaToolStripMenuItem")     ' la fila vacía del final
            Esperar(1000)
            Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
            ClicCasilla(dgv, "motivoC", 0)
            Xdotool("type --delay 30 600111222")
            ClicCasilla(dgv, "nombre", 1)                         ' otra fila
            Esperar(1000)
            Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
            Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE motivoC='600111222'")))
        Finally
            lista.Close()
        End Try
    End Sub

    ' En la lista de espera del programa, un clic en la línea vacía, otro (empieza la edición) y un clic
    ' en otra fila, sin escribir nada, no guardan ningún paciente (Mono pone en la celda lo que da su caja vacía).
    <Fact>
    Sub LaLineaVaciaEntradaYDejadaSinEscribirNoSeGuarda()
        ConLaListaDelPrograma(Sub(p)
                                  Xdotool("mousemove 313 212 click 1 sleep 1 click 1 sleep 1 mousemove 313 168 click 1 sleep 1.5")
                                  Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                              End Sub)
    End Sub

    ' El programa de verdad (su bucle de mensajes lleva el tabulador de la rejilla) con dos pacientes en la lista de espera:
    ' uno nuevo escrito en la fila "*" (nombre, teléfono, fecha y hora, con el tabulador) queda una vez y entero, y el programa sigue.
    <Fact>
    Sub UnPacienteEscritoEnLaFilaNuevaQuedaEnteroYElProgramaSigue()
        ConLaListaDelPrograma(Sub(p)
                                  Escribir(p, 212, "PEREZ RUIZ LUIS", "600555666", "20/12/2026", "10:30")    ' la fila "*", bajo los dos pacientes
                                  Assert.False(p.Proceso.HasExited)
                                  Assert.Equal(3, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                                  Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='PEREZ RUIZ LUIS' AND motivoC='600555666' AND fecha=#12/20/2026# AND hora='10:30'")))
                              End Sub)
    End Sub

    ''' <summary>
    ''' MyConsulta de verdad desde su arranque (el médico, los datos iniciales), con GARCIA LOPEZ ANA y ROS VIDAL PIA en la
    ''' lista de espera, abierta con su botón en 0,0 de la pantalla: sus filas, en y = 168, 190, 212…
    ''' </summary>
    Friend Shared Sub ConLaListaDelPrograma(ByVal prueba As Action(Of Programa))
        Dim carpeta = NuevaInstalacion()
        Dim puerto = PuertoLibre()                  ' la web de registro de los datos iniciales
        Process.Start(New ProcessStartInfo("bash", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/web-registro.sh") & """ " & puerto) With {.WorkingDirectory = carpeta, .UseShellExecute = False}).WaitForExit()
        Using p As New Programa("MyConsulta.exe", carpeta, "", New Dictionary(Of String, String) From {{"http_proxy", "http://127.0.0.1:" & puerto}, {"no_proxy", "127.0.0.1,localhost"}})
            Assert.True(p.EsperarVentana("Usuarios", 60), "entrada")
            Threading.Thread.Sleep(2000)
            p.Teclas("Return")                      ' el médico sembrado, sin clave
            Assert.True(p.EsperarVentana("Datos Iniciales"), "datos iniciales")
            Threading.Thread.Sleep(2000)
            p.Escribir("Clinica Prueba") : p.Teclas("Tab") : p.Escribir("B12345678") : p.Teclas("Tab")
            p.Escribir("prueba@ejemplo.es") : p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "space")
            Xdotool("windowmove " & p.Ventana("Interna: MyConsulta") & " 1300 600")          ' su mensajería, fuera
            Dim principal = p.Ventana("^MyConsulta$")
            Xdotool("windowsize " & principal & " 1280 1000 windowmove " & principal & " 0 0")
            Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('GARCIA LOPEZ ANA', '600111222')")
            Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('ROS VIDAL PIA', '600333444')")
            Xdotool("mousemove 50 43 click 1")      ' el botón de la lista de espera
            Assert.True(p.EsperarVentana("Lista de espera"), "lista")
            prueba(p)
        End Using
        Process.Start("bash", "-c ""fuser -k " & puerto & "/tcp >/dev/null 2>&1""").WaitForExit()
    End Sub

    ''' <summary>Un paciente escrito como el usuario en la fila de esa altura: un clic, sus cuatro datos con el tabulador y un clic en otra fila.</summary>
    Friend Shared Sub Escribir(ByVal p As Programa, ByVal y As Integer, ByVal nombre As String, ByVal telefono As String, ByVal fecha As String, ByVal hora As String)
        Xdotool("mousemove 313 " & y & " click 1")
        For Each texto In {nombre, telefono, fecha, hora}
            p.Escribir(texto) : p.Teclas("Tab")
        Next
        Xdotool("mousemove 313 168 click 1")        ' otra fila
        Threading.Thread.Sleep(1500)
    End Sub

    ' La lista de espera, abierta con su botón de la ventana principal.
    Friend Shared Function AbrirLista() As FrmListaEspera
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width
        Dim boton = CType(ventana.GetType.GetProperty("ToolStripButtonListaEspera", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem)
        Clic(boton.Owner, boton.Bounds.X + boton.Width \ 2, boton.Bounds.Y + boton.Height \ 2)
        Esperar(1000)
        Return ventana.MdiChildren.OfType(Of FrmListaEspera).Last
    End Function

    ' Botón derecho en el nombre de esa fila y clic en ese elemento de su menú.
    Private Shared Sub Menu(ByVal f As Form, ByVal dgv As DataGridView, ByVal fila As Integer, ByVal elemento As String)
        ClicCasilla(dgv, "nombre", fila, 3)
        Dim item = CType(f.GetType.GetProperty(elemento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
        Clic(item.Owner, item.Bounds.X + 10, item.Bounds.Y + item.Bounds.Height \ 2)
    End Sub
End Class
