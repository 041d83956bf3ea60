''' <summary>
''' Shows a print preview of one ClaseDocumento, prints it on a chosen printer or through the
''' PDFCreator virtual printer, and can open an e-mail form with the resulting PDF attached. Every
''' output path creates or reuses the PrintDocument pd, whose PrintPage handler sends each page to
''' ImprimirRecibo or ImprimirDocumento according to QueImprimir. Both renderers draw in millimetres
''' and return True while document lines remain, keeping the count of lines already printed and the
''' page number in Static locals between calls, and resetting them on the last page. Printing, PDF
''' and mail all read NombreDelDocumentoPDF and tituloOriginaOcopia, which the renderers and the
''' copy logic set.
''' </summary>
Public Class FrmVisorConPdfCreator

#Region "Declarar variable PDFCreator"
    ''' <summary>
    ''' When not zero, the receipt total shows this amount in place of the document's TotalConIgic.
    ''' </summary>
    Public ImprimirSolorSuministrado As Single
    ''' <summary>
    ''' Read by pd_PrintPage_EVento: "RECIBO" uses ImprimirRecibo, "DOCUMENTO" uses
    ''' ImprimirDocumento, and any other value leaves the page blank.
    ''' </summary>
    Public QueImprimir As String = "" ' Puede ser FACTURA o RECIBO
    Public Documento As ClaseDocumento
    ''' <summary>
    ''' Printer name chosen before the form opens or in the combo; Imprimir_Click matches it exactly
    ''' against the installed printers.
    ''' </summary>
    Public Impresora As String
    Public CortarPapel As Boolean
    ''' <summary>
    ''' Created in FrmVisor_Load for the preview, and replaced by a new instance that targets
    ''' "PDFCreator" when the PDF or mail buttons are used.
    ''' </summary>
    Dim pd As Printing.PrintDocument
    Dim PermitirCombo As Boolean = False
    ''' <summary>
    ''' Holds the PDF engine started by BtnPDF_Click or BtnCorreo_Click, so FrmVisor_FormClosing can
    ''' shut it down.
    ''' </summary>
    Private WithEvents _clasePDFcreator As PDFCreator.clsPDFCreator
    Dim _clasePDFerror As PDFCreator.clsPDFCreatorError
    Dim _clasePDFopciones As PDFCreator.clsPDFCreatorOptions
    ''' <summary>
    ''' Set to Documento.NumDoc each time a renderer draws a page, so it holds the number from the
    ''' last render; the PDF and mail paths use it as the document and file name.
    ''' </summary>
    Dim NombreDelDocumentoPDF As String = ""
    ''' <summary>
    ''' Copy mode from 1 to 4, loaded from configuration in FrmVisor_Load and changed by the radio
    ''' buttons; Imprimir_Click turns it into a number of Print calls.
    ''' </summary>
    Dim indiceCopia As Integer = 1
    ''' <summary>
    ''' Title that the page handler passes to the renderers, for example ORIGINAL or COPIA;
    ''' Imprimir_Click sets it before each Print call.
    ''' </summary>
    Dim tituloOriginaOcopia As String = ""

#End Region

    ''' <summary>
    ''' Draws one A5-style receipt page at offset (x0, y0) and returns True when more lines remain
    ''' for another page. Detail lines are laid out in two columns of 7, and 14 lines fill a page.
    ''' When the configuration asks for it, the same content is drawn again on the lower half of the
    ''' sheet as a DUPLICADO, by running the Do loop a second time.
    ''' </summary>
    Function ImprimirRecibo(ByVal L As ClaseLienzo, _
                           ByVal Documento As ClaseDocumento, _
                           ByVal fraseOriginalOcopia As String, _
                           ByVal x0 As Single, _
                           ByVal y0 As Single) As Boolean

        ' Static state that survives between PrintPage calls on this form: how many document lines
        ' earlier pages have already printed, the page number for "SUMA Y SIGUE", and whether the
        ' duplicate half of the current sheet has been drawn.
        Static NumeroDeLineasAimprimir As Integer = 0
        Static Pagina As Integer = 1
        Static DuplicadoEnMismoFolio As Boolean = False

        Dim cliente As ClaseCuenta
        cliente = New ClaseCuenta(Documento.CodigoDeLaCuenta)
        ' All the coordinates below are millimetres, so an offset such as x0 + 192 is 192 mm from
        ' the page origin.
        L.PageUnit = GraphicsUnit.Millimeter

        Dim listaDatoFacturacion As List(Of String) = cliente.DevolverListaCliPro(OcultarCamposCuentaImpresion)
        'Estas variables que asignamos, que siempre van a ser el mismo porceso a seguir, para que quede mucho mas claro a la hora de hacer los calculos, y porque ademas despues dentro del documento uso una u otra en funcion de la situacion.
        Dim FuenteDatosCliente As New Font("arial", 8, FontStyle.Regular)
        Dim FuenteNegrita As New Font("arial", 10, FontStyle.Bold)
        ' Each line height is the measured height of "A" in that font plus 1 mm of spacing.
        Dim AltoLineaNegrita As Single = L.MeasureString("A", FuenteNegrita).Height + 1
        Dim FuenteNegritaPeque As New Font("arial", 9, FontStyle.Regular)
        Dim AltoLineaLetraPeque As Single = L.MeasureString("A", FuenteNegritaPeque).Height + 1
        Dim FuenteBuena As New Font("arial", 11, FontStyle.Bold)
        Dim AltoLineaBuena As Single = L.MeasureString("A", FuenteBuena).Height + 1
        Dim FuenteFactura As New Font("Arial", 14, FontStyle.Bold)
        Dim AltoLineaFactura As Single = L.MeasureString("A", FuenteFactura).Height + 1
        Dim FuenteFacturaGRANDE As New Font("arial", 16, FontStyle.Bold)
        Dim AltoFacturaGRANDE As Single = L.MeasureString("A", FuenteFacturaGRANDE).Height + 1
        Dim PrefijoDeDocumento As String = "DOCUMENTO: "

        ' One pass draws one copy. Continue Do restarts the pass with y0 = 150 for the duplicate,
        ' and Exit Do or Return ends the page.
        Do
            L.DrawImage(FrmImagenes.PicFacAlbPreA5.Image, New Point(x0, y0))
            If Not CheSinLogo.Checked Then
                If Not IsNothing(FrmImagenes.PicLogo.Image) Then
                    ' The configured value (default 25) becomes the logo's drawn height, and the
                    ' width keeps the image's aspect: a 400×200 pixel logo with 25 gives 50 mm
                    ' wide by 25 mm tall.
                    Dim AnchoEnCm As Single = CSng(pConfiguracion.VerticalClave("ALTO LOGO IMPRESORA DOCUMENTOS", "25"))
                    Dim AltoCalculado As Single = AnchoEnCm * FrmImagenes.PicLogo.Image.Width / FrmImagenes.PicLogo.Image.Height
                    Dim x As Single = CSng(pConfiguracion.VerticalClave("X LOGO IMPRESORA DOCUMENTOS", "0"))
                    Dim y As Single = CSng(pConfiguracion.VerticalClave("Y LOGO IMPRESORA DOCUMENTOS", "0"))
                    L.DrawImage(FrmImagenes.PicLogo.Image, x0 + x, y0 + y, AltoCalculado, AnchoEnCm)
                End If
            End If

            Dim Datos As DataRow() = pConfiguracion.VerticalGrupo("DATOS EMPRESA FACTURA DINA4")
            ' Row step for the company data lines, equal to the font height without the extra
            ' millimetre.
            Dim xSalto As Single = L.MeasureString("A", FuenteNegrita).Height

            Dim i As Integer
            Dim cadena As String

            'Datos de la empresa en la parte superior derecha
            For i = 0 To Datos.Length - 1
                If Not IsDBNull(Datos(i).Item("valor1")) Then
                    cadena = Trim(Datos(i).Item("valor1"))
                    ' Each value is right-aligned so that it ends at x0 + 192; row i sits at y0 +
                    ' i × xSalto.
                    L.DrawString(cadena, FuenteBuena, Brushes.Black, x0 + 192 - L.MeasureString(cadena, FuenteBuena).Width, y0 + (i * xSalto))
                End If
            Next

            ' Pulls client rows 0.5 mm closer than the normal line height.
            Dim ySalto As Single = 0.5

            For i = 0 To listaDatoFacturacion.Count - 1
                If listaDatoFacturacion(i).Trim <> "" Then
                    If listaDatoFacturacion(i) <> "0" Then
                        ' Blank entries and "0" are skipped but still use their row index, so a
                        ' skipped field leaves a gap and the later fields keep their positions.
                        L.DrawString(listaDatoFacturacion(i), FuenteNegrita, Brushes.Black, x0 + 7, y0 + 30 + (i * (AltoLineaNegrita - ySalto)))
                    End If
                End If
            Next

            ' At y0 + 58 mm (30 + 4×7), below the first client rows; TextoDerecha shares that row
            ' 113 mm further right.
            L.DrawString(Documento.NombreExtra, FuenteNegrita, Brushes.Black, x0 + 7, y0 + 30 + 4 * 7)
            L.DrawString(Documento.TextoDerecha, FuenteNegrita, Brushes.Black, x0 + 7 + 113, y0 + 30 + 4 * 7) '+113 =PEGAO A LA derecha

            Dim FuenteNormal As New Font("Arial Narrow", 20, FontStyle.Bold)
            ' For type "F": with no invoice number the heading is "RECIBO: " plus NumDoc;
            ' otherwise it uses the configured name with the invoice number, and NumDoc goes in
            ' small print below. Other types use their long name. PrefijoDeDocumento is reused in
            ' the total line.
            If Documento.TipoDocCorto = "F" Then
                If Documento.Factura = "" Then
                    PrefijoDeDocumento = "RECIBO: "
                    L.DrawString(PrefijoDeDocumento, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
                    L.DrawString(Documento.NumDoc, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(PrefijoDeDocumento, FuenteNormal).Width, y0 + 28)
                Else
                    Dim NombreSegunConfiguracion As String = pConfiguracion.VerticalClave("NOMBRE DADO AL DOCUMENTO AL IMPRIMIR RECIBO", "RECIBO")
                    PrefijoDeDocumento = NombreSegunConfiguracion & ": "
                    L.DrawString(PrefijoDeDocumento, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
                    L.DrawString(Documento.Factura, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(PrefijoDeDocumento, FuenteNormal).Width, y0 + 28)
                    L.DrawString(Documento.NumDoc, FuenteDatosCliente, Brushes.Black, x0 + 118, y0 + 40)
                End If
            Else
                cadena = Documento.TipoDocLargo & ":"
                L.DrawString(cadena, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.NumDoc, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(cadena, FuenteNormal).Width, y0 + 28)
            End If

            'ESTO SIRVE PARA CUNADO SE VAYA A IMPRIMIR EN PDF recibirá el nombre de esta variabña
            NombreDelDocumentoPDF = Documento.NumDoc

            ' The barcode holds NumDoc and is drawn only when this key is "1"; its default is off
            ' for receipts.
            If CBool(pConfiguracion.VerticalClave("IMPRIMIR CODIGO DE BARRAS EN EL RECIBO", "0") = "1") Then
                ImprimeCB(L, Documento.NumDoc, x0 + 130, y0 + 45, False, 9.1, 0.25)
            End If

            cadena = fraseOriginalOcopia
            ' Right-aligns the title so that it ends at x0 + 193: a 20 mm wide "COPIA" gives
            ' ValorAcolocar 55 and starts at x0 + 173.
            Dim ValorAcolocar As Single = 75 - L.MeasureString(cadena, FuenteNegrita).Width

            L.DrawString(cadena, FuenteNegrita, Brushes.Black, x0 + 118 + ValorAcolocar, y0 + 40)

            ' Detail lines start 70 mm below the copy's origin.
            Dim yActual As Single = (y0 + 70)

            Dim NumeroDeLineasImpresas As Integer = 0
            Dim NumeroDeLineasRecorridas As Integer = 0
            Dim SumatorioDescripcion As Integer = 0
            For Each drLinea As DataRow In Documento.lineas.Rows

                NumeroDeLineasRecorridas += 1
                ' Lines already printed on earlier pages are counted but not drawn, so the next
                ' page resumes at line NumeroDeLineasAimprimir + 1.
                If NumeroDeLineasRecorridas > NumeroDeLineasAimprimir Then ' Miro a ver si la linea ya esta inmpresa
                    NumeroDeLineasImpresas += 1
                    L.DrawString(drLinea("descripcion"), FuenteNegrita, Brushes.Black, x0 + 7 + SumatorioDescripcion, yActual)
                    cadena = Format(drLinea("importe"), "n2")
                    ' A white box is painted behind the amount so that the background template
                    ' does not show through the figure.
                    L.FillRectangle(Brushes.White, New Rectangle(CInt(x0 + 96 + SumatorioDescripcion - L.MeasureString(cadena, FuenteNegrita).Width - 2), CInt(yActual), CInt(L.MeasureString(cadena, FuenteNegrita).Width + 2), CInt(L.MeasureString(cadena, FuenteNegrita).Height + 1)))
                    L.DrawString(cadena, FuenteNegrita, Brushes.Black, x0 + 96 + SumatorioDescripcion - L.MeasureString(cadena, FuenteNegrita).Width, yActual)

                    ' After the 7th line the layout moves to a right column 96 mm over with a grey
                    ' divider. yActual is set one line above y0 + 70 because the increment below
                    ' brings the 8th line back to y0 + 70.
                    If NumeroDeLineasImpresas = 7 Then
                        L.DrawLine(Pens.Gray, x0 + 98, y0 + 70, x0 + 98, y0 + 105)
                        SumatorioDescripcion = 96
                        yActual = (y0 + 70) - AltoLineaNegrita 'hago que la linea recorrida despues de suma y sigue sea la misma que me la que me ha salido.
                    End If

                    ' The 14th printed line fills both columns. If the duplicate half is still
                    ' pending it is drawn first with the same starting line, because
                    ' NumeroDeLineasAimprimir is not updated until the second pass reaches here.
                    If NumeroDeLineasImpresas = 14 Then
                        cadena = "SUMA Y SIGUE...Pag: " & Pagina
                        L.DrawString(cadena, FuenteFactura, Brushes.Black, x0 + 180 - L.MeasureString(cadena, FuenteFactura).Width, y0 + 120)
                        If DuplicadoEnMismoFolio = False Then
                            If pConfiguracion.VerticalClave("IMPRIMIR RECIBO DUPLICADO EN EL MISMO FOLIO", "1") = "1" Then
                                'Imprimir el duplicado en el mismo folio
                                DuplicadoEnMismoFolio = True
                                Dim Lapiz As New Pen(Color.LightGray, 0.5)
                                Lapiz.DashStyle = Drawing2D.DashStyle.Dash
                                L.DrawLine(Lapiz, 0, 145, 220, 145)
                                Lapiz.Dispose()
                                fraseOriginalOcopia = "DUPLICADO"
                                y0 = 150
                                FuenteNormal.Dispose()
                                ' Restarts the loop for the lower half, so the duplicate repeats
                                ' exactly the lines drawn above the dashed line at 145 mm.
                                Continue Do
                            End If
                        End If
                        ' Records every line processed, page number and duplicate flag for the
                        ' next PrintPage call, then returns True so that another page follows.
                        NumeroDeLineasAimprimir = NumeroDeLineasRecorridas
                        Pagina += 1
                        DuplicadoEnMismoFolio = False
                        LiberarRecursos(FuenteNormal, FuenteDatosCliente, FuenteNegrita, FuenteNegritaPeque, FuenteBuena, FuenteFactura, FuenteFacturaGRANDE)
                        Return True
                    End If

                    yActual += AltoLineaNegrita

                End If

            Next

            ' todo lo que tiene Descripciones Principales
            If Documento.Observaciones <> "" Then
                ' Each CRLF-separated note line is drawn on a light translucent band 180 mm wide.
                Dim Observaciones() As String = Split(Documento.Observaciones, vbCrLf)

                Dim i2 As UShort = 0
                For i2 = 0 To Observaciones.Length - 1
                    Dim BrochaClara As New SolidBrush(Color.FromArgb(230, 236, 238, 240))
                    Dim rec As New Rectangle(CInt(x0 + 7 + 4), CInt(yActual), 180, CInt(AltoLineaLetraPeque))
                    L.FillRectangle(BrochaClara, rec)
                    BrochaClara.Dispose()
                    L.DrawString(Trim(Observaciones(i2)), FuenteNegritaPeque, Brushes.Black, x0 + 7 + 5, yActual)
                    yActual += AltoLineaLetraPeque
                Next
                yActual = yActual
            End If


            '519<b>FECHA:</b> 21/09/2006  -->ultima<! TOTAL.
            yActual = y0 + 111
            ' The date sits at y0 + 111, and the total further below is placed on this same row.
            L.DrawString("FECHA: " & Documento.Fecha.ToShortDateString, FuenteFacturaGRANDE, Brushes.Black, x0 + 7, yActual)

            yActual = (y0 + 119)

            Dim dr As DataRow()
            Try
                ' The group's rows are drawn one per line. When it has none, the catch below draws
                ' the key's value as one plain string.
                dr = pConfiguracion.VerticalGrupo("FRASE FACTURA DINA5 BAJO IZQUIERDA")
                ' An empty group raises an error on purpose so that the catch below falls back to
                ' the single key value.
                If dr.Length = 0 Then Throw New ArgumentException("FRASE FACTURA DINA5 BAJO IZQUIERDA")
                For i = 0 To dr.Length - 1
                    If Not IsDBNull(dr(i).Item("valor1")) Then
                        L.DrawString(dr(i).Item("valor1"), FuenteNegrita, Brushes.Black, x0 + 7, yActual)
                        yActual += AltoLineaNegrita
                    End If
                Next

            Catch ex As Exception
                Try
                    'Esto es para compatibilidiad hacia atrás. Tengo que dejarlo por si hay alguna versión cerca.
                    Dim texto As String = pConfiguracion.VerticalClave("FRASE FACTURA DINA5 BAJO IZQUIERDA", "")
                    L.DrawString(texto, FuenteNegrita, Brushes.Black, x0 + 7, yActual)
                    yActual += AltoLineaNegrita
                Catch ex2 As Exception
                    ' Only a failure of the fallback as well is reported to the user; drawing then
                    ' continues.
                    MsgBox(ex2.Message)
                End Try
            End Try
            ' Goes back to the date row so that the total appears right-aligned at x0 + 190 beside
            ' the date.
            yActual = y0 + 111
            'TOTAL.


            If ImprimirSolorSuministrado = 0 Then
                cadena = "TOTAL " & PrefijoDeDocumento & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                L.DrawString(cadena, FuenteFactura, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteFactura).Width, yActual)
                yActual += AltoLineaFactura

                If fraseOriginalOcopia = "DUPLICADO" Then
                    If Documento.TipoDocCorto = "F" Or Documento.TipoDocCorto = "C" Or Documento.TipoDocCorto = "G" Then
                        Dim Pendiente As Single = Documento.ImportePendiente
                        ' The pending status depends on an exact comparison with zero, so any
                        ' non-zero remainder prints the pending message with its amount.
                        If Pendiente = 0.0F Then
                            cadena = "DOCUMENTO TOTALMENTE ABONADO."
                        Else
                            cadena = "DOCUMENTO PENDIENTE DE ABONO. IMPORTE PENDIENTE: " & Format(Pendiente, "N2")
                        End If

                        L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual + 4)
                        yActual += AltoLineaLetraPeque
                    End If
                End If
            Else
                cadena = "TOTAL " & PrefijoDeDocumento & Format(ImprimirSolorSuministrado, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                L.DrawString(cadena, FuenteFactura, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteFactura).Width, yActual)
            End If
            ' yActual is set to the fixed footer row on the next line, so this increment does not
            ' move anything.
            yActual += AltoLineaFactura

            yActual = (y0 + 130)

            cadena = pConfiguracion.VerticalClave("FRASE POR DEBAJO DE LA RAYA DIN A5", "")

            L.DrawString(cadena, FuenteDatosCliente, Brushes.Black, x0 + 7, yActual)

            ' The first copy ended without a page break. If the duplicate is enabled (default
            ' "1"), a dashed cut line is drawn at 145 mm and the same receipt is drawn again from
            ' y0 = 150.
            If DuplicadoEnMismoFolio = False Then
                If CBool(pConfiguracion.VerticalClave("IMPRIMIR RECIBO DUPLICADO EN EL MISMO FOLIO", "1") = "1") Then
                    'Imprimir el duplicado en el mismo folio
                    DuplicadoEnMismoFolio = True
                    Dim Lapiz As New Pen(Color.LightGray, 0.5)
                    Lapiz.DashStyle = Drawing2D.DashStyle.Dash
                    L.DrawLine(Lapiz, 0, 145, 220, 145)
                    Lapiz.Dispose()
                    fraseOriginalOcopia = "DUPLICADO"
                    y0 = 150
                    FuenteNormal.Dispose()
                    Continue Do
                End If
            End If
            FuenteNormal.Dispose()
            Exit Do
        Loop
        NumeroDeLineasAimprimir = 0
        Pagina = 1
        DuplicadoEnMismoFolio = False
        LiberarRecursos(FuenteDatosCliente, FuenteNegrita, FuenteNegritaPeque, FuenteBuena, FuenteFactura, FuenteFacturaGRANDE)
        Return False
    End Function 'Imprimir_Recibo

    ''' <summary>
    ''' Disposes each argument and skips Nothing, so callers can pass fonts that were never created.
    ''' </summary>
    Private Sub LiberarRecursos(ByVal ParamArray objetos() As IDisposable)
        For Each o As IDisposable In objetos
            If o IsNot Nothing Then o.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Draws one full-page invoice, delivery note or quote at (x0, y0) and returns True when lines
    ''' remain. Lines flow downward until yActual passes y0 + 236 mm. Continuation pages get "SUMA Y
    ''' SIGUE" instead of totals, and the last page draws the totals, the tax breakdown and the
    ''' payment status.
    ''' </summary>
    Function ImprimirDocumento(ByVal L As ClaseLienzo, _
                               ByVal Documento As ClaseDocumento, _
                               ByVal fraseOriginalOcopia As String, _
                               ByVal x0 As Single, _
                               ByVal y0 As Single) As Boolean

        ' Kept between PrintPage calls on this form: how many lines earlier pages have covered,
        ' and the current page number. Both are reset only when the last page is drawn.
        Static NumeroDeLineasAimprimir As Integer = 0
        Static Pagina As Integer = 1

        Dim cliente As ClaseCuenta
        cliente = New ClaseCuenta(Documento.CodigoDeLaCuenta)
        L.PageUnit = GraphicsUnit.Millimeter

        Dim listaDatoFacturacion As List(Of String) = cliente.DevolverListaCliPro(OcultarCamposCuentaImpresion)
        'Estas variables que asignamos, que siempre van a ser el mismo porceso a seguir, para que quede mucho mas claro a la hora de hacer los calculos, y porque ademas despues dentro del documento uso una u otra en funcion de la situacion.
        Dim FuenteDatosCliente As New Font("arial", 8, FontStyle.Regular)
        Dim FuenteNegritaPeque As New Font("arial", 10, FontStyle.Regular)
        Dim FuenteNegrita As New Font("arial", 10, FontStyle.Bold)
        ' Unlike the receipt, this line height is measured from the 10 pt regular font that is
        ' used for most of the text.
        Dim AltoLineaNegrita As Single = L.MeasureString("A", FuenteNegritaPeque).Height + 1

        Dim FuenteLineasDetalle As New Font("arial", 9, FontStyle.Regular)
        Dim AltoLineaLetraPeque As Single = L.MeasureString("A", FuenteLineasDetalle).Height + 1
        Dim FuenteBuena As New Font("arial", 11, FontStyle.Regular)
        Dim AltoLineaBuena As Single = L.MeasureString("A", FuenteBuena).Height + 1
        Dim FuenteFactura As New Font("Arial", 14, FontStyle.Regular)
        Dim AltoLineaFactura As Single = L.MeasureString("A", FuenteFactura).Height + 1
        Dim FuenteFacturaGRANDE As New Font("arial", 16, FontStyle.Regular)
        Dim AltoFacturaGRANDE As Single = L.MeasureString("A", FuenteFacturaGRANDE).Height + 1

        ' When "OCULTAR IGIC" is "1", the background template without tax columns is used, and the
        ' tax columns and totals below are hidden too.
        If CBool(pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "1") Then
            L.DrawImage(FrmImagenes.PicFacAlbPreSinIGIC.Image, New Point(x0, y0))
        Else
            L.DrawImage(FrmImagenes.PicFacAlbPreConIGIC.Image, New Point(x0, y0))
        End If
        If Not CheSinLogo.Checked Then
            If Not IsNothing(FrmImagenes.PicLogo.Image) Then
                Dim AnchoEnCm As Single = CSng(pConfiguracion.VerticalClave("ALTO LOGO IMPRESORA DOCUMENTOS", "25"))
                Dim AltoCalculado As Single = AnchoEnCm * FrmImagenes.PicLogo.Image.Width / FrmImagenes.PicLogo.Image.Height
                Dim x As Single = CSng(pConfiguracion.VerticalClave("X LOGO IMPRESORA DOCUMENTOS", "0"))
                Dim y As Single = CSng(pConfiguracion.VerticalClave("Y LOGO IMPRESORA DOCUMENTOS", "0"))
                L.DrawImage(FrmImagenes.PicLogo.Image, x0 + x, y0 + y, AltoCalculado, AnchoEnCm)
            Else
                'no hay logo donde meter
            End If
        End If

        Dim Datos As DataRow() = pConfiguracion.VerticalGrupo("DATOS EMPRESA FACTURA DINA4")

        'Datos de la empresa en la parte superior derecha
        Dim ValorMasGrande As Integer = 0

        Dim i As Integer
        Dim cadena As String
        Dim AnchoTexto As Integer
        Dim rectangulo As Rectangle

        Dim xSalto As Single = L.MeasureString("A", FuenteNegrita).Height

        ' First pass: find the widest company text in millimetres (rounded to a whole number) so
        ' that all rows can share one right-anchored box.
        For i = 0 To Datos.Length - 1
            If Not IsDBNull(Datos(i).Item("valor1")) Then
                cadena = Trim(Datos(i).Item("valor1"))
                AnchoTexto = L.MeasureString(cadena, FuenteBuena).Width
                If AnchoTexto > ValorMasGrande Then ValorMasGrande = AnchoTexto
            End If
        Next

        For i = 0 To Datos.Length - 1
            ' Every row's box ends 1 mm past x0 + 200, so the lines share a left edge at x0 + 200
            ' − the widest width. The width is measured in the 11 pt font but the text is drawn in
            ' 10 pt bold.
            rectangulo = New Rectangle(CInt(x0 + 200 - ValorMasGrande), CInt(y0 + i * xSalto), ValorMasGrande + 1, CInt(xSalto))
            If Not IsDBNull(Datos(i).Item("valor1")) Then
                cadena = Trim(Datos(i).Item("valor1"))
                L.DrawString(cadena, FuenteNegrita, Brushes.Black, rectangulo)
            End If
        Next

        Dim HayNombreLibreParaDocumento As Boolean = False
        ' A free name on the document takes the client's 7th row, so only 6 client rows are drawn
        ' and NombreExtra goes at y0 + 58.
        If Documento.NombreExtra <> "" Then HayNombreLibreParaDocumento = True

        Dim ySalto As Single = 0.5
        'Datos del cliente:

        If HayNombreLibreParaDocumento Then
            'Ensanchar lineas para dejar espacio a las 2 lineaas mas que ocupará el nombre y la dirección
            For i = 0 To listaDatoFacturacion.Count - 1
                If i < 6 Then
                    Dim bajada As Single = (y0 + 30 + (i * (AltoLineaNegrita - ySalto)))
                    L.DrawString(listaDatoFacturacion(i), FuenteNegritaPeque, Brushes.Black, x0 + 7, bajada)
                End If
            Next
            L.DrawString(Documento.NombreExtra, FuenteNegritaPeque, Brushes.Black, x0 + 7, y0 + 30 + 4 * 7)
        Else
            For i = 0 To listaDatoFacturacion.Count - 1
                If i < 7 Then
                    Dim bajada As Single = (y0 + 30 + (i * (AltoLineaNegrita - ySalto)))
                    L.DrawString(listaDatoFacturacion(i), FuenteNegritaPeque, Brushes.Black, x0 + 7, bajada)
                End If
            Next
        End If


        L.DrawString(Documento.TextoDerecha, FuenteNegritaPeque, Brushes.Black, x0 + 7 + 113, y0 + 30 + 4 * 7) '+113 =PEGAO A LA derecha

        Dim FuenteNormal As New Font("Arial Narrow", 20, FontStyle.Bold)
        ' A document of type "F" without an invoice number is headed "DOCUMENTO:"; with one, it is
        ' headed "FACTURA:" and the invoice number. Other types use their long name and NumDoc.
        If Documento.TipoDocCorto = "F" Then
            If Documento.Factura = "" Then
                cadena = "DOCUMENTO:"
                L.DrawString(cadena, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.NumDoc, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(cadena, FuenteNormal).Width, y0 + 28)
            Else
                cadena = "FACTURA: "
                L.DrawString(cadena, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.Factura, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(cadena, FuenteNormal).Width, y0 + 28)
            End If

        Else
            cadena = Documento.TipoDocLargo & ":"
            L.DrawString(cadena, FuenteNormal, Brushes.Black, x0 + 111, y0 + 28)
            L.DrawString(Documento.NumDoc, FuenteNormal, Brushes.Black, x0 + 111 + L.MeasureString(cadena, FuenteNormal).Width, y0 + 28)
        End If

        NombreDelDocumentoPDF = Documento.NumDoc

        Dim cadenabase As String = ""
        Dim cadenaformat As String = ""

        ' Sales types F, A and P print the "pvp" column with decimalesPVP decimals, and C and G
        ' print "pc" with decimalesPC; any other type shows a message box.
        Select Case Documento.TipoDocCorto
            Case "F", "A", "P"
                cadenabase = "pvp"
                cadenaformat = "N" & decimalesPVP.ToString
            Case "C", "G"
                cadenabase = "pc"
                cadenaformat = "N" & decimalesPC.ToString
            Case Else
                MsgBox("nO DEBERIRA")
        End Select

        ' Unlike the receipt, the barcode defaults to on here ("1").
        If CBool(pConfiguracion.VerticalClave("IMPRIMIR CODIGO DE BARRAS EN EL DINA4", "1") = "1") Then
            ImprimeCB(L, Documento.NumDoc, x0 + 130, y0 + 45, True, 9.1, 0.25)
        End If

        cadena = fraseOriginalOcopia
        ' Right-aligns the copy title to end at x0 + 193, as on the receipt.
        Dim ValorAcolocar As Single = 75 - L.MeasureString(cadena, FuenteNegritaPeque).Width

        L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 118 + ValorAcolocar, y0 + 40)

        ' Detail lines start at y0 + 73.
        Dim yActual As Single = (y0 + 73)

        Dim NumeroDeLineasRecorridas As Integer = 0
        Dim SaltoDePagina As Boolean = False

        For Each drLinea As DataRow In Documento.lineas.Rows

            NumeroDeLineasRecorridas += 1

            ' Skips the lines that earlier pages already printed.
            If NumeroDeLineasRecorridas > NumeroDeLineasAimprimir Then
                ' Miro a ver si la linea ya esta inmpresa

                L.DrawString(drLinea("descripcion"), FuenteNegritaPeque, Brushes.Black, x0 + 7, yActual)
                cadena = drLinea("cantidad")
                ' Each numeric column is right-aligned at its own edge: quantity at 129, price
                ' 149, discount 160, tax 169 and amount 193 mm from x0.
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 129 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                ' Notes without prices show only the description and quantity.
                If Not Documento.AlbaranSinPrecios Then
                    cadena = Format(drLinea(cadenabase), cadenaformat)
                    L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 149 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                    cadena = Format(drLinea("descuento"), "n1")
                    L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 160 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                    If CBool(pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0") Then
                        cadena = Format(drLinea("igic"), "n1")
                        L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 169 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                    End If
                    cadena = Format(drLinea("importe"), "n2")
                    L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 193 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                End If

                Dim i2 As UShort = 0
                ' Concatenating with "" turns a DBNull DETALLES into an empty string, so lines
                ' without details do not fail here.
                If "" & drLinea("DETALLES") <> "" Then
                    yActual += AltoLineaNegrita
                    Dim Observaciones() As String = Split(drLinea("DETALLES"), vbCrLf)
                    For i2 = 0 To Observaciones.Length - 1
                        Dim BrochaClara As New SolidBrush(Color.FromArgb(230, 236, 238, 240))
                        Dim rec As New Rectangle(CInt(x0 + 7 + 4), CInt(yActual), 180, CInt(AltoLineaLetraPeque))
                        L.DrawString(Trim(Observaciones(i2)), FuenteLineasDetalle, Brushes.Black, x0 + 7 + 5, yActual)
                        yActual += AltoLineaLetraPeque
                    Next i2
                    ' Backing up one small line and then adding the normal height below puts the
                    ' next item one normal line under its last detail line: with two details, an
                    ' item at y has details at y+N and y+N+P, and the next item goes to y+2N+P.
                    yActual -= AltoLineaLetraPeque
                End If

                yActual += AltoLineaNegrita

                ' When the next position passes y0 + 236 mm, the count includes the line just
                ' drawn, so the next page starts with the following line.
                If yActual > y0 + 236 Then
                    NumeroDeLineasAimprimir = NumeroDeLineasRecorridas
                    SaltoDePagina = True
                    Exit For
                End If


            End If


        Next

        ' todo lo que tiene Descripciones Principales
        If Documento.NotasPublicas <> "" And SaltoDePagina = False Then
            Dim Observaciones() As String = Split(Documento.NotasPublicas, vbCrLf)

            Dim i2 As UShort = 0
            For i2 = 0 To Observaciones.Length - 1
                Dim BrochaClara As New SolidBrush(Color.FromArgb(255, 236, 238, 240))
                Dim rec As New Rectangle(CInt(x0 + 7 + 4), CInt(yActual), 180, CInt(AltoLineaLetraPeque))
                L.FillRectangle(BrochaClara, rec)
                L.DrawString(Trim(Observaciones(i2)), FuenteLineasDetalle, Brushes.Black, x0 + 7 + 5, yActual)
                yActual += AltoLineaLetraPeque
            Next
            yActual = yActual
        End If

        '519<b>FECHA:</b> 21/09/2006  -->ultima<! TOTAL.
        yActual = (y0 + 242)
        L.DrawString("FECHA: " & Documento.Fecha.ToShortDateString, FuenteFacturaGRANDE, Brushes.Black, x0 + 7, yActual)

        ' A client text for A4 replaces the configured lines under the date; when it is empty the
        ' group is used, with the single A5 key as the fallback.
        Dim primeralinea As String = cliente.TextoDinA4

        If primeralinea <> "" Then
            yActual = (y0 + 252)
            L.DrawString(primeralinea, FuenteNegritaPeque, Brushes.Black, x0 + 7, yActual)
            yActual += AltoLineaNegrita
        Else
            yActual = (y0 + 252)
            Dim dr As DataRow()
            Try
                dr = pConfiguracion.VerticalGrupo("FRASE FACTURA DINA4 BAJO IZQUIERDA")
                For i = 0 To dr.Length - 1
                    If Not IsDBNull(dr(i).Item("valor1")) Then
                        L.DrawString(dr(i).Item("valor1"), FuenteNegritaPeque, Brushes.Black, x0 + 7, yActual)
                        yActual += AltoLineaNegrita
                    End If
                Next

            Catch ex As Exception
                Try
                    'Esto es para compatibilidiad hacia atrás. Tengo que dejarlo por si hay alguna versión cerca.
                    Dim texto As String = pConfiguracion.VerticalClave("FRASE FACTURA DINA5 BAJO IZQUIERDA", "")
                    L.DrawString(texto, FuenteNegritaPeque, Brushes.Black, x0 + 7, yActual)
                    yActual += AltoLineaNegrita
                Catch ex2 As Exception
                    MsgBox(ex2.Message)
                End Try
            End Try 'Frase Factura Bajo la Izquierda
        End If

        ' The footer phrase under the rule is fixed at y0 + 275.
        yActual = y0 + 275

        cadena = pConfiguracion.VerticalClave("FRASE POR DEBAJO DE LA RAYA DIN A4", "")

        L.DrawString(cadena, FuenteDatosCliente, Brushes.Black, x0 + 7, yActual)

        'Quedan lineas por imprimir y hay que pasar a otra hoja A4.
        If SaltoDePagina Then
            cadena = "SUMA Y SIGUE...Pag: " & Pagina
            L.DrawString(cadena, FuenteFactura, Brushes.Black, x0 + 180 - L.MeasureString(cadena, FuenteFactura).Width, 262)
            Pagina += 1
            Return True
        End If

        If Not Documento.AlbaranSinPrecios Then
            yActual = (y0 + 242)
            ' Subtotal and discount rows appear only when there is a discount; otherwise two blank
            ' rows keep BASE IMP and the tax on the same rows.
            If Documento.TotalDto > 0 Then
                cadena = "SUBTOTAL: "
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 140, yActual)
                cadena = Format(Documento.TotalSinIgic, "N2")
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                yActual += AltoLineaNegrita
                cadena = "DESCUENTO: "
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 140, yActual)
                cadena = Format(Documento.TotalDto, "N2")
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                yActual += AltoLineaNegrita
            Else
                yActual += AltoLineaNegrita
                yActual += AltoLineaNegrita
            End If
            If CBool(pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0") Then
                cadena = "BASE IMP: "
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 140, yActual)
                ' Taxable base = total before tax minus total discount: 100.00 with a 10.00
                ' discount prints 90.00.
                cadena = Format(Documento.TotalSinIgic - Documento.TotalDto, "N2")
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                yActual += AltoLineaNegrita
                cadena = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA")
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 140, yActual)
                cadena = Format(Documento.TotalIgic, "N2")
                L.DrawString(cadena, FuenteNegritaPeque, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteNegritaPeque).Width, yActual)
                yActual += AltoLineaNegrita
            Else
                yActual += AltoLineaNegrita
                yActual += AltoLineaNegrita
            End If

            ' Type "F" without an invoice number is labelled "TOTAL DOCUMENTO"; every other case
            ' uses the document type's long name.
            If Documento.TipoDocCorto = "F" And Documento.Factura = "" Then
                cadena = "TOTAL DOCUMENTO: " & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
            Else
                cadena = "TOTAL " & Documento.TipoDocLargo.ToUpper & ": " & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
            End If

            L.DrawString(cadena, FuenteFactura, Brushes.Black, x0 + 190 - L.MeasureString(cadena, FuenteFactura).Width, yActual)
            yActual += AltoLineaFactura

            If CBool(pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0") Then
                yActual = (y0 + 242)
                ' One row per tax rate with a positive base, in the middle block from y0 + 242; it
                ' reads BIs and IGICs at the same index as IGICsTanto.
                For i = 0 To Documento.IGICsTanto.Length - 1
                    If Documento.BIs(i) > 0 Then
                        cadena = "B.IMP." & Documento.IGICsTanto(i) & "%: " & Format(Documento.BIs(i), "n2")
                        L.DrawString(cadena, FuenteLineasDetalle, Brushes.Black, x0 + 76, yActual)
                        cadena = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA") & Documento.IGICsTanto(i) & "%: " & Format(Documento.IGICs(i), "n2")
                        L.DrawString(cadena, FuenteLineasDetalle, Brushes.Black, x0 + 76 + 38, yActual)
                        yActual += AltoLineaLetraPeque
                    End If
                Next
            End If

        End If

        'auque el total sea 0 hay que poner el importe pendiente si lo hubiera.
        If Documento.TipoDocCorto = "F" Or Documento.TipoDocCorto = "C" Or Documento.TipoDocCorto = "G" Then
            Dim TotalPendiente As Single = Documento.ImportePendiente
            Dim Fea As New Font("courier new", 9, FontStyle.Bold)
            If TotalPendiente = 0.0F Then
                cadena = " DOCUMENTO TOTALMENTE ABONADO. "
                L.FillRectangle(Brushes.Green, x0 + 7, y0 + 235, L.MeasureString(cadena, Fea).Width, L.MeasureString(cadena, Fea).Height)
                L.DrawString(cadena, Fea, Brushes.White, x0 + 7, y0 + 235)
            Else
                cadena = " DOCUMENTO PENDIENTE DE ABONO. IMPORTE PENDIENTE: " & Format(TotalPendiente, "N2") & " "
                L.FillRectangle(Brushes.Red, x0 + 7, y0 + 235, L.MeasureString(cadena, Fea).Width, L.MeasureString(cadena, Fea).Height)
                L.DrawString(cadena, Fea, Brushes.White, x0 + 7, y0 + 235)
            End If
        End If

        NumeroDeLineasAimprimir = 0
        Pagina = 1
        Return False
    End Function

    ''' <summary>
    ''' Called for each page by printing and by the preview control. A True result asks for another
    ''' page and adds a preview column so that pages show side by side; the last page increments the
    ''' document's print count.
    ''' </summary>
    Private Sub pd_PrintPage_EVento(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Select Case Me.QueImprimir
            Case "RECIBO"
                If ImprimirRecibo(e.Graphics, Documento, tituloOriginaOcopia, 3, 4) Then
                    Me.PrintPreviewControl1.Columns += 1
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    Me.Documento.IncrementaNumeroImpresiones()
                End If
            Case "DOCUMENTO"
                ' The configured value becomes the vertical offset y0, although its key is named
                ' X0; the horizontal offset stays 3 mm.
                Dim ValorYpagina As Object = pConfiguracion.VerticalClave("X0 IMPRESION DOCUMENTO", "0")
                If ImprimirDocumento(e.Graphics, Documento, tituloOriginaOcopia, 3, ValorYpagina) Then
                    e.HasMorePages = True
                    Me.PrintPreviewControl1.Columns += 1
                Else
                    e.HasMorePages = False
                    Me.Documento.IncrementaNumeroImpresiones()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Selects the installed printer whose name exactly equals Impresora; if none matches, pd keeps
    ''' the printer it already had.
    ''' </summary>
    Private Sub Imprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        For i As Integer = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            If Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString = Impresora Then
                pd.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                Exit For
            End If
        Next
        ' Mono's PrintPreviewControl leaves the document printing to its preview: print to the printer.
        pd.PrintController = New Drawing.Printing.StandardPrintController

#Region "Copias"
        ' Each Print call runs the page handler again from page 1 with a new title: mode 1 prints
        ' ORIGINAL, COPIA and COPIA SEGUNDA, mode 2 prints ORIGINAL and COPIA, mode 3 prints only
        ' ORIGINAL and mode 4 prints only COPIA.
        Select Case indiceCopia
            Case 1
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA SEGUNDA"
                pd.Print()
            Case 2
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
            Case 3
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
            Case 4
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
        End Select

#End Region

    End Sub

    ''' <summary>
    ''' The control rejects a zoom that is not positive; the catch beeps instead of shrinking
    ''' further.
    ''' </summary>
    Private Sub BtnZoomMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMenos.Click
        Try

            PrintPreviewControl1.Zoom -= 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub BtnZoomMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMas.Click
        Try
            PrintPreviewControl1.Zoom += 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' When the PDF and mail buttons are enabled (key not "1"), the form shows a wait panel and
    ''' closes the PDF engine, polling every 100 ms. After 10 polls, about one second, it beeps and
    ''' returns with the references still set.
    ''' </summary>
    Private Sub FrmVisor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CBool(pConfiguracion.VerticalClave("OCULTAR BOTON PDF Y CORREO", "1") <> "1") Then '1 para PDF AUTOMATICO
            PanUnMomento.Visible = True
            ' Repeated message pumping lets the wait panel paint before the blocking shutdown.
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Try
                If Not IsNothing(_clasePDFcreator) Then
                    _clasePDFcreator.cClose()
                    Dim c As Integer = 0
                    While _clasePDFcreator.cProgramIsRunning = True
                        System.Windows.Forms.Application.DoEvents()
                        Threading.Thread.Sleep(100)
                        c = c + 1
                        If c = 10 Then 'Más de 1seg=Algomar.
                            Beep()
                            Exit Sub
                        End If
                    End While
                    _clasePDFerror = Nothing
                    _clasePDFcreator = Nothing
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Centres the form on the primary screen's working area, fills the printer list and selects
    ''' Impresora if present, then builds pd for the preview, and finally loads the copy mode into
    ''' the radio buttons.
    ''' </summary>
    Private Sub FrmVisor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        LLenarComboImpresoras()
        ToolTip1.SetToolTip(CmbImpresoras, "Seleccion de impresoras")
        If Impresora <> "" Then
            Try
                ' FindStringExact returns −1 when no list entry matches, so an unknown printer
                ' name only shows a message and leaves the combo unchanged.
                If CmbImpresoras.FindStringExact(Impresora) < 0 Then
                    LabMsg.Text = "La impresora : " & Impresora & " no existe."
                Else
                    CmbImpresoras.Text = Impresora
                End If
            Catch ex As Exception
                LabMsg.Text = "La impresora : " & Impresora & " no existe."
            End Try
        End If

        pd = New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_EVento
        PrintPreviewControl1.Document = pd
        PrintPreviewControl1.AutoZoom = True
        Me.Text = "Visor " & pd.PrinterSettings.PrinterName
        ' With no printer selected, the combo shows pd's default printer name.
        If CmbImpresoras.Text = "" Then
            CmbImpresoras.Text = pd.PrinterSettings.PrinterName
        End If
#Region "Copias"
        ' The configured copy mode defaults to "3" (original only); a value outside 1–4 checks no
        ' radio button but is still used by Imprimir_Click, which then prints nothing.
        indiceCopia = pConfiguracion.VerticalClave("ORIGINAL Y COPIA INDICE BASE 1", "3")
        Select Case indiceCopia
            Case 1
                Me.RadioButton1.Checked = True
            Case 2
                Me.RadioButton2.Checked = True
            Case 3
                Me.RadioButton3.Checked = True
            Case 4
                Me.RadioButton4.Checked = True
        End Select

#End Region

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The local Impresora hides the field, so filling the list does not change the chosen printer.
    ''' </summary>
    Private Sub LLenarComboImpresoras()
        Dim Impresora As String
        For i As Integer = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Impresora = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i)
            CmbImpresoras.Items.Add(Impresora)
        Next
    End Sub

    ''' <summary>
    ''' The selection becomes the printer used by Imprimir_Click.
    ''' </summary>
    Private Sub CmbImpresoras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbImpresoras.SelectedIndexChanged
        Impresora = CmbImpresoras.Text
    End Sub

    Private Sub FrmVisor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PermitirCombo = True
        MVcursor(Me, Cursors.Default)
        Cursor = Cursors.Default
    End Sub

    Private Sub LabMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMsg.Click

    End Sub

    ''' <summary>
    ''' Sends the document to the "PDFCreator" printer with My Documents as the save directory and
    ''' NombreDelDocumentoPDF as the file name. That name comes from the last render, so the preview
    ''' must already have drawn the page. If the error object cannot be created, the PDF engine is
    ''' treated as unavailable and the method stops.
    ''' </summary>
    Private Sub BtnPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPDF.Click
        Me.Cursor = Cursors.WaitCursor
        Dim rutaDestino As String
        rutaDestino = My.Computer.FileSystem.SpecialDirectories.MyDocuments.ToString()
        Try
            _clasePDFerror = New PDFCreator.clsPDFCreatorError

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
        _clasePDFcreator = New PDFCreator.clsPDFCreator
        _clasePDFopciones = New PDFCreator.clsPDFCreatorOptions
        Dim cadena_inicio As String
        cadena_inicio = "/NoProcessingAtStartup"
        ' The options are set only if the engine starts; printing below goes ahead either way.
        If _clasePDFcreator.cStart(cadena_inicio, False) Then
            _clasePDFcreator.cClearCache()
            _clasePDFcreator.cOption("UseAutosave") = 0
            _clasePDFcreator.cOption("UseAutosaveDirectory") = 1
            _clasePDFcreator.cOption("AutosaveDirectory") = rutaDestino
            _clasePDFcreator.cOption("AutosaveFilename") = NombreDelDocumentoPDF
            _clasePDFcreator.cPrinterStop = False
        End If

        ' A new PrintDocument replaces pd, so later printing from this form also goes to
        ' "PDFCreator".
        pd = New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_EVento
        pd.PrinterSettings.PrinterName = "PDFCreator"

        pd.DocumentName = NombreDelDocumentoPDF
        pd.Print()
        Me.Cursor = Cursors.Default

    End Sub

#Region "Copias"

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        indiceCopia = 1
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        indiceCopia = 2
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        indiceCopia = 3
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        indiceCopia = 4
    End Sub
#End Region

    ''' <summary>
    ''' With no outgoing mail host configured, opens the mail settings dialog and closes this
    ''' viewer. Otherwise the document is printed to PDF with autosave into My Documents, and a mail
    ''' form opens with that file attached.
    ''' </summary>
    Private Sub BtnCorreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCorreo.Click
        Dim HostDeCorreo As String
        HostDeCorreo = pConfiguracion.VerticalClave("CORREO HOST SALIENTE", "")
        If HostDeCorreo = "" Then
            MsgBox("Hay que configurar su cuenta de correo en este programa.", MsgBoxStyle.Information)
            FrmConfigurarCorreo.ShowDialog()
            Me.Close()
            Exit Sub
        End If
        PanUnMomento.Visible = True
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        pd = New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_EVento
        pd.PrinterSettings.PrinterName = "PDFCreator"

        Me.Cursor = Cursors.WaitCursor

        'Herramientas para PDF Creator.
        Dim rutaDestino As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments.ToString()
        _clasePDFcreator = New PDFCreator.clsPDFCreator
        _clasePDFopciones = New PDFCreator.clsPDFCreatorOptions

        ' Autosave writes the PDF without a save dialog, into the directory and under the file
        ' name that the attachment path below rebuilds.
        With _clasePDFcreator
            .cStart("/NoProcessingAtStartup", False)
            .cOption("UseAutosave") = 1
            .cOption("UseAutosaveDirectory") = 1
            .cOption("AutosaveDirectory") = rutaDestino
            .cOption("AutosaveFilename") = NombreDelDocumentoPDF
            .cOption("AutosaveFormat") = 0
            .cDefaultPrinter = "PDFCreator"
            .cPrinterStop = False
            .cClearCache()
        End With
        'Fin de herramientas PDF Creator.

        pd.DocumentName = NombreDelDocumentoPDF
        pd.Print()

        Dim mail As New FrmCorreoE

        mail.De = pConfiguracion.VerticalClave("CORREO DE", "")
        Dim cliente As ClaseCuenta = New ClaseCuenta(Me.Documento.CodigoDeLaCuenta)
        mail.Para = cliente.CorreoElectronico
        mail.Asunto = "Su " & Documento.TipoDocLargo & " " & NombreDelDocumentoPDF
        mail.puertoSalida = pConfiguracion.VerticalClave("CORREO PUERTO SALIENTE", "25")
        ' SSL is turned on for any configured value other than "0"; the port defaults to "25".
        If CBool(pConfiguracion.VerticalClave("CORREO SSL", "0") = "0") Then
            mail.HabilitarSSL = False
        Else
            mail.HabilitarSSL = True
        End If

        mail.MostrarDe = True


        Dim adjuntos(0) As String
        ' Builds the attachment path as My Documents\NombreDelDocumentoPDF.pdf, the same name
        ' given to the autosave above.
        adjuntos(0) = rutaDestino & "\" & NombreDelDocumentoPDF & ".pdf"
        mail.adjuntos = adjuntos
        mail.Ocultarmasivo = True
        ' The mail form is shown without blocking, so this viewer stays open while the mail is
        ' edited.
        mail.Show()
        Me.Cursor = Cursors.Default
        PanUnMomento.Visible = False
        Application.DoEvents()
    End Sub

End Class
