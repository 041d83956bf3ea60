' Tests the program's shared helpers, each against a new install in a temporary folder. That
' install comes from NuevaInstalacion or Preparar, and Preparar also opens the connection and sets
' the globals. The helpers covered are database creation, age in years, photo lookup, the options
' window, the error log and the configuration and images forms. When a call opens a modal window,
' the test queues the answer with Dialogos.Contestar before making the call. It does this because
' the call does not return until that window closes.
Imports System.IO
Imports Xunit

Public Class BasMyConsultaTests
    <Fact>
    Sub PrimeraEjecucionCreaLaBaseDeDatosConUnMedico()
        Dim carpeta As String = NuevaInstalacion()
        ' NuevaInstalacion returns the folder with a trailing slash, so plain concatenation gives
        ' a valid file path.
        Assert.True(File.Exists(carpeta & "MyConsulta.accdb"))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM agenda_medicos WHERE ControlUsuario")) >= 1)
    End Sub

    <Fact>
    Sub EdadEnAñosCumplidos()
        Assert.Equal("30", calculaEdad(Today.AddYears(-30)))
        ' A birth date one day later means this year's birthday hasn't come yet, so the age is 29
        ' and not 30.
        Assert.Equal("29", calculaEdad(Today.AddYears(-30).AddDays(1)))
    End Sub

    <Fact>
    Sub FotosDelPacienteEnSuTabla()
        Preparar()
        Consulta("INSERT INTO imagenes (cp, nombre, tabla) VALUES (1, 'foto.jpg', 'visitasG')")
        Assert.True(verSiHayFotos(1, "visitasG"))
        ' The lookup filters on both patient and table, so a photo filed under visitasG is not
        ' found under radiologia or for patient 2.
        Assert.False(verSiHayFotos(1, "radiologia"))
        Assert.False(verSiHayFotos(2, "visitasG"))
    End Sub

    <Fact>
    Sub VentanaDeOpcionesAñadeLaFraseElegida()
        Preparar()
        ' The row's ventana and campo match the form's Name and the field passed to
        ' MostarVentanaOpciones below.
        Consulta("INSERT INTO opciones_predefinidas (ventana, campo, descripcion, grupo) VALUES ('FrmPrueba', 'Motivo', 'dolor de cabeza', '')")
        Dim f As New Form With {.Name = "FrmPrueba"}
        Dim caja As New TextBox With {.Name = "TexMotivo", .Text = "Acude por "}
        f.Controls.Add(caja)
        f.Show()
        Dim opciones As Form = Nothing
        ' The handler runs once the options window is up. It selects row 0 and raises CellMouseUp
        ' through reflection, which picks that phrase.
        Dialogos.Contestar(Sub(o)
                               opciones = o
                               Dim dgv = Ctl(Of DataGridView)(o, "DGV")
                               dgv.CurrentCell = dgv.Rows(0).Cells("descripcion")
                               Evento(dgv, "CellMouseUp", New DataGridViewCellMouseEventArgs(dgv.CurrentCell.ColumnIndex, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                           End Sub)
        MostarVentanaOpciones(caja, "Motivo", f)
        ' The chosen phrase is appended after the text already in the box.
        Assert.Equal("Acude por dolor de cabeza", caja.Text)
        opciones.Dispose()      ' los diálogos cerrados no se dejan al finalizador (Mono falla ahí)
        f.Close()
    End Sub

    <Fact>
    Sub SalvarErrorAnotaFechaLugarYMensaje()
        Dim log As String = Application.StartupPath & "/Errores_MyConsulta.txt"
        ' The old log is deleted first, so its last line is the one written by this call.
        File.Delete(log)
        SalvarError(New Exception("fallo de prueba"), "FrmPrueba")
        Dim linea = File.ReadAllLines(log).Last
        ' The expected line is a date, a time, a tab, then the place and the message separated by
        ' a colon.
        Assert.Matches("^\d\d-\d\d-\d{4} \d\d:\d\d:\d\d\tFrmPrueba: fallo de prueba$", linea)
    End Sub

    ' Configuración: la lista de médicos muestra sus nombres, en el médico por defecto guardado.
    <Fact>
    Sub ConfiguracionMuestraLosMedicos()
        Preparar()
        ' Doctor 2 is saved as the default, so both the combo and the code label must show that
        ' doctor.
        pC_UsuarioPorDefectoPrograma = 2
        Using f As New FrmConfig
            f.Show()
            Esperar()
            Assert.Equal("Dr. Pablo Ortiz Ejemplo", Ctl(Of ComboBox)(f, "CmbMedicos_Agenda").Text)
            Assert.Equal("2", Ctl(Of Label)(f, "LabC_Usuario").Text)
        End Using
    End Sub

    ' Una foto cuyo fichero está pero no se abre (dañado) sigue anotada al pulsar en ella: sólo se quita la foto sin fichero.
    <Fact>
    Sub FotoQueNoSeAbreSigueAnotada()
        Dim carpeta = Preparar()
        Principal()
        ' The images folder points at the test folder, so the form finds foto.jpg there.
        pConfiguracion.VerticalSet("RUTA IMAGENES SERVIDOR") = carpeta
        File.WriteAllText(carpeta & "foto.jpg", "no es una imagen")
        Consulta("INSERT INTO imagenes (cp, c_vg, nombre, tabla, observaciones) VALUES (1, 0, 'foto.jpg', 'medicinaG', '')")
        Using f As New FrmImagenes With {.CP = 1, .TABLA = "medicinaG", .NombrPaciente = "PRUEBA"}
            f.Show()
            Esperar()
            Dim mini = Ctl(Of Panel)(f, "PanFotosVer").Controls.OfType(Of PictureBox).First(Function(p) p.Name.StartsWith("fotoMini"))
            Dialogos.Contestar(Resultado(DialogResult.OK))      ' el aviso de que no se abre
            Evento(mini, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            ' Exactly one dialog, the "can't open" notice, means no deletion question was asked.
            ' The row count below confirms the photo is still recorded.
            Assert.Single(Dialogos.Vistos)
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM imagenes WHERE cp=1")))
    End Sub
End Class
