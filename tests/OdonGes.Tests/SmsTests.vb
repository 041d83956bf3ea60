' Tests SMS appointment reminders. Each test writes the SMS settings into Confi_vertical and
' rebuilds pConfiguracion so the app reads them. The test then either launches the Mensario
' program from stubs under mono on a per-process port, or leaves that port with no listener.
' EnviarRecordatorio drives the calendar's single-reminder path, and the first test also covers
' the bulk-send form. Results are checked through Agenda_citacion.sms, the BtnSMS counter, the
' reported balance and mensajes.txt, which the program writes into its working folder.
Imports System.IO
Imports Xunit

''' <summary>Recordatorios de cita por SMS a través del sustituto de la plataforma Mensario (stubs/Mensario).</summary>
Public Class SmsTests
    <Fact>
    Sub RecordatorioDeUnaCitaYLosDelDia()
        Dim carpeta = Preparar()
        ' Mod binds tighter than +, so the port is 18000 plus pid Mod 1000, between 18000 and
        ' 18999; pid 4321 gives 18321.
        Dim puerto = 18000 + Process.GetCurrentProcess.Id Mod 1000
        For Each ajuste In {"SERVIDOR|http://127.0.0.1:" & puerto & "/sem/api/api.do", "USUARIO|usu", "CLAVE|cla", "LICENCIA|LIC1"}
            ' Each entry is "name|value". For example, USUARIO|usu becomes clave 'SMS USUARIO
            ' PLATAFORMA MENSARIO' with valor1 'usu'.
            Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('SMS', 'SMS " & ajuste.Split("|"c)(0) & " PLATAFORMA MENSARIO', '" & ajuste.Split("|"c)(1) & "')")
        Next
        ' Rebuilt after the inserts so the new SMS settings are the ones loaded.
        pConfiguracion = New ClaseSetup
        NuevaCita(New Date(2030, 1, 16), "10:00", "10:30", "PEREZ ANA")
        NuevaCita(New Date(2030, 1, 16), "11:00", "11:15", "GOMEZ LUIS", "600333444")
        ' Started with the same licence, user and key as the settings and a balance of 100. Its
        ' working folder is carpeta, so mensajes.txt appears where it is read later; the path is
        ' joined without a separator, so carpeta must end with one.
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/Mensario/bin/Debug/Mensario.exe")) & """ puerto=" & puerto & " licencia=LIC1 usuario=usu clave=cla saldo=100") With {.WorkingDirectory = carpeta, .UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Blocks until the program prints its first line, so no request goes out before it
            ' listens.
            servidor.StandardOutput.ReadLine()                 ' escuchando
            Using cal = Calendario(New Date(2030, 1, 16))
                EnviarRecordatorio(cal, 1)
                Assert.Equal(1, CInt(Consulta("SELECT sms FROM Agenda_citacion WHERE IdCita=1")))
                Assert.Equal("(1)", Ctl(Of Button)(cal, "BtnSMS").Text)

                Ctl(Of Button)(cal, "BtnSMStodos").PerformClick()
                Using masivo = Application.OpenForms.OfType(Of FrmSMSmensarioEnvioMasivo).Single
                    Esperar()
                    Ctl(Of Button)(masivo, "BtnMarcarDesmarcar").PerformClick()
                    Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
                    Ctl(Of Button)(masivo, "BtnEnviar").PerformClick()
                    ' 100 minus three messages gives 97: the single reminder plus the two from the
                    ' bulk send.
                    Assert.EndsWith(" 97", Ctl(Of Label)(masivo, "LabSaldoSMS").Text)
                End Using
            End Using
            Dim enviados = File.ReadAllLines(carpeta & "mensajes.txt")
            ' Field 5 of each tab-separated line is the phone number. The first cita is created
            ' without a number and still expects 600111222, while the second passes its own.
            Assert.Equal({"600111222", "600111222", "600333444"}, enviados.Select(Function(l) l.Split(vbTab(0))(5)).ToArray)
            ' The third message belongs to the 11:00 cita of GOMEZ LUIS.
            Assert.Contains("16 de enero a las 11:00", enviados(2))
        Finally
            ' Runs even when an assertion fails, so the program never keeps holding the port.
            servidor.Kill()
        End Try
    End Sub

    ''' <summary>El recordatorio por SMS de la cita id del calendario: la cita elegida, BtnSMS, y Enviar en su diálogo.</summary>
    Private Sub EnviarRecordatorio(cal As Form, id As Integer)
        ' Pressing and releasing at (10,10) on the cita's picture selects it, and BtnSMS acts on
        ' that selection.
        Raton(Ctl(Of Control)(cal, "pic_citaid_" & id), "MouseDown", 10, 10)
        Raton(Ctl(Of Control)(cal, "pic_citaid_" & id), "MouseUp", 10, 10)
        ' Answers are used in order. The SMS dialog has Enviar clicked and is then closed through
        ' BeginInvoke, so this runs only after its modal loop has started. The next prompt gets
        ' Yes.
        Dialogos.Contestar(Recordar(Sub(f) f.BeginInvoke(Sub()
                                                             Ctl(Of Button)(f, "BtnEnviar").PerformClick()
                                                             f.Close()
                                                         End Sub)), Resultado(DialogResult.Yes))
        Ctl(Of Button)(cal, "BtnSMS").PerformClick()
        LiberarModales()
    End Sub

    ' Sin la plataforma (nada escucha en su dirección) el recordatorio no se cuenta como enviado.
    <Fact>
    Sub RecordatorioSinPlataformaNoSeCuenta()
        Preparar()
        For Each ajuste In {"SERVIDOR|http://127.0.0.1:" & (18000 + Process.GetCurrentProcess.Id Mod 1000) & "/sem/api/api.do", "USUARIO|usu", "CLAVE|cla", "LICENCIA|LIC1"}
            Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('SMS', 'SMS " & ajuste.Split("|"c)(0) & " PLATAFORMA MENSARIO', '" & ajuste.Split("|"c)(1) & "')")
        Next
        pConfiguracion = New ClaseSetup
        ' NuevaCita returns the id used for both the click target and the final query.
        Dim id = NuevaCita(New Date(2030, 1, 16), "10:00", "10:30", "PEREZ ANA")
        Using cal = Calendario(New Date(2030, 1, 16))
            EnviarRecordatorio(cal, id)
            ' With nothing listening, the send fails and the counter stays at zero.
            Assert.Equal("(0)", Ctl(Of Button)(cal, "BtnSMS").Text)
        End Using
        Assert.Equal(0, CInt(Consulta("SELECT sms FROM Agenda_citacion WHERE IdCita=" & id)))
    End Sub

    ' Un texto con eñe y "&" llega entero a la plataforma.
    <Fact>
    Sub TextoConEnyeYAmpersandLlegaEntero()
        Dim carpeta = Preparar()
        Dim puerto = 18000 + Process.GetCurrentProcess.Id Mod 1000
        ' Only the server address is needed here, because ClaseMensario receives its credentials
        ' directly.
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('SMS', 'SMS SERVIDOR PLATAFORMA MENSARIO', 'http://127.0.0.1:" & puerto & "/sem/api/api.do')")
        pConfiguracion = New ClaseSetup
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/Mensario/bin/Debug/Mensario.exe")) & """ puerto=" & puerto & " licencia=LIC1 usuario=usu clave=cla saldo=100") With {.WorkingDirectory = carpeta, .UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            servidor.StandardOutput.ReadLine()                 ' escuchando
            Assert.True(New ClaseMensario("usu", "cla", "LIC1", "CLINICA").EnviarSMS("34", "600111222", "Cita mañana & pasado", "00000000000000"))
            ' The single line ends with a tab followed by the text unchanged, so the eñe and the &
            ' reached the program intact.
            Assert.EndsWith(vbTab & "Cita mañana & pasado", File.ReadAllLines(carpeta & "mensajes.txt").Single)
        Finally
            servidor.Kill()
        End Try
    End Sub
End Class
