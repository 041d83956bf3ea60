Imports Xunit

''' <summary>Lo que OdonGes imprime sale por la impresora PDF (stubs/impresora-pdf.sh); y las plantillas de las recetas.</summary>
Public Class ImpresionTests
    ' Las citas del día en una rejilla impresa con ClasePrintDGV: cada valor sale entero y dentro de la página.
    <Fact>
    Sub AgendaDelDiaImpresa()
        Preparar()
        Dim id = NuevaCita(New Date(2030, 1, 16), "10:00", "10:30", "PEREZ ANA", "600111222")
        Consulta("UPDATE Agenda_citacion SET Notas='Revisar la corona provisional del primer molar superior derecho antes de cementar' WHERE IdCita=" & id)
        Using cal = Calendario(New Date(2030, 1, 16))
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar(Resultado(DialogResult.OK))      ' opciones de impresión, si el programa las tiene
            Ctl(Of Button)(cal, "BtnImprimir").PerformClick()
            Dim palabras = CalendarioEImagenesTests.PalabrasImpresas(desde, "Agenda citas de: 1-Doctor Uno")
            Dim texto = String.Join(" ", palabras.Select(Function(p) p.Item1))
            For Each valor In {"10:00 10:30 PEREZ ANA", "600111222", "Revisar la corona provisional del primer molar superior derecho antes de cementar"}
                Assert.Contains(valor, texto)
            Next
            Assert.All(palabras, Sub(p) Assert.InRange(p.Item2, 28, 595 - 28))   ' dentro de los márgenes (40 centésimas de pulgada)
        End Using
    End Sub

    ' La delantera de la receta se imprime y se anota en la historia; la trasera también sale entera. Cada una, donde la
    ' ponen sus ajustes en milímetros.
    <Fact>
    Sub RecetaImpresaYAnotadaEnLaHistoria()
        Preparar()
        pPaciente.CP = NuevoPaciente("PEREZ ANA")
        Using receta As New FrmReceta
            receta.Show()
            Esperar()
            Ctl(Of TextBox)(receta, "TextBox1").Text = "AMOXICILINA 500 MG"
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar()
            Ctl(Of Button)(receta, "BtnImprimir").PerformClick()
            Dim delantera = CalendarioEImagenesTests.PalabrasImpresas(desde, "AMOXICILINA 500 MG")
            EnMilimetros(delantera.First(Function(p) p.Item1 = "PEREZ"), 35, 120)         ' mmX/mmY NOMBRE IMPRESORA RECETAS
            EnMilimetros(delantera.First(Function(p) p.Item1 = "AMOXICILINA"), 35, 60)    ' mmX/mmY MEDICAMENTOS IMPRESORA RECETAS
            Ctl(Of TextBox)(receta, "TextBox2").Text = "IBUPROFENO 600 MG: un comprimido cada ocho horas"
            desde = Now.AddSeconds(-1)
            Ctl(Of Button)(receta, "BtnImprimirTrasera").PerformClick()
            Dim trasera = CalendarioEImagenesTests.PalabrasImpresas(desde, "IBUPROFENO")   ' entera, desde su margen (20, 20) como la delantera
            Assert.Equal("IBUPROFENO 600 MG: un comprimido cada ocho horas", String.Join(" ", trasera.Select(Function(p) p.Item1)))
            EnMilimetros(trasera(0), 20, 20)
        End Using
        Assert.Equal("AMOXICILINA 500 MG", CStr(Consulta("SELECT medicamento FROM medicamentos_recetados WHERE cp=" & pPaciente.CP)))
    End Sub

    ' Un documento en el visor, impreso como original y una copia: cada hoja lleva su rótulo.
    <Fact>
    Sub DocumentoDelVisorImpresoConOriginalYCopia()
        Preparar()
        Dim documento As New Drawing.Printing.PrintDocument
        AddHandler documento.PrintPage, Sub(o, e) e.Graphics.DrawString("IBUPROFENO 600 MG", New Font("Arial", 11), Brushes.Black, 100, 200)
        Dim visor As New FrmVisor With {.PD = documento}
        Try
            visor.Show() : Esperar()
            Ctl(Of RadioButton)(visor, "RadioButton2").Checked = True        ' original más una copia
            Dim desde = Now.AddSeconds(-1)
            Ctl(Of Button)(visor, "BtnImprimir").PerformClick()
            Dim texto = TextoImpreso(desde, "COPIA")
            Assert.Contains("ORIGINAL", texto)
            Assert.Contains("IBUPROFENO", texto)
        Finally
            visor.Close()
        End Try
    End Sub

    ''' <summary>La palabra impresa (pdftotext -bbox, en puntos) empieza en (x, y) mm; su caja baja por el alto de la letra.</summary>
    Private Shared Sub EnMilimetros(ByVal palabra As Tuple(Of String, Single, Single), ByVal x As Single, ByVal y As Single)
        Assert.InRange(palabra.Item2 * 25.4F / 72, x, x + 1)
        Assert.InRange(palabra.Item3 * 25.4F / 72, y, y + 2)
    End Sub

    ' Una plantilla de medicamento borrada de la lista (FrmMedicamentos). La rejilla de Mono no avisa al borrar
    ' con Supr (UserDeletingRow): el aviso se lanza aquí como lo lanza la de .NET.
    <Fact>
    Sub MedicamentoBorradoDeLasPlantillas()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, numEnvases, pauta) VALUES ('AMOXICILINA 500 MG', '1', '8 h')")
        Consulta("INSERT INTO recetas (medicamento, numEnvases, pauta) VALUES ('IBUPROFENO 600 MG', '1', '12 h')")
        Using f As New FrmMedicamentos
            f.Show()
            Esperar()
            Dim lista = Ctl(Of DataGridView)(f, "DGV")
            Dim fila = lista.Rows.Cast(Of DataGridViewRow).Single(Function(r) "" & r.Cells("medicamento").Value = "IBUPROFENO 600 MG")
            lista.CurrentCell = fila.Cells("medicamento")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            GetType(DataGridView).GetMethod("OnUserDeletingRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New DataGridViewRowCancelEventArgs(fila)})
        End Using
        Assert.Equal("Confirmar: Yes | No", String.Join(";", Dialogos.Vistos))
        Assert.Equal("AMOXICILINA 500 MG", CStr(Consulta("SELECT medicamento FROM recetas")))
    End Sub
End Class
