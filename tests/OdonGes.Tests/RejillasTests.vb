Imports Xunit

''' <summary>
''' Las rejillas de OdonGes bajo el DataGridView de Mono: elegir con doble clic, medicamentos y tratamientos escritos en la
''' rejilla, la tecla Supr y los usuarios por su ficha (F3); el orden de los tratamientos de una pieza, en TratamientosYMedicamentosTests.
''' </summary>
Public Class RejillasTests
    <Fact>
    Sub ElegirConDobleClicNoDaError()
        Preparar()
        NuevoPaciente("GARCIA LOPEZ ANA")
        Dim cp = NuevoPaciente("GARCIA RUIZ LUIS")
        ' El buscador de pacientes, abierto sin modal como en MDI.BuscarPacientes
        Dim f As New FrmBuscarPacientes
        f.Show() : Esperar()
        Dim rejilla = Ctl(Of DataGridView)(f, "DGV")
        Ctl(Of TextBox)(f, "TexBuscar").Text = "garcia"
        Ctl(Of Button)(f, "BtnBuscar").PerformClick()
        rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("nombre").Value) = "GARCIA RUIZ LUIS").Cells("nombre")
        Pulsar(rejilla, "DoubleClick") : Esperar()
        Assert.False(f.Visible)
        Assert.Equal(cp, CLng(f.filaRetornada("cp")))
        ' Un medicamento para la receta (frmReceta.BtnRecetas)
        Consulta("INSERT INTO recetas (medicamento, pauta) VALUES ('AMOXICILINA 500 MG', '8 h')")
        Consulta("INSERT INTO recetas (medicamento, pauta) VALUES ('IBUPROFENO 600 MG', '12 h')")
        Dim m As New FrmMedicamentos With {.DobleClickRetornaFila = True}
        m.Show() : Esperar()
        Dim lista = Ctl(Of DataGridView)(m, "DGV")
        lista.CurrentCell = lista.Rows(1).Cells("medicamento")
        Pulsar(lista, "DoubleClick") : Esperar()
        Assert.False(m.Visible)
        Assert.Equal("IBUPROFENO 600 MG", CStr(m.filaRetornada("medicamento")))
    End Sub

    <Fact>
    Sub MedicamentoEscritoCambiadoYBorradoEnLaRejilla()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, pauta, numEnvases) VALUES ('AMOXICILINA 500 MG', '8 h', '1')")
        Consulta("INSERT INTO recetas (medicamento, pauta, numEnvases) VALUES ('IBUPROFENO 600 MG', '12 h', '1')")
        Using f As New FrmMedicamentos
            f.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Teclear(dgv, 2, "medicamento", "PARACETAMOL 1 G")
            Teclear(dgv, 2, "pauta", "6 h")
            Teclear(dgv, 0, "pauta", "12 h")
            Dialogos.Contestar(Resultado(DialogResult.OK))          ' el aviso con el nombre de cada medicamento nuevo
            Ctl(Of Button)(f, "BtnSalvar").PerformClick() : Esperar()
            Assert.Equal("6 h|1|1", CStr(Consulta("SELECT pauta & '|' & numEnvases & '|' & ro FROM recetas WHERE medicamento='PARACETAMOL 1 G'")))
            Assert.Equal("12 h", CStr(Consulta("SELECT pauta FROM recetas WHERE medicamento='AMOXICILINA 500 MG'")))
            Assert.Equal(3, CInt(Consulta("SELECT COUNT(*) FROM recetas")))
            ' Supr sobre la fila elegida por su cabecera (la actual sigue en otra)
            dgv.CurrentCell = dgv.Rows(0).Cells("medicamento")
            dgv.ClearSelection() : dgv.Rows(1).Selected = True
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Invocar(dgv, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Equal({"Confirmar: Yes | No"}, Dialogos.Vistos)
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM recetas WHERE medicamento='IBUPROFENO 600 MG'")))
            Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM recetas")))
        End Using
    End Sub

    <Fact>
    Sub TratamientoNuevoEscritoEnElCatalogo()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show() : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos")
            grupos.CurrentCell = grupos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("c_grupo").Value) = "CO").Cells("grupo")
            Pulsar(grupos, "Click") : Invocar(grupos, "OnCellClick", New DataGridViewCellEventArgs(grupos.CurrentCell.ColumnIndex, grupos.CurrentCell.RowIndex))
            Dim dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            Dim nueva = dgv.Rows.Count - 1
            Teclear(dgv, nueva, "c_SubGrupo", "CO05")
            Teclear(dgv, nueva, "SubGrupo", "OBTURACION")
            Teclear(dgv, nueva, "ambito", "PIEZA")
            Teclear(dgv, nueva, "importe", "40")
            Teclear(dgv, nueva, "pc", "5")
            dgv.CurrentCell = dgv.Rows(0).Cells("SubGrupo")
            Ctl(Of Button)(f, "BtnSalvarSubGrupo").PerformClick() : Esperar()
            Assert.Equal("OBTURACION|CO|40", CStr(Consulta("SELECT SubGrupo & '|' & C_Grupo & '|' & CLng(importe) FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CO05'")))
            ' Y cambiado después, en la misma ventana
            Teclear(dgv, nueva, "importe", "45")
            dgv.CurrentCell = dgv.Rows(0).Cells("SubGrupo")
            Ctl(Of Button)(f, "BtnSalvarSubGrupo").PerformClick() : Esperar()
        End Using
        Assert.Equal(45.0, CDbl(Consulta("SELECT importe FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CO05'")))
    End Sub

    ' Una lista de FrmVistaH que deja añadir: una fila escrita con la fecha vacía (la columna no tiene valor por defecto) se
    ' guarda con la fecha nula al dejarla.
    <Fact>
    Sub FilaConFechaVaciaEscritaEnLaLista()
        Preparar()
        Consulta("INSERT INTO medicamentos_recetados (cp, fecha, medicamento) VALUES (1, #1/10/2030#, 'NOLOTIL')")
        Using lista As New FrmVistaH With {.Titulo = "Recetado", .SqlString = "SELECT * FROM medicamentos_recetados", .NombreTabla = "medicamentos_recetados", .CampoClave = "id",
                                            .PermitirAñadir = True, .PermitirModificar = True, .PermitirBorrar = True}
            lista.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Teclear(dgv, 1, "cp", "1")
            Teclear(dgv, 1, "medicamento", "IBUPROFENO 600 MG")
            dgv.CurrentCell = dgv.Rows(0).Cells("medicamento") : Esperar()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM medicamentos_recetados WHERE medicamento='IBUPROFENO 600 MG' AND fecha IS NULL")))
    End Sub

    ' En una lista que deja cambiar, otro valor en una fila cuya fecha lleva hora: al dejar la fila, la fecha se guarda con su hora.
    <Fact>
    Sub FilaCambiadaGuardaLaHoraDeSuFecha()
        Preparar()
        Consulta("INSERT INTO medicamentos_recetados (cp, fecha, medicamento) VALUES (1, #1/10/2030 10:30:00#, 'NOLOTIL')")
        Consulta("INSERT INTO medicamentos_recetados (cp, fecha, medicamento) VALUES (1, #1/11/2030#, 'AMOXICILINA 500 MG')")
        Using lista As New FrmVistaH With {.Titulo = "Recetado", .SqlString = "SELECT * FROM medicamentos_recetados", .NombreTabla = "medicamentos_recetados", .CampoClave = "id", .PermitirModificar = True, .PermitirBorrar = True}
            lista.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Teclear(dgv, 0, "medicamento", "IBUPROFENO 600 MG")
            dgv.CurrentCell = dgv.Rows(1).Cells("medicamento") : Esperar()
        End Using
        Assert.Equal(New Date(2030, 1, 10, 10, 30, 0), CDate(Consulta("SELECT fecha FROM medicamentos_recetados WHERE medicamento='IBUPROFENO 600 MG'")))
    End Sub

    ' Un borrado que la base rechaza (el nombre de la tabla lleva un espacio y el DELETE no lo pone entre corchetes): tras el
    ' aviso del error, la fila sigue en la lista como sigue en la tabla.
    <Fact>
    Sub BorradoFallidoDejaLaFilaEnLaLista()
        Preparar()
        Consulta("INSERT INTO [T_LASER ALEJANDRITA] (cp) VALUES (7)")
        Using lista As New FrmVistaH With {.Titulo = "Láser", .SqlString = "SELECT * FROM [T_LASER ALEJANDRITA]", .NombreTabla = "T_LASER ALEJANDRITA", .CampoClave = "id", .PermitirBorrar = True}
            lista.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            dgv.CurrentCell = dgv.Rows(0).Cells("cp")
            dgv.Rows(0).Selected = True
            Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
            Invocar(dgv, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Equal(2, Dialogos.Vistos.Count)
            Assert.Equal("7", "" & dgv.Rows(0).Cells("cp").Value)
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM [T_LASER ALEJANDRITA]")))
    End Sub

    ' Una lista que deja borrar pero no modificar: lo tecleado en una celda no se guarda, tampoco al cerrarla.
    <Fact>
    Sub ListaQueSoloDejaBorrarNoGuardaLoTecleado()
        Preparar()
        Consulta("INSERT INTO medicamentos_recetados (cp, fecha, medicamento) VALUES (1, #1/10/2030#, 'NOLOTIL')")
        Dim lista As New FrmVistaH With {.Titulo = "Recetado", .SqlString = "SELECT * FROM medicamentos_recetados", .NombreTabla = "medicamentos_recetados", .CampoClave = "id", .PermitirBorrar = True}
        lista.Show() : Esperar()
        Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
        dgv.CurrentCell = dgv.Rows(0).Cells("cp") : dgv.Focus() : Esperar()
        TeclearEnLaVentana("Recetado", "7")
        lista.Close()
        Assert.Equal(1, CInt(Consulta("SELECT cp FROM medicamentos_recetados")))
    End Sub

    ' Una lista con fechas y el «Hasta» quitado (clic en su etiqueta): busca solo el día «Desde».
    <Fact>
    Sub ListaConElHastaQuitadoBuscaUnSoloDia()
        Preparar()
        Consulta("INSERT INTO medicamentos_recetados (cp, fecha, medicamento) VALUES (1, #3/2/2030#, 'NOLOTIL'), (1, #3/4/2030#, 'IBUPROFENO 600 MG')")
        Using lista As New FrmVistaH With {.Titulo = "Recetado", .SqlString = "SELECT * FROM medicamentos_recetados", .NombreTabla = "medicamentos_recetados", .CampoClave = "id",
                                           .PanelFechasVisibles = True, .CampoFecha = "fecha"}
            lista.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Ctl(Of DateTimePicker)(lista, "DateTimePicker1").Value = New Date(2030, 3, 2)
            Ctl(Of DateTimePicker)(lista, "DateTimePicker2").Value = New Date(2030, 3, 4)
            Ctl(Of Button)(lista, "BtnBuscar").PerformClick() : Esperar()
            Assert.Equal(2, dgv.Rows.Count)
            Pulsar(Ctl(Of Label)(lista, "LabFecha2"))
            Ctl(Of Button)(lista, "BtnBuscar").PerformClick() : Esperar()
            Assert.Equal({"NOLOTIL"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("medicamento").Value)))
        End Using
    End Sub

    ' Un medicamento borrado que no es la fila actual (la rejilla de .NET avisa así por cada fila elegida): se borra ese.
    <Fact>
    Sub MedicamentoBorradoQueNoEsLaFilaActual()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, pauta) VALUES ('AMOXICILINA 500 MG', '8 h'), ('IBUPROFENO 600 MG', '12 h')")
        Using f As New FrmMedicamentos
            f.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            dgv.CurrentCell = dgv.Rows(0).Cells("medicamento")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Invocar(dgv, "OnUserDeletingRow", New DataGridViewRowCancelEventArgs(dgv.Rows(1)))
        End Using
        Assert.Equal("AMOXICILINA 500 MG", CStr(Consulta("SELECT group_concat(medicamento) FROM recetas")))
    End Sub
End Class
