Imports System.IO
Imports Xunit

''' <summary>La agenda de citas de un médico (FrmAgenda) con su rejilla del día, sus botones y sus menús.</summary>
Public Class AgendaTests
    ' El viernes que viene: la agenda sembrada salta sábados y domingos.
    Private ReadOnly Viernes As Date = Today.AddDays(((DayOfWeek.Friday - Today.DayOfWeek) + 7) Mod 7 + 7)

    Private Function AbrirAgenda() As FrmAgenda
        Principal()             ' su mensajería (FrmUDP) se carga antes: la agenda avisa a los demás puestos de cada cita
        Dim f As New FrmAgenda With {.C_Medico = 1, .FechaSel = Viernes}
        f.Show()
        Esperar()
        Return f
    End Function

    Private Function Fila(ByVal f As FrmAgenda, ByVal hora As String) As DataGridViewRow
        Return Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = hora)
    End Function

    ' Escribe en la casilla del paciente como el usuario (CellEndEdit guarda la cita).
    Private Sub Escribir(ByVal f As FrmAgenda, ByVal hora As String, ByVal texto As String)
        Dim dgv = Ctl(Of DataGridView)(f, "DGV")
        dgv.CurrentCell = Fila(f, hora).Cells("paciente")
        dgv.CurrentCell.Value = texto
        Evento(dgv, "CellEndEdit", New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex))
    End Sub

    ' Un elemento de menú del formulario (los de los diseñadores son Friend).
    Private Function Menu(ByVal f As Form, ByVal nombre As String) As ToolStripItem
        Return CType(f.GetType.GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
    End Function

    Private Function Citas(ByVal donde As String) As Integer
        Return CInt(Consulta("SELECT COUNT(*) FROM agenda_citacion WHERE " & donde))
    End Function

    <Fact>
    Sub RejillaDelDiaConMañanaYTardeYDiasSaltados()
        Preparar()
        Using f = AbrirAgenda()
            Dim horas = Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells("hora").Value).ToList
            Assert.Equal("09:00", horas(0))
            Assert.Equal("13:45", horas(19))
            Assert.Equal("", horas(20))                 ' la separación entre las dos sesiones
            Assert.Equal("16:00", horas(21))
            Assert.Equal("19:45", horas(36))
            Assert.Equal("U 1", horas(37))
            Assert.Equal(Viernes.ToShortDateString, f.FechaSeleccionada)
            Ctl(Of Button)(f, "BtnDiaMas").PerformClick()
            Assert.Equal(Viernes.AddDays(3).ToShortDateString, f.FechaSeleccionada)   ' el lunes
            Ctl(Of Button)(f, "BtnDiaMenos").PerformClick()
            Assert.Equal(Viernes.ToShortDateString, f.FechaSeleccionada)
            Ctl(Of Button)(f, "BtnDiaHoy").PerformClick()
            Assert.Equal(Today.ToShortDateString, f.FechaSeleccionada)
        End Using
    End Sub

    <Fact>
    Sub CitarCambiarCortarPegarYAnular()
        Dim carpeta = Preparar()
        Using f = AbrirAgenda()
            Escribir(f, "09:30", "ana gil sosa 600111222")
            Assert.Equal(1, Citas("Nombre='ANA GIL SOSA' AND movil='600111222' AND hora='09:30' AND EstadoFinal='0'"))
            Assert.Contains("ANA GIL SOSA", File.ReadAllText(carpeta & "Citas.txt"))
            Escribir(f, "09:30", "ANA GIL SOSA revision")
            Assert.Equal(1, Citas("Nombre='ANA GIL SOSA revision' AND hora='09:30'"))
            Assert.Equal(1, Citas("Year(fecha) > 1900"))

            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "09:30").Cells("paciente")
            Menu(f, "MenCortarCita").PerformClick()
            Assert.Equal("", "" & Fila(f, "09:30").Cells("paciente").Value)
            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "10:00").Cells("paciente")
            Menu(f, "MenPegarCita").PerformClick()
            Assert.Equal(1, Citas("Nombre='ANA GIL SOSA revision' AND hora='10:00' AND Year(fecha) > 1900"))
            Assert.Equal(0, Citas("hora='09:30' AND Year(fecha) > 1900"))

            Dialogos.Contestar(Resultado(DialogResult.Yes))      ' ¿borrar la cita?
            Menu(f, "MenAnularCita").PerformClick()
            Assert.Equal(0, Citas("Year(fecha) > 1900"))
            Assert.Equal("", "" & Fila(f, "10:00").Cells("paciente").Value)
        End Using
    End Sub

    <Fact>
    Sub MenuContextualDeUnaYDeVariasHoras()
        Preparar()
        Using f = AbrirAgenda()
            Escribir(f, "09:00", "ANA GIL SOSA")
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim raton = Sub(hora As String)
                            Dim r = dgv.GetCellDisplayRectangle(1, Fila(f, hora).Index, False)
                            Evento(dgv, "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
                            Application.DoEvents()
                        End Sub
            Dim menus = {"ContextMenuYaCitado", "ContextMenuCitarUno", "ContextMenuCitarMulti"}.Select(Function(n) CType(f.GetType.GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ContextMenuStrip)).ToArray
            Dim visible = Function() String.Join(",", Enumerable.Range(0, 3).Where(Function(i) menus(i).Visible).Select(Function(i) {"ContextMenuYaCitado", "ContextMenuCitarUno", "ContextMenuCitarMulti"}(i)))
            raton("09:00")
            Assert.Equal("ContextMenuYaCitado", visible())
            menus(0).Close()
            raton("09:15")
            Assert.Equal("ContextMenuCitarUno", visible())
            menus(1).Close()
            dgv.ClearSelection()
            For Each h In {"09:15", "09:30", "09:45"} : Fila(f, h).Cells("paciente").Selected = True : Next
            raton("09:30")
            Assert.Equal("ContextMenuCitarMulti", visible())
            Assert.EndsWith(": 09:15 - 09:45", Menu(f, "MenCitarMulti").Text)
            Assert.Equal("09:15 09:30 09:45", Menu(f, "MenCitarMulti").Tag)
            menus(2).Close()
        End Using
    End Sub

    ''' <summary>El stand-in de la plataforma de SMS en un puerto libre, ya escuchando, y la configuración que lo usa.</summary>
    Private Function PlataformaSMS() As Process
        Dim puerto As Integer = PuertoLibre()
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/Mensario/bin/Debug/Mensario.exe") & """ puerto=" & puerto & " licencia=L1 usuario=U1 clave=C1 saldo=100") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        servidor.StandardOutput.ReadLine()          ' ya escucha
        pConfiguracion.VerticalSet("SMS SERVIDOR PLATAFORMA MENSARIO", "") = "http://127.0.0.1:" & puerto & "/sem/api/api.do"
        pConfiguracion.VerticalSet("SMS USUARIO PLATAFORMA MENSARIO", "") = "U1"
        pConfiguracion.VerticalSet("SMS CLAVE PLATAFORMA MENSARIO", "") = "C1"
        pConfiguracion.VerticalSet("SMS LICENCIA PLATAFORMA MENSARIO", "") = "L1"
        pConfiguracion.VerticalSet("SMS REMITENTE PLATAFORMA MENSARIO", "") = "DRFERRER"
        pConfiguracion = New ClaseSetup
        Return servidor
    End Function

    <Fact>
    Sub RecordatorioPorSMSSubeElContador()
        Preparar()
        Dim servidor = PlataformaSMS()
        Try
            Using f = AbrirAgenda()
                Escribir(f, "11:00", "ANA GIL SOSA 600111222")
                Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "11:00").Cells("paciente")
                Dim formSMS As Form = Nothing
                Dialogos.Contestar(Sub(sms)
                                       formSMS = sms
                                       Ctl(Of Button)(sms, "BtnEnviar").PerformClick()
                                       sms.DialogResult = DialogResult.OK
                                   End Sub)
                Menu(f, "EnviarSMSToolStripMenuItem").PerformClick()
                formSMS.Dispose()
                Assert.Equal(1, CInt(Consulta("SELECT sms FROM agenda_citacion WHERE hora='11:00'")))

                ' Los recordatorios del día: envío masivo, y el saldo que muestra es el de la plataforma.
                Ctl(Of Button)(f, "BtnSMS").PerformClick()
                Dim masivo = Application.OpenForms.OfType(Of FrmSMSmensarioEnvioMasivo).Last
                Esperar()
                Ctl(Of Button)(masivo, "BtnMarcarDesmarcar").PerformClick()
                Dialogos.Contestar(Resultado(DialogResult.Yes))      ' ¿enviar ahora?
                Ctl(Of Button)(masivo, "BtnEnviar").PerformClick()
                Assert.EndsWith(" 98", Ctl(Of Label)(masivo, "LabSaldoSMS").Text)
                masivo.Close()
            End Using
            Assert.Equal({"DRFERRER", "DRFERRER"}, File.ReadAllLines("mensajes.txt").Select(Function(l) l.Split(vbTab)(3)))   ' el remitente de cada SMS
        Finally
            servidor.Kill()
        End Try
    End Sub

    ' Envío masivo: aplazado un mes pregunta sin error, y con "Envío inmediato" marcado sale ya aunque la fecha siga aplazada.
    <Fact>
    Sub EnvioMasivoAplazadoUnMesOInmediato()
        Preparar()
        Dim servidor = PlataformaSMS()
        Try
            Dim origen As New DataGridView
            For Each c In {"nombreSMS", "movilSMS", "mensajeSMS"} : origen.Columns.Add(c, c) : Next
            origen.Rows.Add("ANA GIL SOSA", "600111222", "Su cita es el lunes")
            Using masivo As New FrmSMSmensarioEnvioMasivo With {.DGVin = origen}
                masivo.Show()
                Esperar()
                Ctl(Of Button)(masivo, "BtnMarcarDesmarcar").PerformClick()
                Ctl(Of DateTimePicker)(masivo, "DateTimePicker1").Value = Now.AddDays(30)
                Dialogos.Contestar(Resultado(DialogResult.No))                              ' ¿enviar en 30 días?
                Ctl(Of Button)(masivo, "BtnEnviar").PerformClick()
                Ctl(Of CheckBox)(masivo, "CheEnvioInmediato").Checked = True
                Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))  ' ¿enviar ahora?, enviados
                Ctl(Of Button)(masivo, "BtnEnviar").PerformClick()
            End Using
            Assert.Equal("00000000000000", File.ReadAllLines("mensajes.txt").Single.Split(vbTab)(6))     ' la fecha de envío: ya
        Finally
            servidor.Kill()
        End Try
    End Sub

    ' Las consultas guardadas V_OCUPACION (huecos libres de los próximos días) y V_QUE_DIA_TENGO_CITA (buscar).
    <Fact>
    Sub LaCitaCuentaEnLaOcupacionYSeEncuentraAlBuscar()
        Preparar()
        Using f = AbrirAgenda()
            Escribir(f, "09:30", "ANA GIL SOSA")
            Ctl(Of Button)(f, "BtnDiaMas").PerformClick()           ' recalcula los días libres
            Dim dia = Ctl(Of ListBox)(f, "LisDisponibles").Items.Cast(Of String).First(Function(l) l.StartsWith(Format(Viernes, "dd/MM/yy")))
            Assert.EndsWith(" 97%", dia)                            ' 35 de 36 huecos libres
            Assert.Contains(Ctl(Of ListBox)(f, "LisDisponibles").Items.Cast(Of String), Function(l) l.EndsWith("100%"))
            Dim buscar = Ctl(Of TextBox)(f, "TexBuscar")
            buscar.Text = "gil"
            Evento(buscar, "KeyUp", New KeyEventArgs(Keys.Enter))
            Esperar()
            Dim lista = Application.OpenForms.OfType(Of FrmVistaH).Last
            Dim filas = Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Equal("ANA GIL SOSA", CStr(Assert.Single(filas).Cells("Nombre").Value))
            Assert.Equal("CONSULTA", CStr(filas(0).Cells("Agenda").Value))
            lista.Close()
        End Using
    End Sub

    ' Las horas cambiadas en FrmAgendaSetup cambian la rejilla del día.
    <Fact>
    Sub LasHorasDeLaConfiguracionCambianLaRejilla()
        Preparar()
        Dim ventana = Principal()     ' Herramientas > Configuración > Configuración de Agendas > el médico
        CType(Menu(ventana, "ConfiguracionDeAgendasToolStripMenuItem"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Dr. Julio Ferrer Ejemplo").PerformClick()
        Esperar()
        Using setup = ventana.MdiChildren.OfType(Of FrmAgendaSetup).Last
            Ctl(Of TextBox)(setup, "TexHoraC1").Text = "08:00"
            Ctl(Of NumericUpDown)(setup, "NumIntervalo1").Value = 30
            Ctl(Of TextBox)(setup, "TexHoraC2").Text = ""
            Ctl(Of Button)(setup, "BtnAceptar").PerformClick()
        End Using
        Using f = AbrirAgenda()
            Dim horas = Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells("hora").Value).ToList
            Assert.Equal({"08:00", "08:30"}, horas.Take(2))
            Assert.Equal("13:30", horas(11))
            Assert.Equal("U 1", horas(12))                         ' sin sesión de tarde
        End Using
    End Sub

    ' El día impreso (ClasePrintDGV) sale en la impresora PDF con sus citas.
    <Fact>
    Sub ElDiaImpresoSaleEnPDF()
        Preparar()
        Using f = AbrirAgenda()
            Escribir(f, "09:30", "ANA GIL SOSA")
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar(Resultado(DialogResult.OK))          ' opciones de impresión, si las hay
            Ctl(Of Button)(f, "BtnImprimir").PerformClick()
            Dim texto = TextoImpreso(desde)
            Assert.Contains("ANA GIL SOSA", texto)
            Assert.Contains("09:30", texto)
        End Using
    End Sub

    ' Desde la ventana principal (su arranque en este proceso): un botón por médico con agenda abre la suya.
    <Fact>
    Sub LaVentanaPrincipalAbreLaAgendaDelMedico()
        Preparar()
        Dim ventana = Principal()
        Dim botones = Ctl(Of Control)(ventana, "PanLeft").Controls.OfType(Of Button).Where(Function(b) b.Visible).Select(Function(b) b.Text).ToList
        Assert.Equal({"Dr. Julio Ferrer Ejemplo", "Dr. Pablo Ortiz Ejemplo"}, botones)
        Dialogos.Contestar()
        Ctl(Of Control)(ventana, "PanLeft").Controls.OfType(Of Button).First(Function(b) b.Text = "Dr. Pablo Ortiz Ejemplo").PerformClick()
        Esperar()
        Dim agenda = ventana.MdiChildren.OfType(Of FrmAgenda).Last
        Assert.Equal(2US, agenda.C_Medico)
        Assert.Equal("09:00", "" & Ctl(Of DataGridView)(agenda, "DGV").Rows(0).Cells("hora").Value)
        agenda.Close()
    End Sub

    ' "Borrar citas agenda antiguas" (FrmAgendaBorrar) borra las anteriores a la fecha dada y deja las demás.
    <Fact>
    Sub BorrarCitasAntiguasDejaLasPosteriores()
        Preparar()
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre) VALUES (#5/4/2020#, '09:00', 1, 1, 'ANTIGUA CITA')")
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre) VALUES (#5/4/2022#, '09:00', 1, 1, 'NUEVA CITA')")
        Dim ventana = Principal()
        Dialogos.Contestar(Sub(d)
                               Ctl(Of DateTimePicker)(d, "DTPfecha").Value = New Date(2021, 1, 1)
                               d.BeginInvoke(Sub() Ctl(Of Button)(d, "BtnBorrar").PerformClick())
                           End Sub, Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
        Menu(ventana, "BorrarCitasAgendaAntiguasToolStripMenuItem").PerformClick()
        Predeterminado(Of FrmAgendaBorrar).Dispose()     ' no lo deja al finalizador (Mono falla ahí con su DateTimePicker)
        Assert.Equal(0, Citas("Nombre='ANTIGUA CITA'"))
        Assert.Equal(1, Citas("Nombre='NUEVA CITA'"))
    End Sub

    ' Citar varias horas con el diálogo de la cita (FrmAgendaNotas) y cambiarla luego con doble clic.
    <Fact>
    Sub CitarVariasHorasYCambiarLaCitaEnSuDialogo()
        Preparar()
        Using f = AbrirAgenda()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            dgv.ClearSelection()
            For Each h In {"09:15", "09:30", "09:45"} : Fila(f, h).Cells("paciente").Selected = True : Next
            Dim r = dgv.GetCellDisplayRectangle(1, Fila(f, "09:30").Index, False)
            Evento(dgv, "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
            Dim rellenar = Function(nombre As String, motivo As String) CType(Sub(d As Form)
                                                                                  Ctl(Of TextBox)(d, "TexNombre").Text = nombre
                                                                                  Ctl(Of TextBox)(d, "TexMotivoC").Text = motivo
                                                                                  Ctl(Of Button)(d, "BtnAceptar").PerformClick()
                                                                              End Sub, Action(Of Form))
            Dialogos.Contestar(rellenar("LUIS PEREZ MARTIN", "revision"))
            Menu(f, "MenCitarMulti").PerformClick()
            Assert.Equal(1, Citas("hora='09:15' AND Nombre='LUIS PEREZ MARTIN' AND MotivoC='revision' AND Year(fecha)=" & Viernes.Year & " AND Month(fecha)=" & Viernes.Month & " AND Day(fecha)=" & Viernes.Day))
            Assert.Equal(2, Citas("Nombre='~~' AND hora IN ('09:30', '09:45')"))
            Esperar(1000)                                          ' la agenda se recarga con su temporizador
            Assert.Equal("LUIS PEREZ MARTIN", "" & Fila(f, "09:15").Cells("paciente").Value)
            Assert.Equal("''", "" & Fila(f, "09:30").Cells("paciente").Value)        ' continuación de la cita

            dgv.CurrentCell = Fila(f, "09:15").Cells("paciente")
            Dialogos.Contestar(rellenar("LUIS PEREZ MARTIN", "analitica"))
            Evento(dgv, "CellDoubleClick", New DataGridViewCellEventArgs(1, dgv.CurrentCell.RowIndex))
            Assert.Equal(1, Citas("hora='09:15' AND MotivoC='analitica'"))
            Predeterminado(Of FrmAgendaNotas).Dispose()
        End Using
    End Sub

    ' Columna "E": la cita pasa de citada a sala de espera y, el paciente dado de alta, a consulta como próximo paciente.
    <Fact>
    Sub EstadosDeLaCitaYProximoPaciente()
        Preparar()
        Using f = AbrirAgenda()
            Escribir(f, "12:00", "AAAAAAA PACIENTE DE PRUEBAS")
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim estado = Sub()
                             dgv.CurrentCell = Fila(f, "12:00").Cells("llego")
                             Evento(dgv, "CellClick", New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex))
                         End Sub
            estado()
            Assert.Equal("1", CStr(Consulta("SELECT EstadoFinal FROM agenda_citacion WHERE hora='12:00'")))
            Dialogos.Contestar()
            estado()
            Assert.Equal("2", CStr(Consulta("SELECT EstadoFinal FROM agenda_citacion WHERE hora='12:00'")))
            Assert.Equal(1, CInt(Consulta("SELECT cp FROM agenda_setup WHERE C_Medico=1 AND C_Agenda=1")))
        End Using
    End Sub

    ' "Marcar como" sobre varias horas: quedan como notas (COMER) que no son citas.
    <Fact>
    Sub MarcarVariasHorasComoNoDisponibles()
        Preparar()
        Using f = AbrirAgenda()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            dgv.ClearSelection()
            For Each h In {"13:00", "13:15", "13:30"} : Fila(f, h).Cells("paciente").Selected = True : Next
            Menu(f, "MenMarcarComoMulti").PerformClick()
            Ctl(Of RadioButton)(f, "rbComer").Checked = True
            Ctl(Of Button)(f, "BtnAceptarMarcarComo").PerformClick()
            Assert.Equal(3, Citas("Nombre='COMER' AND EstadoFinal='NOTA' AND hora IN ('13:00', '13:15', '13:30')"))
            Esperar(1000)
            Assert.Equal("COMER", "" & Fila(f, "13:15").Cells("paciente").Value)
        End Using
    End Sub

    ' Cortar una cita a la lista de espera y, desde ella, pegarla de nuevo en la agenda.
    <Fact>
    Sub CitaALaListaDeEsperaYVuelta()
        Preparar()
        Principal()             ' su mensajería (FrmUDP) avisa a los demás puestos de cada cambio de la lista
        Dialogos.Contestar()
        Using f = AbrirAgenda()
            Escribir(f, "09:00", "ANA GIL SOSA")
            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "09:00").Cells("paciente")
            Menu(f, "MenCortarCita").PerformClick()
            Using lista As New FrmListaEspera With {.Titulo = "Lista de espera"}
                lista.Show()
                Esperar()
                Dim espera = Ctl(Of DataGridView)(lista, "DGV")
                espera.CurrentCell = espera.Rows(espera.Rows.Count - 1).Cells("nombre")
                Menu(lista, "PegarCitaToolStripMenuItem").PerformClick()
            End Using
            Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera WHERE nombre='ANA GIL SOSA'")))
            ' Vuelta a la agenda desde la lista abierta de nuevo.
            Using lista As New FrmListaEspera With {.Titulo = "Lista de espera"}
                lista.Show()
                Esperar()
                Dim espera = Ctl(Of DataGridView)(lista, "DGV")
                espera.CurrentCell = espera.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("nombre").Value = "ANA GIL SOSA").Cells("nombre")
                Menu(lista, "CortarCitaToolStripMenuItem").PerformClick()
            End Using
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM agenda_listaEspera")))
            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "10:00").Cells("paciente")
            Menu(f, "MenPegarCita").PerformClick()
            Assert.Equal(1, Citas("Nombre='ANA GIL SOSA' AND hora='10:00' AND Year(fecha) > 1900"))
        End Using
    End Sub

    ' Listados > Citas: las del último mes (filtro de fechas) y su impresión en PDF.
    <Fact>
    Sub ListadoDeCitasDelUltimoMesImpreso()
        Preparar()
        Dim reciente = Today.AddDays(-10), antigua = Today.AddMonths(-2)
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre) VALUES (#" & reciente.Month & "/" & reciente.Day & "/" & reciente.Year & "#, '09:00', 1, 1, 'CITA RECIENTE')")
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre) VALUES (#" & antigua.Month & "/" & antigua.Day & "/" & antigua.Year & "#, '09:00', 1, 1, 'CITA ANTIGUA')")
        Dim ventana = Principal()
        Menu(ventana, "AgendaCitasToolStripMenuItem").PerformClick()
        Esperar()
        Using lista = ventana.MdiChildren.OfType(Of FrmVistaH).Last
            Dim nombres = Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) "" & r.Cells("Nombre").Value).ToList
            Assert.Equal({"CITA RECIENTE"}, nombres)
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar(Resultado(DialogResult.OK))          ' opciones de impresión
            Ctl(Of Button)(lista, "BtnImprimir").PerformClick()
            Assert.Contains("CITA RECIENTE", TextoImpreso(desde))
        End Using
    End Sub

    ' La mensajería entre puestos (FrmUDP, UDP 59900): el aviso de otro puesto llega y se atiende (recarga las
    ' listas de espera abiertas), y su mensaje se muestra y suena (ringout.wav), sin tumbar el programa.
    <Fact>
    Sub ElAvisoDeOtroPuestoLlegaALaMensajeria()
        Preparar()
        Dim ventana = Principal()
        CType(ventana.GetType.GetProperty("ToolStripButtonListaEspera", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem).PerformClick()
        Esperar()
        Using udp As New Net.Sockets.UdpClient With {.EnableBroadcast = True}      ' a todos los puestos, como FrmUDP
            Dim aviso = Text.Encoding.Default.GetBytes("CONSULTA;OTROPUESTO;TODOS;REFRESCAR|FRMLISTAESPERA|0|0;")
            udp.Send(aviso, aviso.Length, New Net.IPEndPoint(Net.IPAddress.Broadcast, 59900))
            Dim mensaje = Text.Encoding.Default.GetBytes("CONSULTA;RECEPCION;TODOS;MENSAJERIAUDP|Paciente en sala|;")
            udp.Send(mensaje, mensaje.Length, New Net.IPEndPoint(Net.IPAddress.Broadcast, 59900))
        End Using
        Esperar(1500)
        Assert.Contains("OTROPUESTO;TODOS;REFRESCAR|FRMLISTAESPERA", Ctl(Of TextBox)(Predeterminado(Of FrmUDP), "TxtDatosRecibidos").Text)
        Assert.Contains("RECEPCION> Paciente en sala", Ctl(Of RichTextBox)(Predeterminado(Of FrmUDP), "RichTextBox1").Text)
        ventana.MdiChildren.OfType(Of FrmListaEspera).Last.Close()
    End Sub

    ' Una hora excluida que es la última de su sesión queda gris y sin escribir, como las demás.
    <Fact>
    Sub LaUltimaHoraDeCadaSesionSePuedeExcluir()
        Preparar()
        Consulta("UPDATE agenda_setup SET HoraExcluida11='13:45', HoraExcluida21='19:45' WHERE C_Medico=1 AND C_Agenda=1")
        Using f = AbrirAgenda()
            Assert.True(Fila(f, "13:45").ReadOnly)
            Assert.True(Fila(f, "19:45").ReadOnly)
        End Using
    End Sub

    ' El paciente elegido en el buscador (FrmBuscarPacientes) deja su teléfono en el de la cita, no en el motivo.
    <Fact>
    Sub ElPacienteBuscadoDejaSuTelefonoEnLaCita()
        Preparar()
        Consulta("UPDATE paciente SET telefono='912345678'")
        Using f = AbrirAgenda()
            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "10:00").Cells("paciente")
            Dialogos.Contestar(Sub(b)
                                   Ctl(Of TextBox)(b, "TexBuscar").Text = "AAAAAAA"
                                   Ctl(Of Button)(b, "BtnBuscar").PerformClick()
                               End Sub)
            Ctl(Of Button)(f, "BtnBuscarPaciente").PerformClick()
            Assert.Equal(1, Citas("hora='10:00' AND Nombre='AAAAAAA PACIENTE DE PRUEBAS' AND telefono='912345678' AND (MotivoC IS NULL OR MotivoC='')"))
        End Using
    End Sub

    ' Paciente en una cita con el nombre de un paciente que no tiene enlazado: la pregunta de si es él da su DNI.
    <Fact>
    Sub PacienteDeUnaCitaSinEnlazarPreguntaConSuDNI()
        Preparar()
        AgendaYListaEsperaTests.Citar(Viernes, "10:00", "AAAAAAA PACIENTE DE PRUEBAS")
        Using f = AbrirAgenda()
            Ctl(Of DataGridView)(f, "DGV").CurrentCell = Fila(f, "10:00").Cells("paciente")
            Dim pregunta = ""
            Dialogos.Contestar(Sub(d)                           ' ¿es él? Sí: su ficha
                                   pregunta = TextoDelMensaje(d)
                                   d.DialogResult = DialogResult.Yes
                               End Sub)
            Ctl(Of Button)(f, "BtnPaciente").PerformClick()
            Application.OpenForms.OfType(Of FrmPaciente).Single.Close()
            Assert.Contains("00000000T", pregunta)
        End Using
    End Sub

    ' El almanaque (FrmAlmanaque): tras pasar al año siguiente, el mes siguiente es febrero de ese año.
    <Fact>
    Sub AlmanaqueTrasCambiarDeAñoSigueDesdeEnero()
        Preparar()
        Using a As New FrmAlmanaque With {.C_Medico = 1, .C_Agenda = 1, .FechaSel = New Date(Today.Year, 6, 15)}
            a.Show()
            Esperar()
            Ctl(Of Button)(a, "BtnAñoMas").PerformClick()
            Ctl(Of Button)(a, "BtnMesMas").PerformClick()
            Assert.EndsWith(" de febrero de " & (Today.Year + 1), Ctl(Of Label)(a, "LabFechaLarga").Text)
        End Using
    End Sub
End Class
