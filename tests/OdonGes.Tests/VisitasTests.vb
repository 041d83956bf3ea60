Imports Xunit

''' <summary>Formas escritas aquí o tomadas de otras partes: FrmAmbito, FrmListaV con FrmVisita, las alertas en FrmVistaV.</summary>
Public Class VisitasTests
    ' Un tratamiento sin ámbito pregunta el suyo al elegirlo en el odontograma; queda en el catálogo.
    <Fact>
    Sub AmbitoElegidoQuedaEnElSubgrupo()
        Preparar()
        Consulta("INSERT INTO O_Tratamientos_SubGrupos (C_SubGrupo, C_Grupo, SubGrupo, ambito, importe, pc) VALUES ('CO09', 'CO', 'FERULA', '', 30, 5)")
        pPaciente.CP = NuevoPaciente("PEREZ ANA")
        Using f As New FrmOdon With {.c_medico = 1, .Medico = "Doctor Uno"}
            f.Show()
            Esperar()
            Pulsar(Ctl(Of Button)(f, "GrupoCO"))
            Dialogos.Contestar(Sub(a) Controles(a).OfType(Of Button).Single(Function(b) b.Text = "CUAD").PerformClick())
            Pulsar(Ctl(Of Button)(f, "SubGrupoCO09"))
        End Using
        Assert.StartsWith("Ámbito del tratamiento", Dialogos.Vistos(0))
        Assert.Equal("CUAD", CStr(Consulta("SELECT ambito FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CO09'")))
    End Sub

    ' La lista de visitas del paciente abre la elegida, que se cambia y se guarda al cerrar; desde ella, sus alertas se cambian en FrmVistaV (de NorbeBex).
    <Fact>
    Sub ListaDeVisitasAbreUnaVisitaYSusAlertas()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO VisitasG (cp, fechaC, Reconocimiento, Diagnostico, Tratamiento) VALUES (" & cp & ", #3/1/2024#, 'dolor', 'pulpitis', 'endodoncia')")
        Consulta("INSERT INTO VisitasG (cp, fechaC, Reconocimiento, Diagnostico, Tratamiento) VALUES (" & cp & ", #5/2/2025#, 'revision', 'sano', 'limpieza')")
        Dim lista = Predeterminado(Of FrmListaV)()
        lista.CP = cp
        lista.Show()
        Esperar()
        Dim rejilla = Controles(lista).OfType(Of DataGridView).Single
        Assert.Equal(2, rejilla.Rows.Count)
        rejilla.CurrentCell = rejilla.Rows(1).Cells("fechaC")
        Controles(lista).OfType(Of Button).Single(Function(b) b.Text = "Ver").PerformClick()
        lista.Close()
        Dim visita = Predeterminado(Of MDI)().MdiChildren.OfType(Of FrmVisita).Single
        Using contenedor As New Form With {.IsMdiContainer = True}
            contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
            visita.MdiParent = contenedor
            visita.Show()
            Esperar()
            Assert.Equal("pulpitis", Ctl(Of TextBox)(visita, "TexDiagnostico").Text)
            Dialogos.Contestar(Recordar(Sub(v)
                                   Ctl(Of TextBox)(v, "_TexAlerta2").Focus()
                                   Ctl(Of TextBox)(v, "_TexAlerta2").Text = "Latex"
                                   Ctl(Of Button)(v, "BtnAceptar").Focus()     ' al salir de la caja el valor pasa a la fila
                                   v.BeginInvoke(Sub() Ctl(Of Button)(v, "BtnAceptar").PerformClick())
                               End Sub))
            Pulsar(Ctl(Of Label)(visita, "LabAlertas"))
            LiberarModales()
            Ctl(Of TextBox)(visita, "TexTratamiento").Text = "endodoncia del 11"
            visita.Close()                             ' la visita cambiada se guarda al cerrar
            visita.Dispose()
        End Using
        Assert.StartsWith("Alertas", Dialogos.Vistos(0))
        Assert.Equal("Latex", CStr(Consulta("SELECT alerta2 FROM paciente WHERE cp=" & cp)))
        Assert.Equal("endodoncia del 11", CStr(Consulta("SELECT Tratamiento FROM VisitasG WHERE Diagnostico='pulpitis'")))
        Assert.Equal(New Date(2024, 3, 1), CDate(Consulta("SELECT fechaC FROM VisitasG WHERE Diagnostico='pulpitis'")))
    End Sub

    ' FrmBorrarDatos vacía los pacientes de ejemplo y lo suyo, y deja usuarios y catálogo.
    <Fact>
    Sub BorrarDatosDeEjemploDejaUsuariosYCatalogo()
        Preparar()
        Dim cp = NuevoPaciente("EJEMPLO PEREZ")
        Consulta("INSERT INTO O_Tratamientos (cp, codigo, pieza, fase) VALUES (" & cp & ", 'CO01', 11, 1)")
        Consulta("INSERT INTO VisitasG (cp, fechaC) VALUES (" & cp & ", #1/1/2025#)")
        Using f As New FrmBorrarDatos
            f.Show()
            Esperar()
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Controles(f).OfType(Of Button).Single(Function(b) b.Text = "Borrar pacientes y sus datos").PerformClick()
        End Using
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM paciente")) + CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos")) + CInt(Consulta("SELECT COUNT(*) FROM VisitasG")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM Agenda_Usuarios")))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos_SubGrupos")) > 0)
    End Sub

    ' El catálogo de tratamientos (FrmPlantillasTratamientos): el precio de un tratamiento cambiado en su rejilla se guarda.
    <Fact>
    Sub PrecioDeUnTratamientoCambiadoEnElCatalogo()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show()
            Esperar()
            Dim tratamientos = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            Dim fila = tratamientos.Rows.Cast(Of DataGridViewRow).Single(Function(r) "" & r.Cells("c_SubGrupo").Value = "CI01")
            tratamientos.CurrentCell = fila.Cells("importe")
            tratamientos.BeginEdit(True)
            tratamientos.EditingControl.Text = "55"
            tratamientos.EndEdit()
            Assert.True(Ctl(Of Button)(f, "BtnSalvarSubGrupo").Enabled)
            tratamientos.CurrentCell = tratamientos.Rows(1 - fila.Index).Cells("importe")   ' a otra fila
            Ctl(Of Button)(f, "BtnSalvarSubGrupo").PerformClick()
        End Using
        Assert.Equal(55.0, CDbl(Consulta("SELECT importe FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CI01'")))
    End Sub

    ' Una receta oficial con "&" y "<" en sus textos: el archivo para RecetatorUSB es un XML que los guarda tal cual.
    <Fact>
    Sub RecetaOficialConSignosEnSusTextos()
        Dim carpeta = Preparar()
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('RECETAS', 'RUTA EJECUTABLE RECETATOR " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper & "', '" & carpeta & "')")
        pConfiguracion = New ClaseSetup
        Dialogos.Contestar(Resultado(DialogResult.OK))   ' recetatorUSB.exe no arranca aquí
        ImprimirRecetaOficial("Amoxicilina & clavulánico 875/125", "Si fiebre > 38 o < 36, avisar")
        Dim xml As New Xml.XmlDocument
        xml.Load(carpeta & "traspaso_recetator.xml")
        Assert.Equal("Amoxicilina & clavulánico 875/125", xml.SelectSingleNode("//nombremedicamento").InnerText)
        Assert.Equal("Si fiebre > 38 o < 36, avisar", xml.SelectSingleNode("//instruccionesalpaciente").InnerText)
    End Sub

    ' La receta con "&" y "<" en sus textos: el archivo que deja para recetatorXML es un XML que los guarda tal cual.
    <Fact>
    Sub RecetaConSignosEnSusTextosParaRecetatorXML()
        Preparar()
        pPaciente.CP = NuevoPaciente("PEREZ & GOMEZ ANA")
        Using receta As New FrmReceta
            receta.Show()
            Esperar()
            Dim fila = Ctl(Of DataGridView)(receta, "DGV").Rows.Add()
            Ctl(Of DataGridView)(receta, "DGV").Rows(fila).Cells("medicamento").Value = "Amoxicilina & clavulánico 875/125"
            Ctl(Of DataGridView)(receta, "DGV").Rows(fila).Cells("instruccionesPaciente").Value = "Si fiebre > 38 o < 36, avisar"
            Dialogos.Contestar(Resultado(DialogResult.OK))   ' recetatorXML.exe no arranca aquí
            GetType(FrmReceta).GetMethod("ImprimirRecetatorXML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(receta, Nothing)
        End Using
        Dim archivo = IO.Path.Combine(Application.StartupPath, "traspaso_recetator.xml")
        Dim xml As New Xml.XmlDocument
        xml.Load(archivo)
        IO.File.Delete(archivo)
        Assert.Equal("PEREZ & GOMEZ ANA", xml.SelectSingleNode("//nombrepaciente").InnerText)
        Assert.Equal("Amoxicilina & clavulánico 875/125", xml.SelectSingleNode("//nombremedicamento").InnerText)
        Assert.Equal("Si fiebre > 38 o < 36, avisar", xml.SelectSingleNode("//instruccionesalpaciente").InnerText)
    End Sub

    ' Sin RecetatorUSB (ni su ruta ni una memoria USB con él) la receta oficial no se imprime ni se anota como recetada.
    <Fact>
    Sub RecetaOficialSinRecetatorNoSeAnota()
        Preparar()
        Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK), Resultado(DialogResult.OK))
        ImprimirRecetaOficial("Ibuprofeno 600", "")
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM medicamentos_recetados")))
    End Sub

    ''' <summary>La receta oficial de un paciente con DNI y un medicamento, abierta como la abre la receta, y su botón Imprimir.</summary>
    Private Sub ImprimirRecetaOficial(ByVal medicamento As String, ByVal instrucciones As String)
        pPaciente.CP = NuevoPaciente("PEREZ ANA")
        pPaciente.DNI = "12345678Z"
        Dim medicamentos As New DataGridView
        For Each c In {"medicamento", "numEnvases", "duraciontratamiento", "psologia", "unidades", "pauta", "fechaprescripcion", "numerodeordendedispensacion", "fechaprevistadispensacion", "informacionalfarmaceutico", "instruccionesPaciente", "diagnostico"}
            medicamentos.Columns.Add(c, c)
        Next
        medicamentos.Rows.Add(medicamento, "1", "7 días", "", "", "1/8h", "", "1", "", "", instrucciones, "")
        Using ro As New FrmImpRecetaOficial With {.DGVmedicamentos = medicamentos, .cp = CStr(pPaciente.CP)}
            ro.Show()
            Esperar()
            Ctl(Of Button)(ro, "BtnImprimir").PerformClick()
        End Using
    End Sub
End Class
