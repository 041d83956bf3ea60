Imports Xunit

''' <summary>Las listas editables de MyConsulta (FrmVistaH con su ficha FrmVistaV) bajo el DataGridView de Mono.</summary>
Public Class RejillasTests
    <Fact>
    Sub UsuarioAñadidoYCambiadoPorSuFicha()
        Preparar()
        ' Herramientas › Configuración › Usuarios (MDI.Arranque)
        Dim f As New FrmVistaH With {.Titulo = "Usuarios y médicos", .SqlString = "SELECT * FROM Agenda_medicos", .NombreTabla = "Agenda_medicos", .CampoClave = "Id_Medico",
            .AnchosColumnas = New Hashtable From {{"nombre", 300}}, .CamposOcultos = "nif direccion cp localidad telefono fax", .CamposBloqueados = "id_medico",
            .ValoresPredefinidos = New Hashtable From {{"primeratabla", "VISITASG"}, {"tablasacceso", "TODAS"}}, .PermitirAñadir = True, .PermitirModificar = True, .TextoAbuscar = ""}
        f.Show() : Esperar()
        Dim dgv = Ctl(Of DataGridView)(f, "DGV")
        Dim usuarios = CInt(Consulta("SELECT COUNT(*) FROM agenda_medicos"))
        ' En la última fila y Tab, como quien busca dónde escribir uno nuevo
        dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells("nombre")
        GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {Keys.Tab})
        Esperar()
        Assert.Equal(usuarios, dgv.Rows.Count)
        ' F3: su ficha, Nuevo, el nombre y una casilla
        Ctl(Of Button)(f, "BtnVista").PerformClick() : Esperar()
        Dim ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
        Ctl(Of Button)(ficha, "BtnNuevo").PerformClick() : Esperar()
        EscribirEnFicha(ficha, "_Texnombre", "Dra. Ana Ruiz")
        Dim recetas = Ctl(Of CheckBox)(ficha, "_CheRecetas")
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(recetas, {EventArgs.Empty})   ' el clic de Mono
        recetas.Focus() : recetas.Checked = True
        Ctl(Of Button)(ficha, "BtnAceptar").Focus()
        Ctl(Of Button)(ficha, "BtnAceptar").PerformClick() : Esperar(1500)
        Assert.NotEqual(0, CInt(Consulta("SELECT Recetas FROM agenda_medicos WHERE nombre='Dra. Ana Ruiz'")))
        Assert.Contains("Dra. Ana Ruiz", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("nombre").Value)))
        ' F3 otra vez sobre el nuevo: cambiado
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("nombre").Value) = "Dra. Ana Ruiz").Cells("nombre")
        Ctl(Of Button)(f, "BtnVista").PerformClick() : Esperar()
        ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
        EscribirEnFicha(ficha, "_TexNombreCorto", "AR")
        Ctl(Of Button)(ficha, "BtnAceptar").PerformClick() : Esperar(1500)
        Assert.Equal("AR", CStr(Consulta("SELECT NombreCorto FROM agenda_medicos WHERE nombre='Dra. Ana Ruiz'")))
        Assert.Contains("AR", dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("NombreCorto").Value)))
        f.Close()
    End Sub

    ' Menú › Medicamentos, F3 y Nuevo: la ficha nueva muestra el RMO 1 que se guarda (Mono no daba a sus
    ' cajas lo que Nuevo escribe en la fila nueva tras ir a ella).
    <Fact>
    Sub NuevoEnLaFichaDeMedicamentosMuestraSuRMO()
        Dim ventana = PrincipalEnPantalla()
        CType(GetType(MDI).GetProperty("MenMedicamentos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem).PerformClick()
        Esperar()
        Dim lista = ventana.MdiChildren.OfType(Of FrmVistaH).Last
        Ctl(Of Button)(lista, "BtnVista").PerformClick() : Esperar()
        Dialogos.Contestar()
        Using ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
            Ctl(Of Button)(ficha, "BtnNuevo").PerformClick()
            Assert.Equal("1", Ctl(Of TextBox)(ficha, "_NumRMO").Text)
        End Using
        lista.Close()
    End Sub

    ' Lo tecleado nada más abrir Medicamentos, sin un clic, empieza el medicamento de la línea vacía; Mono dejaba la
    ' celda actual en la columna id, que se oculta, y lo escrito iba a ella y la rejilla ya no dejaba salir.
    <Fact>
    Sub LoTecleadoAlAbrirMedicamentosEmpiezaElMedicamento()
        Using m = MedicamentosEnPantalla()
            Dim dgv = Ctl(Of DataGridView)(m, "DGV")
            dgv.Focus() : Esperar()
            Process.Start("xdotool", "type NOLOTIL").WaitForExit() : Esperar()
            Assert.Equal("medicamento", dgv.CurrentCell.OwningColumn.Name)
            Assert.Equal("NOLOTIL", dgv.CurrentCell.EditedFormattedValue)
        End Using
    End Sub

    ' Una medida escrita en su lista con la fecha vacía (la columna no tiene valor por defecto) se guarda con la fecha nula; el
    ' total de la columna de importes guarda los céntimos.
    <Fact>
    Sub MedidaConFechaVaciaYTotalConCentimos()
        Preparar()
        Consulta("INSERT INTO medidas (cp, fecha, medida) VALUES (1, #1/10/2030#, 123456.78)")
        Dim lista = Function() New FrmVistaH With {.Titulo = "Medidas", .SqlString = "SELECT * FROM medidas", .NombreTabla = "medidas", .CampoClave = "id_Medida",
                                                   .PermitirAñadir = True, .PermitirModificar = True, .PermitirBorrar = True, .TotalizarColumnas = "medida"}
        Using f = lista()
            f.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Teclear(dgv, 1, "cp", "1")
            Teclear(dgv, 1, "medida", "0,01")
            dgv.CurrentCell = dgv.Rows(0).Cells("medida") : Esperar()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM medidas WHERE medida=0.01 AND fecha IS NULL")))
        Using f = lista()
            f.Show() : Esperar()
            Assert.Equal("123456,79", Ctl(Of Panel)(f, "PanTotales").Controls(0).Text)
        End Using
    End Sub

    ' Una medida cambiada en su lista guarda la hora que tenía su fecha.
    <Fact>
    Sub MedidaCambiadaGuardaLaHoraDeSuFecha()
        Preparar()
        Consulta("INSERT INTO medidas (cp, fecha, medida) VALUES (1, #1/10/2030 10:30:00#, 5), (1, #1/11/2030#, 6)")
        Using f As New FrmVistaH With {.Titulo = "Medidas", .SqlString = "SELECT * FROM medidas ORDER BY fecha", .NombreTabla = "medidas", .CampoClave = "id_Medida",
                                       .PermitirAñadir = True, .PermitirModificar = True, .PermitirBorrar = True}
            f.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Teclear(dgv, 0, "medida", "7")
            dgv.CurrentCell = dgv.Rows(1).Cells("medida") : Esperar()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM medidas WHERE medida=7 AND fecha=#1/10/2030 10:30:00#")))
    End Sub

    ' Una lista que deja borrar pero no modificar: lo tecleado en una celda no se guarda, tampoco al cerrarla.
    <Fact>
    Sub ListaQueSoloDejaBorrarNoGuardaLoTecleado()
        Preparar()
        Consulta("INSERT INTO medidas (cp, fecha, medida) VALUES (1, #1/10/2030#, 5)")
        Dim f As New FrmVistaH With {.Titulo = "Medidas", .SqlString = "SELECT * FROM medidas", .NombreTabla = "medidas", .CampoClave = "id_Medida", .PermitirBorrar = True}
        f.Show() : Esperar()
        Dim dgv = Ctl(Of DataGridView)(f, "DGV")
        dgv.CurrentCell = dgv.Rows(0).Cells("medida") : dgv.Focus() : Esperar()
        TeclearEnLaVentana("Medidas", "7")
        f.Close()
        Assert.Equal(5, CInt(Consulta("SELECT medida FROM medidas")))
    End Sub

    ' Menú › Agenda › Citas con el «Hasta» quitado (clic en su etiqueta): busca solo el día «Desde».
    <Fact>
    Sub CitasConElHastaQuitadoBuscanUnSoloDia()
        Preparar()
        Consulta("INSERT INTO agenda_citacion (fecha, hora, nombre) VALUES (#3/2/2030#, '10:00', 'ANA'), (#3/4/2030#, '10:00', 'LUIS')")
        Using f As New FrmVistaH With {.Titulo = "Citas", .SqlString = "SELECT idcita, Fecha, Hora, Nombre,MotivoC,Aseguradora FROM agenda_citacion WHERE nombre <> '~~' ",
                                       .NombreTabla = "agenda_citacion", .CampoClave = "idcita", .CamposOcultos = "idcita", .PanelFechasVisibles = True, .CampoFecha = "fecha",
                                       .FechaDesde = "02/03/2030", .FechaHasta = "04/03/2030", .TextoAbuscar = ""}
            f.Show() : Esperar()
            Assert.Equal(2, Ctl(Of DataGridView)(f, "DGV").Rows.Count)
            Evento(Ctl(Of Label)(f, "LabFecha2"), "Click", EventArgs.Empty)
            Ctl(Of Button)(f, "BtnBuscar").PerformClick() : Esperar()
            Assert.Equal({"ANA"}, Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("nombre").Value)))
        End Using
    End Sub
End Class
