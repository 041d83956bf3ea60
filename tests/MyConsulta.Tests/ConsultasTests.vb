Imports System.IO
Imports Xunit

''' <summary>Las consultas de un paciente, sus listas, la receta y el informe de Word.</summary>
Public Class ConsultasTests
    Private Shared Function Abierto(Of T As Form)() As T
        Return Principal().MdiChildren.OfType(Of T).Last
    End Function

    ' Medicina General: la lista abre la consulta guardada, y su "Informe" escribe el informe y lo anota en asociados.
    <Fact>
    Sub ListaDeMedicinaGeneralAbreLaConsultaYSuInformeSeGuarda()
        Dim carpeta = Preparar()
        Consulta("INSERT INTO medicinaG (cp, Fecha, Motivo_Consulta, Diagnostico) VALUES (1, #3/2/2026#, 'tos seca', 'BRONQUITIS AGUDA')")
        Using lista As New FrmMedicinaG_ListaConsulta With {.CP = 1, .MdiParent = Principal()}
            lista.Show()
            Esperar()
            Ctl(Of Button)(lista, "BtnVer").PerformClick()
            Esperar()
            Dim consulta = Abierto(Of FrmMedicinaG_Consulta)()
            Assert.Equal("BRONQUITIS AGUDA", Ctl(Of TextBox)(consulta, "TexDiagnostico").Text)
            Dialogos.Contestar(Sub(d) Ctl(Of Button)(d, "BtnAceptar").PerformClick())   ' el médico que firma
            Ctl(Of Button)(consulta, "BtnInforme").PerformClick()
            Predeterminado(Of FrmSelMedico).Dispose()
            consulta.Close()
        End Using
        Dim ruta = CStr(Consulta("SELECT ruta FROM asociados WHERE tabla='medicinaG' AND cp=1"))
        Dim informe = File.ReadAllText(ruta.Replace("\", "/"))
        Assert.Contains("AAAAAAA PACIENTE DE PRUEBAS", informe)
        Assert.Contains("BRONQUITIS AGUDA", informe)
        Assert.Contains("Dr. Julio Ferrer Ejemplo", informe)
        Assert.DoesNotContain("_xxx", informe)
    End Sub

    <Fact>
    Sub ListaDeRadiologiaAbreLaConsulta()
        Preparar()
        Consulta("INSERT INTO radiologia (cp, Fecha, Motivo_Consulta, Conclusion) VALUES (1, #3/2/2026#, 'dolor lumbar', 'SIN HALLAZGOS')")
        Using lista As New FrmRadilogia_ListaConsultas With {.CP = 1, .MdiParent = Principal()}
            lista.Show()
            Esperar()
            Ctl(Of Button)(lista, "BtnVer").PerformClick()
            Esperar()
            Dim consulta = Abierto(Of FrmRadiologia_Consulta)()
            Assert.Equal("SIN HALLAZGOS", Ctl(Of TextBox)(consulta, "TexConclusion").Text)
            consulta.Close()
        End Using
    End Sub

    ' La receta hecha desde la consulta devuelve sus medicamentos al tratamiento.
    <Fact>
    Sub RecetaDesdeLaConsultaPasaAlTratamiento()
        Preparar()
        Using consulta As New FrmMedicinaG_Consulta With {.CP = 1, .Id_MedicinaG = 0}
            consulta.Show()
            Esperar()
            Dim reloj As New Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       Dim receta = Application.OpenForms.OfType(Of FrmReceta).FirstOrDefault
                                       If receta Is Nothing OrElse Not receta.Visible Then Return
                                       reloj.Stop()
                                       Ctl(Of TextBox)(receta, "TextBox1").Text = "AMOXICILINA 500 MG"
                                       Ctl(Of Button)(receta, "BtnCerrar").PerformClick()
                                   End Sub
            reloj.Start()
            Dialogos.Contestar()
            Ctl(Of Button)(consulta, "BtnRecetas").PerformClick()
            Assert.Contains("AMOXICILINA 500 MG", Ctl(Of TextBox)(consulta, "TexTratamiento").Text)
        End Using
    End Sub

    ' En la receta de una evolución (que deshabilita la ventana principal y la muestra sobre FrmOpaca), Seleccionar
    ' Medicamentos abre la lista cargada y encima, sin aviso; en ella, tras Salvar un medicamento nuevo (su aviso y Salvar
    ' deshabilitado con el foco dejan la ventana sin foco), un clic en una celda y lo tecleado llegan a ella; el doble clic en
    ' uno lo lleva a la receta, que vuelve a estar encima, y al tratamiento (la lista, hija de la principal deshabilitada,
    ' quedaba sin columnas y con un aviso; Mono no daba el foco a la rejilla, que seguía siendo el control activo).
    <Fact>
    Sub MedicamentoElegidoEnLaRecetaDeUnaEvolucion()
        Preparar()
        Principal().Size = New Size(1280, 1000)     ' maximizada, como bajo un gestor de ventanas: la receta se centra en ella
        Consulta("INSERT INTO recetas (medicamento, ro) VALUES ('AMOXICILINA 500', 1)")
        Consulta("INSERT INTO recetas (medicamento, ro) VALUES ('IBUPROFENO 600', 1)")
        Using evolucion As New FrmMedicinaG_Evolucion
            evolucion.Show() : Esperar()
            Threading.Tasks.Task.Run(
                Sub()
                    Dim receta = AbiertaDesdeHilo(Of FrmReceta)(evolucion)
                    Try
                        ClicDesdeHilo(EnUI(evolucion, Function() Ctl(Of Button)(receta, "BtnRecetas")), 5, 5)
                        Dim m = AbiertaDesdeHilo(Of FrmMedicamentos)(evolucion), dgv = Ctl(Of DataGridView)(m, "DGV")
                        For Each paso In {"medicamento|2|PARACETAMOL 1 G", "", "diagnostico|0|OTITIS", ""}     ' "": Salvar
                            If paso = "" Then ClicDesdeHilo(EnUI(evolucion, Function() Ctl(Of Button)(m, "BtnSalvar")), 5, 5) : Threading.Thread.Sleep(1000) : Continue For
                            Dim c = paso.Split("|"c), celda = EnUI(evolucion, Function() dgv.GetCellDisplayRectangle(dgv.Columns(c(0)).Index, CInt(c(1)), False))
                            ClicDesdeHilo(dgv, celda.X + 5, celda.Y + celda.Height \ 2)
                            Process.Start("xdotool", "type --delay 30 """ & c(2) & """").WaitForExit()
                            Process.Start("xdotool", "key Return").WaitForExit()
                        Next
                        Dim p = EnUI(evolucion, Function() dgv.PointToScreen(New Point(5, dgv.GetRowDisplayRectangle(1, False).Y + 10)))
                        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click --repeat 2 --delay 80 1").WaitForExit()
                        Threading.Thread.Sleep(1000)
                        ClicDesdeHilo(EnUI(evolucion, Function() Ctl(Of Button)(receta, "BtnCerrar")), 5, 5)
                    Finally
                        evolucion.Invoke(New MethodInvoker(Sub() Application.OpenForms.OfType(Of Form).Where(Function(f) TypeOf f Is FrmMedicamentos OrElse f Is receta).ToList.ForEach(Sub(f) f.Close())))
                    End Try
                End Sub)
            Dialogos.Contestar(Resultado(DialogResult.OK))      ' el aviso con el nombre del medicamento nuevo
            Ctl(Of Button)(evolucion, "BtnRecetas").PerformClick()
            Assert.Single(Dialogos.Vistos)
            Assert.Contains("IBUPROFENO 600", Ctl(Of TextBox)(evolucion, "TexTratamiento").Text)
            Assert.Equal("AMOXICILINA 500:OTITIS|IBUPROFENO 600:|PARACETAMOL 1 G:", "" & Consulta("SELECT group_concat(medicamento || ':' || ifnull(diagnostico, ''), '|') FROM (SELECT * FROM recetas ORDER BY medicamento)"))
        End Using
    End Sub

    ' "Generador de Especialidades" (Herramientas) añade las dos tablas de la especialidad, y su consulta muestra la evolución.
    <Fact>
    Sub GeneradorDeEspecialidadesAñadeSusDosTablas()
        Preparar()
        Dim ventana = Principal()
        Dialogos.Contestar(Sub(d)
                               Ctl(Of TextBox)(d, "TexNombre").Text = "Cardiologia"
                               d.BeginInvoke(Sub() Ctl(Of Button)(d, "BtnAceptar").PerformClick())   ' pregunta a su vez
                           End Sub, Resultado(DialogResult.Yes))
        CType(ventana.GetType.GetProperty("GeneradorDeEspecialidadesToolStripMenuItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem).PerformClick()
        Predeterminado(Of FrmEspecialidadNueva).Dispose()
        Consulta("INSERT INTO [ESP_Cardiologia] (CP, Fecha, Motivo_Consulta) VALUES (1, #3/2/2026#, 'palpitaciones')")
        Consulta("INSERT INTO [EVO_Cardiologia_EVOLUCION] (Id_Cardiologia, Fecha, Evolucion) VALUES (1, #3/9/2026#, 'mejor con betabloqueantes')")
        Dim lista As New FrmEspecialidad_ListaConsulta With {.NombreTabla = "Cardiologia", .CP = 1}
        Using consulta As New FrmEspecialidad_Consulta With {.NombreTabla = "Cardiologia", .CP = 1, .Id = 1, .FormListaConsultasLLamante = lista}
            Dialogos.Contestar()
            consulta.Show()
            Esperar()
            Assert.Equal("palpitaciones", Ctl(Of TextBox)(consulta, "TexMotivo_Consulta").Text)
            Dim evolucion = Ctl(Of DataGridView)(consulta, "DGVevo")
            Assert.True(evolucion.Visible, "la evolución de la consulta")
            Assert.Equal("mejor con betabloqueantes", CStr(evolucion.Rows(0).Cells("evolucion").Value))
        End Using
    End Sub

    ' La ficha de un paciente nuevo se guarda al cerrarla, con su número de historia en hc y su DNI en nif.
    <Fact>
    Sub PacienteNuevoConSuHistoriaYSuDNI()
        Preparar()
        Using ficha As New FrmPaciente With {.CP = 0}
            ficha.Show()
            Esperar()
            Ctl(Of TextBox)(ficha, "TexNombre").Text = "PEREZ RUIZ LUIS"
            Ctl(Of TextBox)(ficha, "TexNIF").Text = "12345678Z"
            Ctl(Of TextBox)(ficha, "TexMovil").Text = "600222333"
            Ctl(Of TextBox)(ficha, "TexHC").Text = "2"
            Dialogos.Contestar()
            ficha.Close()
        End Using
        Dim cp = CLng(Consulta("SELECT cp FROM paciente WHERE nombre='PEREZ RUIZ LUIS'"))
        Assert.Equal(2, CInt(Consulta("SELECT hc FROM paciente WHERE cp=" & cp)))
        Dim paciente As New ClasePaciente With {.CP = cp}
        Assert.Equal("12345678Z", paciente.DNI)
        paciente.DNI = "87654321X"
        Assert.Equal("87654321X", CStr(Consulta("SELECT nif FROM paciente WHERE cp=" & cp)))
    End Sub

    ' Borrar el paciente desde su ficha (dos veces Sí) deja la ventana principal sin paciente: CP 0, sin nombre.
    <Fact>
    Sub BorrarElPacienteDeSuFichaLoQuitaDePantalla()
        Preparar()
        Using ficha As New FrmPaciente With {.CP = 1}
            ficha.Show()
            Esperar()
            Assert.Equal(1L, Predeterminado(Of MDI).mdiPaciente.CP)
            Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
            CType(ficha.GetType.GetProperty("ToolStripButtonBorrarPaciente", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ficha), ToolStripItem).PerformClick()
        End Using
        Assert.Equal(0L, Predeterminado(Of MDI).mdiPaciente.CP)
        Assert.Equal("", Predeterminado(Of MDI).mdiPaciente.Nombre)
    End Sub

    ' El "Informe" de las consultas de ecografía, radiología y psiquiatría, cada una con su plantilla.
    <Fact>
    Sub InformesDeEcografiaRadiologiaYPsiquiatria()
        Preparar()
        Consulta("INSERT INTO ecografia (cp, Fecha, Motivo_Consulta, Conclusion) VALUES (1, #3/2/2026#, 'dolor abdominal', 'HIGADO NORMAL')")
        Consulta("INSERT INTO radiologia (cp, Fecha, Motivo_Consulta, Conclusion) VALUES (1, #3/2/2026#, 'dolor lumbar', 'SIN HALLAZGOS')")
        Consulta("INSERT INTO psiquiatria (cp, Fecha, Motivo_Consulta, Diagnostico) VALUES (1, #3/2/2026#, 'insomnio', 'ANSIEDAD LEVE')")
        Dim formularios As Form() = {New FrmEcografia_Consulta With {.CP = 1, .ID_Ecografia = 1}, New FrmRadiologia_Consulta With {.CP = 1, .ID_Radiologia = 1}, New FrmPsiquiatria_Consulta With {.CP = 1, .ID_Psiquiatria = 1}}
        For Each f In formularios
            f.Show()
            Esperar()
            Dialogos.Contestar(Sub(d) Ctl(Of Button)(d, "BtnAceptar").PerformClick())
            Ctl(Of Button)(f, "BtnInforme").PerformClick()
            f.Dispose()
        Next
        Predeterminado(Of FrmSelMedico).Dispose()
        Dim informes = {"ecografia", "radiologia", "psiquiatria"}.Select(Function(t) File.ReadAllText(CStr(Consulta("SELECT ruta FROM asociados WHERE tabla='" & t & "'")).Replace("\", "/"))).ToArray
        Assert.Contains("HIGADO NORMAL", informes(0))
        Assert.Contains("SIN HALLAZGOS", informes(1))
        Assert.Contains("ANSIEDAD LEVE", informes(2))
        Assert.All(informes, Sub(i)
                                 Assert.Contains("AAAAAAA PACIENTE DE PRUEBAS", i)
                                 Assert.DoesNotContain("_xxx", i)
                             End Sub)
    End Sub

    ' Sin el color de fondo de psiquiatría en la configuración, su consulta y su evolución abren con el de por defecto.
    <Fact>
    Sub PsiquiatriaSinColorDeFondoConfigurado()
        Preparar()
        Consulta("DELETE FROM confi_vertical WHERE clave='COLOR FONDO PSIQUIATRIA'")
        pConfiguracion = New ClaseSetup
        Consulta("INSERT INTO psiquiatria (cp, Fecha, Motivo_Consulta) VALUES (1, #3/2/2026#, 'insomnio')")
        Using consulta As New FrmPsiquiatria_Consulta With {.CP = 1, .ID_Psiquiatria = 1}, evolucion As New FrmPsiquiatria_Evolucion
            consulta.Show()
            evolucion.Show()
            Esperar()
            Assert.Equal(Color.Blue.ToArgb, consulta.BackColor.ToArgb)
            Assert.Equal(Color.Blue.ToArgb, evolucion.BackColor.ToArgb)
        End Using
    End Sub

    ' Herramientas > Acciones > Renumera Nº HC: los números de historia siguen el orden de alta.
    <Fact>
    Sub RenumerarHistoriasPorOrdenDeAlta()
        Preparar()
        Consulta("INSERT INTO paciente (nombre, hc) VALUES ('SEGUNDO PACIENTE', 0)")
        Consulta("INSERT INTO paciente (nombre, hc) VALUES ('TERCER PACIENTE', 7)")
        Dim ventana = Principal()
        Dialogos.Contestar(Resultado(DialogResult.OK))       ' registros numerados
        CType(ventana.GetType.GetProperty("MenRenumeraNHistoriaClinica", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem).PerformClick()
        Assert.Equal({1, 2, 3}, {"AAAAAAA PACIENTE DE PRUEBAS", "SEGUNDO PACIENTE", "TERCER PACIENTE"}.Select(Function(n) CInt(Consulta("SELECT hc FROM paciente WHERE nombre='" & n & "'"))))
    End Sub

    ' Una evolución añadida a la consulta de Medicina General aparece en su rejilla.
    <Fact>
    Sub EvolucionAñadidaALaConsulta()
        Preparar()
        Principal()             ' la ventana de evolución se abre dentro de la principal
        Consulta("INSERT INTO medicinaG (cp, Fecha, Motivo_Consulta) VALUES (1, #3/2/2026#, 'tos seca')")
        Using consulta As New FrmMedicinaG_Consulta With {.CP = 1, .Id_MedicinaG = 1}
            consulta.Show()
            Esperar()
            Dim reloj As New Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       Dim evolucion = Application.OpenForms.OfType(Of FrmMedicinaG_Evolucion).FirstOrDefault
                                       If evolucion Is Nothing OrElse Not evolucion.Visible Then Return
                                       reloj.Stop()
                                       Ctl(Of TextBox)(evolucion, "TexEvolucion").Text = "mejor"
                                       Ctl(Of TextBox)(evolucion, "TexTratamiento").Text = "seguir igual"
                                       Ctl(Of Button)(evolucion, "BtnAceptar").PerformClick()
                                   End Sub
            reloj.Start()
            Dialogos.Contestar()
            Ctl(Of Button)(consulta, "BtnEvolucion").PerformClick()
            Dim filas = Ctl(Of DataGridView)(consulta, "DGVevo").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Equal("mejor", CStr(Assert.Single(filas).Cells("evolucion").Value))
        End Using
    End Sub

    ' Las listas de consultas en una ventana principal estrecha (un portátil) se cargan: la última columna toma su ancho mínimo.
    <Fact>
    Sub ListasDeConsultasEnUnaVentanaEstrecha()
        Preparar()
        For Each t In {"ecografia", "radiologia", "medicinaG"}
            Consulta("INSERT INTO " & t & " (cp, Fecha, Motivo_Consulta) VALUES (1, #3/2/2026#, 'dolor')")
        Next
        Dim ventana = Principal(), tamaño = ventana.Size
        ventana.Size = New Size(800, 700)
        Try
            For Each lista As Form In {New FrmEcografia_ListaConsultas With {.CP = 1}, New FrmRadilogia_ListaConsultas With {.CP = 1}, New FrmMedicinaG_ListaConsulta With {.CP = 1}}
                lista.MdiParent = ventana
                Dialogos.Contestar(Resultado(DialogResult.OK))      ' un error, si sale
                lista.Show()
                Esperar()
                Assert.Empty(Dialogos.Vistos)
                Assert.True(Ctl(Of Button)(lista, "BtnVer").Enabled, lista.Name)
                lista.Dispose()
            Next
        Finally
            ventana.Size = tamaño
        End Try
    End Sub

    ' Una evolución borrada con el botón derecho deja de verse en la rejilla de la consulta.
    <Fact>
    Sub EvolucionBorradaDejaDeVerse()
        Preparar()
        Principal()
        Consulta("INSERT INTO medicinaG (cp, Fecha, Motivo_Consulta) VALUES (1, #3/2/2026#, 'tos seca')")
        Consulta("INSERT INTO medicinaG_evolucion (Id_MedicinaG, fecha, evolucion) VALUES (1, #3/9/2026#, 'mejor')")
        Consulta("INSERT INTO medicinaG_evolucion (Id_MedicinaG, fecha, evolucion) VALUES (1, #3/16/2026#, 'curado')")
        Using consulta As New FrmMedicinaG_Consulta With {.CP = 1, .Id_MedicinaG = 1}
            consulta.Show()
            Esperar()
            Dim rejilla = Ctl(Of DataGridView)(consulta, "DGVevo")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Evento(rejilla, "CellMouseDown", New DataGridViewCellMouseEventArgs(1, 0, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
            Dim filas = rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Equal("curado", CStr(Assert.Single(filas).Cells("evolucion").Value))
            Assert.False(rejilla.Columns("id_evolucion").Visible)
        End Using
    End Sub
End Class
