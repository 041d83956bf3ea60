Imports Xunit

''' <summary>A5: lo que OdonGes imprime sale por la impresora PDF (stubs/impresora-pdf.sh); y las plantillas de las recetas.</summary>
Public Class ImpresionTests
    ' Las citas del día en una rejilla impresa con ClasePrintDGV.
    <Fact>
    Sub AgendaDelDiaImpresa()
        Preparar()
        NuevaCita(New Date(2030, 1, 16), "10:00", "10:30", "PEREZ ANA")
        Using cal = Calendario(New Date(2030, 1, 16))
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar(Resultado(DialogResult.OK))      ' opciones de impresión, si el programa las tiene
            Ctl(Of Button)(cal, "BtnImprimir").PerformClick()
            Assert.Contains("PEREZ ANA", TextoImpreso(desde, "Agenda citas de: 1-Doctor Uno"))
        End Using
    End Sub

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
            Assert.Contains("PEREZ ANA", TextoImpreso(desde, "AMOXICILINA 500 MG"))
        End Using
        Assert.Equal("AMOXICILINA 500 MG", CStr(Consulta("SELECT medicamento FROM medicamentos_recetados WHERE cp=" & pPaciente.CP)))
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
