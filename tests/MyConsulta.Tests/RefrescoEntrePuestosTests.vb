Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>Las órdenes de refresco entre puestos (FrmUDP, difusión UDP al puerto 59900): llegan a las ventanas abiertas y la agenda las manda, y el programa sale aunque sigan llegando.</summary>
Public Class RefrescoEntrePuestosTests
    ' Otro puesto escribe en la lista de espera y en la agenda de hoy y manda sus órdenes, como FrmUDP: las dos ventanas
    ' abiertas recargan.
    <Fact>
    Sub LaOrdenDeOtroPuestoRecargaLaAgendaYLaListaAbiertas()
        Preparar()
        Dim lista = AgendaYListaEsperaTests.AbrirLista()
        Dim agenda = AgendaYListaEsperaTests.AbrirAgenda()
        Try
            Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('GARCIA LOPEZ ANA', '600111222')")
            AgendaYListaEsperaTests.Citar(Today, "12:00", "ROS VIDAL PIA")
            Using udp As New UdpClient With {.EnableBroadcast = True}
                For Each orden In {"REFRESCAR|FRMLISTAESPERA|0|0;", "REFRESCAR|FRMAGENDA|1|1|" & agenda.FechaSeleccionada & ";"}
                    Dim datos = Text.Encoding.Default.GetBytes("CONSULTA;OTROPC;TODOS;" & orden)
                    udp.Send(datos, datos.Length, New IPEndPoint(IPAddress.Broadcast, 59900))
                Next
            End Using
            Esperar(1500)
            Assert.Contains("GARCIA LOPEZ ANA", Textos(lista, "nombre"))
            Assert.Contains("ROS VIDAL PIA", Textos(agenda, "paciente"))
        Finally
            agenda.Close() : lista.Close()
        End Try
    End Sub

    ' Una cita escrita en la agenda (clic, nombre, clic en otra hora) y luego borrada (B, Sí) mandan cada una la orden que recarga las
    ' agendas de ese médico, agenda y día; la oye otro programa en el puerto de FrmUDP.
    <Fact>
    Sub CitarYBorrarEnLaAgendaMandanSuOrden()
        Preparar()
        Dim agenda = AgendaYListaEsperaTests.AbrirAgenda()
        Dim oyente As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        Try
            oyente.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            oyente.Bind(New IPEndPoint(IPAddress.Any, 59900))
            Dim orden = ";TODOS;REFRESCAR|FRMAGENDA|1|1|" & agenda.FechaSeleccionada & ";"
            Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "11:00").Index
            AgendaYListaEsperaTests.ClicCasilla(dgv, "paciente", fila)
            AgendaYListaEsperaTests.Xdotool("type --delay 30 ""PEREZ RUIZ LUIS""")
            AgendaYListaEsperaTests.ClicCasilla(dgv, "paciente", fila + 2)         ' otra hora: la cita se guarda
            Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_citacion WHERE Nombre='PEREZ RUIZ LUIS' AND Year(fecha) > 1900")))
            Assert.Contains(orden, Oido(oyente))
            Dialogos.Contestar(Resultado(DialogResult.Yes))        ' ¿borrar la cita?
            AgendaYListaEsperaTests.ClicCasilla(dgv, "borrar", fila)
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM agenda_citacion WHERE Year(fecha) > 1900")))
            Assert.Contains(orden, Oido(oyente))
        Finally
            oyente.Close() : agenda.Close()
        End Try
    End Sub

    ' Un mensaje de otro puesto con ";" y "|" en su texto sale entero en la mensajería.
    <Fact>
    Sub ElMensajeConPuntoYComaYBarraSaleEntero()
        Dim texto = "sala 2; paciente esperando | urgente"
        Assert.Contains("OTROPC> " & texto, MensajeRecibido(texto))
    End Sub

    ' Un mensaje de otro puesto de más de 256 letras sale entero en la mensajería.
    <Fact>
    Sub ElMensajeLargoSaleEntero()
        Dim texto = String.Join(" ", Enumerable.Repeat("la paciente de las diez espera en la sala dos", 8))
        Assert.Contains("OTROPC> " & texto, MensajeRecibido(texto))
    End Sub

    ' La mensajería del programa tras recibir ese texto de otro puesto, mandado como FrmUDP.
    Private Shared Function MensajeRecibido(ByVal texto As String) As String
        PrincipalEnPantalla()
        Using udp As New UdpClient With {.EnableBroadcast = True}
            Dim datos = Text.Encoding.Default.GetBytes("CONSULTA;OTROPC;TODOS;MENSAJERIAUDP|" & texto & "|;")
            udp.Send(datos, datos.Length, New IPEndPoint(IPAddress.Broadcast, 59900))
        End Using
        Esperar(1500)
        Return Ctl(Of RichTextBox)(Predeterminado(Of FrmUDP), "RichTextBox1").Text
    End Function

    ' Los textos de esa columna de la rejilla del formulario.
    Private Shared Function Textos(ByVal f As Form, ByVal columna As String) As IEnumerable(Of String)
        Return Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr("" & r.Cells(columna).Value))
    End Function

    ' Los datagramas llegados al oyente desde la última vez.
    Private Shared Function Oido(ByVal s As Socket) As String
        Dim texto = "", datos(255) As Byte
        Do While s.Available > 0
            texto &= Text.Encoding.Default.GetString(datos, 0, s.Receive(datos)) & vbLf
        Loop
        Return texto
    End Function

    ' ¿Salir del programa? Sí, con otro puesto mandando órdenes: la que quedó en cola no vuelve a crear la ventana principal
    ' (antes: "Cannot access a disposed object 'MyConsulta.MDI'" y el programa seguía abierto).
    <Fact>
    Sub SalirMientrasLleganOrdenesDeOtroPuestoTerminaElPrograma()
        AgendaYListaEsperaTests.ConLaListaDelPrograma(Sub(p)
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
