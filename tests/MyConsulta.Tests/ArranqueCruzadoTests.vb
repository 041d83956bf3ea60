Imports System.IO
Imports Xunit

''' <summary>Lo que MyConsulta arranca de otra parte como lo hace el programa: NorbeBex al facturar una cita.</summary>
Public Class ArranqueCruzadoTests
    ' Facturar una cita de la agenda (estado 3 › FrmFacturar) arranca el NorbeBex de junto al programa con la cita: su
    ' ventana sale (antes moría en MDI.InitializeComponent) y trabaja en la base que señala Setup_NorbeBex.xml de la carpeta.
    <Fact>
    Sub FacturarUnaCitaArrancaNorbeBex()
        Dim carpeta = Preparar()
        File.WriteAllText(carpeta & "Setup_NorbeBex.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        Dim dia = Today.AddDays(((DayOfWeek.Friday - Today.DayOfWeek) + 7) Mod 7 + 7)
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre, cp, EstadoFinal) VALUES (#" & dia.Month & "/" & dia.Day & "/" & dia.Year & "#, '09:00', 1, 1, 'AAAAAAA PACIENTE DE PRUEBAS', 1, '3')")
        Dim cita = CLng(Consulta("SELECT MAX(IDcita) FROM agenda_citacion"))
        Principal()             ' su mensajería (FrmUDP) se carga antes: la agenda avisa a los demás puestos de cada cita
        Dialogos.Contestar(Sub(f) Ctl(Of Button)(f, "BtnFacturar").PerformClick())     ' tras Principal, que contesta sus propios diálogos
        Using f As New FrmAgenda With {.C_Medico = 1, .FechaSel = dia}
            f.Show()
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "09:00").Cells("llego")
            Evento(dgv, "CellClick", New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex))
        End Using
        Using p = Programa.Arrancado("NorbeBex.exe /comando=3 /codoper=1 /cp=1 /idcita=" & cita & " /nombre=AAAAAAA@PACIENTE@DE@PRUEBAS")
            Assert.NotNull(p)
            Assert.True(p.EsperarVentana("^Consulta$", 60), "NorbeBex pregunta si este puesto cierra caja")
            p.Teclas("Return")                      ' Sí
            Dim limite = Now.AddSeconds(30)
            Do Until p.Terminado(2) OrElse Now > limite : p.Teclas("Return") : Loop    ' el aviso de que se cierra, cuando sale
            Assert.True(p.Terminado(0), "NorbeBex acaba tras registrar el puesto")
        End Using
        Assert.NotNull(Consulta("SELECT id_maquina FROM confi_horizontal WHERE nombrePC='" & SystemInformation.ComputerName & "'", "Data Source=" & carpeta & "NorbeBex.accdb"))
    End Sub
End Class
