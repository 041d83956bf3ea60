Imports Xunit

''' <summary>Una línea tecleada en la línea "*" de la rejilla de una venta o compra, tras un clic en ella.</summary>
Public Class TpvLineaNuevaTests
    ''' <summary>Un clic en la descripción de esa línea, la descripción y el precio tecleados (xdotool), y un clic en la primera línea.</summary>
    Private Shared Sub Teclear(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal descripcion As String, ByVal precio As String)
        TpvTests.ClicEnCelda(dgv, fila, "descripcion")
        Process.Start("xdotool", "type --delay 30 """ & descripcion & """").WaitForExit()
        TpvTests.ClicEnCelda(dgv, fila, "precio")
        Process.Start("xdotool", "type --delay 30 " & precio).WaitForExit()
        TpvTests.ClicEnCelda(dgv, 0, "cantidad")
    End Sub

    Private Shared Function Lineas(ByVal dgv As DataGridView) As String
        Return String.Join("|", From r In CType(dgv.DataSource, DataTable).Rows.Cast(Of DataRow) Select r("descripcion") & " " & r("cantidad") & "x" & r("preciotag"))
    End Function

    ''' <summary>
    ''' Una factura con dos artículos: dos líneas tecleadas, cada una tras un clic en "*", quedan sin error y suman; la B de cada
    ''' una marca esa y ninguna otra; la caja Artículo añade otra línea; Salvar (F9) las guarda y la rejilla vuelta a cargar no
    ''' tiene ninguna línea de más.
    ''' </summary>
    <Fact>
    Sub LineasTecleadasEnLaLineaNuevaDeUnaFacturaSeGuardan()
        Dim tpv = TpvTests.FacturaDeAna()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('C1', 'EMPASTE', 50, 0)")
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Dim tabla = CType(dgv.DataSource, DataTable)
        TpvTests.Articulo(tpv, "A1")
        TpvTests.Articulo(tpv, "B1")
        AddHandler Application.ThreadException, AddressOf Application_ThreadException   ' como MDI_Load: el error, en un MsgBox
        Dialogos.Contestar()
        Teclear(dgv, dgv.NewRowIndex, "Bolsa regalo", "2,50")
        Teclear(dgv, dgv.NewRowIndex, "Portes", "4")
        Assert.Empty(Dialogos.Vistos)
        Assert.Equal("Total: 46,50", Ctl(Of Label)(tpv, "LabTotalConIgic").Text)
        For Each fila In {2, 3}
            TpvTests.ClicEnCelda(dgv, fila, "ColumnaImgBorrar")
            Assert.Equal({fila}, From r In tabla.Rows.Cast(Of DataRow) Where "" & r("borrada") = "SI" Select tabla.Rows.IndexOf(r))
            TpvTests.ClicEnCelda(dgv, fila, "ColumnaImgBorrar")   ' desmarcada
        Next
        TpvTests.Articulo(tpv, "C1")
        Process.Start("xdotool", "key F9").WaitForExit()      ' Salvar: guarda y abre el cobro (cancelado)
        Esperar(2000)
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        Assert.Equal(1, Dialogos.Vistos.Count)                ' el cobro, ningún error
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM documentos_lineas WHERE descripcion IN ('Bolsa regalo', 'Portes')")))
        Assert.Equal("CONSULTA 1x30|LIMPIEZA 1x10|Bolsa regalo 1x2,5|Portes 1x4|EMPASTE 1x50", Lineas(dgv))
        Assert.Equal(6, dgv.Rows.Count)                       ' y la línea "*"
        tpv.Close()
    End Sub

    ''' <summary>Una compra guardada con dos artículos, abierta de nuevo: la línea tecleada tras un clic en "*" queda y se guarda.</summary>
    <Fact>
    Sub LineaTecleadaEnUnaCompraVueltaAabrirSeGuarda()
        Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, pc, igicCompra) VALUES ('A1', 'GUANTES', 9, 0), ('B1', 'MASCARILLAS', 5, 0)")
        Dim tpv = DocumentosTests.NuevoDocumento("C", "2")
        TpvTests.Articulo(tpv, "A1")
        TpvTests.Articulo(tpv, "B1")
        Ctl(Of Button)(tpv, "BtnCobroPago").PerformClick()     ' guarda; el pago, cancelado
        tpv.Dispose()                                          ' cerrarla pediría pagar una compra del proveedor genérico
        tpv = New FrmTPV With {.Id_Operario = "1", .ModoTPV = False, .NumeroDocumento = CStr(Consulta("SELECT numdoc FROM documentos"))}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Teclear(dgv, dgv.NewRowIndex, "Portes", "3,20")
        Process.Start("xdotool", "key F9").WaitForExit()
        Esperar(2000)
        Assert.Equal(1, Dialogos.Vistos.Count)
        Assert.Equal("GUANTES 1x9|MASCARILLAS 1x5|Portes 1x3,2", Lineas(dgv))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM documentos_lineas WHERE descripcion = 'Portes' AND pc = 3.2")))
        tpv.Dispose()
    End Sub

    ''' <summary>Tras Salvar (F9) y el cobro cancelado, lo tecleado tras un clic en la descripción y el precio de una línea entra en ella.</summary>
    <Fact>
    Sub TrasCancelarElCobroLaRejillaTomaLoTecleado()
        Dim tpv = TpvTests.FacturaDeAna()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        TpvTests.Articulo(tpv, "A1")
        TpvTests.Articulo(tpv, "B1")
        Dialogos.Contestar()
        Process.Start("xdotool", "key F9").WaitForExit()   ' Salvar: guarda y abre el cobro (cancelado)
        Esperar(2000)
        Teclear(dgv, 1, "Revision", "12")
        Assert.Equal("CONSULTA 1x30|Revision 1x12", Lineas(dgv))
        tpv.Close()
    End Sub

    ''' <summary>
    ''' Salvar (F9) en una factura sin líneas: tras el aviso "no tiene lineas", una línea tecleada tras un clic en "*" y un
    ''' artículo de la caja Artículo entran, y el siguiente F9 guarda las dos.
    ''' </summary>
    <Fact>
    Sub TrasElAvisoDeSinLineasLaRejillaTomaLoTecleado()
        Dim tpv = TpvTests.FacturaDeAna()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        Dialogos.Contestar(Resultado(DialogResult.OK))
        Process.Start("xdotool", "key F9").WaitForExit()   ' "El documento no tiene lineas"
        Esperar(2000)
        Teclear(dgv, dgv.NewRowIndex, "Hola", "3")
        TpvTests.Articulo(tpv, "A1")
        Dialogos.Contestar()
        Process.Start("xdotool", "key F9").WaitForExit()   ' guarda; el cobro, cancelado
        Esperar(2000)
        Assert.Equal("Hola 1x3|CONSULTA 1x30", Lineas(dgv))
        Assert.Equal(33.0, CDbl(Consulta("SELECT SUM(pvp) FROM documentos_lineas")))
        tpv.Close()
    End Sub
End Class
