Imports Xunit

''' <summary>Supr en la fila vacía del final de la lista de espera.</summary>
Public Class SuprEnListaEsperaTests
    ' El programa de verdad: Supr en la fila vacía del final (un clic en su cabecera) no pregunta nada ni borra a nadie, y en
    ' ella se escribe después un paciente; Supr en un paciente de la lista, con Sí, lo sigue borrando.
    <Fact>
    Sub SuprEnLaFilaVaciaNoPreguntaYEnUnPacienteLoBorra()
        AgendaYListaEsperaTests.ConLaListaDelPrograma(Sub(p)
                                                          AgendaYListaEsperaTests.Xdotool("mousemove 162 212 click 1")      ' la cabecera de la fila vacía, bajo los dos pacientes
                                                          p.Teclas("Delete")
                                                          Assert.False(p.EsperarVentana("Confirmar borrado", 3), "¿Borrar ?")
                                                          Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                                                          AgendaYListaEsperaTests.Escribir(p, 212, "PEREZ RUIZ LUIS", "600555666", "20/12/2026", "10:30")
                                                          Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='PEREZ RUIZ LUIS' AND motivoC='600555666'")))
                                                          AgendaYListaEsperaTests.Xdotool("mousemove 162 168 click 1")      ' la cabecera de GARCIA LOPEZ ANA
                                                          p.Teclas("Delete")
                                                          Assert.True(p.EsperarVentana("Confirmar borrado"), "¿Borrar GARCIA LOPEZ ANA?")
                                                          p.Teclas("Return")                                ' Sí
                                                          Threading.Thread.Sleep(1500)
                                                          Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='GARCIA LOPEZ ANA'")))
                                                          Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                                                      End Sub)
    End Sub

    ' Un paciente escrito en la fila vacía y aún sin guardar (sin Id): un clic en su cabecera, Supr y Sí lo quitan sin error
    ' de conversión, y en la fila vacía que queda en su sitio se escribe otro.
    <Fact>
    Sub SuprEnUnPacienteSinGuardarLoQuita()
        AgendaYListaEsperaTests.ConLaListaDelPrograma(Sub(p)
                                                          AgendaYListaEsperaTests.Xdotool("mousemove 313 212 click 1")
                                                          p.Escribir("GARCIA LOPEZ ANA")
                                                          AgendaYListaEsperaTests.Xdotool("mousemove 162 212 click 1")      ' su cabecera
                                                          p.Teclas("Delete")
                                                          Assert.True(p.EsperarVentana("Confirmar borrado"), "¿Borrar GARCIA LOPEZ ANA?")
                                                          p.Teclas("Return")                                ' Sí
                                                          Threading.Thread.Sleep(1500)
                                                          AgendaYListaEsperaTests.Escribir(p, 212, "PEREZ RUIZ LUIS", "600555666", "20/12/2026", "10:30")
                                                          Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='PEREZ RUIZ LUIS'")))
                                                          Assert.Equal(3, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
                                                      End Sub)
    End Sub
End Class
