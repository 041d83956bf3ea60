Imports System.Reflection
Imports Xunit

''' <summary>N7: lo que un usuario nuevo hallaba roto en NorbeBex (issue 28).</summary>
Public Class N7Tests
    Private Shared Sub Pulsar(ByVal formulario As Form, ByVal manejador As String)
        formulario.GetType.GetMethod(manejador, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(formulario, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Listados › Cierres de Caja (MDI.6): cada columna que totaliza tiene su total, también [total anulado].</summary>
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

    ''' <summary>Un documento nuevo como lo abren los botones de MDI.4 (BtnTipoCom, BtnTipoGas…), mostrado.</summary>
    Private Shared Function NuevoDocumento(ByVal tipo As String, ByVal cuenta As String) As FrmTPV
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
        tpv.Close()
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
