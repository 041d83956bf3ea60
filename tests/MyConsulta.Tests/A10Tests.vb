Imports Xunit

''' <summary>A10 (issue 58): las opciones predefinidas escritas con Editar.</summary>
Public Class A10Tests
    Private agenda As Form

    ' Citar › el botón de Motivo consulta abre las opciones sin ShowDialog y las espera con DoEvents. Con Editar, dos opciones
    ' escritas con xdotool en la línea vacía y acabadas con Intro quedan en la tabla; la segunda, con Borrar y Sí, sale de ella.
    ' Mientras el programa espera en sus bucles, un hilo aparte hace de usuario.
    <Fact>
    Sub DosOpcionesEscritasConIntroQuedanYBorrarQuitaLaSegunda()
        Preparar()
        agenda = M9Tests.AbrirAgenda()
        Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
        Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "12:00").Index
        Dim estados As New List(Of String)
        Dialogos.Contestar(Sub(notas)
                               ' la cita se deja abierta; luego Sí a "¿Borrar …?"
                           End Sub, Resultado(DialogResult.Yes))
        Dim usuario = Threading.Tasks.Task.Run(Sub() HacerDeUsuario(estados))
        Try
            M9Tests.ClicCasilla(dgv, "paciente", fila, 3)
            Dim citar = CType(agenda.GetType.GetProperty("MenCitarUno", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(agenda), ToolStripItem)
            Clic(citar.Owner, citar.Bounds.X + citar.Width \ 2, citar.Bounds.Y + citar.Height \ 2)
            Dim limite = Now.AddSeconds(90)
            Do Until usuario.IsCompleted OrElse Now > limite : Esperar(100) : Loop
        Finally
            Predeterminado(Of FrmAgendaNotas).Dispose()
            agenda.Close()
        End Try
        Assert.True(usuario.IsCompleted)
        Assert.Equal({"REVISION", "ANALITICA REVISION", "REVISION"}, estados)
        Assert.Equal("Confirmar borrado: Yes | No", Dialogos.Vistos.Last)
    End Sub

    Private Function EnUI(Of T)(ByVal f As Func(Of T)) As T
        Return CType(agenda.Invoke(f), T)
    End Function

    Private Sub ClicEn(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim p = EnUI(Function() c.PointToScreen(New Point(x, y)))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Threading.Thread.Sleep(500)
    End Sub

    Private Function Abierta(Of T As Form)() As T
        Dim limite = Now.AddSeconds(20), f As T = Nothing
        Do Until f IsNot Nothing OrElse Now > limite
            Threading.Thread.Sleep(200)
            f = EnUI(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(v) v.Visible))
        Loop
        Return f
    End Function

    ' Las opciones de Motivo consulta en la tabla, por orden, cuando son las esperadas o a los 10 s.
    Private Sub Estado(ByVal estados As List(Of String), ByVal esperado As String)
        Dim limite = Now.AddSeconds(10), leido As String
        Do
            Threading.Thread.Sleep(200)
            leido = EnUI(Function() "" & Consulta("SELECT group_concat(descripcion, ' ') FROM (SELECT descripcion FROM opciones_predefinidas WHERE ventana='FrmAgendaNotas' AND campo='MotivoC' ORDER BY descripcion)"))
        Loop Until leido = esperado OrElse Now > limite
        estados.Add(leido)
    End Sub

    Private Sub HacerDeUsuario(ByVal estados As List(Of String))
        Dim notas = Abierta(Of FrmAgendaNotas)()
        Dim opciones As FrmOpciones = Nothing
        Try
            ClicEn(EnUI(Function() Ctl(Of Button)(notas, "BtnMotivoC")), 5, 5)
            opciones = Abierta(Of FrmOpciones)()
            ClicEn(EnUI(Function() Ctl(Of CheckBox)(opciones, "CheEditar")), 5, 5)
            Dim dgv = EnUI(Function() Ctl(Of DataGridView)(opciones, "DGV"))
            Dim linea = Function(i As Integer) EnUI(Function() dgv.GetCellDisplayRectangle(dgv.Columns("descripcion").Index, If(i < 0, dgv.Rows.Count - 1, i), False))
            Dim vacia = linea(-1)
            ClicEn(dgv, vacia.X + 20, vacia.Y + vacia.Height \ 2)
            Process.Start("xdotool", "type --delay 30 REVISION").WaitForExit()
            Process.Start("xdotool", "key Return").WaitForExit()
            Estado(estados, "REVISION")
            Process.Start("xdotool", "type --delay 30 ANALITICA").WaitForExit()
            Process.Start("xdotool", "key Return").WaitForExit()
            Estado(estados, "ANALITICA REVISION")
            Dim segunda = linea(1)
            ClicEn(dgv, 10, segunda.Y + segunda.Height \ 2)                       ' su cabecera
            ClicEn(EnUI(Function() Ctl(Of Button)(opciones, "BtnBorrar")), 5, 5)
            Estado(estados, "REVISION")
        Finally
            agenda.Invoke(New MethodInvoker(Sub()
                                                If opciones IsNot Nothing Then opciones.Close()
                                                notas.Close()
                                            End Sub))
        End Try
    End Sub
End Class
