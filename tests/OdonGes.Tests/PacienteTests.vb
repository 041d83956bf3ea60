Imports Xunit

''' <summary>La ficha del paciente (FrmPaciente): abrir, cambiar y guardar al cerrar; Intro pasa a la caja siguiente; F1 y sus opciones (elegida con un clic, sin mover la ficha); un paciente nuevo desde una cita.</summary>
Public Class PacienteTests
    ''' <summary>El paciente PEREZ GARCIA ANA, con DNI (sin él la ficha no se guarda), como paciente en pantalla.</summary>
    Private Shared Function PacienteConDni() As Long
        Preparar()
        Dim cp = NuevoPaciente("PEREZ GARCIA ANA")
        Consulta("UPDATE paciente SET nif='12345678Z' WHERE cp=" & cp)
        pPaciente.CP = cp
        Return cp
    End Function

    <Fact>
    Sub FichaSeAbreSeCambiaYSeGuardaAlCerrar()
        Dim cp = PacienteConDni()
        Dialogos.Contestar()
        Using f As New FrmPaciente
            f.Show()
            Esperar()
            Assert.Equal("PEREZ GARCIA ANA", Ctl(Of TextBox)(f, "TexNombre").Text)
            Assert.Equal("20/05/1980", Ctl(Of TextBox)(f, "TexFechaN").Text)
            Ctl(Of TextBox)(f, "TexLocalidad").Text = "La Laguna"
            Ctl(Of TextBox)(f, "TexNotas").Focus()                 ' F2 (BtnHoy) pone la fecha de hoy en la caja con el foco
            Controles(f).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).Single(Function(i) i.Name = "BtnHoy").PerformClick()
            f.Close()
        End Using
        Assert.Equal("", String.Join(";", Dialogos.Vistos))
        Assert.Equal("La Laguna", CStr(Consulta("SELECT localidad FROM paciente WHERE cp=" & cp)))
        Assert.Equal(Today.ToShortDateString & ": ", CStr(Consulta("SELECT notas FROM paciente WHERE cp=" & cp)))
    End Sub

    ' La ficha abierta por su botón de la ventana principal: Intro en Apellidos y Nombre pasa a la caja siguiente
    ' (F. Nacimiento), con teclas de verdad; Salvar guarda lo tecleado en las dos.
    <Fact>
    Sub IntroEnElNombrePasaALaCajaSiguiente()
        Dim cp = PacienteConDni()
        Dialogos.Contestar()
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            TratamientosYMedicamentosTests.Clic(Ctl(Of TextBox)(f, "TexNombre"))
            Process.Start("xdotool", "key End type --delay 30 "" LUISA""").WaitForExit()
            Process.Start("xdotool", "key Return").WaitForExit()
            Esperar()
            Process.Start("xdotool", "type --delay 30 ""03-04-1975""").WaitForExit()
            Esperar()
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnSalvarDatos"))
        End Using
        Assert.Empty(Dialogos.Vistos)
        Assert.Equal("PEREZ GARCIA ANA LUISA", CStr(Consulta("SELECT nombre FROM paciente WHERE cp=" & cp)))
        Assert.Equal(New Date(1975, 4, 3), CDate(Consulta("SELECT fechaN FROM paciente WHERE cp=" & cp)))
    End Sub

    ' En la ficha de un paciente guardado, con Localidad cambiada y sin salvar, un clic en Alertas abre las
    ' suyas sin guardar otra copia del paciente (con el cambio, Nuevo quedaba oculto y se tomaba por un paciente nuevo).
    <Fact>
    Sub AlertasDeUnPacienteCambiadoNoLoGuardanOtraVez()
        Dim cp = PacienteConDni()
        Dialogos.Contestar(Resultado(DialogResult.Cancel))
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            TratamientosYMedicamentosTests.Clic(Ctl(Of TextBox)(f, "TexLocalidad"))
            Process.Start("xdotool", "type --delay 30 ""Madrid""").WaitForExit()
            TratamientosYMedicamentosTests.Clic(Ctl(Of Label)(f, "LabAlertas"))
            Assert.Equal(cp, pPaciente.CP)
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnSalvarDatos"))
        End Using
        Assert.StartsWith("Alertas", Dialogos.Vistos(0))
        Assert.Equal(1, CInt(Consulta("SELECT count(*) FROM paciente WHERE nif='12345678Z'")))
        Assert.Equal("Madrid", CStr(Consulta("SELECT localidad FROM paciente WHERE cp=" & cp)))
    End Sub

    ' Un Ctrl+S guarda las alertas de la ficha y cierra su ventana; la S se suelta con el foco de X fuera del
    ' programa (None, como el gestor de ventanas lo tiene entre ese cierre y la activación de la ficha), y Mono no lee ese
    ' soltar; el Ctrl, ya de vuelta. La S tecleada luego en Buscar otro Paciente llega: el filtro la tomaba por la del atajo.
    <Fact>
    Sub LaSTrasUnCtrlSQueCierraLasAlertasLlega()
        Dim cp = PacienteConDni()
        Dim foco = Sub(ventana As Integer) Process.Start("python3", "-c ""import ctypes; x = ctypes.CDLL('libX11.so.6'); x.XOpenDisplay.restype = ctypes.c_void_p; d = ctypes.c_void_p(x.XOpenDisplay(None)); x.XSetInputFocus(d, " & ventana & ", 1, 0); x.XCloseDisplay(d)""").WaitForExit()
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            AsmaEnLasAlertas(f, Sub(alertas)
                                    Process.Start("xdotool", "keydown ctrl keydown s").WaitForExit()
                                    Do While EnUI(f, Function() alertas.Visible) : Threading.Thread.Sleep(50) : Loop
                                    foco(0)
                                    Process.Start("xdotool", "keyup s").WaitForExit()
                                    foco(EnUI(f, Function() contenedor.Handle.ToInt32))
                                    Process.Start("xdotool", "keyup ctrl").WaitForExit()
                                End Sub)
            TratamientosYMedicamentosTests.Clic(Ctl(Of TextBox)(f, "TexBuscarPaciente"))
            Process.Start("xdotool", "type --delay 30 s1").WaitForExit()
            Esperar()
            Assert.Equal("s1", Ctl(Of TextBox)(f, "TexBuscarPaciente").Text)
        End Using
        Assert.Equal("ASMA", CStr(Consulta("SELECT alerta3 FROM paciente WHERE cp=" & cp)))
    End Sub

    ' Con gestor de ventanas (openbox), el Ctrl+S que guarda las alertas, tenido más que el retardo de la
    ' repetición y soltado antes el Ctrl: las repeticiones de la S no llegan a Buscar otro Paciente, que tenía el foco.
    <Fact>
    Sub UnCtrlSTenidoSoltandoAntesElCtrlNoTecleaLaS()
        Dim cp = PacienteConDni()
        Dim gestor = Process.Start("bash", "-c 'exec openbox 2>/dev/null'")
        Try
            Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
                TratamientosYMedicamentosTests.Clic(Ctl(Of TextBox)(f, "TexBuscarPaciente"))
                AsmaEnLasAlertas(f, Sub(alertas) Process.Start("xdotool", "keydown ctrl keydown s sleep 1 keyup ctrl sleep 0.3 keyup s").WaitForExit())
                Esperar()
                Assert.Equal("", Ctl(Of TextBox)(f, "TexBuscarPaciente").Text)
            End Using
        Finally
            gestor.Kill()
        End Try
        Assert.Equal("ASMA", CStr(Consulta("SELECT alerta3 FROM paciente WHERE cp=" & cp)))
    End Sub

    ''' <summary>
    ''' Un clic en Alertas de la ficha F: el hilo que hace de usuario teclea ASMA en alerta3 y da Teclas, que la guardan y la
    ''' cierran (con la ventana de las alertas); vuelve cuando el hilo acaba.
    ''' </summary>
    Private Shared Sub AsmaEnLasAlertas(ByVal f As FrmPaciente, ByVal teclas As Action(Of FrmVistaV))
        Dialogos.Contestar(Sub(alertas)
                           End Sub)                                   ' la ventana de las alertas queda para el hilo
        Dim hilo = Threading.Tasks.Task.Run(
            Sub()
                Dim alertas = AbiertaDesdeHilo(Of FrmVistaV)(f)
                EnUI(f, Function() Ctl(Of TextBox)(alertas, "_Texalerta3").Focus())
                Process.Start("xdotool", "type --delay 30 ASMA").WaitForExit()
                teclas(alertas)
            End Sub)
        TratamientosYMedicamentosTests.Clic(Ctl(Of Label)(f, "LabAlertas"))
        Do Until hilo.IsCompleted : Esperar(100) : Loop
    End Sub

    ''' <summary>
    ''' F1 en las Notas de la ficha: mientras la ficha espera en su bucle, un hilo aparte hace de usuario en la ventana de
    ''' opciones que se abre, y la cierra si sigue abierta.
    ''' </summary>
    Private Shared Sub F1EnNotas(ByVal f As FrmPaciente, ByVal usuario As Action(Of FrmOpciones))
        Dim hilo = Threading.Tasks.Task.Run(
            Sub()
                Dim opciones = AbiertaDesdeHilo(Of FrmOpciones)(f)
                Try
                    usuario(opciones)
                Finally
                    If opciones IsNot Nothing Then f.Invoke(New MethodInvoker(Sub() If Not opciones.IsDisposed Then opciones.Close()))
                End Try
            End Sub)
        TratamientosYMedicamentosTests.Clic(Ctl(Of TextBox)(f, "TexNotas"))
        Process.Start("xdotool", "key F1").WaitForExit()
        Dim fin = Now.AddSeconds(90)
        Do Until hilo.IsCompleted OrElse Now > fin : Esperar(100) : Loop
        Assert.True(hilo.IsCompleted)
    End Sub

    ''' <summary>Desde el hilo que hace de usuario: un clic en la línea vacía de la rejilla y cada texto tecleado, acabado con Intro.</summary>
    Private Shared Sub TeclearEnLineaVacia(ByVal f As Form, ByVal dgv As DataGridView, ByVal columna As String, ParamArray textos() As String)
        Dim vacia = EnUI(f, Function() dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, dgv.Rows.Count - 1, False))
        ClicDesdeHilo(dgv, vacia.X + 5, vacia.Y + vacia.Height \ 2)
        For Each texto In textos
            Process.Start("xdotool", "type --delay 30 """ & texto & """").WaitForExit()
            Process.Start("xdotool", "key Return").WaitForExit()
            Threading.Thread.Sleep(500)
        Next
    End Sub

    ' F1 en las Notas de la ficha abre las opciones con Show y las espera con DoEvents (BtnLista). Con Editar,
    ' dos opciones escritas con xdotool, cada una acabada con Intro, quedan como dos (se juntaban en una).
    <Fact>
    Sub F1EnNotasDosOpcionesAcabadasConIntroQuedanSeparadas()
        PacienteConDni()
        Dialogos.Contestar()
        Dim leer = "SELECT group_concat(descripcion, '|') FROM (SELECT descripcion FROM Opciones_Predefinidas WHERE campo='Notas' ORDER BY descripcion)"
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            F1EnNotas(f, Sub(opciones)
                             ClicDesdeHilo(EnUI(f, Function() Ctl(Of CheckBox)(opciones, "CheEditar")), 5, 5)
                             TeclearEnLineaVacia(f, EnUI(f, Function() Ctl(Of DataGridView)(opciones, "DGV")), "descripcion", "ALERGIA PENICILINA", "HIPERTENSO")
                             Dim limite = Now.AddSeconds(10)
                             Do Until Now > limite OrElse "" & EnUI(f, Function() Consulta(leer)) = "ALERGIA PENICILINA|HIPERTENSO" : Threading.Thread.Sleep(200) : Loop
                         End Sub)
        End Using
        Assert.Equal("ALERGIA PENICILINA|HIPERTENSO", "" & Consulta(leer))
    End Sub

    ' Mientras la ficha espera con DoEvents a sus opciones (F1 en Notas), en Medicamentos, abierto por su botón
    ' de la ventana principal, dos medicamentos acabados con Intro quedan como dos al salvar (el DoEvents de Mono no pasaba
    ' Intro por PreProcessMessage en ninguna ventana: se juntaban en una celda).
    <Fact>
    Sub DosMedicamentosConIntroMientrasLaFichaEspera()
        PacienteConDni()
        Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK))   ' el aviso con el nombre de cada medicamento nuevo
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            F1EnNotas(f, Sub(opciones)
                             Dim otro = EnUI(f, Function() ContenedorDe(Of FrmMedicamentos)("BtnMedicamentos", 900))
                             Dim m = EnUI(f, Function() otro.MdiChildren.OfType(Of FrmMedicamentos).Single)
                             TeclearEnLineaVacia(f, EnUI(f, Function() Ctl(Of DataGridView)(m, "DGV")), "medicamento", "IBUPROFENO 600", "AMOXICILINA 500")
                             ClicDesdeHilo(EnUI(f, Function() Ctl(Of Button)(m, "BtnSalvar")), 5, 5)
                             f.Invoke(New MethodInvoker(Sub() otro.Dispose()))
                         End Sub)
        End Using
        Assert.Equal("AMOXICILINA 500|IBUPROFENO 600", "" & Consulta("SELECT group_concat(medicamento, '|') FROM (SELECT medicamento FROM recetas ORDER BY medicamento)"))
    End Sub

    ' F1 en Notas y, con Editar sin marcar, un clic en una opción: va a Notas, y la ficha y la ventana principal
    ' siguen donde estaban (la ventana se cerraba con el botón aún pulsado, y el resto del clic arrastraba la de debajo).
    <Fact>
    Sub OpcionElegidaConUnClicNoMueveLaFicha()
        Dim cp = PacienteConDni()
        Consulta("INSERT INTO Opciones_Predefinidas (ventana, campo, descripcion, grupo) VALUES ('FrmPaciente" & cp & "', 'Notas', 'HIPERTENSO', '')")
        Dialogos.Contestar()
        Using contenedor = ContenedorDe(Of FrmPaciente)("BtnPacientes"), f = contenedor.MdiChildren.OfType(Of FrmPaciente).Single
            Dim antes = {contenedor.Location, f.Location}
            F1EnNotas(f, Sub(opciones)
                             Dim dgv = EnUI(f, Function() Ctl(Of DataGridView)(opciones, "DGV"))
                             Dim celda = EnUI(f, Function() dgv.GetCellDisplayRectangle(dgv.Columns("descripcion").Index, 0, False))
                             ClicDesdeHilo(dgv, celda.X + 20, celda.Y + celda.Height \ 2)
                         End Sub)
            Esperar()
            Assert.EndsWith("HIPERTENSO", Ctl(Of TextBox)(f, "TexNotas").Text)
            Assert.Equal(antes, {contenedor.Location, f.Location})
        End Using
    End Sub

    ' Una cita sin paciente: el botón Paciente abre la ficha con sus datos y, guardada, la cita queda con su código.
    <Fact>
    Sub PacienteNuevoDesdeUnaCita()
        Preparar()
        NuevaCita(New Date(2030, 1, 16), "10:00", "10:30", "NUEVO RUIZ LUIS", "600999888")
        Using cal = Calendario(New Date(2030, 1, 16))
            Dim tarjeta = Ctl(Of Control)(cal, "pic_citaid_1")
            Raton(tarjeta, "MouseDown", 10, 10)
            Raton(tarjeta, "MouseUp", 10, 10)
            Dialogos.Contestar(Recordar(Sub(f)
                                   Ctl(Of TextBox)(f, "TexNIF").Text = "87654321X"
                                   Ctl(Of TextBox)(f, "TexFechaN").Text = "03-04-1975"
                                   f.BeginInvoke(Sub() f.Close())    ' fuera del temporizador: el cierre pregunta
                               End Sub), Resultado(DialogResult.Yes))
            Ctl(Of Button)(cal, "BtnPaciente").PerformClick()
            LiberarModales()
        End Using
        Dim cp = CLng(Consulta("SELECT cp FROM paciente WHERE nombre='NUEVO RUIZ LUIS' AND movil='600999888' AND nif='87654321X'"))
        Assert.Equal(New Date(1975, 4, 3), CDate(Consulta("SELECT fechaN FROM paciente WHERE cp=" & cp)))
        Assert.Equal(cp, CLng(Consulta("SELECT cp FROM Agenda_citacion WHERE IdCita=1")))
        ' y su cuenta de cliente en BrinoLix
        Dim cuenta = CLng(Consulta("SELECT id_cuenta FROM cuentas WHERE cp=" & cp & " AND nif='87654321X'", pCadenaConexionBrinoLix))
        Assert.Equal(cuenta, CLng(Consulta("SELECT ID_cuenta FROM paciente WHERE cp=" & cp)))
    End Sub

    ' El botón del dinero muestra las facturas y los cobros de la cuenta del paciente en BrinoLix.
    <Fact>
    Sub FacturasYCobrosDelPaciente()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO cuentas (tipo, nombre1, cp) VALUES ('C', 'PEREZ ANA', " & cp & ")", pCadenaConexionBrinoLix)
        Dim cuenta = CLng(Consulta("SELECT MAX(id_cuenta) FROM cuentas", pCadenaConexionBrinoLix))
        Consulta("UPDATE paciente SET nif='12345678Z', ID_cuenta=" & cuenta & " WHERE cp=" & cp)
        Consulta("INSERT INTO documentos (NumDoc, id_cuenta, TipoD, Anulado, fecha, Importe) VALUES ('F30000001', " & cuenta & ", 'F', 0, #1/10/2030#, 120)", pCadenaConexionBrinoLix)
        Consulta("INSERT INTO documentos (NumDoc, id_cuenta, TipoD, Anulado, fecha, Importe) VALUES ('P30000001', " & cuenta & ", 'P', 0, #1/10/2030#, 999)", pCadenaConexionBrinoLix)
        Dim factura = CLng(Consulta("SELECT Id_documento FROM documentos WHERE NumDoc='F30000001'", pCadenaConexionBrinoLix))
        Consulta("INSERT INTO MOVIMIENTOS (id_documento, importe, fecha) VALUES (" & factura & ", 50, #1/12/2030#)", pCadenaConexionBrinoLix)
        pPaciente.CP = cp
        Using f As New FrmPaciente
            f.Show()
            Esperar()
            Controles(f).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).Single(Function(i) i.Name = "BtnDinero").PerformClick()
            Assert.True(Ctl(Of Panel)(f, "PanCobrado").Visible)
            Assert.Equal("F30000001", CStr(Ctl(Of DataGridView)(f, "DGV").Rows(0).Cells(1).Value))   ' fecha, NumDoc, Importe
            Assert.Equal("120,00", Ctl(Of Label)(f, "LabTotal").Text)
            Assert.Equal("50,00", Ctl(Of Label)(f, "LabTotal2").Text)
            f.Close()
        End Using
    End Sub

    ' La búsqueda de pacientes por el principio del nombre y por móvil; el único encontrado se devuelve a la ventana principal.
    <Fact>
    Sub PacienteBuscadoYElegido()
        Preparar()
        NuevoPaciente("GARCIA LOPEZ ANA")
        Dim cp = NuevoPaciente("GARCIA RUIZ LUIS")
        Consulta("UPDATE paciente SET movil='655443322' WHERE cp=" & cp)
        Using f As New FrmBuscarPacientes
            f.Show()
            Esperar()
            Dim rejilla = Ctl(Of DataGridView)(f, "DGV")
            Ctl(Of TextBox)(f, "TexBuscar").Text = "garcia"
            Ctl(Of Button)(f, "BtnBuscar").PerformClick()
            Assert.Equal(2, rejilla.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Ctl(Of TextBox)(f, "TexBuscar").Text = "6554433"
            Ctl(Of Button)(f, "BtnBuscar").PerformClick()        ' un solo paciente: se elige sin más
            Assert.False(f.Visible)
            Assert.Equal(cp, CLng(f.filaRetornada("cp")))
        End Using
    End Sub

    ' Un número con coma no es un código de paciente: se busca como teléfono. "%" delante busca el móvil por su interior.
    <Fact>
    Sub PacienteBuscadoPorNumeroConComaYPorParteDelMovil()
        Preparar()
        Dim cp = NuevoPaciente("GARCIA RUIZ LUIS")
        Consulta("UPDATE paciente SET movil='655443322' WHERE cp=" & cp)
        Using f As New FrmBuscarPacientes
            f.Show()
            Esperar()
            Ctl(Of TextBox)(f, "TexBuscar").Text = "12,5"
            Ctl(Of Button)(f, "BtnBuscar").PerformClick()
            Assert.Equal(0, Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Ctl(Of TextBox)(f, "TexBuscar").Text = "%443322"
            Ctl(Of Button)(f, "BtnBuscar").PerformClick()
            Assert.Equal(cp, CLng(f.filaRetornada("cp")))
        End Using
    End Sub

    ' La cuenta contable del paciente (FrmCuentaContable, desde su ficha): una cuenta de BrinoLix buscada y asociada.
    <Fact>
    Sub CuentaContableBuscadaYAsociada()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO cuentas (tipo, nombre1, movil) VALUES ('C', 'PEREZ ANA MARIA', '600111222')", pCadenaConexionBrinoLix)
        Dim cuenta = CLng(Consulta("SELECT MAX(id_cuenta) FROM cuentas", pCadenaConexionBrinoLix))
        pPaciente.CP = cp
        Using f As New FrmCuentaContable
            f.Show()
            Esperar()
            Ctl(Of TextBox)(f, "TexBuscar").Text = "PEREZ"
            Ctl(Of Button)(f, "BtnBuscar").PerformClick()
            Dim cuentas = Ctl(Of DataGridView)(f, "DGV")
            Assert.Equal(1, cuentas.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            cuentas.CurrentCell = cuentas.Rows(0).Cells("nombre")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Ctl(Of Button)(f, "BtnAsociar").PerformClick()
            Assert.True(f.SeleccionOK)
        End Using
        Assert.Equal(cuenta, CLng(Consulta("SELECT ID_cuenta FROM paciente WHERE cp=" & cp)))
    End Sub

    Private Shared Function Boton(ByVal f As Form, ByVal nombre As String) As ToolStripItem
        Return Controles(f).OfType(Of ToolStrip).SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).Single(Function(i) i.Name = nombre)
    End Function

    ' Un paciente sin cuenta contable (ID_cuenta nulo): tras Deshacer (que lo vuelve a leer), su cambio se guarda al cerrar.
    <Fact>
    Sub PacienteSinCuentaSeGuardaTrasDeshacer()
        Dim cp = PacienteConDni()
        Consulta("UPDATE paciente SET ID_cuenta=NULL WHERE cp=" & cp)
        Dialogos.Contestar()
        Using f As New FrmPaciente
            f.Show()
            Esperar()
            Boton(f, "BtnDeshacer").PerformClick()
            Ctl(Of TextBox)(f, "TexLocalidad").Text = "La Laguna"
            f.Close()
        End Using
        Assert.Equal("La Laguna", CStr(Consulta("SELECT localidad FROM paciente WHERE cp=" & cp)))
    End Sub

    ' Un Dto de once cifras queda en 100 (no desborda).
    <Fact>
    Sub DtoDeOnceCifrasQuedaEn100()
        PacienteConDni()
        Using f As New FrmPaciente
            f.Show()
            Esperar()
            Dim dto = Ctl(Of TextBox)(f, "TexDto")
            dto.Text = "99999999999"
            GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dto, {New KeyEventArgs(Keys.D9)})
            Assert.Equal("100", dto.Text)
        End Using
    End Sub

    ' Borrar el paciente con el botón de la ficha y con el de su barra: con él se van sus filas de imagenes.
    <Fact>
    Sub PacienteBorradoConSusImagenes()
        Preparar()
        For Each borrar In {"BtnBorrarPaciente", "ToolStripButtonBorrarPaciente"}
            Dim cp = NuevoPaciente("PEREZ ANA")
            pPaciente.CP = cp
            Consulta("INSERT INTO imagenes (cp, c_vg, nombre, tabla, observaciones) VALUES (" & cp & ", 0, 'foto.jpg', 'VISITASG', '')")
            Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
            Using f As New FrmPaciente
                f.Show()
                Esperar()
                If borrar = "BtnBorrarPaciente" Then Pulsar(Ctl(Of Button)(f, borrar)) Else Boton(f, borrar).PerformClick()
            End Using
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM paciente WHERE cp=" & cp)))
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM imagenes WHERE cp=" & cp)))
        Next
    End Sub

    ' Cargar un paciente por su número (al elegirlo) cierra la conexión que abre: las abiertas sobre la base no crecen.
    <Fact>
    Sub PacienteCargadoNoDejaSuConexionAbierta()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Dim abiertas = GetType(BasOdonGes).Assembly.GetType("System.Data.OleDb.OleDbConnection").GetField("Abiertas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim usos = Function() CType(abiertas.GetValue(Nothing), IDictionary).Values.Cast(Of Object).Sum(Function(c) CInt(c.GetType.GetField("Usos").GetValue(c)))
        Dim antes = usos()
        pPaciente.CP = cp
        Assert.Equal("PEREZ ANA", pPaciente.Nombre)
        Assert.Equal(antes, usos())
    End Sub

    ' Un solo paciente con ese nombre, sin dirección: se encuentra y se carga con su móvil.
    <Fact>
    Sub PacienteSinDireccionBuscadoPorSuNombre()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Assert.Equal(1, pPaciente.BuscarPacientePorNombre("PEREZ ANA"))
        Assert.Equal(cp, pPaciente.CP)
        Assert.Equal("600111222", pPaciente.Movil)
    End Sub

    ' Cargado un paciente, otro buscado por su nombre (uno solo) trae su DNI y su cuenta, no los del primero.
    <Fact>
    Sub PacienteBuscadoPorSuNombreTraeSuDNIYSuCuenta()
        Preparar()
        Dim uno = NuevoPaciente("GOMEZ LUIS")
        Consulta("UPDATE paciente SET nif='11111111H', ID_cuenta=7 WHERE cp=" & uno)
        pPaciente.CP = uno
        Consulta("UPDATE paciente SET nif='12345678Z', ID_cuenta=8 WHERE cp=" & NuevoPaciente("PEREZ ANA"))
        Assert.Equal(1, pPaciente.BuscarPacientePorNombre("PEREZ ANA"))
        Assert.Equal("12345678Z", pPaciente.DNI)
        Assert.Equal(8L, pPaciente.ID_cuenta)
    End Sub
End Class
