Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Las piezas de fuera: los datos de OdonGes (SQL Server), el correo y el compactador.</summary>
Public Class ExternosTests
    ''' <summary>La base de OdonGes que su Setup_Odonges.xml señala, con el paciente 321 de la cuenta ANA GARCIA de NorbeBex.</summary>
    Private Function PacienteDeOdonGes(ByVal carpeta As String) As Long
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "321")
        Dim odonges = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & carpeta & "OdonGes.accdb;"
        File.WriteAllText(carpeta & "Setup_Odonges.xml", "<configuracion><cadenaConexion>" & odonges & "</cadenaConexion><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        File.WriteAllBytes(carpeta & "OdonGes.accdb", {})
        Consulta("CREATE TABLE paciente (cp COUNTER PRIMARY KEY, nif TEXT, nombre TEXT, fechaN DATETIME, ID_cuenta LONG DEFAULT 0)", odonges)   ' como OdonGes.sql
        Consulta("INSERT INTO paciente (cp, ID_cuenta, nombre, nif) VALUES (321, " & ana & ", 'ANA GARCIA', '123')", odonges)
        Return ana
    End Function

    <Fact>
    Sub ExtractoPorCodigoDePacienteDeOdonGes()
        Dim ana = PacienteDeOdonGes(Puesto())
        Factura("100", "40", , ana)
        ' Explotación › Pacientes: el código de paciente y Aceptar.
        Dim mdi As New MDI
        Ctl(Of TextBox)(mdi, "TexCP").Text = "321"
        Dialogos.Contestar()
        GetType(MDI).GetMethod("BtnAceptarPaciente_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mdi, {Nothing, EventArgs.Empty})
        Application.DoEvents()
        ' El extracto abierto (hijo de la ventana principal, que aquí no se muestra) es el de su cuenta.
        Assert.Equal(ana, mdi.MdiChildren.OfType(Of FrmSaldoCuenta).Single.Id_cuenta)
        ' Ese extracto entre fechas (como las pasa MDIevent), abierto aparte: saldo anterior = una factura de hace diez días sin cobrar;
        ' debe = líneas de sus facturas entre las fechas, haber = sus cobros, pendiente = el saldo final.
        Consulta("UPDATE documentos SET fecha=#" & Today.AddDays(-10).ToString("MM/dd/yyyy") & "# WHERE id_documento=" & Factura("30", , , ana).Id_Documento)
        Dim extracto As New FrmSaldoCuenta With {.Id_cuenta = ana, .FechaI = Today.AddDays(-5).ToShortDateString & " 00:00:00", .FechaF = Today.ToShortDateString & " 23:59:59"}
        extracto.Show() : Application.DoEvents()
        Assert.Equal("Saldo anterior: 30", Ctl(Of Label)(extracto, "LabSaldoAnterior").Text)
        Assert.Equal({"100,00", "40,00", "90,00"}, {"LabImporte", "LabAbonado", "LabPendiente"}.Select(Function(n) Ctl(Of Label)(extracto, n).Text))
        extracto.Close()
        ' Sólo con la primera fecha: los movimientos de ese día.
        extracto = New FrmSaldoCuenta With {.Id_cuenta = ana, .FechaI = Today.ToShortDateString & " 00:00:00"}
        extracto.Show() : Application.DoEvents()
        Assert.Equal({"100,00", "40,00", "90,00"}, {"LabImporte", "LabAbonado", "LabPendiente"}.Select(Function(n) Ctl(Of Label)(extracto, n).Text))
        extracto.Close()
    End Sub

    ' La cuenta nueva de un paciente (por su código) es la que se crea, aunque ya haya otra con su nombre y su NIF.
    <Fact>
    Sub CuentaNuevaDeUnPacienteConHomonimo()
        Puesto()
        Dim antigua = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Dim nueva = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "321")
        Assert.NotEqual(antigua, nueva)
        Assert.Equal(321, CInt(Consulta("SELECT cp FROM cuentas WHERE id_cuenta=" & nueva)))
    End Sub

    <Fact>
    Sub CuentaListaSusPacientesDeOdonGes()
        Dim ana = PacienteDeOdonGes(Puesto())
        pConfiguracion.VerticalSet("OCULTAR MENU EXPLOTACION PACIENTES") = "0"
        Dim cuenta As New FrmCuentas With {.Tag = ana}
        cuenta.Show() : Application.DoEvents()
        Dim pacientes As New List(Of String)
        Dialogos.Contestar(Sub(f)
                               Dim dgv = Ctl(Of DataGridView)(f, "DGV")
                               ' Shown llena la rejilla tras un DoEvents, en el que puede llegar esta respuesta: se lee ya llena.
                               Dim leer As Action = Sub()
                                                        pacientes.AddRange(dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("cp").Value & " " & r.Cells("nombre").Value)))
                                                        f.DialogResult = DialogResult.Cancel
                                                    End Sub
                               If dgv.DataSource IsNot Nothing Then leer() Else AddHandler dgv.DataSourceChanged, Sub() f.BeginInvoke(leer)
                           End Sub)
        Ctl(Of Button)(cuenta, "BtnPacientesAsociados").PerformClick()
        Assert.Equal({"321 ANA GARCIA"}, pacientes)
        cuenta.Close()
    End Sub

    <Fact>
    Sub CorreoDePruebaLlegaAlServidorLocal()
        Dim carpeta = Puesto()
        ' El servidor de correo de stubs/correo-smtp.sh (python3-aiosmtpd), en un puerto propio.
        Dim servidor = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:18325 -c aiosmtpd.handlers.Mailbox """ & carpeta & "Correo""") With {.UseShellExecute = False})
        Try
            Threading.Thread.Sleep(2000)
            For Each c In {"CORREO HOST SALIENTE=127.0.0.1", "CORREO PUERTO SALIENTE=18325", "CORREO SSL=0", "CORREO DE=clinica@ejemplo.es", "CORREO PARA=ana@ejemplo.es", "CORREO ASUNTO=Prueba NorbeBex"}
                pConfiguracion.VerticalSet(c.Split("="c)(0), "CUENTA CORREO") = c.Split("="c)(1)
            Next
            Dim correo As New FrmConfigurarCorreo
            correo.Show() : Application.DoEvents()
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Ctl(Of Button)(correo, "BtnProbarCorreo").PerformClick()
            Dim recibido = File.ReadAllText(Directory.GetFiles(carpeta & "Correo/new").Single)
            Assert.Contains("Subject: Prueba NorbeBex", recibido)
            Assert.Contains("ana@ejemplo.es", recibido)
            correo.Close()
        Finally
            servidor.Kill()
        End Try
    End Sub

    ''' <summary>Tras la copia de seguridad (botón Defragmentar; la copia: ArticulosCopiaYValesTests), con Sí NorbeBex arranca Compactador2010.exe y se cierra: la base queda compactada con sus datos.</summary>
    <Fact>
    Sub NorbeBexCompactaLaBaseTrasLaCopiaDeSeguridad()
        Dim carpeta = NuevaInstalacion()
        For i = 1 To 300
            Consulta("INSERT INTO cuentas (nombre1, observaciones) VALUES ('BORRAR', '" & New String("x"c, 2000) & "')")
        Next
        Consulta("DELETE FROM cuentas WHERE nombre1='BORRAR'")
        Consulta("UPDATE confi_vertical SET valor1='0' WHERE clave='OCULTAR BOTON COPIA SEGURIDAD'")
        Dim antes = New FileInfo(carpeta & pNombreBD).Length
        Using web As New Net.HttpListener, p = DocumentosTests.PrimeraSesion(carpeta, web)
            DocumentosTests.Clic("^Defragmentar$")
            Assert.True(p.EsperarVentana("^OK$"), "aviso de la copia hecha")
            p.Teclas("Return")
            Assert.True(p.EsperarVentana("^Yes$"), "pregunta de compactar")
            p.Teclas("Return")                  ' Sí: arranca Compactador2010.exe y NorbeBex se cierra
            Assert.True(p.Terminado())
        End Using
        Dim limite = Now.AddSeconds(60)
        Do While New FileInfo(carpeta & pNombreBD).Length > antes / 2 And Now < limite : Threading.Thread.Sleep(500) : Loop
        Assert.True(New FileInfo(carpeta & pNombreBD).Length < antes / 2)
        Assert.Equal(20, CInt(Consulta("SELECT COUNT(*) FROM operarios")))
    End Sub
End Class
