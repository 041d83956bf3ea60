Imports Xunit

''' <summary>La agenda de un médico (FrmCalendar): el día dibujado, citar en un hueco, arrastrar, cortar y pegar, el mes.</summary>
Public Class CalendarioTests
    ' Un miércoles; la rejilla pone 3 píxeles por minuto desde y0 = 15 (09:00) y la tarde (16:00) 17 huecos de 15 minutos más abajo.
    Private ReadOnly Dia As New Date(2030, 1, 16)
    Private Const Y0 As Integer = 15

    Private Function Cita(ByVal horaI As String, ByVal horaF As String, ByVal nombre As String) As Long
        Return NuevaCita(Dia, horaI, horaF, nombre)
    End Function

    Private Function Tarjeta(ByVal f As FrmCalendar, ByVal id As Long) As PictureBox
        Return Ctl(Of Panel)(f, "PanContenedor").Controls.OfType(Of PictureBox).SingleOrDefault(Function(p) p.Name = "pic_citaid_" & id)
    End Function

    <Fact>
    Sub DiaConCitasYCitaNuevaEnUnHueco()
        Preparar()
        Dim id = Cita("10:00", "10:30", "PEREZ ANA")
        Using f = Calendario(Dia)
            Assert.Equal(Y0 + 60 * 3 + 1, Tarjeta(f, id).Top)
            Hueco(f, 2 * 60 + 5)                       ' 11:05 cae en el hueco de las 11:00
            Assert.Equal("11:00", Ctl(Of Label)(f, "LabHoraI").Text)
            Assert.Equal("11:15", Ctl(Of Label)(f, "LabHoraF").Text)
            Assert.True(Ctl(Of Panel)(f, "PanCitar").Visible)
            Ctl(Of TextBox)(f, "TexNombre").Text = "GOMEZ LUIS"
            Ctl(Of Button)(f, "BtnAceptarPanelCitar").PerformClick()
            Dim nueva = CLng(Consulta("SELECT IdCita FROM Agenda_citacion WHERE Nombre='GOMEZ LUIS' AND horaI='11:00' AND HoraF='11:15' AND fecha=#" & fechaUSA(Dia) & "#"))
            Assert.NotNull(Tarjeta(f, nueva))
        End Using
    End Sub

    <Fact>
    Sub CitaArrastradaGuardaSuNuevaHora()
        Preparar()
        Dim id = Cita("10:00", "10:30", "PEREZ ANA")
        Using f = Calendario(Dia)
            Dim t = Tarjeta(f, id)
            Raton(t, "MouseDown", 10, 10)
            Raton(t, "MouseMove", 10, 10 + 45 * 3)     ' 45 minutos más abajo
            Raton(t, "MouseUp", 10, 10 + 45 * 3)
            Assert.Equal("10:45", CStr(Consulta("SELECT horaI FROM Agenda_citacion WHERE IdCita=" & id)))
            Assert.Equal("11:15", CStr(Consulta("SELECT HoraF FROM Agenda_citacion WHERE IdCita=" & id)))
        End Using
    End Sub

    ' Una cita abierta con un clic se cambia en el panel y se borra tras confirmarlo.
    <Fact>
    Sub CitaCambiadaYBorrada()
        Preparar()
        Dim id = Cita("10:00", "10:30", "PEREZ ANA")
        Dim otra = Cita("12:00", "12:15", "GOMEZ LUIS")
        Using f = Calendario(Dia)
            Raton(Tarjeta(f, id), "MouseDown", 10, 10)
            Raton(Tarjeta(f, id), "MouseUp", 10, 10)
            Assert.Equal("PEREZ ANA", Ctl(Of TextBox)(f, "TexNombre").Text)
            Ctl(Of TextBox)(f, "TexNotas").Text = "trae radiografia"
            Ctl(Of Button)(f, "BtnAceptarPanelCitar").PerformClick()
            Assert.Equal("trae radiografia", CStr(Consulta("SELECT notas FROM Agenda_citacion WHERE IdCita=" & id)))
            Raton(Tarjeta(f, otra), "MouseDown", 10, 10)
            Raton(Tarjeta(f, otra), "MouseUp", 10, 10)
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Ctl(Of Button)(f, "BtnBorrarCita").PerformClick()
            Assert.Null(Tarjeta(f, otra))
        End Using
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM Agenda_citacion WHERE IdCita=" & otra)))
    End Sub

    <Fact>
    Sub CortarYPegarMueveLaCitaALaTarde()
        Preparar()
        Dim id = Cita("10:00", "10:30", "PEREZ ANA")
        Using f = Calendario(Dia)
            Raton(Tarjeta(f, id), "MouseDown", 10, 10)
            Raton(Tarjeta(f, id), "MouseUp", 10, 10)
            Ctl(Of Button)(f, "BtnCortar").PerformClick()
            Assert.False(Tarjeta(f, id).Visible)
            Hueco(f, 17 * 15 + 60)                     ' 17:00, en la franja de tarde
            Assert.True(Ctl(Of Button)(f, "BtnPegar").Visible)
            Ctl(Of Button)(f, "BtnPegar").PerformClick()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM Agenda_citacion WHERE Nombre='PEREZ ANA'")))
        Assert.Equal("17:00-17:30", CStr(Consulta("SELECT horaI & '-' & HoraF FROM Agenda_citacion WHERE Nombre='PEREZ ANA'")))
        Assert.Equal(0L, pIdCitaCortar)
    End Sub

    ' DGVmes: la ocupación de cada día del mes sobre los minutos de la agenda (4 h + 5 h = 540).
    <Fact>
    Sub MesConLaOcupacionDeCadaDia()
        Preparar()
        Cita("10:00", "11:00", "PEREZ ANA")
        Cita("16:00", "17:48", "GOMEZ LUIS")
        Using f = Calendario(Dia)
            Dim mes = Ctl(Of DataGridView)(f, "DGVmes")
            Assert.Equal(31, mes.Rows.Count - If(mes.AllowUserToAddRows, 1, 0))
            Assert.Equal("X", CStr(mes.Rows(15).Cells("dia").Value))
            Assert.Equal(CDec(31), CDec(mes.Rows(15).Cells("tanto").Value))
            Assert.Equal(CDec(0), CDec(mes.Rows(16).Cells("tanto").Value))
        End Using
    End Sub

    ' El horario cambiado en FrmAgendaSetup cambia la rejilla del día.
    <Fact>
    Sub HorarioCambiadoEnLaConfiguracionCambiaLaRejilla()
        Preparar()
        Using s As New FrmAgendaSetup With {.c_medico = 1, .Id_Agenda_Setup = 0, .Medico = "Doctor Uno"}
            s.Show()
            Esperar()
            Ctl(Of TextBox)(s, "TexHoraC1").Text = "8:00"
            Ctl(Of TextBox)(s, "TexHoraF1").Text = "12:00"
            Ctl(Of NumericUpDown)(s, "NumIntervalo1").Value = 20
            Ctl(Of Button)(s, "BtnAceptar").PerformClick()
        End Using
        Assert.Equal("08:00", CStr(Consulta("SELECT HoraC1 FROM Agenda_Setup WHERE C_Medico=1")))
        Using f = Calendario(Dia)
            Hueco(f, 45)                               ' 8:45 cae en el hueco de las 8:40
            Assert.Equal("08:40", Ctl(Of Label)(f, "LabHoraI").Text)
            Assert.Equal("09:00", Ctl(Of Label)(f, "LabHoraF").Text)
        End Using
    End Sub

    ' Un día festivo para todos (FrmFestivos, del panel de configuración) queda en la agenda de ese día.
    <Fact>
    Sub FestivoParaTodosEnLaAgenda()
        Preparar()
        Using f As New FrmFestivos
            f.Show()
            Esperar()
            Ctl(Of Button)(f, "BtnNuevo").PerformClick()
            Ctl(Of DateTimePicker)(f, "DateTimePicker1").Value = Dia
            Ctl(Of DateTimePicker)(f, "DateTimePicker2").Value = Dia
            Ctl(Of ComboBox)(f, "CmbNombre").Text = "0 - TODOS"
            Ctl(Of TextBox)(f, "TexMotivo").Text = "Fiesta local"
            Ctl(Of Button)(f, "BtnAceptar").PerformClick()
            Esperar(900)                               ' la lista se recarga medio segundo después
            Assert.Equal("Fiesta local", CStr(Ctl(Of DataGridView)(f, "DGV").Rows(0).Cells("motivo").Value))
        End Using
        Using cal = Calendario(Dia)
            Dim festivos = CType(GetType(FrmCalendar).GetField("dtFestivos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cal), DataTable)
            Assert.Equal("Fiesta local", CStr(festivos.Rows.Cast(Of DataRow).Single()("motivo")))
        End Using
    End Sub

    ' En Festivos, hija del MDI con su código de arrastre, "Afecta a" elegido con un clic en su lista
    ' desplegada: la ventana se queda donde estaba y el festivo es de ese médico.
    <Fact>
    Sub FestivoDeUnMedicoElegidoConUnClicEnLaLista()
        Preparar()
        Using contenedor = ContenedorDe(Of FrmFestivos)("BtnFestivos")
            Dim f = contenedor.MdiChildren.OfType(Of FrmFestivos).Single, donde = f.Location
            Ctl(Of Button)(f, "BtnNuevo").PerformClick()
            Ctl(Of TextBox)(f, "TexMotivo").Text = "Congreso"
            Dim combo = Ctl(Of ComboBox)(f, "CmbNombre")
            TratamientosYMedicamentosTests.Clic(combo)                                                         ' la lista se abre debajo
            TratamientosYMedicamentosTests.Clic(combo, 20, combo.Height + combo.ItemHeight * 3 \ 2)           ' su segunda línea
            Assert.Equal(donde, f.Location)
            Assert.Equal("1 - Doctor Uno", combo.Text)
            Ctl(Of Button)(f, "BtnAceptar").PerformClick()
        End Using
        Assert.Equal("1 Congreso", CStr(Consulta("SELECT c_medico & ' ' & motivo FROM agenda_festivos")))
    End Sub

    ' La nota del día escrita y luego otro día elegido en el calendario: la nota queda en el día en que se escribió.
    <Fact>
    Sub NotaDelDiaQuedaEnSuDia()
        Preparar()
        Using f = Calendario(Dia)
            Ctl(Of TextBox)(f, "TexNotasDia").Text = "llamar al laboratorio"
            Ctl(Of MonthCalendar)(f, "MonthCalendar1").SetDate(Dia.AddDays(1))
        End Using
        Assert.Equal(Dia, CDate(Consulta("SELECT fecha FROM agenda_notas WHERE mensaje='llamar al laboratorio'")))
    End Sub

    ' Una cita sin teléfono ni notas (NULL) se dibuja en su día y se encuentra buscándola por el nombre.
    <Fact>
    Sub CitaSinTelefonoNiNotasEnElDiaYEnLaBusqueda()
        Preparar()
        Dim id = Cita("10:00", "10:30", "PEREZ ANA")
        Consulta("UPDATE Agenda_citacion SET telefono=NULL, notas=NULL WHERE IdCita=" & id)
        Using f = Calendario(Dia)
            Assert.NotNull(Tarjeta(f, id))
            Ctl(Of TextBox)(f, "TexBuscarCitas").Text = "PEREZ"
            Ctl(Of Button)(f, "BtnBuscarCitas").PerformClick()
            Assert.NotNull(Tarjeta(f, id))
        End Using
    End Sub

    ' Un número mayor que 32767 en el motivo, con Intro: no es ningún grupo de la lista y se queda escrito.
    <Fact>
    Sub MotivoConNumeroGrandeSeQuedaEscrito()
        Preparar()
        Using f = Calendario(Dia)
            Hueco(f, 60)
            Dim motivo = Ctl(Of TextBox)(f, "TexMotivoC")
            motivo.Text = "40000"
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(motivo, {New KeyEventArgs(Keys.Enter)})
            Assert.Equal("40000", motivo.Text)
        End Using
    End Sub

    ' Un festivo de un médico de código con tres cifras queda con su código y su nombre.
    <Fact>
    Sub FestivoDeUnMedicoDeCodigoConTresCifras()
        Preparar()
        Consulta("INSERT INTO Agenda_Usuarios (C_Medico,Nombre,ControlUsuario,AgendaCitas) VALUES (105,'Doctor Ciento Cinco',1,1)")
        pMedicos = New ClaseMedicos
        Using f As New FrmFestivos
            f.Show()
            Esperar()
            Ctl(Of Button)(f, "BtnNuevo").PerformClick()
            Ctl(Of ComboBox)(f, "CmbNombre").Text = "105 - Doctor Ciento Cinco"
            Ctl(Of TextBox)(f, "TexMotivo").Text = "Congreso"
            Ctl(Of Button)(f, "BtnAceptar").PerformClick()
            Esperar(900)
        End Using
        Assert.Equal("105|Doctor Ciento Cinco", CStr(Consulta("SELECT c_medico & '|' & nombre FROM agenda_festivos")))
    End Sub
End Class
