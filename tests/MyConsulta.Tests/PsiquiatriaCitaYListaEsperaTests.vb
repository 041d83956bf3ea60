Imports Xunit

''' <summary>La lista de psiquiatría, la cita vinculada a su paciente y la lista de espera.</summary>
Public Class PsiquiatriaCitaYListaEsperaTests
    Private Shared Function Menu(ByVal f As Form, ByVal nombre As String) As ToolStripItem
        Return CType(f.GetType.GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
    End Function

    ' Psiquiatría (botón de la ventana principal): la consulta nueva, guardada al cerrarla, sale en la lista al volver.
    <Fact>
    Sub LaListaDePsiquiatriaMuestraLaConsultaGuardada()
        Preparar()
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds       ' maximizada como en el escritorio: Xvfb no tiene gestor de ventanas
        ventana.mdiPaciente.CP = 1
        Menu(ventana, "ToolStripButtonPsiquiatria").PerformClick()
        Dim lista = Predeterminado(Of FrmPsiquiatria_ListaConsultas)()
        Ctl(Of Button)(lista, "BtnNueva").PerformClick()
        Esperar()
        Using consulta = ventana.MdiChildren.OfType(Of FrmPsiquiatria_Consulta).Last
            Ctl(Of TextBox)(consulta, "TexMotivo_Consulta").Text = "insomnio"
            Ctl(Of TextBox)(consulta, "TexPlan_Terapeutico").Text = "terapia semanal"
            consulta.Close()
        End Using
        Dim consultas = Ctl(Of Control)(lista, "PanFondo").Controls.OfType(Of DataGridView).ToList
        Assert.Equal("terapia semanal", CStr(Assert.Single(consultas).Rows(0).Cells("Plan_Terapeutico").Value))
        lista.Close()
    End Sub

    ' El botón de buscar paciente de la agenda vincula la cita con la ficha elegida.
    <Fact>
    Sub LaCitaQuedaVinculadaAlPacienteBuscado()
        Preparar()
        Dim lunes = Today.AddDays(((DayOfWeek.Monday - Today.DayOfWeek) + 7) Mod 7 + 7)      ' la agenda sembrada salta los fines de semana
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre, EstadoFinal) VALUES (#" & lunes.Month & "/" & lunes.Day & "/" & lunes.Year & "#, '09:30', 1, 1, 'ANA GIL SOSA', '0')")
        Principal()             ' su mensajería (FrmUDP) se carga antes: la agenda avisa a los demás puestos de cada cita
        Using agenda As New FrmAgenda With {.C_Medico = 1, .FechaSel = lunes}
            agenda.Show()
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
            dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "09:30").Cells("paciente")
            Dialogos.Contestar(Sub(buscar)
                                   Ctl(Of TextBox)(buscar, "TexBuscar").Text = "AAAAAAA"
                                   Ctl(Of Button)(buscar, "BtnBuscar").PerformClick()
                                   Ctl(Of Button)(buscar, "BtnAceptar").PerformClick()
                               End Sub)
            Ctl(Of Button)(agenda, "BtnBuscarPaciente").PerformClick()
            Predeterminado(Of FrmBuscarPacientes).Dispose()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT cp FROM agenda_citacion WHERE Nombre='AAAAAAA PACIENTE DE PRUEBAS'")))
    End Sub

    ' Lista de espera: lo pegado en su fila nueva se ve en el acto, y cortar la fila que se está editando no avisa
    ' "Error en la fecha".
    <Fact>
    Sub ListaDeEsperaMuestraLoPegadoYCortaSinAvisos()
        Preparar()
        Principal()             ' su mensajería (FrmUDP) avisa a los demás puestos de cada cambio de la lista
        Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('ANA GIL SOSA', '600111222')")
        Using lista As New FrmListaEspera With {.Titulo = "Lista de espera"}
            lista.Show()
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Dim nombres = Function() dgv.Rows.Cast(Of DataGridViewRow).Take(dgv.Rows.Count - 1).Select(Function(r) "" & r.Cells("nombre").Value).ToList   ' sin la fila vacía del final
            dgv.CurrentCell = dgv.Rows(0).Cells("nombre")
            Menu(lista, "CopiarCitaToolStripMenuItem").PerformClick()
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells("nombre")
            Menu(lista, "PegarCitaToolStripMenuItem").PerformClick()
            Esperar(1000)
            Assert.Equal({"ANA GIL SOSA", "ANA GIL SOSA"}, nombres())
            Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK), Resultado(DialogResult.OK))
            dgv.CurrentCell = dgv.Rows(0).Cells("nombre")
            dgv.BeginEdit(True)                 ' la casilla pulsada queda en edición
            Menu(lista, "CortarCitaToolStripMenuItem").PerformClick()
            Esperar(1000)
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal({"ANA GIL SOSA"}, nombres())
            ' Supr pregunta y la borra de la tabla
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            dgv.CurrentCell = dgv.Rows(0).Cells("nombre")
            dgv.Rows(0).Selected = True                 ' la fila elegida por su cabecera
            GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New KeyEventArgs(Keys.Delete)})
            Esperar()
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
        End Using
    End Sub
End Class
