' Tests the shared forms and the inter-station messaging against a fresh installation that each
' test builds with Preparar. Controls are found by name with Ctl and driven by PerformClick,
' Pulsar or direct property writes. Dialogos.Contestar queues answers to the dialogs that will
' open, in order, and Dialogos.Vistos records what was shown. Results are checked in the database
' through Consulta or in the form's own controls.
Imports Xunit

''' <summary>Las formas que OdonGes comparte con MyConsulta (FrmAgendaBorrar, FrmTratamiento) desde los sitios de OdonGes; y su mensajería entre puestos (FrmUDP), que habla con la de MyConsulta.</summary>
Public Class CompartidosTests
    <Fact>
    Sub BorrarAgendaQuitaLasCitasAnterioresALaFecha()
        Preparar()
        ' With a cutoff of 1 March 2025, the 2024 and 28 February dates are deleted and 1 March
        ' and 2026 remain, giving a count of 2 and a minimum of 1 March.
        For Each f In {"#1/10/2024#", "#2/28/2025#", "#3/1/2025#", "#6/1/2026#"}
            Consulta("INSERT INTO Agenda_citacion (fecha,horaI,HoraF,C_Medico,C_Agenda,Nombre) VALUES (" & f & ",'10:00','10:15',1,1,'X')")
        Next
        Using b As New FrmAgendaBorrar
            b.Show()
            Esperar()
            Ctl(Of DateTimePicker)(b, "DTPfecha").Value = New Date(2025, 3, 1)
            ' Yes answers the confirmation and OK answers the notice that follows it.
            Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
            Ctl(Of Button)(b, "BtnBorrar").PerformClick()
        End Using
        Assert.StartsWith("Confirmar", Dialogos.Vistos(0))
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM Agenda_citacion")))
        Assert.Equal(New Date(2025, 3, 1), CDate(Consulta("SELECT MIN(fecha) FROM Agenda_citacion")))
    End Sub

    ' El botón Visitas de la ventana principal abre la tabla de tratamientos del usuario (su PrimeraTabla).
    <Fact>
    Sub TablaDeTratamientosDelPacienteSeListaYSeCambia()
        Preparar()
        Consulta("CREATE TABLE T_PRUEBA (id COUNTER PRIMARY KEY, cp LONG, sesion TEXT)")
        ' Points user 1's PrimeraTabla at the test table, so BtnVisitas opens it; the
        ' Confi_vertical row supplies the window title.
        Consulta("UPDATE Agenda_Usuarios SET PrimeraTabla='T_PRUEBA' WHERE C_Medico=1")
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('TRATAMIENTOS', 't_prueba', 'Sesiones de prueba')")
        Dim cp = NuevoPaciente("PEREZ ANA")
        Dim otro = NuevoPaciente("GOMEZ LUIS")
        ' The third row belongs to another patient, so it must neither appear in the grid nor
        ' change.
        For Each r In {cp & ",'primera'", cp & ",'segunda'", otro & ",'ajena'"}
            Consulta("INSERT INTO T_PRUEBA (cp, sesion) VALUES (" & r & ")")
        Next
        pConfiguracion = New ClaseSetup
        pMedicos = New ClaseMedicos
        pMedicos.EstablecerMedicoSeleccionado = 1
        pPaciente.CP = cp
        Pulsar(Ctl(Of Button)(Predeterminado(Of MDI)(), "BtnVisitas"))
        ' Single fails unless the click opened exactly one FrmTratamiento.
        Dim f = Predeterminado(Of MDI)().MdiChildren.OfType(Of FrmTratamiento).Single
        Try
            Using contenedor As New Form With {.IsMdiContainer = True}
                contenedor.Show()                      ' la ventana principal no se muestra en las pruebas
                f.MdiParent = contenedor
                f.Show()
            Esperar()
            Assert.Equal("Sesiones de prueba - PEREZ ANA", f.Text)
            Dim rejilla = Ctl(Of DataGridView)(f, "DGV")
            Assert.Equal({"primera", "segunda"}, rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("sesion").Value)).ToArray)
            rejilla.Rows(1).Cells("sesion").Value = "segunda cambiada"
            Ctl(Of Button)(f, "BtnGuardar").PerformClick()
            ' COUNTER ids follow insertion order, so id 2 is 'segunda' and id 3 is the other
            ' patient's row.
            Assert.Equal("segunda cambiada", CStr(Consulta("SELECT sesion FROM T_PRUEBA WHERE id=2")))
            Assert.Equal("ajena", CStr(Consulta("SELECT sesion FROM T_PRUEBA WHERE id=3")))
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Dos mensajes de otro puesto a la mensajería (FrmUDP, puerto 59900) llegan enteros: uno de más de 256 bytes, otro con ";" y
    ' "|" en su texto.
    <Fact>
    Sub MensajesDeOtroPuestoLleganEnteros()
        Preparar()
        Dialogos.Contestar()
        Dim f As New FrmUDP
        Try
            f.Show() : Esperar()
            ' The first text is 330 characters (8 + 8×38 + 7×2 + 4), which is over 256 bytes; the
            ' second contains both field separators.
            Dim textos = {"Revisar " & String.Join(", ", Enumerable.Repeat("la corona provisional del primer molar", 8)) & " FIN", "Cita a las 10; traer la radiografia | urgente"}
            Using udp As New Net.Sockets.UdpClient
                For Each texto In textos
                    ' Datagram layout: group;sender;recipient;MENSAJERIAUDP|text|; the text sits
                    ' between the pipes.
                    Dim datos = Text.Encoding.Default.GetBytes(f.pGrupo & ";OTROPC;TODOS;MENSAJERIAUDP|" & texto & "|;")
                    udp.Send(datos, datos.Length, New Net.IPEndPoint(Net.IPAddress.Loopback, 59900))
                Next
            End Using
            Esperar(1500)
            ' CR is stripped before splitting on LF; the box starts with an empty line, then one
            ' "OTROPC> " line per message in sending order.
            Assert.Equal({"", "OTROPC> " & textos(0), "OTROPC> " & textos(1)}, Ctl(Of RichTextBox)(f, "RichTextBox1").Text.Replace(vbCr, "").Split(CChar(vbLf)))
        Finally
            f.OrdenCierreMDI = True : f.Close()
        End Try
        Assert.Empty(Dialogos.Vistos)
    End Sub

    ' Marcado un puesto y luego otro cuyo nombre está dentro del primero: los dos quedan de destinatarios.
    <Fact>
    Sub PuestoConNombreDentroDeOtroEsDestinatario()
        Preparar()
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('MENSAJERIA PUESTOS', 'NOMBRE PC 10', 'CONSULTA10')")
        ' CONSULTA1 is contained in CONSULTA10, and a new ClaseSetup reloads these rows so FrmUDP
        ' shows one checkbox per station.
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('MENSAJERIA PUESTOS', 'NOMBRE PC 1', 'CONSULTA1')")
        pConfiguracion = New ClaseSetup
        Dim f As New FrmUDP
        Try
            f.Show() : Esperar()
            For Each puesto In {"CONSULTA10", "CONSULTA1"}
                Dialogos.Controles(f).OfType(Of CheckBox).Single(Function(c) c.Text = puesto).Checked = True
            Next
            ' The recipients are joined with ";" in the order they were checked, and neither name
            ' is lost.
            Assert.Equal("CONSULTA10;CONSULTA1", Ctl(Of Label)(f, "LabCaption").Text)
        Finally
            f.OrdenCierreMDI = True : f.Close()
        End Try
    End Sub
End Class
