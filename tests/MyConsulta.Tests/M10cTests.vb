Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>M10: salir del programa mientras llegan órdenes de refresco de otro puesto (FrmUDP, puerto 59900).</summary>
Public Class M10cTests
    ' ¿Salir del programa? Sí, con otro puesto mandando órdenes: la que quedó en cola no vuelve a crear la ventana principal
    ' (antes: "Cannot access a disposed object 'MyConsulta.MDI'" y el programa seguía abierto).
    <Fact>
    Sub SalirMientrasLleganOrdenesDeOtroPuestoTerminaElPrograma()
        M9Tests.ConLaListaDelPrograma(Sub(p)
                                          Dim enviar = True
                                          Dim otroPuesto As New Threading.Thread(Sub()
                                                                                     Using udp As New UdpClient With {.EnableBroadcast = True}
                                                                                         Dim datos = Text.Encoding.Default.GetBytes("CONSULTA;OTROPC;TODOS;REFRESCAR|FRMLISTAESPERA|0|0;")
                                                                                         Do While enviar
                                                                                             udp.Send(datos, datos.Length, New IPEndPoint(IPAddress.Broadcast, 59900))
                                                                                             Threading.Thread.Sleep(1)
                                                                                         Loop
                                                                                     End Using
                                                                                 End Sub)
                                          otroPuesto.Start()
                                          Try
                                              p.Cerrar("^MyConsulta$")
                                              Assert.True(p.EsperarVentana("^Confirmar$"), "¿salir del programa?")
                                              p.Teclas("Return")
                                              Assert.True(p.Terminado(), "fin al salir")
                                          Finally
                                              enviar = False : otroPuesto.Join()
                                          End Try
                                      End Sub)
    End Sub
End Class
