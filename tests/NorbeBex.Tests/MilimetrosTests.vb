Imports Xunit

''' <summary>
''' Las páginas que NorbeBex dibuja en milímetros salen en la impresora PDF donde se dibujan (pdftotext -bbox, en puntos:
''' DocumentosTests.Mm por milímetro), también su texto, que el GDI+ de Mono pone en puntos.
''' </summary>
Public Class MilimetrosTests
    Private Const Mm As Single = DocumentosTests.Mm

    ''' <summary>
    ''' F9 › Vale devolución: seis líneas en blanco de 9 mm (el tamaño de letra por omisión), el código de barras de
    ''' 10,2 mm, el logotipo a todo el ancho del papel (A4: 210 mm) y debajo el texto, que empieza por la empresa.
    ''' </summary>
    <Fact>
    Sub ValeDeDevolucionSeImprimeDondeSeDibuja()
        Puesto()
        Dim empresa = "CLINICA" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        pConfiguracion.VerticalSet("EMPRESA") = empresa
        Dim cliente = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "123", "555", "", "", "", "", "")
        Dim cobro As New FrmCobrosPagos(Factura("-5", , , cliente))
        Dialogos.Contestar()
        cobro.Show() : Application.DoEvents()
        Ctl(Of Button)(cobro, "BtnValeDevolucion").PerformClick()
        Dim desde = Now
        Ctl(Of Button)(cobro, "ComAceptarOperacion").PerformClick()
        Dim palabras = DocumentosTests.PalabrasImpresas(desde, empresa)
        Dim logo = Ctl(Of PictureBox)(Predeterminado(Of FrmImagenes)(), "PicLogo")
        Dim texto As Single = 6 * 9 + 10.2F + 210 * logo.Height / logo.Width
        Assert.InRange(palabras.First(Function(w) w.Item1 = ".").Item3, 9 * Mm, 10 * Mm)
        Assert.InRange(palabras.First(Function(w) w.Item1 = empresa).Item3, texto * Mm, (texto + 1) * Mm)
    End Sub

    ''' <summary>
    ''' Almacén › Etiquetas de precios: la etiqueta de 57 × 32 mm lleva el artículo en (0,8; 0,8), el precio 3 mm más
    ''' adentro bajo él, y la descripción bajo el código de barras de 12 mm, dentro de la etiqueta.
    ''' </summary>
    <Fact>
    Sub EtiquetaDePrecioSeImprimeDondeSeDibuja()
        Puesto()
        Dim articulo = "GUANTES" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        Consulta("INSERT INTO articulos (codArt, descripcion, detalles, pvp, cantidad) VALUES ('84123', '" & articulo & "', 'TALLA M', 4.5, 1)")
        Dim etiquetas As New FrmImprimeCB With {.DesdeCompra = False}
        etiquetas.Show() : Application.DoEvents()
        Ctl(Of Button)(etiquetas, "BtnIniciar").PerformClick()   ' Marcar Todas: una por existencia
        Dim desde = Now
        Ctl(Of Button)(etiquetas, "BtnImprimir").PerformClick()
        etiquetas.Close()
        Dim palabras = DocumentosTests.PalabrasImpresas(desde, articulo)
        Dim sitio = Function(texto As String) palabras.First(Function(w) w.Item1 = texto)
        Assert.InRange(sitio(articulo).Item2, 0.8 * Mm, 1.3 * Mm)
        Assert.InRange(sitio(articulo).Item3, 0.8 * Mm, 1.8 * Mm)
        Assert.InRange(sitio("4,5").Item2, 3.8 * Mm, 4.3 * Mm)
        Assert.InRange(sitio("TALLA").Item3, (sitio("4,5").Item3 + 12 * Mm), 32 * Mm)
    End Sub
End Class
