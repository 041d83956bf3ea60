Imports Xunit

''' <summary>El signo de los pagos en el cierre de caja, lo que queda por debajo de un céntimo en las listas, el borrado de pagos.</summary>
Public Class CajaYPagosTests
    ''' <summary>Un clic del ratón de verdad (xdotool) en el centro del control.</summary>
    Private Shared Sub Clic(ByVal control As Control)
        ClicQueLlegue(control, control.Width \ 2, control.Height \ 2)
        Esperar(1500)
    End Sub

    ''' <summary>
    ''' Dos ventas en efectivo (40,12 y 30,80), una con tarjeta (23,06) y un gasto pagado en efectivo (72,60): el cierre
    ''' resta el gasto (en caja 21,38, efectivo −1,68) y guarda lo mismo al cerrar.
    ''' </summary>
    <Fact>
    Sub CierreDeCajaRestaElGastoEnEfectivo()
        Puesto()
        Factura("40,12", "40,12")
        Factura("30,80", "30,80")
        Factura("23,06", "23,06", "TARJ")
        Factura("72,60", "72,60", "EFEC", 2, "G")   ' gasto al proveedor genérico
        Dim cierre As New FrmCerrarCaja With {.Operario = "ADMIN"}
        cierre.Show() : Esperar()
        Assert.Equal({"21,38", "-1,68"}, {"LabTotalCaja", "LabTotalEfectivoEnCaja"}.Select(Function(n) Ctl(Of Label)(cierre, n).Text))
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.No))   ' ¿Cerrar Caja?, ¿Imprimir?
        Clic(Ctl(Of Button)(cierre, "BtnCerrarCaja"))
        Assert.Equal({21.38, -1.68}, {"total caja", "efec"}.Select(Function(c) Math.Round(CDbl(Consulta("SELECT [" & c & "] FROM cierres")), 2)))
        cierre.Close()
    End Sub

    ''' <summary>
    ''' Con 85,24 cobrados en efectivo y un gasto de 80,00 ya pagado de la caja, pagar otro de 20,00 en efectivo avisa de
    ''' que no hay saldo (quedan 5,24); contestado que no, el gasto queda sin pagar.
    ''' </summary>
    <Fact>
    Sub GastoEnEfectivoCuentaLoYaPagadoDeLaCaja()
        Puesto()
        Factura("85,24", "85,24")
        Factura("80", "80", "EFEC", 3, "G")
        Dim gasto = Factura("20", , , 3, "G")
        Dim tpv As New FrmTPV With {.Id_Operario = "1", .ModoTPV = False, .NumeroDocumento = gasto.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Esperar(1500)
        Dialogos.Contestar(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Ctl(Of Button)(f, "BtnEfectivo").PerformClick()
                                                                     Ctl(Of Button)(f, "ComAceptarOperacion").PerformClick()
                                                                     Ctl(Of Button)(f, "ComCancelarOperacion").PerformClick()
                                                                     Ctl(Of Button)(f, "ComCancelar").PerformClick()
                                                                 End Sub)),
                           Resultado(DialogResult.Yes), Resultado(DialogResult.No))   ' ¿Sacar efectivo de la caja?, ¿Aún así continuar?
        Clic(Ctl(Of Button)(tpv, "BtnCobroPago"))
        Assert.Equal(3, Dialogos.Vistos.Count)
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM movimientos WHERE id_documento=(SELECT id_documento FROM documentos WHERE numdoc='" & gasto.NumDoc & "')")))
        tpv.Close()
    End Sub

    ''' <summary>
    ''' Dos facturas de 40,125 al cliente genérico, una pagada con 40,12 y otra con 5,00: un documento nuevo suyo dice que
    ''' tiene un pendiente, y su lista (un clic en el aviso) da solo la de 5,00.
    ''' </summary>
    <Fact>
    Sub MenosDeUnCentimoNoQuedaPendiente()
        Puesto()
        Factura("40,125", "40,12")
        Dim debe = Factura("40,125", "5")
        Dim tpv = DocumentosTests.NuevoDocumento("F", "1")
        Esperar(1500)
        Dim aviso = Ctl(Of Label)(tpv, "LabOtrosPendientes")
        Assert.Equal("Tiene 1 documentos pendientes", aviso.Text)
        Clic(aviso)
        Dim lista = Application.OpenForms.OfType(Of FrmVistaH).Single
        Dim filas = Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
        Assert.Equal({debe.NumDoc}, filas.Select(Function(r) CStr(r.Cells("numdoc").Value)))
        lista.Close() : tpv.Close()
    End Sub

    ''' <summary>
    ''' Un gasto del proveedor que tiene 100,00 entregados a cuenta, pagado con su E.C. en el panel de pago; la fila de ese
    ''' pago borrada con Supr (y confirmado) quita también la salida de la entrega a cuenta.
    ''' </summary>
    <Fact>
    Sub BorrarUnPagoDesdeEntregaAcuentaQuitaSuSalida()
        Puesto()
        Consulta("UPDATE operarios SET pagos='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 ACUE.1 ANUL.0'")
        pConfiguracion.CodigoOperario = 1
        Call New ModuleBas.ClaseEntregasAcuenta().InsertarEntregaAcuentaBD(Now, 100, 0, 3, "", "GASTO GENERICO.", "EFEC", "")
        Dim gasto = Factura("30", , , 3, "G")
        Dim tpv As New FrmTPV With {.Id_Operario = "1", .ModoTPV = False, .NumeroDocumento = gasto.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Esperar(1500)
        Dialogos.Contestar(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() Array.ForEach({"BtnEntregasAcuenta", "BtnECefectivo", "BtnAceptarEC"}, Sub(b) Clic(Ctl(Of Button)(f, b))))))
        Clic(Ctl(Of Button)(tpv, "BtnCobroPago"))
        Dialogos.NingunoSinCerrar()
        Assert.Equal(70.0, CDbl(Consulta("SELECT SUM(entrada) - SUM(salida) FROM entregas_a_cuenta")))
        Dialogos.Contestar(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                     Dim dgv = Ctl(Of DataGridView)(f, "DGV")
                                                                     Dim celda = dgv.GetCellDisplayRectangle(dgv.Columns("notas").Index, 0, False)
                                                                     ClicQueLlegue(dgv, celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2)
                                                                     Process.Start("xdotool", "key Delete").WaitForExit()
                                                                     Esperar(3000)
                                                                     Clic(Ctl(Of Button)(f, "ComCancelar"))
                                                                 End Sub)),
                           Resultado(DialogResult.Yes), Resultado(DialogResult.OK))   ' ¿Borrar el asiento?, Se ha borrado también la salida de E.C.
        Clic(Ctl(Of Button)(tpv, "BtnCobroPago"))
        Dialogos.NingunoSinCerrar()
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM movimientos")))
        Assert.Equal(100.0, CDbl(Consulta("SELECT SUM(entrada) - SUM(salida) FROM entregas_a_cuenta")))
        tpv.Close()
    End Sub

    ''' <summary>Con la tabla de contadores vacía, el cierre de caja se guarda (número 1).</summary>
    <Fact>
    Sub CierreConContadoresVaciosSeGuarda()
        Puesto()
        Factura("100", "100")
        Consulta("DROP TABLE contadores")   ' como la dejaba una base nueva: vacía
        Consulta("CREATE TABLE CONTADORES (id_contador COUNTER PRIMARY KEY, numfac LONG DEFAULT 0, numfaco LONG DEFAULT 0, numalbaran LONG DEFAULT 0, numpresupuesto LONG DEFAULT 0, numparte LONG DEFAULT 0, numcompra LONG DEFAULT 0, numpedido LONG DEFAULT 0, numgasto LONG DEFAULT 0, numcaja LONG DEFAULT 0, numcliente LONG DEFAULT 0, numproveedor LONG DEFAULT 0, numarticulo LONG DEFAULT 0)")
        Dim cierre As New FrmCerrarCaja With {.Operario = "ADMIN"}
        cierre.Show() : Application.DoEvents()
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.No))   ' ¿Cerrar Caja?, ¿Imprimir?
        Ctl(Of Button)(cierre, "BtnCerrarCaja").PerformClick()
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM cierres")))
        cierre.Close()
    End Sub

    ''' <summary>Tras Ver salidas (Button4), el ticket del cierre lista por clientes los cobros, no los pagos.</summary>
    <Fact>
    Sub TicketDelCierreTrasVerSalidasListaLosCobros()
        Puesto()
        Factura("100", "100")
        Factura("20", "20", "EFEC", 2, "G")
        Dim cierre As New FrmCerrarCaja With {.Operario = "ADMIN"}
        cierre.Show() : Application.DoEvents()
        Ctl(Of Button)(cierre, "Button4").PerformClick()
        Dim desde = Now
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.Yes))   ' ¿Cerrar Caja?, ¿Imprimir?
        Ctl(Of Button)(cierre, "BtnCerrarCaja").PerformClick()
        Dim texto = TextoImpreso(desde, "POR CLIENTES")
        Dim clientes = texto.Substring(texto.IndexOf("POR CLIENTES"))
        Assert.Contains("100,00 EFEC", clientes)
        Assert.DoesNotContain("20,00 EFEC", clientes)
        cierre.Close()
    End Sub

    ''' <summary>Un traspaso de entregas a cuenta no saca de una forma de pago más que su saldo, aunque el total quepa.</summary>
    <Fact>
    Sub TraspasoNoSacaDeUnaFormaMasDeSuSaldo()
        Puesto()
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Dim luis = New ClaseCuenta().CrearNuevaCuenta("C", "LUIS PEREZ", "2", "2", "", "", "", "", "")
        Dim traspaso As New FrmFrmEntregasAcuentaTraspasos
        traspaso.Show() : Application.DoEvents()
        ' Lo que dejan los botones de origen (ANA: 50,00 en efectivo y 50,00 con tarjeta) y destino.
        Ctl(Of Label)(traspaso, "LabNombreOrigen").Text = "ANA GARCIA" : Ctl(Of Label)(traspaso, "LabNombreOrigen").Tag = ana
        Ctl(Of Label)(traspaso, "LabNombreDestino").Text = "LUIS PEREZ" : Ctl(Of Label)(traspaso, "LabNombreDestino").Tag = luis
        Ctl(Of Label)(traspaso, "LabDisponible").Tag = 100.0F
        Ctl(Of Button)(traspaso, "BtnEFEC").Text = "50,00" : Ctl(Of Button)(traspaso, "BtnTARJ").Text = "50,00"
        Ctl(Of TextBox)(traspaso, "TexEFEC").Text = "80"
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Ctl(Of Button)(traspaso, "BtnAceptar").PerformClick()
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM entregas_a_cuenta WHERE notas LIKE 'TRASP%'")))
        traspaso.Close()
    End Sub

    ''' <summary>Los cobros de la factura abiertos, con el primero como fila actual.</summary>
    Private Shared Function Cobros(ByVal doc As ClaseDocumento) As FrmCobrosPagos
        Dim cobro As New FrmCobrosPagos(doc)
        Dialogos.Contestar()
        cobro.Show() : Esperar()
        Dim dgv = Ctl(Of DataGridView)(cobro, "DGV")
        dgv.CurrentCell = dgv.Rows(0).Cells("importe")
        Return cobro
    End Function

    ''' <summary>
    ''' Dos cobros (10,00 y 20,00) de una factura; con el primero como fila actual se confirma el borrado del segundo (la
    ''' rejilla de .NET avisa así por cada fila elegida): se borra el de 20,00.
    ''' </summary>
    <Fact>
    Sub BorrarUnPagoQueNoEsLaFilaActualBorraEse()
        Puesto()
        Dim doc = Factura("30", "10")
        doc.NuevoMovimiento("20", "EFEC", "", Now.ToString, 1, 1, 0)
        Dim cobro = Cobros(doc)
        Dim dgv = Ctl(Of DataGridView)(cobro, "DGV")
        Dialogos.Contestar(Resultado(DialogResult.Yes))   ' ¿Borrar el asiento?
        Invocar(dgv, "OnUserDeletingRow", New DataGridViewRowCancelEventArgs(dgv.Rows(1)))
        Assert.Equal(10.0, CDbl(Consulta("SELECT SUM(importe) FROM movimientos")))
        cobro.Close()
    End Sub

    ''' <summary>Un cobro sin notas borrado con Supr (y confirmado): el borrado falla y su fila se queda en la rejilla.</summary>
    <Fact>
    Sub BorradoDeUnPagoQueFallaDejaSuFila()
        Puesto()
        Dim doc = Factura("30", "10")
        Consulta("UPDATE movimientos SET notas=NULL")
        Dim cobro = Cobros(doc)
        Dim dgv = Ctl(Of DataGridView)(cobro, "DGV")
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))   ' ¿Borrar el asiento?, el error
        Invocar(dgv, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM movimientos")))
        Assert.Equal(1, dgv.Rows.Count)
        cobro.Close()
    End Sub
End Class
