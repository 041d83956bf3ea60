Imports System.Reflection
Imports Xunit

''' <summary>Las ventas, compras, gastos, entregas y cierres de NorbeBex, y sus documentos impresos.</summary>
Public Class DocumentosTests
    Friend Shared Sub Pulsar(ByVal formulario As Form, ByVal manejador As String)
        formulario.GetType.GetMethod(manejador, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(formulario, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' NorbeBex.exe (el de su carpeta de compilación, junto a Compactador2010.exe) arrancado como lo hace un usuario nuevo
    ''' en una instalación nueva, hasta la ventana principal de su primera sesión: alta del PC (se cierra), ADMINISTRADOR /
    ''' api, aviso del logotipo, contadores del año, datos de la empresa (FrmDatosIniciales los envía a la web de registro:
    ''' aquí un responde-web de la propia prueba, alcanzado como proxy).
    ''' </summary>
    Friend Shared Function PrimeraSesion(ByVal carpeta As String, ByVal web As Net.HttpListener) As Programa
        Const exe As String = "../../../../001_NorbeBex/src/bin/Debug/NorbeBex.exe"
        Using alta As New Programa(exe, carpeta)
            Assert.True(alta.EsperarVentana("Consulta"), "pregunta de cierres de caja")
            alta.Teclas("Return", "Return")
            Assert.True(alta.Terminado())
        End Using
        Dim puerto = New Random().Next(20000, 30000)
        web.Prefixes.Add("http://*:" & puerto & "/")
        web.Start()
        Dim responder As AsyncCallback = Nothing
        responder = Sub(r)
                        Try
                            web.EndGetContext(r).Response.Close()
                            web.BeginGetContext(responder, Nothing)
                        Catch
                        End Try
                    End Sub
        web.BeginGetContext(responder, Nothing)
        Dim p As New Programa(exe, carpeta, "", New Dictionary(Of String, String) From {{"http_proxy", "http://127.0.0.1:" & puerto}, {"no_proxy", "127.0.0.1,localhost"}})
        Assert.True(p.EsperarVentana("Contol de acceso"), "entrada de usuario")
        Threading.Thread.Sleep(2000)
        p.Escribir("api") : p.Teclas("Return")
        Assert.True(p.EsperarVentana("^OK$"), "aviso de que falta el logotipo")
        p.Teclas("Return")
        Do Until p.EsperarVentana("Datos Iniciales", 3)
            p.Teclas("Return")   ' Sí: los contadores del año nuevo a cero
        Loop
        p.Escribir("Clinica Prueba") : p.Teclas("Tab")
        p.Escribir("B12345678") : p.Teclas("Tab")
        p.Escribir("prueba@ejemplo.es") : p.Teclas("Tab", "Tab", "Tab", "Tab", "Tab", "space")
        Assert.True(p.EsperarVentana("^1$"), "ventana principal (días de prueba)")
        Threading.Thread.Sleep(2000)
        Return p
    End Function

    ''' <summary>Un clic (xdotool) en la ventana visible de ese nombre: un botón, una etiqueta…</summary>
    Friend Shared Sub Clic(ByVal nombre As String)
        Dim buscar = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & nombre & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim ventana = buscar.StandardOutput.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).First
        Process.Start("xdotool", "mousemove --window " & ventana & " 8 8 click 1").WaitForExit()
    End Sub

    ''' <summary>
    ''' La primera sesión (la de los datos de la empresa): F9 abre el panel de cobro con sus botones, y Configuración
    ''' su panel, con el operario de la entrada; en una factura, lo tecleado tras elegir el cliente llega al artículo.
    ''' </summary>
    <Fact>
    Sub PrimeraSesionCobraYtecleaTrasElegirCliente()
        Dim carpeta = NuevaInstalacion()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('A1', 'CONSULTA GENERAL', 30, 0)")
        Call New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "555", "", "", "", "", "")
        Using web As New Net.HttpListener, p = PrimeraSesion(carpeta, web)
            p.Teclas("F1")
            Assert.True(p.EsperarVentana("^Total: 0,00$"), "factura nueva")
            p.Teclas("F2")
            Assert.True(p.EsperarVentana("^Clientes"), "lista de clientes")
            p.Teclas("Return")                                   ' la única: ANA GARCIA
            p.Escribir("A1") : p.Teclas("Return")
            Assert.True(p.EsperarVentana("^Total: 30,00$"), "el artículo tecleado")
            p.Teclas("F9")
            Assert.True(p.EsperarVentana("^Cobro Efectivo$"), "botones del panel de cobro")
            Assert.False(p.EsperarVentana("PermitirUsuarioCobro", 1))
            p.Teclas("Escape", "Escape", "Escape")
            Threading.Thread.Sleep(1000)
            Clic("^Configuraci")
            Assert.True(p.EsperarVentana("^Eliminar Documento$"), "panel de configuración")
            Assert.False(p.Proceso.HasExited)
        End Using
    End Sub

    ''' <summary>Listados › Cierres de Caja (MDI.Listados): cada columna que totaliza tiene su total, también [total anulado].</summary>
    <Fact>
    Sub ListaDeCierresTotalizaElTotalAnulado()
        Puesto()
        Factura("100", "100")
        Dim cierre As New FrmCerrarCaja With {.Operario = "ADMIN"}
        cierre.Show() : Application.DoEvents()
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.No))
        Ctl(Of Button)(cierre, "BtnCerrarCaja").PerformClick()
        cierre.Close()
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM v_cierres", .NombreTabla = "v_cierres", .CampoClave = "", .CampoFecha = "fecha", .PanelFechasVisibles = True,
            .TotalizarColumnas = "total facturado;total anulado;total caja;total gastos;efec;tarj;talo;tran;reci", .CamposOcultos = "id_cierre;id_banco;desde;hasta;operario;cred",
            .FechaDesde = Today.AddDays(-30).ToShortDateString, .FechaHasta = Today.ToShortDateString}
        Dialogos.Contestar()
        lista.Show() : Esperar(1000)
        Assert.True(Dialogos.Vistos.Count = 0, String.Join(" / ", Dialogos.Vistos))
        Assert.Equal(9, Ctl(Of Panel)(lista, "PanTotales").Controls.Count)
        lista.Close()
    End Sub

    ''' <summary>Documento › Nueva Entrega a cuenta: su documento lleva "E.C." a la derecha y se abre después.</summary>
    <Fact>
    Sub EntregaAcuentaGuardaSuDocumentoYloAbre()
        Puesto()
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Dim entrega As New FrmEntregasAcuenta
        entrega.Show() : Application.DoEvents()
        Ctl(Of TextBox)(entrega, "TexImporte").Text = "50"
        Ctl(Of Label)(entrega, "LabID_Cuenta").Text = ana.ToString     ' lo que deja el botón Clientes
        Ctl(Of Label)(entrega, "LabNombre").Text = "ANA GARCIA"
        Ctl(Of RadioButton)(entrega, "RadioButton1").Checked = True      ' efectivo
        Ctl(Of Button)(entrega, "BtnAceptar").PerformClick()
        Dim numdoc = CStr(Consulta("SELECT numdoc FROM documentos WHERE id_cuenta=4"))
        Assert.Equal("E.C.", CStr(Consulta("SELECT textoderecha FROM documentos WHERE numdoc='" & numdoc & "'")))
        Dim tpv = Predeterminado(Of MDI)().MdiChildren.OfType(Of FrmTPV).Single
        Assert.Equal(numdoc, tpv.NumeroDocumento)
        tpv.Close()
    End Sub

    ''' <summary>Herramientas › Operaciones delicadas: cada una cambia los documentos que dice, y sólo ésos.</summary>
    <Fact>
    Sub OperacionesDelicadasCambianSoloSusDocumentos()
        Puesto()
        Dim a = Factura("10"), b = Factura("20"), c = Factura("30")
        Dim aa = Format(Now.Year Mod 100, "00")
        Consulta("UPDATE documentos SET factura='1/" & aa & "', nombre='', concepto='VISITA' WHERE numdoc='" & a.NumDoc & "'")
        Consulta("UPDATE documentos SET factura='00002/" & aa & "', nombre='ANA', concepto='' WHERE numdoc='" & b.NumDoc & "'")
        Consulta("UPDATE documentos SET nombre='' WHERE numdoc='" & c.NumDoc & "'")
        Dim dato = Function(campo As String, d As ClaseDocumento) CStr(Consulta("SELECT " & campo & " FROM documentos WHERE numdoc='" & d.NumDoc & "'"))
        Dim mdi As New MDI
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Pulsar(mdi, "PonerCerosIzquierdaFacturaToolStripMenuItem_Click")
        Assert.Equal({"00001/" & aa, "00002/" & aa}, {dato("factura", a), dato("factura", b)})
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Pulsar(mdi, "PasarDeNombreExtraAConceptoToolStripMenuItem_Click")
        Assert.Equal({"VISITA", "ANA", ""}, {dato("concepto", a), dato("concepto", b), dato("nombre", b)})
        Consulta("UPDATE documentos_lineas SET descripcion='RADIOGRAFIA' WHERE id_documento=" & c.Id_Documento)
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Pulsar(mdi, "PrimeraLineaFacturaComoConceptoToolStripMenuItem_Click")
        Assert.Equal({"CONSULTA", "CONSULTA", "RADIOGRAFIA"}, {dato("nombre", a), dato("nombre", b), dato("nombre", c)})
    End Sub

    ' Primera línea como concepto: un documento de líneas en blanco no toma la del siguiente, una primera línea en blanco
    ' no deja "+ " delante y una línea añadida más tarde (tras las de otro documento) no borra las primeras.
    <Fact>
    Sub PrimeraLineaComoConceptoTomaSoloLasLineasDeSuDocumento()
        Puesto()
        Dim a = Factura("10"), b = Factura("20"), c = Factura("30")
        Consulta("UPDATE documentos SET nombre=''")
        Consulta("UPDATE documentos_lineas SET descripcion='' WHERE id_documento IN (" & a.Id_Documento & "," & c.Id_Documento & ")")
        Consulta("UPDATE documentos_lineas SET descripcion='RADIOGRAFIA' WHERE id_documento=" & b.Id_Documento)
        Consulta("INSERT INTO documentos_lineas (id_documento, descripcion) VALUES (" & b.Id_Documento & ", 'EMPASTE')")
        Consulta("INSERT INTO documentos_lineas (id_documento, descripcion) VALUES (" & c.Id_Documento & ", 'LIMPIEZA')")
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Pulsar(New MDI, "PrimeraLineaFacturaComoConceptoToolStripMenuItem_Click")
        Dim nombre = Function(d As ClaseDocumento) CStr(Consulta("SELECT nombre FROM documentos WHERE numdoc='" & d.NumDoc & "'"))
        Assert.Equal({"", "RADIOGRAFIA+ EMPASTE", "LIMPIEZA"}, {nombre(a), nombre(b), nombre(c)})
    End Sub

    ' La factura número 10000 del año guarda su número entero.
    <Fact>
    Sub FacturaDeCincoCifrasGuardaSuNumero()
        Puesto()
        Consulta("UPDATE contadores SET numfaco=9999")
        Dim doc = Factura("10")
        Dim numero = "10000/" & Format(Now.Year Mod 100, "00")
        Assert.Equal(numero, doc.GenerarNumeroDeFactura())
        Assert.Equal(numero, CStr(Consulta("SELECT factura FROM documentos WHERE numdoc='" & doc.NumDoc & "'")))
    End Sub

    ' Anular un documento con una venta abierta después de la ventana de anular: la venta se cierra y el documento se anula.
    <Fact>
    Sub AnularConUnaVentaAbiertaLaCierraYanula()
        Puesto()
        Dim doc = Factura("10")
        Dim anular As New FrmAnularDocumento
        anular.Show() : Application.DoEvents()
        Dim tpv As New FrmTPV With {.NumeroDocumento = doc.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Ctl(Of TextBox)(anular, "TexDocDesde").Text = doc.NumDoc
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
        Ctl(Of Button)(anular, "BtnAceptar").PerformClick()
        Assert.True(tpv.IsDisposed)
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM documentos")))
    End Sub

    ''' <summary>
    ''' Las palabras, con su sitio en puntos (xMin, yMin, xMax, yMax), del PDF que la impresora PDF deja desde ese momento con
    ''' ese texto (pdftotext -bbox, de poppler-utils).
    ''' </summary>
    Friend Shared Function PalabrasImpresas(ByVal desde As Date, ByVal buscar As String) As List(Of Tuple(Of String, Single, Single, Single, Single))
        Dim carpeta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim limite = Now.AddSeconds(30)
        Do
            Threading.Thread.Sleep(1000)
            For Each pdf In IO.Directory.GetFiles(carpeta, "*.pdf").Where(Function(f) IO.File.GetLastWriteTime(f) >= desde)
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim xml = p.StandardOutput.ReadToEnd
                If Not xml.Contains(buscar) Then Continue For
                Return Text.RegularExpressions.Regex.Matches(xml, "xMin=""([-\d.]+)"" yMin=""([-\d.]+)"" xMax=""([-\d.]+)"" yMax=""([-\d.]+)"">([^<]*)<").Cast(Of Text.RegularExpressions.Match).Select(
                    Function(m) Tuple.Create(m.Groups(5).Value, CSng(Val(m.Groups(1).Value)), CSng(Val(m.Groups(2).Value)), CSng(Val(m.Groups(3).Value)), CSng(Val(m.Groups(4).Value)))).ToList
            Next
        Loop While Now < limite
        Return New List(Of Tuple(Of String, Single, Single, Single, Single))
    End Function

    ''' <summary>Una factura de 30 € cobrada, con una línea de texto único (lo impreso por otras pruebas no vale), abierta en el TPV.</summary>
    Friend Shared Function FacturaEnTPV(ByRef linea As String) As FrmTPV
        Puesto()
        pConfiguracion.VerticalSet("ORDEN1", "DATOS EMPRESA FACTURA DINA4") = "CLINICA PRUEBA"   ' lo que deja FrmDatosIniciales
        pConfiguracion = New ClaseSetup : pConfiguracion.CodigoOperario = 1
        Dim doc = Factura("30", "30")
        linea = "CONSULTA" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        Consulta("UPDATE documentos_lineas SET descripcion='" & linea & "' WHERE id_documento=" & doc.Id_Documento)
        Dim tpv As New FrmTPV With {.NumeroDocumento = doc.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Return tpv
    End Function

    Friend Const Mm As Single = 72 / 25.4F   ' puntos del PDF por milímetro

    ''' <summary>
    ''' F10: el ticket (en la impresora PDF, A4) se imprime donde se dibuja, en milímetros: sus importes dentro del papel,
    ''' alineados a su derecha y en la fila de su rótulo, y sus filas sin pisarse.
    ''' </summary>
    <Fact>
    Sub TicketLlevaSusImportesAlaDerechaDelPapel()
        Dim linea As String = ""
        Dim tpv = FacturaEnTPV(linea)
        Dim desde = Now
        Ctl(Of Button)(tpv, "BtnImprimirTicket").PerformClick()
        Dim palabras = PalabrasImpresas(desde, linea)
        tpv.Close()
        ' El de la línea, el subtotal, la base y el total, que acaban en el borde derecho del A4 (210 mm).
        Dim importes = palabras.Where(Function(w) w.Item1 = "30,00" AndAlso w.Item2 > 100 * Mm).ToList
        Assert.Equal(4, importes.Count)
        Assert.All(importes, Sub(w) Assert.InRange(w.Item4, 205 * Mm, 211 * Mm))
        Assert.InRange(palabras.First(Function(w) w.Item1 = "SUBTOTAL:").Item2, 60 * Mm, 80 * Mm)   ' a un tercio del ancho
        Dim fila = Function(texto As String) palabras.First(Function(w) w.Item1 = texto).Item3
        Dim rotulos = {fila("X"), fila("SUBTOTAL:"), fila("BASE"), fila("TOTAL")}
        Assert.All(importes.Zip(rotulos, Function(w, y) w.Item3 - y), Sub(d) Assert.InRange(d, -0.5F * Mm, 0.5F * Mm))
        ' Cada fila empieza bajo la anterior (las palabras de una fila, a menos de 0,5 mm): las líneas en blanco cada 9 mm,
        ' y el texto bajo el logotipo, que va a todo el ancho tras la quinta y adelanta su alto menos 2 mm.
        Dim filas = palabras.OrderBy(Function(w) w.Item3).ToList
        Assert.All(filas.Skip(1).Zip(filas, Function(w, anterior) w.Item3 - If(w.Item3 - anterior.Item3 < 0.5F * Mm, w.Item3, anterior.Item5)), Sub(d) Assert.True(d >= 0, "filas pisadas " & d / Mm & " mm"))
        Assert.InRange(filas(1).Item3 - filas(0).Item3, 8.8F * Mm, 9.2F * Mm)
        Dim logo = Ctl(Of PictureBox)(Predeterminado(Of FrmImagenes)(), "PicLogo")
        Dim bajoLogo As Single = 5 * 9 + 210 * logo.Height / logo.Width - 2
        Assert.InRange(palabras.Where(Function(w) w.Item1 <> ".").Min(Function(w) w.Item3), bajoLogo * Mm, (bajoLogo + 5) * Mm)
    End Sub

    ''' <summary>F11 y el botón Imprimir del visor: las palabras de la factura A4 impresa (con su línea de texto único).</summary>
    Friend Shared Function DocumentoA4Impreso(ByVal tpv As FrmTPV, ByVal linea As String) As List(Of Tuple(Of String, Single, Single, Single, Single))
        Ctl(Of Button)(tpv, "BtnImprimirDocumento").PerformClick()
        Application.DoEvents()
        Dim visor = Application.OpenForms.OfType(Of FrmVisor).Last
        Dim desde = Now
        Ctl(Of Button)(visor, "BtnImprimir").PerformClick()
        visor.Close() : tpv.Close()
        Return PalabrasImpresas(desde, linea)
    End Function

    ''' <summary>F11: la factura A4 se imprime donde FrmVisor la dibuja, en milímetros (X0, Y0 = 0).</summary>
    <Fact>
    Sub DocumentoA4SeImprimeDondeSeDibuja()
        Dim linea As String = ""
        Dim tpv = FacturaEnTPV(linea)
        Dim palabras = DocumentoA4Impreso(tpv, linea)
        Dim sitio = Function(texto As String) palabras.First(Function(w) w.Item1.StartsWith(texto))
        Assert.InRange(sitio("DOCUMENTO:F").Item2, 110 * Mm, 114 * Mm)    ' x0 + 111, y0 + 28
        Assert.InRange(sitio("DOCUMENTO:F").Item3, 27 * Mm, 31 * Mm)
        Assert.InRange(sitio(linea).Item2, 6 * Mm, 10 * Mm)              ' la línea: x0 + 7, y0 + 73
        Assert.InRange(sitio(linea).Item3, 72 * Mm, 76 * Mm)
        Assert.InRange(palabras.Last(Function(w) w.Item1 = "30,00" AndAlso Math.Abs(w.Item3 - sitio(linea).Item3) < 2).Item4, 190 * Mm, 194 * Mm)  ' su importe, hasta x0 + 193
        Assert.InRange(palabras.First(Function(w) w.Item1 = tpv.NumeroDocumento).Item3, 11.1F * Mm, 12.5F * Mm)  ' el número del código de barras, en (0, 9,1 + 2)
    End Sub

    ''' <summary>F11 sin datos de empresa: a la pregunta de configurarlos, No, y la factura A4 se imprime.</summary>
    <Fact>
    Sub DocumentoSinDatosDeEmpresaSeImprime()
        Dim linea As String = ""
        Dim tpv = FacturaEnTPV(linea)
        Consulta("DELETE FROM confi_vertical WHERE grupo='DATOS EMPRESA FACTURA DINA4'")
        pConfiguracion = New ClaseSetup : pConfiguracion.CodigoOperario = 1
        Dialogos.Contestar(Resultado(DialogResult.No))
        Assert.Contains(linea, DocumentoA4Impreso(tpv, linea).Select(Function(w) w.Item1))
    End Sub

    ''' <summary>F12 › por el total: el recibo se imprime donde FrmVisor lo dibuja, en milímetros desde (3, 4).</summary>
    <Fact>
    Sub ReciboSeImprimeDondeSeDibuja()
        Dim linea As String = ""
        Dim tpv = FacturaEnTPV(linea)
        Ctl(Of Button)(tpv, "BtnImprimirRecibo").PerformClick()
        Ctl(Of Button)(tpv, "BtnImprimirReciboPorTotal").PerformClick()
        Application.DoEvents()
        Dim visor = Application.OpenForms.OfType(Of FrmVisor).Last
        Dim desde = Now
        Ctl(Of Button)(visor, "BtnImprimir").PerformClick()
        visor.Close() : tpv.Close()
        Dim palabras = PalabrasImpresas(desde, linea)
        Dim sitio = Function(texto As String) palabras.First(Function(w) w.Item1.StartsWith(texto))
        Assert.InRange(sitio("RECIBO:").Item2, 113 * Mm, 117 * Mm)    ' x0 + 111, y0 + 28
        Assert.InRange(sitio("RECIBO:").Item3, 31 * Mm, 35 * Mm)
        Assert.InRange(sitio(linea).Item2, 9 * Mm, 13 * Mm)           ' la línea: x0 + 7, y0 + 70
        Assert.InRange(sitio(linea).Item3, 73 * Mm, 77 * Mm)
        Assert.InRange(palabras.First(Function(w) w.Item1 = "30,00" AndAlso Math.Abs(w.Item3 - sitio(linea).Item3) < 2).Item4, 96 * Mm, 100 * Mm)  ' su importe, hasta x0 + 96
    End Sub

    ''' <summary>
    ''' F12 › por el total sin datos de empresa, en cada visor (USAR LIBRERIA PDFCREATOR 0 y 1): el recibo se imprime con
    ''' cada frase de su grupo de frases al pie.
    ''' </summary>
    <Fact>
    Sub ReciboSinDatosDeEmpresaLlevaSusFrases()
        Puesto()
        pConfiguracion.VerticalSet("FRASE1", "FRASE FACTURA DINA5 BAJO IZQUIERDA") = "GRACIASUNO"
        pConfiguracion.VerticalSet("FRASE2", "FRASE FACTURA DINA5 BAJO IZQUIERDA") = "GRACIASDOS"
        Dim numdoc = Factura("30", "30").NumDoc
        For Each libreria In {"0", "1"}
            pConfiguracion.VerticalSet("USAR LIBRERIA PDFCREATOR") = libreria
            Dim tpv As New FrmTPV With {.NumeroDocumento = numdoc}
            Dialogos.Contestar()
            tpv.Show() : Application.DoEvents()
            Ctl(Of Button)(tpv, "BtnImprimirRecibo").PerformClick()
            Ctl(Of Button)(tpv, "BtnImprimirReciboPorTotal").PerformClick()
            Application.DoEvents()
            Dim visor = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Name.StartsWith("FrmVisor"))
            Dim desde = Now
            Ctl(Of Button)(visor, "BtnImprimir").PerformClick()
            visor.Close() : tpv.Close()
            Dim texto = TextoImpreso(desde, "GRACIAS")
            Assert.Contains("GRACIASUNO", texto)
            Assert.Contains("GRACIASDOS", texto)
        Next
    End Sub

    ''' <summary>
    ''' F11 con USAR LIBRERIA PDFCREATOR = 1, botón PDF: el documento sale por la cola PDFCreator (que hace
    ''' stubs/impresora-pdf.sh antes de arrancar) y queda en Mis documentos con el número del documento.
    ''' </summary>
    <Fact>
    Sub DocumentoEnPdfPorPDFCreator()
        Dim linea As String = ""
        Dim tpv = FacturaEnTPV(linea)
        pConfiguracion.VerticalSet("USAR LIBRERIA PDFCREATOR") = "1"
        pConfiguracion.VerticalSet("OCULTAR BOTON PDF Y CORREO") = "0"
        Ctl(Of Button)(tpv, "BtnImprimirDocumento").PerformClick()
        Application.DoEvents()
        Dim visor = Application.OpenForms.OfType(Of FrmVisorConPdfCreator).Last
        Dim pdf = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, tpv.NumeroDocumento & ".pdf")
        If IO.File.Exists(pdf) Then IO.File.Delete(pdf)
        Ctl(Of Button)(visor, "BtnPDF").PerformClick()
        Dim limite = Now.AddSeconds(60)
        Do While Not IO.File.Exists(pdf) And Now < limite : Esperar(500) : Loop
        visor.Close() : tpv.Close()
        Dim texto = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd
        Assert.Contains(linea, texto)
        IO.File.Delete(pdf)
    End Sub

    ''' <summary>Un documento nuevo como lo abren los botones de MDI.Consultas (BtnTipoCom, BtnTipoGas…), mostrado.</summary>
    Friend Shared Function NuevoDocumento(ByVal tipo As String, ByVal cuenta As String) As FrmTPV
        Dim tpv As New FrmTPV With {.Id_Operario = "1", .C_Cuenta = cuenta, .ModoTPV = False, .NumeroDocumento = tipo}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Return tpv
    End Function

    ''' <summary>Elige la cuenta (la única de ese tipo) en la lista que abre un clic en la de la cuenta.</summary>
    Private Shared Sub ElegirCuenta(ByVal tpv As FrmTPV)
        Dialogos.Contestar(Sub(f) Ctl(Of Button)(f, "BtnRetornarFila").PerformClick())
        Ctl(Of ListBox)(tpv, "LisCliPro").GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of ListBox)(tpv, "LisCliPro"), {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    <Fact>
    Sub CompraConSuProveedorTomaElPrecioDeCosto()
        Puesto()
        Dim prov = New ClaseCuenta().CrearNuevaCuenta("P", "DEPOSITO DENTAL", "1", "1", "", "", "", "", "")
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, pc, igicCompra) VALUES ('G1', 'GUANTES', 9, 4, 7)")
        Dim tpv = NuevoDocumento("C", "2")
        ElegirCuenta(tpv)
        Assert.Equal(prov.ToString, Ctl(Of Label)(tpv, "LabId_cuenta").Text)
        Ctl(Of TextBox)(tpv, "TexCB").Text = "G1"
        tpv.GetType.GetMethod("TexBuscar_KeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tpv, {Nothing, New KeyEventArgs(Keys.Enter)})
        Dim fila = Ctl(Of DataGridView)(tpv, "DGV").Rows(0)
        Assert.Equal({"GUANTES", "4,00", "7"}, {"descripcion", "precio", "igic"}.Select(Function(c) CStr(fila.Cells(c).Value)))
        tpv.Close()
    End Sub

    ' Una compra de un artículo sin existencias (precio de coste medio) le da el precio de la compra como precio de coste.
    <Fact>
    Sub CompraSinExistenciasTomaSuPrecioComoCoste()
        Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, cantidad, pc, ControlStock) VALUES ('G1', 'GUANTES', 0, 0, -1)")
        Dim compra As New ClaseDocumento("C") With {.CodigoDeLaCuenta = 2, .Id_Operario = 1}
        Dim lineas As New DataTable
        For Each c In {"id_linea", "id_articulo", "cantidad", "precio", "preciotag", "descuento", "igic", "importetag"} : lineas.Columns.Add(c, GetType(Double)) : Next
        For Each c In {"codArt", "descripcion", "detalles", "borrada"} : lineas.Columns.Add(c) : Next
        lineas.Rows.Add(-1, CDbl(Consulta("SELECT id_articulo FROM articulos")), 10, 2, 2, 0, 0, 20, "G1", "GUANTES", "", "")
        compra.lineas = lineas
        Assert.True(compra.SalvarDocumento())
        Assert.Equal({10.0, 2.0}, {CDbl(Consulta("SELECT cantidad FROM articulos")), CDbl(Consulta("SELECT pc FROM articulos"))})
    End Sub

    ''' <summary>Escribe en la celda de esa fila de la rejilla como el usuario: la edita y pasa a otra.</summary>
    Private Shared Sub Teclear(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal columna As String, ByVal texto As String)
        dgv.Focus()
        dgv.CurrentCell = dgv.Rows(fila).Cells(columna)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = texto
        dgv.NotifyCurrentCellDirty(True)
        dgv.EndEdit()
        Application.DoEvents()
    End Sub

    <Fact>
    Sub GastoConDosLineasTecleadasSeGuardaYsePaga()
        Puesto()
        Dim tpv = NuevoDocumento("G", "3")
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Teclear(dgv, 0, "descripcion", "GASOLINA")
        Teclear(dgv, 0, "precio", "30")
        Teclear(dgv, 1, "descripcion", "PEAJE")
        Teclear(dgv, 1, "precio", "12,5")
        Assert.Equal("Total: 42,50", Ctl(Of Label)(tpv, "LabTotalConIgic").Text)
        ' Pagar: se guarda y se paga en efectivo (sacado de la caja aunque no tenga saldo).
        Dialogos.Contestar(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Ctl(Of Button)(f, "BtnEfectivo").PerformClick()
                                                                     Ctl(Of Button)(f, "ComAceptarOperacion").PerformClick()
                                                                 End Sub)), Resultado(DialogResult.Yes), Resultado(DialogResult.Yes))
        Ctl(Of Button)(tpv, "BtnCobroPago").PerformClick()
        Dim gasto = CLng(Consulta("SELECT id_documento FROM documentos WHERE tipod='G'"))
        Assert.Equal(42.5, CDbl(Consulta("SELECT SUM(pc) FROM documentos_lineas WHERE id_documento=" & gasto)))
        Assert.Equal(42.5, CDbl(Consulta("SELECT SUM(importe) FROM movimientos WHERE id_documento=" & gasto)))
        Assert.Equal("GASOLINA+ PEAJE+ ", CStr(Consulta("SELECT concepto FROM documentos WHERE id_documento=" & gasto)))
        tpv.Close()
    End Sub

    ''' <summary>El extracto desde hoy: la factura de ayer va al saldo anterior, la de hoy a sus movimientos.</summary>
    <Fact>
    Sub ExtractoDesdeHoyLlevaLoDeAyerAlSaldoAnterior()
        Puesto()
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Consulta("UPDATE documentos SET fecha=#" & Today.AddDays(-1).ToString("MM/dd/yyyy") & " 10:00:00# WHERE id_documento=" & Factura("30", , , ana).Id_Documento)
        Factura("100", , , ana)
        Dim extracto As New FrmSaldoCuenta With {.Id_cuenta = ana, .FechaI = Today.ToShortDateString & " 00:00:00"}   ' como MDIevent
        extracto.Show() : Application.DoEvents()
        Assert.Equal("Saldo anterior: 30", Ctl(Of Label)(extracto, "LabSaldoAnterior").Text)
        Assert.Equal("100,00", Ctl(Of Label)(extracto, "LabImporte").Text)
        extracto.Close()
    End Sub

    ''' <summary>El saldo de la cuenta que abre la etiqueta Saldo del TPV cuenta lo de hoy.</summary>
    <Fact>
    Sub SaldoDelTPVCuentaLoDeHoy()
        Puesto()
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Dim doc = Factura("100", "40", , ana)
        Dim tpv As New FrmTPV With {.NumeroDocumento = doc.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Ctl(Of Label)(tpv, "LabSaldo").GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of Label)(tpv, "LabSaldo"), {EventArgs.Empty})
        tpv.Close()
        ' El extracto que abre (hijo de la ventana principal, que aquí no se muestra), abierto aparte con lo que recibió.
        Dim abierto = Predeterminado(Of MDI)().MdiChildren.OfType(Of FrmSaldoCuenta).Single
        Dim extracto As New FrmSaldoCuenta With {.Id_cuenta = abierto.Id_cuenta, .FechaI = abierto.FechaI, .FechaF = abierto.FechaF}
        extracto.Show() : Application.DoEvents()
        Assert.Equal({"100,00", "40,00", "60,00"}, {"LabImporte", "LabAbonado", "LabPendiente"}.Select(Function(n) Ctl(Of Label)(extracto, n).Text))
        extracto.Close() : abierto.Close()
    End Sub
End Class
