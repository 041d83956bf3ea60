Imports Xunit

''' <summary>Las consultas guardadas de NorbeBex.sql leídas por el código del programa que las usa.</summary>
Public Class VistasTests
    <Fact>
    Sub FacturaCobradaEnParteSaleEnFacturasPendientesYMovimientos()
        Puesto()
        Dim doc = Factura("100", "40")
        ' La lista de facturas de MDIevent (BtnTipoFacTodas) sobre V_facturas
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas WHERE id_Cuenta <> 4   ORDER by Fecha, NumDoc", .CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto",
            .Titulo = "Facturas", .NombreTabla = "V_facturas", .CampoClave = "Id_documento", .TotalizarColumnas = "importe;pendiente;abonado",
            .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CampoFecha = "fecha", .PanelFechasVisibles = True}
        lista.SqlStringInicial = lista.SqlString
        lista.Show() : Application.DoEvents()
        Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
        dgv.Columns("pendiente").DefaultCellStyle.Format = "N2"
        Dim fila = dgv.Rows(0)
        Assert.Equal(doc.NumDoc, CStr(fila.Cells("numdoc").Value))
        Assert.Equal(40.0, CDbl(fila.Cells("abonado").Value))
        Assert.Equal(60.0, CDbl(fila.Cells("pendiente").Value))
        ' Buscada por su fecha tal como se escribe (Access compara la fecha como texto: 15/12/2026 10:05:00)
        Ctl(Of TextBox)(lista, "TexBuscar").Text = Today.ToShortDateString
        Ctl(Of Button)(lista, "BtnBuscar").PerformClick() : Application.DoEvents()
        Assert.Equal({doc.NumDoc}, dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("numdoc").Value)))
        lista.Close()
        ' Pendientes de cobro (MDI.Paneles: WHERE pendiente) y el movimiento de caja sin cerrar
        Assert.Equal(60.0, CDbl(Consulta("SELECT pendiente FROM v_pendientes_cobro WHERE pendiente AND numdoc='" & doc.NumDoc & "'")))
        Assert.Equal("EFEC", CStr(Consulta("SELECT forma FROM V_MOVIMIENTOS WHERE id_cierre=0 AND tipo='C' AND numdoc='" & doc.NumDoc & "'")))
        Factura("60", "60").NuevoMovimiento("-60", "EFEC", "", Now.ToString, 1, 1, 0)
        Assert.Null(Consulta("SELECT numdoc FROM v_pendientes_cobro WHERE numdoc='" & doc.NumDoc & "' AND pendiente=0"))
    End Sub

    <Fact>
    Sub CierreDeCajaMarcaLosMovimientos()
        Puesto()
        Dim doc = Factura("100", "100")
        Factura("30", "30", "TARJ")
        Dim cierre As New FrmCerrarCaja With {.Operario = "ADMIN"}
        cierre.Show() : Application.DoEvents()
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.No))
        Ctl(Of Button)(cierre, "BtnCerrarCaja").PerformClick()
        Application.DoEvents()
        Dim idCierre = CLng(Consulta("SELECT MAX(id_cierre) FROM cierres"))
        Assert.True(idCierre > 0, String.Join(" / ", Dialogos.Vistos))
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM v_movimientos WHERE id_cierre=0")))
        Assert.Equal(130.0, CDbl(Consulta("SELECT [total caja] FROM v_cierres WHERE id_cierre=" & idCierre)))
        Assert.Equal(100.0, CDbl(Consulta("SELECT efec FROM v_cierres WHERE id_cierre=" & idCierre)))
        cierre.Close()
        ' El cierre central del día (Explotación): sumas por TPV y por operario del cierre hecho.
        Dim central As New FrmCierreCajaCentral
        Dialogos.Contestar()
        central.Show() : Application.DoEvents()
        Ctl(Of ComboBox)(central, "CmbCierres").SelectedIndex = 1   ' ese cierre, comparado con lo guardado: cuadra
        Assert.True(Dialogos.Vistos.Count = 0, String.Join(" / ", Dialogos.Vistos))
        Dim tpv = Ctl(Of DataGridView)(central, "DGV_TPVs").Rows(0)
        Assert.Equal({"130,00", "100,00", "30,00"}, {"total", "efec", "tarj"}.Select(Function(c) CStr(tpv.Cells(c).Value)))
        Dim operario = Ctl(Of DataGridView)(central, "DGVoperarios").Rows(0)
        Assert.Equal({"ADMINISTRADOR", "130,00", "130,00"}, {"operario", "facturado", "encaja"}.Select(Function(c) CStr(operario.Cells(c).Value)))
        central.Close()
    End Sub

    ''' <summary>Explotación › Médicos (MDI.Listados): la ficha del médico DR LOPEZ (tanto 10), como la abre FrmVistaH.BtnVista.</summary>
    Private Function FichaDeMedico() As FrmVistaV
        Consulta("INSERT INTO medicos_externos (c_medico, nombre, tanto) VALUES (1, 'DR LOPEZ', 10)")
        Dim id = CInt(Consulta("SELECT id FROM medicos_externos WHERE c_medico=1"))
        Dim ficha As New FrmVistaV With {.Titulo = "Médicos", .NombreTabla = "medicos_externos", .CampoClave = "Id", .valorCampoClave = id, .PermitirModificar = True,
            .CamposOcultos = "Id", .CamposBloqueados = "", .SqlString = "SELECT [Id], [c_medico], [nombre], [tanto] FROM [medicos_externos] WHERE [Id] = " & id}
        ficha.Show() : Application.DoEvents()
        Return ficha
    End Function

    <Fact>
    Sub TantoDeUnMedicoCambiadoEnSuFichaCuentaEnSusComisiones()
        Puesto()
        Dim ficha = FichaDeMedico()
        Dim tanto = Ctl(Of TextBox)(ficha, "_Numtanto")
        tanto.Focus() : tanto.Text = "12,5"
        Ctl(Of Button)(ficha, "BtnAceptar").Focus()   ' al salir de la caja el valor pasa a la fila
        Ctl(Of Button)(ficha, "BtnAceptar").PerformClick()
        ' La comisión del médico sobre una factura suya (V_COMISIONES_OPERARIOS: importe * tanto / 100)
        Factura("200")
        Assert.Equal(25.0, CDbl(Consulta("SELECT [importe medico] FROM V_COMISIONES_OPERARIOS WHERE id_operario=1")))
    End Sub

    ' En la ficha de un médico (F3 en Herramientas › Configuración › Médicos) el nombre es una caja de una línea
    ' (TEXT(50) en NorbeBex.sql); Enter tras lo tecleado al final pasa al campo siguiente y lo guardado no lleva salto de línea.
    <Fact>
    Sub EnterEnElNombreDeUnMedicoNoGuardaSaltoDeLinea()
        Puesto()
        Dim ficha = FichaDeMedico()
        Dim nombre = Ctl(Of TextBox)(ficha, "_Texnombre")
        Assert.False(nombre.Multiline)
        ClicQueLlegue(nombre, nombre.Width - 5, 5)      ' tras el texto
        Process.Start("xdotool", "type --delay 30 "" H2""").WaitForExit()
        Process.Start("xdotool", "key Return").WaitForExit()
        Esperar()
        Assert.Same(Ctl(Of TextBox)(ficha, "_Numtanto"), ficha.ActiveControl)
        Ctl(Of Button)(ficha, "BtnAceptar").PerformClick()
        Assert.Equal("DR LOPEZ H2", CStr(Consulta("SELECT nombre FROM medicos_externos WHERE c_medico=1")))
    End Sub

    ''' <summary>
    ''' La lista de ese elemento del menú (Herramientas › Configuración) en una ventana principal que se ve, y F3 en la
    ''' columna de su primera fila: la ficha que abre.
    ''' </summary>
    Private Function FichaDeLaPrimeraFila(ByVal contenedor As Form, ByVal menu As String, ByVal columna As String) As FrmVistaV
        Dim principal = Predeterminado(Of MDI)()
        CType(GetType(MDI).GetProperty(menu, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(principal), ToolStripMenuItem).PerformClick()
        Dim lista = principal.MdiChildren.OfType(Of FrmVistaH).Single
        contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
        lista.MdiParent = contenedor
        lista.Show()
        Esperar()
        Dim rejilla = Ctl(Of DataGridView)(lista, "DGV")
        Dim celda = rejilla.GetCellDisplayRectangle(rejilla.Columns(columna).Index, 0, False)
        ClicQueLlegue(rejilla, celda.X + 10, celda.Y + 5)
        Process.Start("xdotool", "key F3").WaitForExit()
        Esperar(1500)
        Return Application.OpenForms.OfType(Of FrmVistaV).Single
    End Function

    ' El tanto escrito en la ficha que F3 abre desde Herramientas › Configuración › Médicos y, con el foco aún en
    ' su caja, Ctrl+S (pintado en Aceptar) lo guardan y la cierran como el botón (Mono no registraba el atajo que el diseñador
    ' da tras poner el elemento en su barra). La S, que se suelta con la lista ya a la vista, no empieza a
    ' editar su celda (ni sale el aviso de error de la columna); ni sus repeticiones, pulsada 1 s más.
    <Fact>
    Sub CtrlSEnLaFichaNoEditaLaListaDeMedicos()
        Puesto()
        Consulta("INSERT INTO medicos_externos (c_medico, nombre, tanto) VALUES (1, 'DR LOPEZ', 10)")
        Using contenedor As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
            Dim tanto = Ctl(Of TextBox)(FichaDeLaPrimeraFila(contenedor, "MenMedicos", "tanto"), "_Numtanto")
            Dim rejilla = Ctl(Of DataGridView)(contenedor.MdiChildren.Single, "DGV")
            ClicQueLlegue(tanto, 5, 5)
            tanto.Text = "12,5"
            Dialogos.Contestar()
            Dim ficha = tanto.FindForm
            Process.Start("xdotool", "keydown ctrl+s").WaitForExit()
            Dim limite = Now.AddSeconds(5)
            Do Until ficha.IsDisposed OrElse Now > limite : Application.DoEvents() : Loop  ' antes de que la tecla pulsada se repita
            contenedor.Activate() : Esperar(1000)      ' la lista recibe las teclas, como en la ventana principal, y las repeticiones
            Process.Start("xdotool", "keyup s keyup ctrl").WaitForExit()
            Esperar()
            Assert.Equal(12.5, CDbl(Consulta("SELECT tanto FROM medicos_externos WHERE c_medico=1")))
            Assert.False(rejilla.IsCurrentCellInEditMode)
            Assert.Empty(Dialogos.Vistos)
            contenedor.MdiChildren.Single.Close()
        End Using
    End Sub

    ' Nuevo en la ficha de CAJA CENTRAL (id 0) de Herramientas › Configuración › Bancos y Cajas da una ficha en
    ' blanco; su clave, que hace la base, no era la 0 de la fila cargada; con un nombre y Ctrl+S, un banco nuevo con id nuevo.
    <Fact>
    Sub NuevoEnLaFichaDeCajaCentralAñadeUnBanco()
        Puesto()
        AddHandler Application.ThreadException, AddressOf Application_ThreadException   ' como MDI_Load: el error, en un MsgBox
        Using contenedor As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
            Dim ficha = FichaDeLaPrimeraFila(contenedor, "MenBancosYcajas", "banco")
            Dialogos.Contestar()
            ClicQueLlegue(Ctl(Of Button)(ficha, "BtnNuevo"), 10, 10)
            Dim banco = Ctl(Of TextBox)(ficha, "_Texbanco")
            Assert.Equal("", banco.Text)
            ClicQueLlegue(banco, 5, 5)
            Process.Start("xdotool", "type --delay 30 ""BANCO NUEVO""").WaitForExit()
            Process.Start("xdotool", "key ctrl+s").WaitForExit()
            Esperar(1500)
            RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal(21, CInt(Consulta("SELECT id_banco FROM bancos WHERE banco='BANCO NUEVO'")))
            Assert.Equal("CAJA CENTRAL", CStr(Consulta("SELECT banco FROM bancos WHERE id_banco=0")))
            Assert.Equal(22, CInt(Consulta("SELECT COUNT(*) FROM bancos")))
            contenedor.MdiChildren.Single.Close()
        End Using
    End Sub

    ' Un error en lo que hace un atajo (Ctrl+N en esa ficha, en una base hecha antes de que la clave de bancos
    ' fuera de la base) sale en el aviso del programa, como tras un clic, y el programa sigue (Mono lo acababa).
    <Fact>
    Sub UnErrorEnElAtajoDeLaFichaSaleEnSuAvisoYElProgramaSigue()
        Puesto()
        Consulta("DROP TABLE bancos")
        Consulta("CREATE TABLE bancos (id_banco LONG PRIMARY KEY, banco TEXT(70))")
        Consulta("INSERT INTO bancos (id_banco, banco) VALUES (0, 'CAJA CENTRAL')")
        Dim errores = IO.Path.Combine(Application.StartupPath, "Errores_BrinoLix.txt")
        Dim antes = If(IO.File.Exists(errores), IO.File.ReadAllText(errores).Length, 0)
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        Using contenedor As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
            Dim ficha = FichaDeLaPrimeraFila(contenedor, "MenBancosYcajas", "banco")
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Process.Start("xdotool", "key ctrl+n").WaitForExit()
            Esperar(1500)
            RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
            Assert.Single(Dialogos.Vistos)
            Assert.Contains("Value '0' is already present", IO.File.ReadAllText(errores).Substring(antes))
            Assert.False(ficha.IsDisposed)
            ficha.Close()
            contenedor.MdiChildren.Single.Close()
        End Using
    End Sub

    <Fact>
    Sub ListasDeExplotacionLeenSusVistas()
        Puesto()
        Factura("100", "40")
        Factura("50", , , 2, "C")   ' compra al proveedor genérico, sin pagar
        Consulta("INSERT INTO articulos (codArt, descripcion, cantidad, CantMinima, ControlStock) VALUES ('B1', 'GUANTES', 2, 5, -1)")
        ' Consulta, columna que lee la lista del menú y su valor (MDI.LineaComandos, MDI.Consultas, MDIevent)
        Dim listas = {({"SELECT * FROM V_FACTURADO_AÑO", "total", "100"}), ({"SELECT * FROM V_FACTURADO_MES_Y_OPERARIO", "nombre", "ADMINISTRADOR"}),
                      ({"SELECT * FROM V_FACTURADO_DIA", "total", "100"}), ({"SELECT * FROM V_diario ORDER BY fecha", "debe", "100"}),
                      ({"SELECT * FROM v_pendientes_pago", "pendiente", "50"}), ({"SELECT * FROM V_movimientos_de_cobro ORDER BY fecha", "importe", "40"}),
                      ({"SELECT * FROM V_COMPRAS  ORDER by Fecha, NumDoc", "importe", "50"}), ({"SELECT * FROM V_ARTICULOS_BAJO_MINIMO ORDER BY descripcion", "descripcion", "GUANTES"}),
                      ({"SELECT * FROM V_COMISIONES_OPERARIOS", "importe facturado", "100"})}
        For Each l In listas
            Dim lista As New FrmVistaH With {.SqlString = l(0), .Titulo = "", .NombreTabla = "", .CampoClave = "", .CamposOcultos = "", .CamposBloqueados = ""}
            lista.Show() : Application.DoEvents()
            Assert.Equal(l(2), Convert.ToString(Ctl(Of DataGridView)(lista, "DGV").Rows(0).Cells(l(1)).Value))
            lista.Close()
        Next
    End Sub

    ' F3 en un cobro de Movimientos › de Cobros realizados (MDI.Consultas) abre su ficha entera, con la fecha del
    ' cobro (el selector de fecha de Mono no toma en su texto la hora que le daba el enlace, y la ficha quedaba a medias), y
    ' su Aceptar la cierra.
    <Fact>
    Sub F3EnUnCobroMuestraSuFecha()
        Puesto()
        Factura("100", "40")
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_movimientos_de_cobro ORDER BY fecha", .Titulo = "Movimientos de cobros a Clientes", .NombreTabla = "V_movimientos_de_cobro",
            .CampoClave = "id_movimiento", .CamposOcultos = "id_movimiento;id_cierre;id_cuenta", .CamposBloqueados = "", .TextoAbuscar = ""}
        Dialogos.Contestar()
        lista.Show() : Esperar()
        Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
        dgv.CurrentCell = dgv.Rows(0).Cells("importe")
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(dgv.Columns("importe").Index, 0)})
        GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New KeyEventArgs(Keys.F3)})
        Esperar()
        Dim ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
        Assert.Empty(Dialogos.Vistos)
        Assert.Equal(Today.ToShortDateString, Ctl(Of DateTimePicker)(ficha, "_Datfecha").Text)
        Ctl(Of Button)(ficha, "BtnAceptarSolo").PerformClick()      ' se cierra aunque numcaja esté vacío
        Assert.True(ficha.IsDisposed)
        lista.Close()
    End Sub

    ' El total de una columna con decimales (FrmVistaH.Totalizar) se sumaba en Single y perdía los céntimos.
    <Fact>
    Sub TotalDeUnaColumnaConDecimalesGuardaLosCentimos()
        Puesto()
        For i = 1 To 3 : Factura("45678,91") : Next
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas", .Titulo = "Facturas", .NombreTabla = "V_facturas", .CampoClave = "Id_documento",
            .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CamposBloqueados = "", .TotalizarColumnas = "importe"}
        lista.Show() : Esperar(1000)
        Assert.Equal(137036.73, CDbl(Ctl(Of DataGridView)(lista, "DGV").Columns("importe").Tag))
        Assert.Equal("137036,73", Ctl(Of Panel)(lista, "PanTotales").Controls(0).Text)
        lista.Close()
    End Sub

    ' Una búsqueda sin filas tras otra con filas dejaba a la vista (y para imprimir) los totales de la anterior.
    <Fact>
    Sub BuscarSinResultadosQuitaLosTotales()
        Puesto()
        Factura("100")
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas", .Titulo = "Facturas", .NombreTabla = "V_facturas", .CampoClave = "Id_documento",
            .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CamposBloqueados = "", .TotalizarColumnas = "importe"}
        lista.Show() : Esperar(1000)
        Assert.Equal("100", Ctl(Of Panel)(lista, "PanTotales").Controls(0).Text)
        Ctl(Of TextBox)(lista, "TexBuscar").Text = "NADIE"
        Ctl(Of Button)(lista, "BtnBuscar").PerformClick() : Esperar(1000)
        Assert.Equal(0, Ctl(Of DataGridView)(lista, "DGV").Rows.Count)
        Assert.Empty(Ctl(Of Panel)(lista, "PanTotales").Controls)
        Assert.Null(Ctl(Of DataGridView)(lista, "DGV").Columns("importe").Tag)
        lista.Close()
    End Sub

    ' Copiar (FrmVistaH.BtnCopiarPP) en una lista sin filas fallaba (el límite -1 en un UShort).
    <Fact>
    Sub CopiarUnaListaSinFilasNoFalla()
        Puesto()
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas", .Titulo = "Facturas", .NombreTabla = "V_facturas", .CampoClave = "Id_documento",
            .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CamposBloqueados = ""}
        lista.Show() : Application.DoEvents()
        Ctl(Of Button)(lista, "BtnCopiarPP").PerformClick()
        Assert.Contains("importe", Clipboard.GetText.ToLower)
        lista.Close()
    End Sub

    ' Desglose de facturas (MDI.Paneles) sacaba también los documentos cuyo número de factura se devolvió (factura '').
    <Fact>
    Sub DesgloseDeFacturasDejaFueraLasDevueltas()
        Puesto()
        Factura("100").GenerarNumeroDeFactura()
        Dim devuelta = Factura("50")
        devuelta.GenerarNumeroDeFactura()
        devuelta.DevolverNumeroDeFactura()
        Assert.Equal("", CStr(Consulta("SELECT factura FROM documentos WHERE numdoc='" & devuelta.NumDoc & "'")))
        Dim principal = Predeterminado(Of MDI)()
        CType(GetType(MDI).GetProperty("MenDesgloceDeFacturas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(principal), ToolStripMenuItem).PerformClick()
        Using contenedor As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
            Dim lista = principal.MdiChildren.OfType(Of FrmVistaH).Single
            contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
            lista.MdiParent = contenedor
            lista.Show()
            Esperar()
            Dim filas = Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
            Assert.Equal({100.0}, filas.Select(Function(r) CDbl(r.Cells("importe").Value)))
            lista.Close()
        End Using
    End Sub

    ' Con "Hasta" pulsado (su fecha oculta: un solo día), la búsqueda es de ese día, no hasta la fecha oculta.
    <Fact>
    Sub UnSoloDiaNoBuscaHastaLaFechaOculta()
        Puesto()
        Dim a = Factura("10"), b = Factura("20")
        Consulta("UPDATE documentos SET fecha=#03/10/2025 10:00:00# WHERE id_documento=" & a.Id_Documento)
        Consulta("UPDATE documentos SET fecha=#03/20/2025 10:00:00# WHERE id_documento=" & b.Id_Documento)
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas", .Titulo = "Facturas", .NombreTabla = "V_facturas", .CampoClave = "Id_documento",
            .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CampoFecha = "fecha", .PanelFechasVisibles = True, .FechaDesde = "10/03/2025", .FechaHasta = "20/03/2025"}
        lista.Show() : Esperar(1000)
        DocumentosTests.Pulsar(lista, "LabFecha2_Click")
        Ctl(Of Button)(lista, "BtnBuscar").PerformClick() : Esperar(1000)
        Dim filas = Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
        Assert.Equal({a.NumDoc}, filas.Select(Function(r) CStr(r.Cells("numdoc").Value)))
        lista.Close()
    End Sub

    ' El calendario del listado por cliente (MDI.ExplotacionCliente) se abre en la fecha ya escrita en su caja, y Aceptar la deja.
    <Fact>
    Sub CalendarioDelListadoPorClienteTomaLaFechaEscrita()
        Puesto()
        Dim principal = Predeterminado(Of MDI)()
        Dim desde = Ctl(Of TextBox)(principal, "TexFechaIcliente")
        desde.Text = "15/03/2025"
        For Each manejador In {"BtnCalendarioFechaIniCliente_Click", "BtnAceptarFecha_Click"}
            GetType(MDI).GetMethod(manejador, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(principal, {Nothing, EventArgs.Empty})
        Next
        Assert.Equal("15/03/2025", desde.Text)
    End Sub
End Class
