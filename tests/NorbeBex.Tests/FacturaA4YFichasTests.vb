Imports Xunit

''' <summary>Los datos de la empresa del A4, F3 en el último renglón.</summary>
Public Class FacturaA4YFichasTests
    Private Const Mm As Single = DocumentosTests.Mm

    ''' <summary>
    ''' F11: la factura A4 lleva arriba, desde y0, los datos de la empresa (DATOS EMPRESA FACTURA DINA4), un renglón cada
    ''' uno, en una columna que empieza a la misma x y cuyo dato más ancho acaba junto a x0 + 200.
    ''' </summary>
    <Fact>
    Sub DocumentoA4LlevaLosDatosDeLaEmpresa()
        Dim linea As String = ""
        Dim tpv = DocumentosTests.FacturaEnTPV(linea)        ' ORDEN1: CLINICA PRUEBA
        pConfiguracion.VerticalSet("ORDEN2", "DATOS EMPRESA FACTURA DINA4") = "CIF: B12345678"
        pConfiguracion.VerticalSet("ORDEN3", "DATOS EMPRESA FACTURA DINA4") = "928123456"
        Dim palabras = DocumentosTests.DocumentoA4Impreso(tpv, linea)
        Dim datos = {"CLINICA", "CIF:", "928123456"}.Select(Function(t) palabras.First(Function(w) w.Item1 = t)).ToList
        Assert.InRange(datos(0).Item3, 0, 1 * Mm)
        Assert.All(datos.Skip(1).Zip(datos, Function(w, anterior) w.Item3 - anterior.Item3), Sub(d) Assert.InRange(d, 3.5F * Mm, 6 * Mm))
        Assert.All(datos, Sub(w) Assert.InRange(w.Item2 - datos(0).Item2, -0.3F * Mm, 0.3F * Mm))
        Assert.InRange(palabras.First(Function(w) w.Item1 = "PRUEBA").Item4, 195 * Mm, 200.5F * Mm)
    End Sub

    ''' <summary>
    ''' Bancos y Cajas y Configuración Horizontal (listas de sólo lectura, sin renglón para nuevos): un clic en el último
    ''' renglón y F3 abren su ficha, y su Nuevo añade uno.
    ''' </summary>
    <Fact>
    Sub F3EnElUltimoRenglonAbreSuFichaYNuevoAñade()
        Puesto()
        For Each l In {({"bancos", "id_banco", "banco"}), ({"Confi_Horizontal", "id_maquina", "nombrepc"})}
            Dim f As New FrmVistaH With {.Titulo = l(0), .SqlString = "SELECT * FROM " & l(0), .NombreTabla = l(0), .CampoClave = l(1), .CamposBloqueados = l(1),
                .PermitirAñadir = True, .PermitirModificar = True, .TextoAbuscar = ""}
            f.Show() : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim ultima = dgv.Rows(dgv.Rows.Count - 1)
            dgv.CurrentCell = ultima.Cells(l(2))
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(dgv.Columns(l(2)).Index, ultima.Index)})
            GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.F3)})
            Esperar()
            Dim ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
            Assert.Equal(CStr(ultima.Cells(l(1)).Value), Ctl(Of TextBox)(ficha, "_Num" & l(1)).Text)
            Dim antes = CInt(Consulta("SELECT COUNT(*) FROM " & l(0)))
            Ctl(Of Button)(ficha, "BtnNuevo").PerformClick()
            EscribirEnFicha(ficha, "_Tex" & l(2), "NUEVO")
            Ctl(Of Button)(ficha, "BtnAceptar").PerformClick() : Esperar(1500)
            Assert.Equal(antes + 1, CInt(Consulta("SELECT COUNT(*) FROM " & l(0))))
            Assert.Equal("NUEVO", CStr(Consulta("SELECT " & l(2) & " FROM " & l(0) & " ORDER BY " & l(1) & " DESC")))
            f.Close()
        Next
    End Sub
End Class
