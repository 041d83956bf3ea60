Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>M10: las órdenes de refresco entre puestos (FrmUDP, difusión UDP al puerto 59900): llegan a las ventanas abiertas.</summary>
Public Class M10UdpTests
    ' Otro puesto escribe en la lista de espera y en la agenda de hoy y manda sus órdenes, como FrmUDP: las dos ventanas
    ' abiertas recargan.
    <Fact>
    Sub LaOrdenDeOtroPuestoRecargaLaAgendaYLaListaAbiertas()
        Preparar()
        Dim lista = M9Tests.AbrirLista()
        Dim agenda = M9Tests.AbrirAgenda()
        Try
            Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('GARCIA LOPEZ ANA', '600111222')")
            M9Tests.Citar(Today, "12:00", "ROS VIDAL PIA")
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

    ' Los textos de esa columna de la rejilla del formulario.
    Private Shared Function Textos(ByVal f As Form, ByVal columna As String) As IEnumerable(Of String)
        Return Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr("" & r.Cells(columna).Value))
    End Function
End Class
