Imports Xunit

''' <summary>Tres pacientes escritos en la lista de espera, Medicina G. tras buscar el paciente.</summary>
Public Class ListaEsperaYMedicinaGeneralTests
    ' El programa de verdad: tres pacientes escritos uno tras otro en la fila vacía del final de la misma lista abierta quedan
    ' en tres filas, cada uno con sus cuatro datos, y ninguna fila vacía se guarda.
    <Fact>
    Sub TresPacientesEscritosUnoTrasOtroQuedanCadaUnoEnSuFila()
        Dim pacientes = {({"LOPEZ GIL EVA", "600555001", "20", "10:30"}), ({"SANZ MORA LUIS", "600555002", "21", "11:00"}), ({"ORTEGA PAZ ROSA", "600555003", "22", "12:00"})}
        AgendaYListaEsperaTests.ConLaListaDelPrograma(Sub(p)
                                                          For i = 0 To 2                  ' la fila vacía, bajo los dos pacientes y los ya escritos
                                                              AgendaYListaEsperaTests.Escribir(p, 212 + 22 * i, pacientes(i)(0), pacientes(i)(1), pacientes(i)(2) & "/12/2026", pacientes(i)(3))
                                                          Next
                                                          Assert.Equal(5, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                                                          For Each x In pacientes
                                                              Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='" & x(0) & "' AND motivoC='" & x(1) & "' AND fecha=#12/" & x(2) & "/2026# AND hora='" & x(3) & "'")))
                                                          Next
                                                      End Sub)
    End Sub

    ' Medicina G. sin paciente en pantalla abre el buscador; el paciente escogido (su nombre y Intro) abre sus visitas.
    <Fact>
    Sub MedicinaGeneralTrasBuscarAbreLasVisitasDelPaciente()
        Preparar()
        Consulta("INSERT INTO paciente (nombre, hc) VALUES ('MEDINA GIL ROSA', 0)")
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width
        Dialogos.Contestar(Sub(buscador)
                               Dim caja = Ctl(Of TextBox)(buscador, "TexBuscar")
                               ClicQueLlegue(caja, 5, 5)                ' la caja, ya en pantalla, toma las teclas
                               Process.Start("xdotool", "type --delay 30 MEDINA").WaitForExit()
                               Dim limite = Now.AddSeconds(10)
                               Do : Esperar(100) : Loop Until caja.Text = "MEDINA" OrElse Now > limite
                               limite = Now.AddSeconds(10)
                               Do While caja.Text = "MEDINA" AndAlso buscador.Visible AndAlso Now < limite   ' otra vez si otra ventana se llevó la tecla
                                   ClicQueLlegue(caja, 5, 5)
                                   Process.Start("xdotool", "key Return").WaitForExit()
                                   Esperar(1000)
                               Loop
                           End Sub)
        Dim boton = CType(ventana.GetType.GetProperty("ToolStripButtonMedicinaGeneral", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem)
        Clic(boton.Owner, boton.Bounds.X + boton.Width \ 2, boton.Bounds.Y + boton.Height \ 2)
        Esperar(1500)
        Dialogos.NingunoSinCerrar()
        Dim visitas = ventana.MdiChildren.OfType(Of FrmMedicinaG_ListaConsulta).Where(Function(f) f.Visible).ToList
        Assert.Equal("MEDINA GIL ROSA", Ctl(Of Label)(visitas.Single, "LabPaciente").Text)
        visitas.Single.Close()
    End Sub
End Class
