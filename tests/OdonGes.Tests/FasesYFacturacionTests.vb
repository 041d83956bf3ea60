Imports Xunit

''' <summary>La fase de un tratamiento cambiada en la lista del odontograma; BrinoLix abierto tras facturar y desde Crea Gestión mientras otros procesos nacen y acaban.</summary>
Public Class FasesYFacturacionTests
    ''' <summary>Un paciente con su cuenta en BrinoLix y un tratamiento (CO04) por cada "fase,pieza,día de enero de 2030".</summary>
    Private Shared Function PacienteConTratamientos(ParamArray tratamientos() As String) As Long
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO cuentas (tipo, nombre1, nif, cp) VALUES ('C', 'PEREZ ANA', '12345678Z', " & cp & ")", pCadenaConexionBrinoLix)
        Consulta("UPDATE paciente SET nif='12345678Z', ID_cuenta=" & CLng(Consulta("SELECT MAX(id_cuenta) FROM cuentas", pCadenaConexionBrinoLix)) & " WHERE cp=" & cp)
        For Each t In tratamientos
            Dim d = t.Split(","c)
            Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, " & d(0) & ", " & d(1) & ", #1/" & d(2) & "/2030#, '', 'CO04')")
        Next
        Return cp
    End Function

    Private Shared Pregunta As String

    ''' <summary>
    ''' F (BtnFacturar) pulsado con el ratón en el odontograma del paciente, abierto de nuevo como lo abre su botón; en la
    ''' factura, su botón Facturar con el ratón, Sí a facturar (su texto queda en Pregunta) y esa respuesta a "¿Quiere ver el documento en BrinoLix?".
    ''' </summary>
    Private Shared Sub Facturar(ByVal cp As Long, ByVal verDocumento As DialogResult)
        Dim facturar = Recordar(Sub(f)
                                    Dim b = Ctl(Of Button)(f, "BtnFacturar")
                                    f.BeginInvoke(Sub() ClicQueLlegue(b, b.Width \ 2, b.Height \ 2))   ' fuera del temporizador: el clic pregunta
                                End Sub)
        Using f = OdontogramaTests.Odontograma(cp)
            Dialogos.Contestar(facturar, Sub(d)
                                             Pregunta = TextoDelMensaje(d)
                                             d.DialogResult = DialogResult.Yes
                                         End Sub, Resultado(verDocumento))
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnFacturar"))
            Dialogos.NingunoSinCerrar()
            Assert.Equal(3, Dialogos.Vistos.Count)          ' la factura, una vez, y sus dos preguntas
        End Using
        LiberarModales()
    End Sub

    ' Un clic en la celda F de la segunda y de la tercera fila muestra el panel de fases junto a esa fila; la fase
    ' elegida queda guardada y a la vista, y el tratamiento pasado de la fase 1 a la 4 se factura en BrinoLix.
    <Fact>
    Sub FaseCambiadaEnLaListaYFacturada()
        Dim cp = PacienteConTratamientos("1,11,12", "1,21,11", "1,22,10")   ' la lista va de la más reciente a la más antigua
        Using f = OdontogramaTests.Odontograma(cp)
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim panel = Ctl(Of Panel)(f, "PanCambioFaseDGV")
            For Each cambio In {"1 BtnCambioF4", "2 BtnCambioF3"}
                Dim fila = CInt(cambio.Split(" "c)(0))
                TratamientosYMedicamentosTests.ClicCelda(dgv, fila, "fase")
                Dim r = dgv.GetRowDisplayRectangle(fila, False)
                Assert.True(panel.Visible)
                Assert.InRange(dgv.Top + r.Y + r.Height \ 2, panel.Top, panel.Bottom)
                TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, cambio.Split(" "c)(1)))
            Next
            Assert.Equal({"1", "4", "3"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("fase").Value)).ToArray)
        End Using
        Assert.Equal("1 4 3", String.Join(" ", {11, 21, 22}.Select(Function(p) Consulta("SELECT fase FROM O_Tratamientos WHERE pieza=" & p))))
        Facturar(cp, DialogResult.No)
        Dim factura = CLng(Consulta("SELECT Id_documento FROM documentos WHERE TipoD='F'", pCadenaConexionBrinoLix))
        Assert.Equal(factura, CLng(Consulta("SELECT id_documento FROM O_Tratamientos WHERE pieza=21")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos WHERE id_documento>0")))
    End Sub

    ' Un paciente sin descuento en su ficha (dto nulo): la factura se abre, pregunta por su importe entero y se graba.
    <Fact>
    Sub PacienteSinDescuentoFacturado()
        Dim cp = PacienteConTratamientos("4,11,10")
        Consulta("UPDATE paciente SET dto=NULL WHERE cp=" & cp)
        Facturar(cp, DialogResult.No)
        Assert.EndsWith("por un importe de 60?", Pregunta)
        Assert.Equal(60.0, CDbl(Consulta("SELECT Importe FROM documentos WHERE TipoD='F'", pCadenaConexionBrinoLix)))
    End Sub

    ' Con procesos cortos naciendo y acabando sin parar, "ver documento" abre cada vez NorbeBex con la factura, cuya
    ' ventana se cierra tras su única factura, y Crea Gestión abre NorbeBex cada vez.
    <Fact>
    Sub BrinoLixAbiertoMientrasOtrosProcesosAcaban()
        Dim cp = PacienteConTratamientos()
        Dim norbebex = IO.Path.Combine(Application.StartupPath, "NorbeBex.exe")
        Dim bucles = Enumerable.Range(1, 3).Select(Function(i) Process.Start("bash", "-c ""while :; do /bin/true; done""")).ToList
        Try
            For i = 1 To 3
                Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 4, " & (10 + i) & ", #1/10/2030#, '', 'CO04')")
                Facturar(cp, DialogResult.Yes)
                Using p = Programa.Arrancado(norbebex & " /comando=4 /codoper=1 /documento=F" & Now.ToString("yy") & "00000" & i)
                    Assert.NotNull(p)
                End Using
                Assert.Equal(i, CInt(Consulta("SELECT COUNT(*) FROM documentos WHERE TipoD='F'", pCadenaConexionBrinoLix)))
                Assert.Equal(i, CInt(Consulta("SELECT COUNT(DISTINCT id_documento) FROM O_Tratamientos WHERE id_documento>0")))
            Next
            For i = 1 To 3
                Pulsar(Ctl(Of Button)(Predeterminado(Of MDI)(), "BtnBrinolix"))    ' la ventana principal no se muestra en las pruebas
                Using p = Programa.Arrancado(norbebex & " /comando=4 /codoper=1 /documento=0")
                    Assert.NotNull(p)
                End Using
            Next
        Finally
            bucles.ForEach(Sub(b) b.Kill())
        End Try
    End Sub
End Class
