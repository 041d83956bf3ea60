Imports Xunit

''' <summary>Medicamentos y grupos de tratamientos guardados uno tras otro; dos medicamentos acabados con Intro; un valor malo en ro; un solo medicamento para la receta y las teclas tras el aviso; Esc tras cancelar una edición cierra la ventana; el doble clic en la cabecera de una fila del selector de medicamentos; Cancelar de subgrupos tecleados; grupos y tratamientos ordenados por su cabecera.</summary>
Public Class CatalogosTests
    ' Dos medicamentos tecleados y guardados uno tras otro quedan una vez cada uno; el primero, cambiado después, se actualiza.
    <Fact>
    Sub MedicamentosGuardadosUnoTrasOtro()
        Preparar()
        Using f As New FrmMedicamentos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim salvar = Ctl(Of Button)(f, "BtnSalvar")
            Dialogos.Contestar(Enumerable.Repeat(Resultado(DialogResult.OK), 6).ToArray)   ' el aviso con el nombre de cada medicamento guardado como nuevo
            TratamientosYMedicamentosTests.Teclear(dgv, 0, "medicamento|PARACETAMOL", "pauta|6 h")
            TratamientosYMedicamentosTests.Clic(salvar)
            TratamientosYMedicamentosTests.ClicCelda(dgv, 1, "medicamento")        ' el foco, que se quedó en Salvar, vuelve a la rejilla
            TratamientosYMedicamentosTests.Teclear(dgv, 1, "medicamento|IBUPROFENO", "pauta|8 h")
            TratamientosYMedicamentosTests.Clic(salvar)
            TratamientosYMedicamentosTests.ClicCelda(dgv, 0, "pauta")
            TratamientosYMedicamentosTests.Teclear(dgv, 0, "pauta|4 h")
            TratamientosYMedicamentosTests.ClicCelda(dgv, 0, "medicamento")
            TratamientosYMedicamentosTests.Clic(salvar)
            Assert.Equal(2, Dialogos.Vistos.Count)
        End Using
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM recetas")))
        Assert.Equal("4 h", CStr(Consulta("SELECT pauta FROM recetas WHERE medicamento='PARACETAMOL'")))
    End Sub

    ' En Medicamentos, abierto por su botón de la ventana principal, dos medicamentos tecleados uno tras otro
    ' en la línea vacía, cada uno acabado con Intro, quedan los dos al salvar (el segundo se escribía sobre el primero).
    <Fact>
    Sub DosMedicamentosAcabadosConIntroQuedanAlSalvar()
        Preparar()
        Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK))   ' el aviso con el nombre de cada medicamento nuevo
        Using contenedor = ContenedorDe(Of FrmMedicamentos)("BtnMedicamentos", 900), f = contenedor.MdiChildren.OfType(Of FrmMedicamentos).Single
            Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            TratamientosYMedicamentosTests.ClicCelda(dgv, dgv.Rows.Count - 1, "medicamento")
            For Each medicamento In {"IBUPROFENO 600", "AMOXICILINA 500"}
                Process.Start("xdotool", "type --delay 30 """ & medicamento & """").WaitForExit()
                Process.Start("xdotool", "key Return").WaitForExit()
                Esperar()
            Next
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnSalvar"))
            f.Close()
        End Using
        Assert.Equal("AMOXICILINA 500|IBUPROFENO 600", CStr(Consulta("SELECT group_concat(medicamento, '|') FROM (SELECT medicamento FROM recetas ORDER BY medicamento)")))
    End Sub

    ' En Medicamentos, abierto por su botón de la ventana principal, Esc cancela lo tecleado en una celda y
    ' otro Esc cierra la ventana (su CancelButton), como en Windows; en Mono el segundo no hacía nada.
    <Fact>
    Sub EscTrasCancelarLaEdicionCierraLaVentana()
        Preparar()
        Using contenedor = ContenedorDe(Of FrmMedicamentos)("BtnMedicamentos", 900), f = contenedor.MdiChildren.OfType(Of FrmMedicamentos).Single
            TratamientosYMedicamentosTests.Teclear(Ctl(Of DataGridView)(f, "DGV"), 0, "medicamento|IBUPROFENO")
            Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()
            Assert.False(f.IsDisposed)
            Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    ' Una letra en ro de Medicamentos, abierto por su botón de la ventana principal, acabada con Intro: un solo
    ' aviso aunque la ventana principal vuelva a activarse, como hace el gestor de ventanas al cerrarse el aviso (aquí
    ' Activate del contenedor, que lleva el foco a la hija como su WM_ACTIVATE; el valor malo volvía a guardarse y cada aviso
    ' traía otro); un 1 tecleado después en la misma celda queda al salvar.
    <Fact>
    Sub ValorMaloEnRoAvisaUnaVezYElBuenoSeGuarda()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, pauta, ro) VALUES ('NOLOTIL', '8 h', 0), ('PARACETAMOL', '6 h', 0)")   ' uno solo se devolvería al abrir
        Dialogos.Contestar(Enumerable.Repeat(Resultado(DialogResult.OK), 5).ToArray)
        Using contenedor = ContenedorDe(Of FrmMedicamentos)("BtnMedicamentos", 900), f = contenedor.MdiChildren.OfType(Of FrmMedicamentos).Single
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            For Each valor In {"x", "1"}
                TratamientosYMedicamentosTests.Teclear(dgv, 0, "ro|" & valor)
                Process.Start("xdotool", "key Return").WaitForExit()
                Esperar()
                contenedor.Activate()
                Esperar()
            Next
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnSalvar"))
            f.Close()
        End Using
        Assert.Equal(1, Dialogos.Vistos.Count)
        Assert.Equal(1, CInt(Consulta("SELECT ro FROM recetas WHERE medicamento='NOLOTIL'")))
    End Sub

    ' Un grupo nuevo guardado y renombrado después queda una vez, con su nombre nuevo, y la lista de tratamientos sigue a mano.
    <Fact>
    Sub GrupoGuardadoYRenombrado()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos")
            Dim nueva = grupos.Rows.Count - 1
            Dim salvar = Ctl(Of Button)(f, "BtnSalvarGrupo")
            Dialogos.Contestar()
            TratamientosYMedicamentosTests.Teclear(grupos, nueva, "c_Grupo|OR", "Grupo|ORTODONCIA")
            TratamientosYMedicamentosTests.ClicCelda(grupos, 0, "Grupo")
            TratamientosYMedicamentosTests.Clic(salvar)
            TratamientosYMedicamentosTests.Teclear(grupos, nueva, "Grupo|ORTODONCIA INFANTIL")
            TratamientosYMedicamentosTests.ClicCelda(grupos, 0, "Grupo")
            TratamientosYMedicamentosTests.Clic(salvar)
            Assert.Empty(Dialogos.Vistos)
            Assert.True(Ctl(Of DataGridView)(f, "DGVsubGrupos").Enabled)
        End Using
        Assert.Equal("1 ORTODONCIA INFANTIL", CStr(Consulta("SELECT COUNT(*) & ' ' & MAX(grupo) FROM O_Tratamientos_Grupos WHERE c_grupo='OR'")))
    End Sub

    ' En el selector de medicamentos, abierto como lo abre la receta (BtnRecetas; la ventana principal, su madre,
    ' no se muestra en las pruebas), el doble clic en la cabecera de la segunda fila elige esa fila.
    <Fact>
    Sub MedicamentoElegidoPorLaCabeceraDeSuFila()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, pauta) VALUES ('AMOXICILINA 500 MG', '8 h')")
        Consulta("INSERT INTO recetas (medicamento, pauta) VALUES ('IBUPROFENO 600 MG', '12 h')")
        Using selector As New FrmMedicamentos With {.DobleClickRetornaFila = True}
            selector.Show() : selector.Location = Point.Empty : Esperar()
            Dim dgv = Ctl(Of DataGridView)(selector, "DGV")
            Dim r = dgv.GetRowDisplayRectangle(1, False)
            Dim p = dgv.PointToScreen(New Point(5, r.Y + r.Height \ 2))
            Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click --repeat 2 --delay 80 1").WaitForExit()
            Esperar()
            Assert.False(selector.Visible)
            Assert.Equal("IBUPROFENO 600 MG", CStr(selector.filaRetornada("medicamento")))
        End Using
    End Sub

    ' Con un solo medicamento en el catálogo, Seleccionar Medicamentos de la receta lo devuelve en cuanto se
    ' abre (cerrada dentro de su Load, Mono lanzaba dos excepciones y la receta quedaba sin él) y la receta lo lleva.
    <Fact>
    Sub UnSoloMedicamentoPasaALaReceta()
        Preparar()
        Consulta("INSERT INTO recetas (medicamento, pauta, ro) VALUES ('NOLOTIL', '8 h', 1)")
        ' La ventana principal, madre del selector, no se muestra en las pruebas (su Load y su Shown piden usuario y licencia):
        ' se la tiene por visible y creada, como en el programa, y se crea su zona de hijas.
        Dim principal = Predeterminado(Of MDI)()
        For Each campo In {"is_visible", "is_created"}
            GetType(Control).GetField(campo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(principal, True)
        Next
        principal.Size = New Size(1280, 1000) : principal.Controls.OfType(Of MdiClient).Single.CreateControl()
        Using receta As New FrmReceta With {.MdiParent = principal}     ' hija, como la abre la ficha
            receta.Show() : Esperar()
            Dialogos.Contestar()
            Ctl(Of Button)(receta, "BtnRecetas").PerformClick()
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal("NOLOTIL", CStr(Ctl(Of DataGridView)(receta, "DGV").Rows(0).Cells("medicamento").Value))
        End Using
        principal.Dispose()     ' las pruebas siguientes tendrán otra, sin mostrar
    End Sub

    ' Tras el aviso de una letra en el Importe de un subgrupo de Tratamientos, abierto por su botón de la
    ' ventana principal, y la principal activada otra vez como con la letra en ro, un número tecleado sin clic va a esa misma celda (iba
    ' a la primera rejilla, la de los grupos, y cambiaba el código del primero).
    <Fact>
    Sub NumeroTecleadoTrasElAvisoVaALaMismaCelda()
        Preparar()
        Dialogos.Contestar(Enumerable.Repeat(Resultado(DialogResult.OK), 3).ToArray)
        Using contenedor = ContenedorDe(Of FrmPlantillasTratamientos)("BtnTratamientos", 900), f = contenedor.MdiChildren.OfType(Of FrmPlantillasTratamientos).Single
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos"), codigo = CStr(grupos.Rows(0).Cells("c_grupo").Value)
            Dim dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            TratamientosYMedicamentosTests.Teclear(dgv, 0, "importe|x")
            Process.Start("xdotool", "key Return").WaitForExit()
            Esperar()
            contenedor.Activate()
            Esperar()
            Process.Start("xdotool", "type --delay 30 60").WaitForExit()
            Process.Start("xdotool", "key Return").WaitForExit()
            Esperar()
            Assert.Equal(1, Dialogos.Vistos.Count)
            Assert.Equal(60.0, CDbl(dgv.Rows(0).Cells("importe").Value))
            Assert.Equal(codigo, CStr(grupos.Rows(0).Cells("c_grupo").Value))
            f.Close()
        End Using
    End Sub

    ' Cancelar tras dos subgrupos tecleados en la línea vacía, el segundo acabado con Intro, los quita sin
    ' aviso (la rejilla de Mono leía la fila de debajo de la que salía): queda una línea vacía y los grupos se pueden usar.
    <Fact>
    Sub CancelarSubgruposTecleadosLosQuitaSinAviso()
        Preparar()
        Dialogos.Contestar()
        Using contenedor = ContenedorDe(Of FrmPlantillasTratamientos)("BtnTratamientos", 900), f = contenedor.MdiChildren.OfType(Of FrmPlantillasTratamientos).Single
            Dim dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos"), filas = dgv.Rows.Count
            TratamientosYMedicamentosTests.Teclear(dgv, filas - 1, "c_SubGrupo|OR01")
            Process.Start("xdotool", "key Return type --delay 30 OR02").WaitForExit()
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnCancelarSubGrupo"))
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal(filas, dgv.Rows.Count)
            Assert.True(Ctl(Of DataGridView)(f, "DGVgrupos").Enabled)
            f.Close()
        End Using
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo LIKE 'OR%'")))
    End Sub

    ''' <summary>Dos clics, separados, en la cabecera de esa columna: la rejilla queda ordenada por ella de mayor a menor.</summary>
    Private Shared Sub OrdenarDeLaZALaA(ByVal dgv As DataGridView, ByVal columna As String)
        For i = 1 To 2
            TratamientosYMedicamentosTests.Clic(dgv, dgv.GetColumnDisplayRectangle(dgv.Columns(columna).Index, False).X + 5, dgv.ColumnHeadersHeight \ 2)
            Esperar(700)
        Next
    End Sub

    ' Grupos ordenados por su nombre (dos clics en la cabecera: de la Z a la A): el color elegido en el primero (PROTESIS)
    ' se guarda en él, y Borrar se lleva ese grupo y sus tratamientos (iban a la fila de la tabla en esa posición, CIRUGIA).
    <Fact>
    Sub GrupoOrdenadoPorSuNombreTomaSuColorYSeBorra()
        Preparar()
        Dim colorCI = CLng(Consulta("SELECT colorgrupo FROM O_Tratamientos_Grupos WHERE c_grupo='CI'")), colorPR = CLng(Consulta("SELECT colorgrupo FROM O_Tratamientos_Grupos WHERE c_grupo='PR'"))
        Using f As New FrmPlantillasTratamientos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos")
            OrdenarDeLaZALaA(grupos, "Grupo")
            Assert.Equal("PR", CStr(grupos.Rows(0).Cells("c_grupo").Value))
            Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.Yes))   ' el color; ¿Borrar PROTESIS?
            TratamientosYMedicamentosTests.ClicCelda(grupos, 0, "colorGrupo")
            f.Location = Point.Empty : Esperar()   ' el diálogo, contestado antes de soltar el botón, deja el resto de la pulsación al formulario, que se arrastra
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnSalvarGrupo"))
            Assert.NotEqual(colorPR, CLng(Consulta("SELECT colorgrupo FROM O_Tratamientos_Grupos WHERE c_grupo='PR'")))
            TratamientosYMedicamentosTests.ClicCelda(grupos, 0, "Grupo")
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnBorrarGrupo"))
            Assert.Equal(2, Dialogos.Vistos.Count)
        End Using
        Assert.Equal("CI,CO,EN,PE", CStr(Consulta("SELECT group_concat(c_grupo) FROM (SELECT c_grupo FROM O_Tratamientos_Grupos ORDER BY c_grupo)")))
        Assert.Equal(colorCI, CLng(Consulta("SELECT colorgrupo FROM O_Tratamientos_Grupos WHERE c_grupo='CI'")))
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos_SubGrupos WHERE c_grupo='PR'")))
    End Sub

    ' Tratamientos de un grupo ordenados por su nombre (de la Z a la A): Borrar en el primero (SELLADO) lo borra a él
    ' (se borraba CARIES, el primero de la tabla).
    <Fact>
    Sub TratamientoOrdenadoPorSuNombreSeBorra()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos"), dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            TratamientosYMedicamentosTests.ClicCelda(grupos, 1, "Grupo")   ' CONSERVADORA
            OrdenarDeLaZALaA(dgv, "SubGrupo")
            Assert.Equal("CO03", CStr(dgv.Rows(0).Cells("c_SubGrupo").Value))
            TratamientosYMedicamentosTests.ClicCelda(dgv, 0, "SubGrupo")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            TratamientosYMedicamentosTests.Clic(Ctl(Of Button)(f, "BtnBorrarsubGrupo"))
            Assert.Equal(1, Dialogos.Vistos.Count)
        End Using
        Assert.Equal("CO01,CO02,CO04", CStr(Consulta("SELECT group_concat(c_subgrupo) FROM (SELECT c_subgrupo FROM O_Tratamientos_SubGrupos WHERE c_grupo='CO' ORDER BY c_subgrupo)")))
    End Sub
End Class
