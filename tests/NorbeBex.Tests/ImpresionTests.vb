' Each test opens a NorbeBex form, clicks the button that prints and reads back the printed text
' to check for expected strings. Lists, TPV tickets, documents shown in FrmVisor and article
' labels are covered, along with the message FrmVisor shows for a missing printer. Every test
' takes `desde = Now` just before the print click and hands it to TextoImpreso, so the checks use
' what that click produced. Dialogos.Contestar is called before a form is shown or a dialog is
' opened, so the prompts it raises are answered without a person.
Imports Xunit

''' <summary>Lo que NorbeBex imprime sale por la impresora PDF (stubs/impresora-pdf.sh): listas, tickets y documentos.</summary>
Public Class ImpresionTests
    <Fact>
    Sub ListaImpresaDaUnPdfConSusFilas()
        Puesto()
        ' Two customers each get one invoice, so the printed list must hold both rows; the checks
        ' look for the first invoice number and for the second customer's name.
        Dim ana = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "1", "1", "", "", "", "", "")
        Dim luis = New ClaseCuenta().CrearNuevaCuenta("C", "LUIS PEREZ", "2", "2", "", "", "", "", "")
        Factura("12", , , ana) : Factura("34", , , luis)
        ' Configured like the invoice list: ordered by date and number, with technical columns
        ' hidden and the importe column totalled.
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas ORDER by Fecha, NumDoc", .Titulo = "Facturas", .NombreTabla = "V_facturas",
            .CampoClave = "Id_documento", .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina", .CamposBloqueados = "", .TotalizarColumnas = "importe"}
        lista.Show() : Application.DoEvents()
        Dim desde = Now
        Ctl(Of Button)(lista, "BtnImprimir").PerformClick()
        Dim texto = TextoImpreso(desde)
        Assert.Contains("Facturas", texto)
        Assert.Contains("F26000001", texto)
        Assert.Contains("LUIS PEREZ", texto)
        lista.Close()
    End Sub

    <Fact>
    Sub TicketYfacturaDeUnDocumentoSeImprimen()
        Puesto()
        ' The heading is written through the current setup object, and only then is pConfiguracion
        ' replaced by a new ClaseSetup with operator 1.
        pConfiguracion.VerticalSet("ORDEN1", "DATOS EMPRESA FACTURA DINA4") = "CLINICA PRUEBA"   ' lo que deja FrmDatosIniciales
        pConfiguracion = New ClaseSetup : pConfiguracion.CodigoOperario = 1
        Dim doc = Factura("30", "30")
        Dim tpv As New FrmTPV With {.NumeroDocumento = doc.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Dim desde = Now
        Ctl(Of Button)(tpv, "BtnImprimirTicket").PerformClick()
        Assert.Contains("CONSULTA", TextoImpreso(desde))
        Ctl(Of Button)(tpv, "BtnImprimirDocumento").PerformClick()
        Application.DoEvents()
        ' The document button opens a FrmVisor, and the last open one is the viewer just created,
        ' whose own button does the printing.
        Dim visor = Application.OpenForms.OfType(Of FrmVisor).Last
        desde = Now
        Ctl(Of Button)(visor, "BtnImprimir").PerformClick()
        Dim texto = TextoImpreso(desde)
        ' The printed document must carry the number after "DOCUMENTO:", the word ORIGINAL and the
        ' invoice line.
        Assert.Contains("DOCUMENTO:" & doc.NumDoc, texto)
        Assert.Contains("ORIGINAL", texto)
        Assert.Contains("CONSULTA", texto)
        visor.Close() : tpv.Close()
    End Sub

    ' El ticket de un documento de otro día, impreso de nuevo, lleva la fecha del documento.
    <Fact>
    Sub TicketReimpresoLlevaLaFechaDelDocumento()
        Puesto()
        Dim doc = Factura("30", "30")
        ' The date literal is month/day, so the document moves to 10 January 2030 at 10:05, which
        ' the ticket must show day-first as 10/01/2030 10:05:00.
        Consulta("UPDATE documentos SET fecha=#1/10/2030 10:05:00# WHERE numdoc='" & doc.NumDoc & "'")
        Dim tpv As New FrmTPV With {.NumeroDocumento = doc.NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Dim desde = Now
        Ctl(Of Button)(tpv, "BtnImprimirTicket").PerformClick()
        Assert.Contains("10/01/2030 10:05:00", TextoImpreso(desde, "CONSULTA"))
        tpv.Close()
    End Sub

    ' La impresora de documentos del puesto no está en este equipo: el visor lo avisa.
    <Fact>
    Sub VisorAvisaDeUnaImpresoraQueNoExiste()
        Puesto()
        ' The documents printer is set to a name that this machine does not have, so the viewer
        ' shows its warning in LabMsg.
        pConfiguracion.HorizontalSet("ImpresoraDocumentos") = "IMPRESORA DE OTRO PUESTO"
        Dim tpv As New FrmTPV With {.NumeroDocumento = Factura("30", "30").NumDoc}
        Dialogos.Contestar()
        tpv.Show() : Application.DoEvents()
        Ctl(Of Button)(tpv, "BtnImprimirDocumento").PerformClick()
        Application.DoEvents()
        Dim visor = Application.OpenForms.OfType(Of FrmVisor).Last
        Assert.Equal("La impresora : IMPRESORA DE OTRO PUESTO no existe.", Ctl(Of Label)(visor, "LabMsg").Text)
        visor.Close() : tpv.Close()
    End Sub

    <Fact>
    Sub EtiquetasDeArticulosSeImprimen()
        Puesto()
        ' With a stock of 2 and Marcar Todas, labels are printed for GUANTES, and the price 4.5
        ' must appear with a decimal comma as "4,5".
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, cantidad) VALUES ('84123', 'GUANTES', 4.5, 2)")
        Dim etiquetas As New FrmImprimeCB With {.DesdeCompra = False}
        etiquetas.Show() : Application.DoEvents()
        Ctl(Of Button)(etiquetas, "BtnIniciar").PerformClick()   ' Marcar Todas: tantas como existencias
        Dim desde = Now
        Ctl(Of Button)(etiquetas, "BtnImprimir").PerformClick()
        Dim texto = TextoImpreso(desde)
        Assert.Contains("GUANTES", texto)
        Assert.Contains("4,5", texto)
        etiquetas.Close()
    End Sub
End Class
