Imports Xunit

''' <summary>N8: lo que un usuario nuevo hallaba roto en NorbeBex (issue 35): los datos de la empresa del A4.</summary>
Public Class N8Tests
    Private Const Mm As Single = N7Tests.Mm

    ''' <summary>
    ''' F11: la factura A4 lleva arriba, desde y0, los datos de la empresa (DATOS EMPRESA FACTURA DINA4), un renglón cada
    ''' uno, en una columna que empieza a la misma x y cuyo dato más ancho acaba junto a x0 + 200.
    ''' </summary>
    <Fact>
    Sub DocumentoA4LlevaLosDatosDeLaEmpresa()
        Dim linea As String = ""
        Dim tpv = N7Tests.FacturaEnTPV(linea)        ' ORDEN1: CLINICA PRUEBA
        pConfiguracion.VerticalSet("ORDEN2", "DATOS EMPRESA FACTURA DINA4") = "CIF: B12345678"
        pConfiguracion.VerticalSet("ORDEN3", "DATOS EMPRESA FACTURA DINA4") = "928123456"
        Dim palabras = N7Tests.DocumentoA4Impreso(tpv, linea)
        Dim datos = {"CLINICA", "CIF:", "928123456"}.Select(Function(t) palabras.First(Function(w) w.Item1 = t)).ToList
        Assert.InRange(datos(0).Item3, 0, 1 * Mm)
        Assert.All(datos.Skip(1).Zip(datos, Function(w, anterior) w.Item3 - anterior.Item3), Sub(d) Assert.InRange(d, 3.5F * Mm, 6 * Mm))
        Assert.All(datos, Sub(w) Assert.InRange(w.Item2 - datos(0).Item2, -0.3F * Mm, 0.3F * Mm))
        Assert.InRange(palabras.First(Function(w) w.Item1 = "PRUEBA").Item4, 195 * Mm, 200.5F * Mm)
    End Sub
End Class
