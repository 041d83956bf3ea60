Imports Xunit

''' <summary>Las opciones predefinidas escritas con Editar, también desde un modal.</summary>
Public Class OpcionesPredefinidasTests
    Private agenda As Form

    ' Citar › el botón de Motivo consulta abre las opciones sin ShowDialog y las espera con DoEvents. Con Editar, dos opciones
    ' escritas con xdotool en la línea vacía quedan en la tabla: la primera acabada con Tab, la segunda tecleada enseguida
    ' (sin clic) y acabada con Intro; la segunda, con Borrar y Sí, sale de ella. Mientras el programa espera en sus bucles,
    ' un hilo aparte hace de usuario.
    <Fact>
    Sub DosOpcionesAcabadasConTabEIntroQuedanYBorrarQuitaLaSegunda()
        Dim estados As New List(Of String)
        Citar(Sub() HacerDeUsuario(estados), Resultado(DialogResult.Yes))      ' Sí a "¿Borrar …?"
        Assert.Equal({"REVISION", "ANALITICA REVISION", "REVISION"}, estados)
        Assert.Equal("Confirmar borrado: Yes | No", Dialogos.Vistos.Last)
    End Sub

    ' Con gestor de ventanas (openbox), tras el aviso de Nueva Cita al guardarla sin nombre, las opciones
    ' de Motivo consulta reciben lo tecleado, y Esc, Esc las cierra con Nueva Cita abierta.
    <Fact>
    Sub TrasUnAvisoDeNuevaCitaLasOpcionesRecibenTeclasYEsc()
        Dim estados As New List(Of String)
        Dim gestor = Process.Start("bash", "-c 'exec openbox 2>/dev/null'")
        Try
            Citar(Sub() TeclearTrasUnAviso(estados), Resultado(DialogResult.OK))
        Finally
            gestor.Kill()
        End Try
        Assert.Equal({"REV", "False True"}, estados)
        Assert.StartsWith("Datos incompletos", Dialogos.Vistos.Last)
    End Sub

    ' Con Editar, CONTROL, la primera opción de la lista (y de su grupo); sin Editar, CONTROL en Buscar con
    ' Intro la encuentra (Buscar usaba la consulta de los grupos, y daba una línea en blanco).
    <Fact>
    Sub BuscarConIntroTrasLaPrimeraOpcionLaEncuentra()
        Dim estados As New List(Of String)
        Citar(Sub() BuscarTrasLaPrimeraOpcion(estados))
        Assert.Equal({"CONTROL", "CONTROL"}, estados)
    End Sub

    ' Con Editar, una opción que ya está escrita otra vez con Intro (no se guarda: queda sin Id); Borrar y Sí la quitan de
    ' la rejilla, sin error, y la primera sigue en la tabla.
    <Fact>
    Sub BorrarUnaOpcionRepetidaSinGuardarLaQuita()
        Dim estados As New List(Of String)
        Citar(Sub() BorrarLaRepetida(estados), Resultado(DialogResult.Yes))      ' Sí a "¿Borrar …?"
        Assert.Equal({"REVISION", "REVISION|"}, estados)
    End Sub

    ' Un Ctrl+S rápido guarda Nueva Cita y la cierra; la S que se teclea después, en la Nueva Cita de la
    ' hora siguiente, llega (el filtro de teclas esperaba aún el WM_KEYUP de la S del atajo, que no llegó, y se la comía).
    <Fact>
    Sub LaSTrasUnCtrlSQueCierraNuevaCitaLlega()
        Citar(AddressOf DosCitasSeguidas, Sub(notas)
                                          End Sub)
        Assert.Equal("PEREZ UNO|SANZ GIL ANA", CStr(Consulta("SELECT group_concat(Nombre, '|') FROM (SELECT Nombre FROM agenda_citacion ORDER BY hora)")))
    End Sub

    ' Citar › Nueva Cita (la hora libre de las 12:00), que se deja abierta mientras un hilo aparte hace de usuario; los
    ' diálogos que abra después se contestan así.
    Private Sub Citar(ByVal usuario As Action, ParamArray respuestas() As Action(Of Form))
        Preparar()
        agenda = AgendaYListaEsperaTests.AbrirAgenda()
        Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
        Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "12:00").Index
        Dialogos.Contestar(New Action(Of Form)() {Sub(notas)
                                                      ' Nueva Cita se deja abierta
                                                  End Sub}.Concat(respuestas).ToArray)
        Dim hilo = Threading.Tasks.Task.Run(usuario)
        Try
            AgendaYListaEsperaTests.ClicCasilla(dgv, "paciente", fila, 3)
            Dim citar = CType(agenda.GetType.GetProperty("MenCitarUno", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(agenda), ToolStripItem)
            Clic(citar.Owner, citar.Bounds.X + citar.Width \ 2, citar.Bounds.Y + citar.Height \ 2)
            Dim limite = Now.AddSeconds(90)
            Do Until hilo.IsCompleted OrElse Now > limite : Esperar(100) : Loop
        Finally
            Predeterminado(Of FrmAgendaNotas).Dispose()
            agenda.Close()
        End Try
        Assert.True(hilo.IsCompleted)
    End Sub

    ' Un nombre y Ctrl+S en la Nueva Cita de las 12:00; después, botón derecho en las 12:15 › Citar, otro nombre y Ctrl+S.
    Private Sub DosCitasSeguidas()
        For Each nombre In {"PEREZ UNO", "SANZ GIL ANA"}
            Dim notas = AbiertaDesdeHilo(Of FrmAgendaNotas)(agenda)
            ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of TextBox)(notas, "TexNombre")), 5, 5)
            Process.Start("xdotool", "type --delay 30 """ & nombre & """").WaitForExit()
            Process.Start("xdotool", "key ctrl+s").WaitForExit()
            Dim limite = Now.AddSeconds(20)
            Do While EnUI(agenda, Function() notas.Visible) AndAlso Now < limite : Threading.Thread.Sleep(200) : Loop
            If nombre <> "PEREZ UNO" Then Exit For
            Threading.Thread.Sleep(1000)
            Dim dgv = EnUI(agenda, Function() Ctl(Of DataGridView)(agenda, "DGV"))
            Dim p = EnUI(agenda, Function()
                                     Dim r = dgv.GetCellDisplayRectangle(dgv.Columns("paciente").Index, dgv.Rows.Cast(Of DataGridViewRow).First(Function(f) "" & f.Cells("hora").Value = "12:15").Index, False)
                                     Return dgv.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                                 End Function)
            Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 3").WaitForExit()
            Threading.Thread.Sleep(500)
            Dim citar = CType(agenda.GetType.GetProperty("MenCitarUno", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(agenda), ToolStripItem)
            Dim b = EnUI(agenda, Function() citar.Bounds)
            ClicDesdeHilo(EnUI(agenda, Function() citar.Owner), b.X + b.Width \ 2, b.Y + b.Height \ 2)
        Next
    End Sub

    ' Guardar sin nombre ("Datos incompletos"), abrir las opciones de Motivo consulta, teclear en su Buscar y Esc, Esc.
    Private Sub TeclearTrasUnAviso(ByVal estados As List(Of String))
        Dim notas = AbiertaDesdeHilo(Of FrmAgendaNotas)(agenda)
        Dim opciones As FrmOpciones = Nothing
        Try
            ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of Button)(notas, "BtnAceptar")), 5, 5)
            Dim limite = Now.AddSeconds(20)
            Do Until EnUI(agenda, Function() Dialogos.Vistos.Count) = 2 OrElse Now > limite : Threading.Thread.Sleep(200) : Loop
            ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of Button)(notas, "BtnMotivoC")), 5, 5)
            opciones = AbiertaDesdeHilo(Of FrmOpciones)(agenda)
            Threading.Thread.Sleep(1000)                    ' el gestor de ventanas la activa
            Process.Start("xdotool", "type --delay 30 REV").WaitForExit()
            Threading.Thread.Sleep(500)
            estados.Add(EnUI(agenda, Function() Ctl(Of TextBox)(opciones, "TexBuscar").Text))
            If estados(0) <> "REV" Then Exit Sub            ' las teclas fueron a Nueva Cita: un Esc la cerraría
            Process.Start("xdotool", "key Escape Escape").WaitForExit()
            Threading.Thread.Sleep(1000)
            estados.Add(EnUI(agenda, Function() opciones.Visible & " " & notas.Visible))
        Finally
            agenda.Invoke(New MethodInvoker(Sub()
                                                If opciones IsNot Nothing Then opciones.Presente = False : opciones.Dispose() ' sin teclas, Close no la cierra
                                                notas.Close()
                                            End Sub))
        End Try
    End Sub

    ' Las opciones de Motivo consulta en la tabla, por orden, cuando son las esperadas o a los 10 s.
    Private Sub Estado(ByVal estados As List(Of String), ByVal esperado As String)
        Dim limite = Now.AddSeconds(10), leido As String
        Do
            Threading.Thread.Sleep(200)
            leido = EnUI(agenda, Function() "" & Consulta("SELECT group_concat(descripcion, ' ') FROM (SELECT descripcion FROM opciones_predefinidas WHERE ventana='FrmAgendaNotas' AND campo='MotivoC' ORDER BY descripcion)"))
        Loop Until leido = esperado OrElse Now > limite
        estados.Add(leido)
    End Sub

    ' Citar › el botón de Motivo consulta, Editar y un clic en su línea vacía; después, lo que el usuario haga en esas
    ' opciones y su rejilla; al final se cierran, con Nueva Cita.
    Private Sub EnLaLineaVaciaDeLasOpciones(ByVal usuario As Action(Of FrmOpciones, DataGridView))
        Dim notas = AbiertaDesdeHilo(Of FrmAgendaNotas)(agenda)
        Dim opciones As FrmOpciones = Nothing
        Try
            ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of Button)(notas, "BtnMotivoC")), 5, 5)
            opciones = AbiertaDesdeHilo(Of FrmOpciones)(agenda)
            ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of CheckBox)(opciones, "CheEditar")), 5, 5)
            Dim dgv = EnUI(agenda, Function() Ctl(Of DataGridView)(opciones, "DGV"))
            Dim vacia = EnUI(agenda, Function() dgv.GetCellDisplayRectangle(dgv.Columns("descripcion").Index, dgv.Rows.Count - 1, False))
            ClicDesdeHilo(dgv, vacia.X + 20, vacia.Y + vacia.Height \ 2)
            usuario(opciones, dgv)
        Finally
            agenda.Invoke(New MethodInvoker(Sub()
                                                If opciones IsNot Nothing Then opciones.Close()
                                                notas.Close()
                                            End Sub))
        End Try
    End Sub

    Private Sub HacerDeUsuario(ByVal estados As List(Of String))
        EnLaLineaVaciaDeLasOpciones(Sub(opciones, dgv)
                                        Process.Start("xdotool", "type --delay 30 REVISION").WaitForExit()
                                        Process.Start("xdotool", "key Tab").WaitForExit()
                                        Estado(estados, "REVISION")
                                        TeclearConIntro("ANALITICA")
                                        Estado(estados, "ANALITICA REVISION")
                                        Dim segunda = EnUI(agenda, Function() dgv.GetCellDisplayRectangle(dgv.Columns("descripcion").Index, 1, False))
                                        ClicDesdeHilo(dgv, 10, segunda.Y + segunda.Height \ 2)                ' su cabecera
                                        ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of Button)(opciones, "BtnBorrar")), 5, 5)
                                        Estado(estados, "REVISION")
                                    End Sub)
    End Sub

    Private Sub BorrarLaRepetida(ByVal estados As List(Of String))
        EnLaLineaVaciaDeLasOpciones(Sub(opciones, dgv)
                                        TeclearConIntro("REVISION")
                                        TeclearConIntro("REVISION")
                                        Dim segunda = EnUI(agenda, Function() dgv.GetCellDisplayRectangle(dgv.Columns("descripcion").Index, 1, False))
                                        ClicDesdeHilo(dgv, 10, segunda.Y + segunda.Height \ 2)                ' su cabecera
                                        ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of Button)(opciones, "BtnBorrar")), 5, 5)
                                        Estado(estados, "REVISION")
                                        estados.Add(EnUI(agenda, Function() String.Join("|", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells("descripcion").Value))))
                                    End Sub)
    End Sub

    Private Shared Sub TeclearConIntro(ByVal texto As String)
        Process.Start("xdotool", "type --delay 30 " & texto).WaitForExit()
        Process.Start("xdotool", "key Return").WaitForExit()
    End Sub

    Private Sub BuscarTrasLaPrimeraOpcion(ByVal estados As List(Of String))
        EnLaLineaVaciaDeLasOpciones(Sub(opciones, dgv)
                                        TeclearConIntro("CONTROL")
                                        Estado(estados, "CONTROL")
                                        ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of CheckBox)(opciones, "CheEditar")), 5, 5)
                                        ClicDesdeHilo(EnUI(agenda, Function() Ctl(Of TextBox)(opciones, "TexBuscar")), 5, 5)
                                        TeclearConIntro("CONTROL")
                                        Threading.Thread.Sleep(1000)
                                        estados.Add(EnUI(agenda, Function() String.Join("|", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells("descripcion").Value))))
                                    End Sub)
    End Sub
End Class
