Imports Xunit

''' <summary>Filas vacías en la rejilla de una venta, un gasto sin líneas, un total con medio céntimo, una letra en la cantidad.</summary>
Public Class TpvTests
    ''' <summary>
    ''' Un clic en la caja Artículo (sin gestor de ventanas las teclas van a la ventana bajo el ratón), el código tecleado
    ''' (xdotool) e Intro cuando ha llegado; espera a que la caja se vacíe (el artículo añadido).
    ''' </summary>
    Friend Shared Sub Articulo(ByVal tpv As FrmTPV, ByVal codigo As String)
        Dim caja = Ctl(Of TextBox)(tpv, "TexCB")
        ClicQueLlegue(caja, caja.Width \ 2, caja.Height \ 2)
        Process.Start("xdotool", "type --delay 30 " & codigo).WaitForExit()
        EsperarA(Function() caja.Text = codigo)
        Process.Start("xdotool", "key Return").WaitForExit()
        EsperarA(Function() caja.Text = "")
        Esperar(500)
    End Sub

    ''' <summary>Un clic de ratón (xdotool) en el centro de esa celda de la rejilla.</summary>
    Friend Shared Sub ClicEnCelda(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal columna As String)
        Dim celda = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, fila, False)
        Dim centro = dgv.PointToScreen(New Point(celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2))
        Process.Start("xdotool", "mousemove " & centro.X & " " & centro.Y & " click 1").WaitForExit()
        Esperar(1000)
    End Sub

    ''' <summary>Una factura nueva de una cuenta ANA GARCIA, con los artículos A1 (CONSULTA, 30) y B1 (LIMPIEZA, 10) en el almacén.</summary>
    Friend Shared Function FacturaDeAna() As FrmTPV
        Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('A1', 'CONSULTA', 30, 0)")
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('B1', 'LIMPIEZA', 10, 0)")
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Return DocumentosTests.NuevoDocumento("F", ana.ToString)
    End Function

    ''' <summary>
    ''' Intro en la rejilla de una venta desde su última línea deja filas vacías en la tabla: los artículos se siguen
    ''' añadiendo, la B de una la marca sin error y la factura se guarda con sus dos artículos.
    ''' </summary>
    <Fact>
    Sub IntroEnLaRejillaDeUnaVentaDejaAñadirArticulosYborrarLaFilaVacia()
        Dim tpv = FacturaDeAna()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Articulo(tpv, "A1")
        ClicEnCelda(dgv, 0, "descripcion")
        Process.Start("xdotool", "key Return key Return").WaitForExit()   ' dos líneas en blanco, cada una con su fila
        EsperarA(Function() CType(dgv.DataSource, DataTable).Rows.Count = 3)
        Assert.Equal(3, CType(dgv.DataSource, DataTable).Rows.Count)
        Articulo(tpv, "B1")
        Assert.Equal("Total: 40,00", Ctl(Of Label)(tpv, "LabTotalConIgic").Text)
        AddHandler Application.ThreadException, AddressOf Application_ThreadException   ' como MDI_Load: el error, en un MsgBox
        ClicEnCelda(dgv, 1, "ColumnaImgBorrar")
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        Assert.Empty(Dialogos.Vistos)
        Assert.Equal("SI", CType(dgv.DataSource, DataTable).Rows(1)("borrada"))
        tpv.Close()
        Assert.Equal(40.0, CDbl(Consulta("SELECT SUM(pvp) FROM documentos_lineas")))
    End Sub

    ''' <summary>Pagar en un gasto sin ninguna línea tecleada: "El documento no tiene lineas", y no se guarda nada.</summary>
    <Fact>
    Sub GastoSinLineasNoSeGuarda()
        Puesto()
        Dim tpv = DocumentosTests.NuevoDocumento("G", "3")
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Ctl(Of Button)(tpv, "BtnCobroPago").PerformClick()
        Assert.Equal({"NorbeBex: OK"}, Dialogos.Vistos)          ' el aviso (Mono no da su texto), no el panel de pago
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM documentos")))
        tpv.Close()
    End Sub

    ''' <summary>
    ''' Una factura de 3 × 12,50 al 7 % (40,125): cobrado en efectivo lo que pide el panel (40,12), queda "Cobrado!" con los
    ''' botones de imprimir.
    ''' </summary>
    <Fact>
    Sub TotalConMedioCentimoQuedaCobradoAlPagarLoPedido()
        Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('B1', 'LIMPIEZA', 12.5, 7)")
        Dim tpv = DocumentosTests.NuevoDocumento("F", "1")
        For i = 1 To 3 : Articulo(tpv, "B1") : Next
        Assert.Equal("Total: 40,13", Ctl(Of Label)(tpv, "LabTotalConIgic").Text)
        Dim pedido = ""
        Dialogos.Contestar(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     pedido = Ctl(Of Label)(f, "LabImportePendiente").Text
                                                                     Ctl(Of Button)(f, "BtnEfectivo").PerformClick()
                                                                     Ctl(Of Button)(f, "ComAceptarOperacion").PerformClick()
                                                                 End Sub)))
        Ctl(Of Button)(tpv, "BtnCobroPago").PerformClick()
        Esperar(2000)
        Assert.Equal("40,12", pedido)
        Assert.Equal("Cobrado!", Ctl(Of Button)(tpv, "BtnCobroPago").Text)
        Assert.True(Ctl(Of Button)(tpv, "BtnImprimirDocumento").Enabled)
        tpv.Close()
    End Sub

    ''' <summary>Una letra en CAN. da "Error en la cantidad" una vez (solo era un pitido); el número tecleado después se toma y el total lo sigue.</summary>
    <Fact>
    Sub LetraEnLaCantidadAvisaUnaVezYElNumeroSeToma()
        Dim tpv = FacturaDeAna()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Articulo(tpv, "A1")
        Dialogos.Contestar(Resultado(DialogResult.OK))
        ClicEnCelda(dgv, 0, "cantidad")
        Process.Start("xdotool", "type x").WaitForExit()
        ClicEnCelda(dgv, 0, "descripcion")
        Assert.Equal(1, Dialogos.Vistos.Count)
        ClicEnCelda(dgv, 0, "cantidad")
        Process.Start("xdotool", "type 3").WaitForExit()
        ClicEnCelda(dgv, 0, "descripcion")
        Assert.Equal(1, Dialogos.Vistos.Count)
        Assert.Equal("Total: 90,00", Ctl(Of Label)(tpv, "LabTotalConIgic").Text)
        tpv.Close()
    End Sub
End Class
