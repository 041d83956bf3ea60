Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>El editor y la selección de artículos, la copia de seguridad y los vales de devolución.</summary>
Public Class ArticulosCopiaYValesTests
    <Fact>
    Sub EditorDeArticulosAbreYguardaUnArticuloEnSuAlmacen()
        Puesto()
        Dim editor As New FrmArticulosEdicion
        Dialogos.Contestar()
        editor.Show() : Application.DoEvents()
        Assert.Equal({"SERVICIOS", "ARTICULOS"}, Ctl(Of ComboBox)(editor, "CmbAlmacen").Items.Cast(Of String))
        Ctl(Of TextBox)(editor, "TexCodArt").Text = "G1"
        Ctl(Of TextBox)(editor, "TexDescripcion").Text = "GASA ESTERIL"
        Ctl(Of TextBox)(editor, "TexPVP").Text = "3,5"
        Ctl(Of ComboBox)(editor, "CmbAlmacen").SelectedIndex = 1
        Ctl(Of Button)(editor, "BtnAceptar").PerformClick()
        Assert.True(Dialogos.Vistos.Count = 0, String.Join(" / ", Dialogos.Vistos))
        Assert.Equal(3.5, CDbl(Consulta("SELECT pvp FROM articulos WHERE codArt='G1'")))
        Assert.Equal("ARTICULOS", CStr(Consulta("SELECT almacen FROM V_ARTICULOS_ALTA WHERE descripcion='GASA ESTERIL'")))
        editor.Close()
    End Sub

    ''' <summary>El editor de artículos abierto en un puesto nuevo, con el artículo G1 GASA ESTERIL escrito.</summary>
    Private Function EditorConGasa() As FrmArticulosEdicion
        Puesto()
        Dim editor As New FrmArticulosEdicion
        Dialogos.Contestar()
        editor.Show() : Application.DoEvents()
        Ctl(Of TextBox)(editor, "TexCodArt").Text = "G1"
        Ctl(Of TextBox)(editor, "TexDescripcion").Text = "GASA ESTERIL"
        Return editor
    End Function

    ' Una tecla en la cantidad mínima deja el precio de venta como está (no le quita la coma).
    <Fact>
    Sub TeclaEnLaCantidadMinimaNoCambiaElPrecio()
        Dim editor = EditorConGasa()
        Ctl(Of TextBox)(editor, "TexPVP").Text = "3,5"
        Dim minima = Ctl(Of TextBox)(editor, "TexCantMinima")
        minima.Text = "2"
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(minima, {New KeyEventArgs(Keys.D2)})
        Ctl(Of Button)(editor, "BtnAceptar").PerformClick()
        Assert.Equal(3.5, CDbl(Consulta("SELECT pvp FROM articulos WHERE codArt='G1'")))
        editor.Close()
    End Sub

    ' Con control de stock y la cantidad vacía, Aceptar guarda el artículo, con existencias 0.
    <Fact>
    Sub ArticuloConStockYcantidadVaciaSeGuarda()
        Dim editor = EditorConGasa()
        Ctl(Of CheckBox)(editor, "CheControlStock").Checked = True
        Ctl(Of TextBox)(editor, "TexCantidad").Text = ""
        Ctl(Of Button)(editor, "BtnAceptar").PerformClick()
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM articulos WHERE codArt='G1' AND cantidad=0")))
        editor.Close()
    End Sub

    <Fact>
    Sub BotonCopiaDeSeguridadCopiaLaBaseDeDatos()
        Dim carpeta = Puesto()
        Dim mdi As New MDI
        Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.No))   ' copia hecha; no compactar ahora (acabaría con End)
        GetType(MDI).GetMethod("BtnPanic_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mdi, {Nothing, EventArgs.Empty})
        Dim copias = Directory.GetFiles(carpeta & "Copias", "*_" & pNombreBD)
        Assert.Single(copias)
        Assert.Equal(20, CInt(Consulta("SELECT COUNT(*) FROM operarios", "Data Source=" & copias(0))))
        Assert.Equal(2, Dialogos.Vistos.Count)
    End Sub

    <Fact>
    Sub ValeDeDevolucionImprimeSuFraseFinal()
        Puesto()
        Consulta("INSERT INTO confi_vertical (tipo, grupo, clave, valor1) VALUES ('', 'FRASE FINAL IMPRESORA VALES', 'FRASE 1', 'CANJEABLE EN 60 DIAS')")
        pConfiguracion = New ClaseSetup : pConfiguracion.CodigoOperario = 1
        Dim cliente = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "123", "555", "", "", "", "", "")
        Dim devolucion = Factura("-5", , , cliente)
        Dim cobro As New FrmCobrosPagos(devolucion)
        Dialogos.Contestar()
        cobro.Show() : Application.DoEvents()
        Ctl(Of Button)(cobro, "BtnValeDevolucion").PerformClick()
        Dim desde = Now
        Ctl(Of Button)(cobro, "ComAceptarOperacion").PerformClick()
        Assert.Equal(5.0, CDbl(Consulta("SELECT importe FROM vales_devoluciones WHERE id_cuenta=" & cliente)))
        Dim texto = TextoImpreso(desde)
        Assert.Contains("VALE DEVOLUCION", texto)
        Assert.Contains("CANJEABLE EN 60 DIAS", texto)
    End Sub

    ''' <summary>Pagar con un vale y no elegir TPV (puesto que no es TPV): el vale no queda gastado.</summary>
    <Fact>
    Sub ValeSinTPVelegidoNoSeGasta()
        Puesto()
        Consulta("UPDATE confi_horizontal SET id_tpv=0 WHERE id_maquina=1")
        pConfiguracion = New ClaseSetup : pConfiguracion.CodigoOperario = 1
        Consulta("INSERT INTO vales_devoluciones (id_cuenta, nombre, importe, fecha, consumido) VALUES (1, 'ANA GARCIA', 10, #" & Format(Now, "MM/dd/yyyy") & "#, 0)")
        Dim cobro As New FrmCobrosPagos(Factura("5"))
        Dialogos.Contestar()
        cobro.Show() : Application.DoEvents()
        Ctl(Of Button)(cobro, "BtnValeDevolucion").PerformClick()
        Ctl(Of TextBox)(cobro, "TexVale").Text = CStr(Consulta("SELECT MAX(id_vale) FROM vales_devoluciones"))
        Dim reloj As New Timer With {.Interval = 200}, sinTPV = False
        AddHandler reloj.Tick, Sub()
                                   If Not Ctl(Of Panel)(cobro, "PanTPVs").Visible Then Return
                                   reloj.Stop() : sinTPV = True
                                   Ctl(Of Button)(cobro, "BtnCancelarTPV").PerformClick()   ' ningún TPV
                               End Sub
        reloj.Start()
        Dialogos.Contestar(Resultado(DialogResult.OK))   ' No ha seleccionado ningún TPV
        Ctl(Of Button)(cobro, "ComAceptarOperacion").PerformClick()
        Assert.True(sinTPV)
        Assert.Equal(0.0, CDbl(Consulta("SELECT consumido FROM vales_devoluciones")))
        cobro.Close()
    End Sub

    ''' <summary>
    ''' La selección de artículos abierta, las teclas dadas (xdotool) sobre su rejilla y luego la cantidad 2 con Intro.
    ''' </summary>
    Private Shared Function SeleccionConIntro(ByVal orden As String, ByVal teclas As String) As FrmArticulosSeleccion
        Dim seleccion As New FrmArticulosSeleccion With {.TipoDoc = "F", .sql = "SELECT Id_Articulo,CodArt,Descripcion,PVP,IGIC,Detalles,Similares,Id_grupo FROM V_ARTICULOS_ALTA WHERE id_grupo=0" & orden}
        seleccion.Show() : Esperar(1000)
        Dim dgv = Ctl(Of DataGridView)(seleccion, "DGV")
        Dim centro = dgv.PointToScreen(New Point(dgv.Width \ 2, dgv.Height \ 2))
        Process.Start("xdotool", "mousemove " & centro.X & " " & centro.Y & " " & teclas).WaitForExit()
        Esperar(1000)
        Process.Start("xdotool", "type 2").WaitForExit()
        Process.Start("xdotool", "key Return").WaitForExit()
        Esperar(1000)
        Return seleccion
    End Function

    ''' <summary>
    ''' En la selección de artículos, Intro sobre el primero de tres (la fila marcada al abrir) y una cantidad: vuelve ese
    ''' artículo, no el de debajo.
    ''' </summary>
    <Fact>
    Sub IntroEnLaSeleccionDeArticulosDaLaFilaMarcada()
        Puesto()
        For Each d In {"ALGODON", "GASA", "VENDA"}
            Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('" & d & "', '" & d & "', 1, 0)")
        Next
        Dim seleccion = SeleccionConIntro(" ORDER BY descripcion", "key Return")
        Assert.Equal("ALGODON", CStr(seleccion.filaDevuelta("descripcion")))
        Assert.Equal(2, seleccion.CantidadDevuelta)
    End Sub

    ''' <summary>Una búsqueda sin artículos, la rejilla, Intro y una cantidad aceptada: la selección sigue abierta, sin artículo.</summary>
    <Fact>
    Sub IntroEnLaSeleccionDeArticulosSinResultadosNoFalla()
        Puesto()
        Dim seleccion = SeleccionConIntro("", "key Down key Return")
        Assert.Null(seleccion.filaDevuelta)
        Assert.True(seleccion.Visible)
        seleccion.Close()
    End Sub

    ''' <summary>Un vale de devolución del cliente genérico, con la lista de clientes cerrada sin elegir: no se pide el importe.</summary>
    <Fact>
    Sub ValeDeDevolucionSinClienteElegidoNoSePide()
        Puesto()
        Dim cobro As New FrmCobrosPagos(Factura("-5"))
        Dialogos.Contestar()
        cobro.Show() : Application.DoEvents()
        Dialogos.Contestar(Resultado(DialogResult.Cancel))   ' Selecione el cliente
        Ctl(Of Button)(cobro, "BtnValeDevolucion").PerformClick()
        Assert.Single(Dialogos.Vistos)
        Assert.False(Ctl(Of Panel)(cobro, "PanForma").Visible)
        cobro.Close()
    End Sub

    ''' <summary>
    ''' La selección de artículos abierta otra vez (quien la llama usa siempre la misma) y cerrada sin elegir: no devuelve
    ''' el artículo elegido la vez anterior.
    ''' </summary>
    <Fact>
    Sub SeleccionDeArticulosCerradaSinElegirNoDevuelveLaDeAntes()
        Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('G1', 'GASA', 1, 0)")
        Dim seleccion As New FrmArticulosSeleccion With {.TipoDoc = "F", .sql = "SELECT Id_Articulo,CodArt,Descripcion,PVP,IGIC,Detalles,Similares,Id_grupo FROM V_ARTICULOS_ALTA WHERE id_grupo=0"}
        Dialogos.Contestar(Sub(f) Invocar(Ctl(Of DataGridView)(f, "DGV"), "OnCellClick", New DataGridViewCellEventArgs(1, 0)))
        seleccion.ShowDialog()
        Assert.Equal("GASA", CStr(seleccion.filaDevuelta("descripcion")))
        Dialogos.Contestar(Sub(f) Ctl(Of Button)(f, "BtnCerrar").PerformClick())
        seleccion.ShowDialog()
        Assert.Null(seleccion.filaDevuelta)
    End Sub
End Class
