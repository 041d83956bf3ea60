Imports Xunit

''' <summary>El menú del botón derecho de la agenda y la tecla Supr en la lista de espera, con ratón y teclado de verdad.</summary>
Public Class MenuDeAgendaYSuprTests
    ' Cortar, copiar, pegar y cada estado elegidos con el botón derecho quedan así tras pulsar en otra hora.
    <Fact>
    Sub ElMenuDelBotonDerechoNoDejaUnaEdicionQueLoDeshaga()
        Preparar()
        Dim viernes = Today.AddDays(((DayOfWeek.Friday - Today.DayOfWeek) + 7) Mod 7 + 7)
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre, EstadoFinal) VALUES (#" & viernes.Month & "/" & viernes.Day & "/" & viernes.Year & "#, '10:00', 1, 1, 'AAAAAAA PACIENTE DE PRUEBAS', '0')")
        Principal()             ' su mensajería (FrmUDP) se carga antes: la agenda avisa a los demás puestos de cada cita
        Using f As New FrmAgenda With {.C_Medico = 1, .FechaSel = viernes}
            f.Show()
            f.Bounds = Screen.PrimaryScreen.Bounds
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim fila = Function(hora As String) dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = hora)
            Dim nombre = Function(hora As String) "" & fila(hora).Cells("paciente").Value
            Dim citas = Function(hora As String) CInt(Consulta("SELECT COUNT(*) FROM agenda_citacion WHERE Nombre='AAAAAAA PACIENTE DE PRUEBAS' AND Year(fecha) > 1900 AND hora='" & hora & "'"))
            Dim menu = Sub(hora As String, elemento As String)
                           Dim r = dgv.GetCellDisplayRectangle(dgv.Columns("paciente").Index, fila(hora).Index, False)
                           Clic(dgv, r.X + 20, r.Y + 5, 3)
                           Dim item = CType(f.GetType.GetProperty(elemento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
                           Clic(item.Owner, item.Bounds.X + 10, item.Bounds.Y + item.Bounds.Height \ 2)
                           r = dgv.GetCellDisplayRectangle(dgv.Columns("paciente").Index, fila("16:00").Index, False)
                           Clic(dgv, r.X + 20, r.Y + 5)           ' en otra hora
                       End Sub
            menu("10:00", "MenCortarCita")
            Assert.Equal({0, 0}, {citas("10:00"), nombre("10:00").Length})
            menu("12:00", "MenPegarCitaUno")
            menu("12:00", "MenCopiarCita")          ' la recién pegada
            menu("12:30", "MenPegarCitaUno")
            Assert.Equal({1, 1}, {citas("12:00"), citas("12:30")})
            Assert.Equal({"AAAAAAA PACIENTE DE PRUEBAS", "AAAAAAA PACIENTE DE PRUEBAS"}, {nombre("12:00"), nombre("12:30")})
            For Each estado In {"1 PonerEnSalaDeEsperaToolStripMenuItem", "2 PasarAConsultaToolStripMenuItem", "4 CobradoToolStripMenuItem", "0 NoHaLlegadoAúnToolStripMenuItem"}
                menu("12:00", estado.Substring(2))
                Assert.Equal(estado.Substring(0, 1), CStr(Consulta("SELECT EstadoFinal FROM agenda_citacion WHERE hora='12:00'")))
                Assert.Equal(estado.Substring(0, 1), "" & fila("12:00").Cells("llego").Tag)
            Next
            Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM agenda_citacion WHERE Year(fecha) > 1900")))
            Assert.Equal({"", "AAAAAAA PACIENTE DE PRUEBAS"}, {nombre("10:00"), nombre("12:00")})
        End Using
    End Sub
    ' Lista de espera: la fila cambiada en una casilla y borrada con Supr desde su cabecera no vuelve a la tabla.
    <Fact>
    Sub LaFilaBorradaConSuprTrasEditarlaNoSeGuardaDeNuevo()
        Preparar()
        Consulta("INSERT INTO agenda_listaEspera (nombre, motivoC) VALUES ('ANA GIL SOSA', '600111222')")
        Principal()             ' su mensajería (FrmUDP) avisa a los demás puestos de cada cambio de la lista
        Using lista As New FrmListaEspera With {.Titulo = "Lista de espera"}
            lista.Show()
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Dim r = dgv.GetCellDisplayRectangle(dgv.Columns("nombre").Index, 0, False)
            Clic(dgv, r.X + 20, r.Y + 5)              ' en su nombre, y escribe
            Process.Start("xdotool", "type --delay 30 X").WaitForExit()
            Clic(dgv, 10, r.Y + 5)                     ' la cabecera de la fila
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Process.Start("xdotool", "key Delete").WaitForExit()
            Esperar(1000)
            Assert.StartsWith("Confirmar borrado", Assert.Single(Dialogos.Vistos))      ' ningún error tras el sí
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
        End Using
    End Sub
End Class
