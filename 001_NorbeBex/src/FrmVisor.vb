' Previews and prints one ClaseDocumento, either as a receipt (ImprimirRecibo) or as a full A4
' document (ImprimirDocumento), drawing everything in millimetres onto the page Graphics. On load
' the form builds a PrintDocument and attaches it to the preview control. Each PrintPage event
' goes through pd_PrintPage_EVento, which picks the drawing routine from QueImprimir and turns its
' Boolean result into HasMorePages. Both drawing routines keep Static counters between calls, so
' each new page resumes after the last row already drawn; they reset those counters when they
' report the final page. The print button sends the same document to the chosen printer once per
' copy, changing the title phrase drawn on each copy.
Imports System.Drawing.Printing
Public Class FrmVisor
    ''' <summary>
    ''' When not empty, this text replaces the document date in the receipt footer.
    ''' </summary>
    Public FechaRecibo As String = ""
    ''' <summary>
    ''' Zero prints the document total on the receipt; any other value is printed as the receipt
    ''' total instead.
    ''' </summary>
    Public ImprimirSolorSuministrado As Single
    Public QueImprimir As String = "" 'RECIBO DOCUMENTO
    ''' <summary>
    ''' Document drawn by every PrintPage event; it must be set before the form loads, because the
    ''' preview starts rendering on load.
    ''' </summary>
    Public Documento As ClaseDocumento
    ''' <summary>
    ''' Printer name matched against the installed printers when printing; the printer combo keeps
    ''' it in sync with the user's choice.
    ''' </summary>
    Public Impresora As String
    Public CortarPapel As Boolean
    ''' <summary>
    ''' Created in FrmVisor_Load and shared by the preview control and the print button, so both
    ''' render through the same PrintPage handler.
    ''' </summary>
    Private pd As PrintDocument
    Private PermitirCombo As Boolean = False
    ''' <summary>
    ''' Copy mode from 1 to 4, read from configuration on load and changed by the radio buttons;
    ''' Imprimir_Click maps it to how many times the document is printed.
    ''' </summary>
    Private indiceCopia As Integer = 1
    ''' <summary>
    ''' Passed to the drawing routines as the copy title; Imprimir_Click sets it before each Print
    ''' call, and it stays empty until the first print.
    ''' </summary>
    Private tituloOriginaOcopia As String = ""


    ''' <summary>
    ''' Draws one receipt page and returns True while rows remain for a further page. The receipt
    ''' lays out at most 14 item rows in two columns of seven. It can repeat itself as a duplicate
    ''' on the lower half of the same sheet. Its progress lives in Static locals that persist
    ''' between calls on this form.
    ''' </summary>
    Public Function ImprimirRecibo(ByVal L As ClaseLienzo, ByVal Documento As ClaseDocumento, ByVal fraseOriginalOcopia As String, ByVal x0 As Single, ByVal y0 As Single, ByVal FechaRecibo As String) As Boolean
        ' Number of rows already printed on earlier pages; rows with an index up to this value are
        ' skipped. It is kept between calls and reset to 0 once the last page is drawn.
        Static NumeroFilaPrimeraPagina As Integer = 0
        ' Page number shown in the "SUMA Y SIGUE" banner; it goes up by one each time a page ends
        ' with rows still pending.
        Static NumPag As Integer = 1
        ' True while the duplicate half of the current sheet is being drawn. It stops the
        ' duplicate from starting another copy, and it is cleared on both return paths.
        Static PintaRecibo2VeceseneLaMismaHoja As Boolean = False
        Dim Cuenta As New ClaseCuenta(Documento.CodigoDeLaCuenta)

        ' All coordinates below are millimetres, so offsets such as 192 or 145 are physical
        ' distances on the sheet.
        L.PageUnit = GraphicsUnit.Millimeter
        Dim DatosFiscales As List(Of String) = Cuenta.DevolverListaCliPro(ModuleBas.OcultarCamposCuentaImpresion)

        Dim FuenteNormal As New Font("arial", 8, FontStyle.Regular)
        Dim Fuente10 As New Font("arial", 10, FontStyle.Bold)

        ' Each line height is the measured height of one character plus 1 mm of leading; a 4.2 mm
        ' glyph gives a 5.2 mm line.
        Dim AltLin10 As Single = L.MeasureString("A", Fuente10).Height + 1

        Dim Fuente9 As New Font("arial", 9, FontStyle.Regular)
        Dim AltLin9 As Single = L.MeasureString("A", Fuente9).Height + 1


        Dim Fuente11 As New Font("arial", 11, FontStyle.Bold)
        Dim AltLin11 As Single = L.MeasureString("A", Fuente11).Height + 1

        Dim Fuente14 As New Font("Arial", 14, FontStyle.Bold)
        Dim AltLin14 As Single = L.MeasureString("A", Fuente14).Height + 1

        Dim Fuente16 As New Font("arial", 16, FontStyle.Bold)
        Dim AltLin16 As Single = L.MeasureString("A", Fuente16).Height + 1

        ' Also used as the prefix of the total line; it stays "DOCUMENTO: " unless the document
        ' type is "F".
        Dim ClaveDocumentoAImprimir As String = "DOCUMENTO: "
        Dim TextoAImprimir As String


        ' One pass of this loop draws one receipt. A second pass, reached through Continue Do with
        ' y0 set to 150 and the title set to DUPLICADO, draws the duplicate lower on the same
        ' sheet.
        Do
            ' The template image is drawn first so that all text lands on top of it.
            L.DrawImage(FrmImagenes.PicFacAlbPreA5.Image, New Point(x0, y0))


            If CheSinLogo.Checked = False AndAlso Not IsNothing(FrmImagenes.PicLogo.Image) Then

                Dim AltoLogo As Single = pConfiguracion.VerticalClave("ALTO LOGO IMPRESORA DOCUMENTOS", "25")
                ' The width keeps the logo's aspect ratio; a 400×200 px image with a 25 mm height
                ' becomes 50 mm wide.
                Dim AnchoLogo As Single = AltoLogo * FrmImagenes.PicLogo.Image.Width / FrmImagenes.PicLogo.Image.Height
                Dim Xlogo As Single = pConfiguracion.VerticalClave("X LOGO IMPRESORA DOCUMENTOS", "0")
                Dim YLogo As Single = pConfiguracion.VerticalClave("Y LOGO IMPRESORA DOCUMENTOS", "0")

                ' A height of zero or less skips the logo and shows a warning instead.
                If AltoLogo > 0 Then

                    L.DrawImage(FrmImagenes.PicLogo.Image, x0 + Xlogo, y0 + YLogo, AnchoLogo, AltoLogo)
                Else
                    MsgBox("No se ha definido el alto del logo para la impresora de documentos")
                End If
            End If

            ' Company rows come from the same configuration group that the A4 document uses.
            Dim DatosEmpresa() As DataRow = pConfiguracion.VerticalGrupo("DATOS EMPRESA FACTURA DINA4")
            Dim AltLetra As Single = L.MeasureString("A", Fuente10).Height

            ' Company lines are right-aligned to end at x0+192, one per configuration row. A row
            ' whose value is null still takes its slot, leaving a blank line.
            For I As Integer = 0 To DatosEmpresa.Length - 1
                If Not IsDBNull(DatosEmpresa(I).Item("valor1")) Then

                    Dim Dato As String = Trim(DatosEmpresa(I).Item("valor1"))
                    L.DrawString(Dato, Fuente10, Brushes.Black, x0 + 192 - L.MeasureString(Dato, Fuente10).Width, y0 + I * AltLetra)
                End If
            Next


            Dim Separacion As Single = 0.6
            ' Each fiscal line's height comes from its index, so a blank or "0" entry is not drawn
            ' but still leaves its gap. The lines are spaced 0.6 mm tighter than the normal line
            ' height.
            For I As UInt16 = 0 To DatosFiscales.Count - 1
                If Not DatosFiscales(I).Trim() = "" Then
                    If Not DatosFiscales(I) = "0" Then
                        L.DrawString(DatosFiscales(I), Fuente10, Brushes.Black, x0 + 7, y0 + 30 + I * (AltLin10 - Separacion))

                    End If
                End If
            Next I

            L.DrawString(Documento.NombreExtra, Fuente10, Brushes.Black, x0 + 7, y0 + 58)
            L.DrawString(Documento.TextoDerecha, Fuente10, Brushes.Black, x0 + 120, y0 + 58)
            Dim FuenteTipoDoc As New Font("Arial Narrow", 20, FontStyle.Bold)
            ' Type "F" with no invoice number prints as RECIBO with the internal number. With an
            ' invoice number it uses the configured label, shows the invoice number large and the
            ' internal number small beneath it. Other types print their long name and number.
            If Documento.TipoDocCorto = "F" Then
                If Documento.Factura = "" Then
                    ClaveDocumentoAImprimir = "RECIBO: "
                    L.DrawString(ClaveDocumentoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
                    L.DrawString(Documento.NumDoc, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(ClaveDocumentoAImprimir, FuenteTipoDoc).Width, y0 + 28)
                Else
                    Dim RotuloCorto As String = pConfiguracion.VerticalClave("NOMBRE DADO AL DOCUMENTO AL IMPRIMIR RECIBO", "RECIBO")
                    ClaveDocumentoAImprimir = RotuloCorto & ": "
                    L.DrawString(ClaveDocumentoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
                    L.DrawString(Documento.Factura, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(ClaveDocumentoAImprimir, FuenteTipoDoc).Width, y0 + 28)
                    L.DrawString(Documento.NumDoc, FuenteNormal, Brushes.Black, x0 + 118, y0 + 40)
                End If
            Else
                Dim DatoAImprimir As String = Documento.TipoDocLargo & ":"
                L.DrawString(DatoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.NumDoc, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(DatoAImprimir, FuenteTipoDoc).Width, y0 + 28)

            End If

            ' When enabled, a barcode of the internal number is drawn at x0+130, y0+45. Receipts
            ' default to no barcode, while the A4 document defaults to printing one.
            If pConfiguracion.VerticalClave("IMPRIMIR CODIGO DE BARRAS EN EL RECIBO", "0") = "1" Then
                ModuleBas.ImprimeCB(L, Documento.NumDoc, x0 + 130, y0 + 45, False, 9.1, 0.25)
            End If


            Dim FraseRecibo As String = fraseOriginalOcopia
            Dim AnchoFraseOriginal As Single = L.MeasureString(FraseRecibo, Fuente10).Width
            ' Right-aligns the title so it ends 193 mm from x0; a 20 mm wide phrase starts at
            ' x0+118+55.
            Dim AGastar As Single = 75 - AnchoFraseOriginal
            L.DrawString(FraseRecibo, Fuente10, Brushes.Black, x0 + 118 + AGastar, y0 + 40)

            ' These counters and Y are re-initialised on each loop pass, so the duplicate draws
            ' the same rows as the original.
            Dim Y As Single = y0 + 70
            Dim NumLineas As Integer = 0
            Dim Indice As Integer = 0
            Dim indicecorrecciones As Integer = 0
            For Each Linea As DataRow In Documento.lineas.Rows
                Indice += 1
                ' Rows already printed on earlier pages are counted but not drawn.
                If Indice > NumeroFilaPrimeraPagina Then

                    NumLineas += 1
                    L.DrawString(Linea("descripcion"), Fuente10, Brushes.Black, x0 + 7 + indicecorrecciones, Y)
                    Dim Importe As String = Format(Linea("importe"), "n2")
                    ' A white box 2 mm wider and 1 mm taller than the amount clears the template
                    ' behind it; the amount is then drawn right-aligned over it.
                    L.FillRectangle(Brushes.White, New Rectangle(x0 + 96 + indicecorrecciones - L.MeasureString(Importe, Fuente10).Width - 2, Y, L.MeasureString(Importe, Fuente10).Width + 2, L.MeasureString(Importe, Fuente10).Height + 1))
                    L.DrawString(Importe, Fuente10, Brushes.Black, x0 + 96 + indicecorrecciones - L.MeasureString(Importe, Fuente10).Width, Y)
                    ' After seven rows the receipt switches to a second column. A grey divider is
                    ' drawn at x0+98, and rows shift 96 mm right. Y is set one line above the
                    ' first row, so the increment at the end of this pass puts row eight back at
                    ' y0+70.
                    If NumLineas = 7 Then
                        L.DrawLine(System.Drawing.Pens.Gray, x0 + 98, y0 + 70, x0 + 98, y0 + 105)
                        indicecorrecciones = 96
                        Y = y0 + 70 - AltLin10
                    End If
                    ' Fourteen rows fill both columns, and the rest go to a new page.
                    If NumLineas = 14 Then

                        Dim TextoSumaySigue As String = "SUMA Y SIGUE...Pag: " & NumPag
                        L.DrawString(TextoSumaySigue, Fuente14, Brushes.Black, x0 + 180 - L.MeasureString(TextoSumaySigue, Fuente14).Width, y0 + 120)

                        ' On the original half, with duplicates enabled, the duplicate is drawn
                        ' before the page ends. It restarts from the same row, because
                        ' NumeroFilaPrimeraPagina has not yet been advanced.
                        If Not PintaRecibo2VeceseneLaMismaHoja Then
                            ' The default "1" means duplicates are on unless the configuration
                            ' says otherwise.
                            If pConfiguracion.VerticalClave("IMPRIMIR RECIBO DUPLICADO EN EL MISMO FOLIO", "1") = "1" Then
                                PintaRecibo2VeceseneLaMismaHoja = True
                                Dim piucarrayadchalatenorana As New Pen(Drawing.Color.LightGray, 0.5)
                                piucarrayadchalatenorana.DashStyle = Drawing2D.DashStyle.Dash
                                ' The dashed cut line runs across the whole sheet at 145 mm,
                                ' independent of x0 and y0.
                                L.DrawLine(piucarrayadchalatenorana, 0, 145, 220, 145)

                                fraseOriginalOcopia = "DUPLICADO"
                                y0 = 150
                                Continue Do
                            End If
                        End If

                        ' With 20 rows and duplicates on, page 1 draws rows 1–14 twice and stores
                        ' 14 here. Page 2 then draws rows 15–20, the footer and the duplicate, and
                        ' returns False.
                        NumeroFilaPrimeraPagina = Indice
                        NumPag += 1
                        PintaRecibo2VeceseneLaMismaHoja = False
                        Return True

                    End If


                    Y = Y + AltLin10
                End If
            Next

            ' Observations are drawn one per CRLF-separated line, each on a light translucent band
            ' 180 mm wide, starting below the last row drawn.
            If Not Documento.Observaciones = "" Then


                Dim partirobs() As String = Split(Documento.Observaciones, vbCrLf)

                Dim Cont As UInt16 = 0
                For Cont = 0 To partirobs.Length - 1
                    Dim brocha As New SolidBrush(System.Drawing.Color.FromArgb(230, 236, 238, 240))
                    Dim forma As New Rectangle(x0 + 7 + 4, Y, 180, AltLin9)
                    L.FillRectangle(brocha, forma)
                    L.DrawString(Trim(partirobs(Cont)), Fuente9, Brushes.Black, x0 + 7 + 5, Y)
                    Y += AltLin9
                Next
                Y = Y
            End If

            'Hasta fin de pagina
            Y = y0 + 111

            ' The footer sits at fixed offsets from y0, regardless of how many rows were drawn.
            ' The form's FechaRecibo field takes precedence over the document date when it is set.
            If Not Me.FechaRecibo = "" Then
                L.DrawString("FECHA: " & Me.FechaRecibo, Fuente16, Brushes.Black, x0 + 7, Y)
            Else
                L.DrawString("FECHA: " & Documento.Fecha.ToShortDateString, Fuente16, Brushes.Black, x0 + 7, Y)
            End If

            ' Bottom-left phrases start 8 mm below the date line.
            Y = y0 + 111 + 8
            ' The key is first read as a list of rows. If that throws or finds no rows, it is read
            ' again as a single string and drawn on one line.
            Try
                Dim frasesDinA4BajoIzquierda() As DataRow = pConfiguracion.VerticalGrupo("FRASE FACTURA DINA5 BAJO IZQUIERDA")
                If frasesDinA4BajoIzquierda.Length = 0 Then Throw New ArgumentException("FRASE FACTURA DINA5 BAJO IZQUIERDA")
                For I As UInt16 = 0 To frasesDinA4BajoIzquierda.Length - 1
                    If Not IsDBNull(frasesDinA4BajoIzquierda(I).Item("valor1")) Then
                        L.DrawString(frasesDinA4BajoIzquierda(I).Item("valor1"), Fuente10, Brushes.Black, x0 + 7, Y)
                        Y += AltLin10
                    End If
                Next
            Catch ex As Exception
                Try
                    Dim FraseBajoIzquierda As String = pConfiguracion.VerticalClave("FRASE FACTURA DINA5 BAJO IZQUIERDA", "")
                    L.DrawString(FraseBajoIzquierda, Fuente10, Brushes.Black, x0 + 7, Y)
                    Y += AltLin10
                Catch exa As Exception
                    MsgBox(exa.Message)
                End Try
            End Try

            ' The total restarts at the date's height on the right side, whatever number of
            ' phrases was drawn on the left.
            Y = y0 + 111

            If Me.ImprimirSolorSuministrado = 0 Then
                TextoAImprimir = "TOTAL " & ClaveDocumentoAImprimir & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                L.DrawString(TextoAImprimir, Fuente14, Brushes.Black, x0 + 190 - L.MeasureString(TextoAImprimir, Fuente14).Width, Y)
                Y = Y + AltLin14
                ' Only the duplicate half shows payment status, and only for types F, C and G. A
                ' pending amount of exactly 0 counts as fully paid.
                If fraseOriginalOcopia = "DUPLICADO" Then
                    If Documento.TipoDocCorto = "F" Or Documento.TipoDocCorto = "C" Or Documento.TipoDocCorto = "G" Then
                        Dim PendientedeAbono As Single = Documento.ImportePendiente()
                        If PendientedeAbono = 0 Then
                            TextoAImprimir = "DOCUMENTO TOTALMENTE ABONADO."
                        Else
                            TextoAImprimir = "DOCUMENTO PENDIENTE DE ABONO. IMPORTE PENDIENTE: " & Format(PendientedeAbono, "N2")
                        End If
                        L.DrawString(TextoAImprimir, Fuente9, Brushes.Black, x0 + 190 - L.MeasureString(TextoAImprimir, Fuente9).Width, Y + 4)
                        Y = Y + AltLin9
                    End If
                End If
            Else
                TextoAImprimir = "TOTAL " & ClaveDocumentoAImprimir & Format(ImprimirSolorSuministrado, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                L.DrawString(TextoAImprimir, Fuente14, Brushes.Black, x0 + 190 - L.MeasureString(TextoAImprimir, Fuente14).Width, Y)

            End If

            Y = Y + AltLin14

            ' The text under the cut line goes at y0+130: 134 mm on the original half, 280 mm on
            ' the duplicate half.
            Y = y0 + 130
            TextoAImprimir = pConfiguracion.VerticalClave("FRASE POR DEBAJO DE LA RAYA DIN A5", "")

            L.DrawString(TextoAImprimir, FuenteNormal, Brushes.Black, x0 + 7, Y)

            ' When the last rows fit on this page, the duplicate is started here. On the duplicate
            ' pass the flag is already set, so the loop exits.
            If Not PintaRecibo2VeceseneLaMismaHoja Then
                If pConfiguracion.VerticalClave("IMPRIMIR RECIBO DUPLICADO EN EL MISMO FOLIO", "1") = "1" Then

                    PintaRecibo2VeceseneLaMismaHoja = True
                    Dim piucarrayadchalatenorana As New Pen(Drawing.Color.LightGray, 0.5)
                    piucarrayadchalatenorana.DashStyle = Drawing2D.DashStyle.Dash
                    L.DrawLine(piucarrayadchalatenorana, 0, 145, 220, 145)

                    fraseOriginalOcopia = "DUPLICADO"
                    y0 = 150
                    Continue Do
                End If
            End If
            Exit Do
        Loop
        ' The last page is done, so the statics return to their starting values for the next print
        ' job; False tells the caller there are no more pages.
        NumeroFilaPrimeraPagina = 0
        NumPag = 1

        PintaRecibo2VeceseneLaMismaHoja = False
        Return False

    End Function

    ''' <summary>
    ''' Draws one A4 page of a document: template, company and customer blocks, header, item rows
    ''' and notes. On the final page it adds totals, tax breakdown and payment status. It returns
    ''' True when rows remain, and its Static start row lets the next call continue where this page
    ''' stopped.
    ''' </summary>
    Public Function ImprimirDocumento(ByVal L As ClaseLienzo, ByVal Documento As ClaseDocumento, ByVal fraseOriginalOcopia As String, ByVal x0 As Single, ByVal y0 As Single) As Boolean
        ' Same role as in ImprimirRecibo, but these are separate static values, so receipts and
        ' documents track their progress independently.
        Static NumeroFilaPrimeraPagina As Integer = 0
        Static NumPag As Integer = 1
        Dim Cuenta As New ClaseCuenta(Documento.CodigoDeLaCuenta)


        L.PageUnit = GraphicsUnit.Millimeter
        Dim DatosFiscales As List(Of String) = Cuenta.DevolverListaCliPro(ModuleBas.OcultarCamposCuentaImpresion)

        Dim FuenteNormal As New Font("arial", 8, FontStyle.Regular)
        Dim Fuente10 As New Font("arial", 10, FontStyle.Regular)
        Dim Fuente10Bold As New Font("arial", 10, FontStyle.Bold)
        Dim AltLin10 As Single = L.MeasureString("A", Fuente10).Height + 1


        Dim Fuente9 As New Font("arial", 9, FontStyle.Regular)
        Dim AltLin9 As Single = L.MeasureString("A", Fuente9).Height + 1


        Dim Fuente11 As New Font("arial", 11, FontStyle.Regular)
        Dim AltLin11 As Single = L.MeasureString("A", Fuente11).Height + 1

        Dim Fuente14 As New Font("Arial", 14, FontStyle.Regular)
        Dim AltLin14 As Single = L.MeasureString("A", Fuente14).Height + 1


        Dim Fuente16 As New Font("arial", 16, FontStyle.Regular)
        Dim AltLin16 As Single = L.MeasureString("A", Fuente16).Height + 1

        ' With the tax hidden, a template without the tax column is used; the per-row rate, base,
        ' tax and breakdown are then omitted below.
        If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "1" Then
            L.DrawImage(FrmImagenes.PicFacAlbPreSinIGIC.Image, New System.Drawing.Point(x0, y0))

        Else
            L.DrawImage(FrmImagenes.PicFacAlbPreConIGIC.Image, New System.Drawing.Point(x0, y0))
        End If
        Dim AltLetra As Single

        ' "0" places company data at the top right and the customer at the left. Any other value
        ' moves the customer data to the top right and skips the logo and company block.
        If pConfiguracion.VerticalClave("IMPRIMIR DATOS DEL CLIENTE DERECHA", "0") = "0" Then


            If CheSinLogo.Checked = False Then
                If Not IsNothing(FrmImagenes.PicLogo.Image) Then

                    Dim AltoLogo As Single
                    ' If the stored value cannot be read as a number, the default is used and
                    ' written back to the configuration, so the next print finds a valid value.
                    Try
                        AltoLogo = pConfiguracion.VerticalClave("ALTO LOGO IMPRESORA DOCUMENTOS", "25")
                    Catch ex As Exception
                        AltoLogo = 25
                        pConfiguracion.VerticalSet("ALTO LOGO IMPRESORA DOCUMENTOS", "") = 25
                    End Try

                    Dim AnchoLogo As Single = AltoLogo * FrmImagenes.PicLogo.Image.Width / FrmImagenes.PicLogo.Image.Height

                    Dim Xlogo As Single
                    Try
                        Xlogo = pConfiguracion.VerticalClave("X LOGO IMPRESORA DOCUMENTOS", "0")
                    Catch ex As Exception
                        Xlogo = 0
                        pConfiguracion.VerticalSet("X LOGO IMPRESORA DOCUMENTOS", "") = 0
                    End Try
                    Dim YLogo As Single
                    Try
                        YLogo = pConfiguracion.VerticalClave("Y LOGO IMPRESORA DOCUMENTOS", "0")
                    Catch ex As Exception
                        YLogo = 0
                        pConfiguracion.VerticalSet("Y LOGO IMPRESORA DOCUMENTOS", "") = 0
                    End Try

                    L.DrawImage(FrmImagenes.PicLogo.Image, x0 + Xlogo, y0 + YLogo, AnchoLogo, AltoLogo)

                End If

            End If

            Dim DatosEmpresa() As DataRow = pConfiguracion.VerticalGrupo("DATOS EMPRESA FACTURA DINA4")
            Dim anct As Integer = 0
            AltLetra = L.MeasureString("A", Fuente10Bold).Height
            For I As Integer = 0 To DatosEmpresa.Length - 1
                If Not IsDBNull(DatosEmpresa(I).Item("valor1")) Then
                    Dim Dato As String = Trim(DatosEmpresa(I).Item("valor1"))
                    ' Widths are measured in 11 pt regular, while drawing uses 10 pt bold. The
                    ' widest line sets anct, so every line starts at x0+200-anct and the block
                    ' sits against x0+200 with its lines left-aligned.
                    Dim AnchoCadaDato As Integer = CInt(L.MeasureString(Dato, Fuente11).Width)
                    If AnchoCadaDato > anct Then
                        anct = AnchoCadaDato
                    End If
                End If

            Next

            For I As Integer = 0 To DatosEmpresa.Length - 1

                ' A negative y0 would push the company block above the sheet, so its rows are then
                ' placed from 0; the rest of the page still uses y0.
                If y0 < 0 Then
                    ' Each line is drawn into a box one line high, so text that wraps beyond that
                    ' height is clipped.
                    Dim r As New Rectangle(x0 + 200 - anct, 0 + I * AltLetra, anct + 1, AltLetra)
                    If Not IsDBNull(DatosEmpresa(I).Item("valor1")) Then
                        Dim Dato As String = Trim(DatosEmpresa(I).Item("valor1"))
                        L.DrawString(Dato, Fuente10Bold, Brushes.Black, r)
                    End If

                Else
                    Dim r As New Rectangle(x0 + 200 - anct, y0 + I * AltLetra, anct + 1, AltLetra)
                    If Not IsDBNull(DatosEmpresa(I).Item("valor1")) Then
                        Dim Dato As String = Trim(DatosEmpresa(I).Item("valor1"))
                        L.DrawString(Dato, Fuente10Bold, Brushes.Black, r)
                    End If

                End If


            Next

            Dim HayNombreExtra As Boolean = False
            If Documento.NombreExtra <> "" Then
                HayNombreExtra = True
            End If
            Dim Separacion As Single = 0
            Separacion = 0.6
            Dim Desplazamiento As Single
            ' When the document has an extra name, that name is printed at y0+58, so only six
            ' fiscal lines are drawn to leave room; otherwise up to seven are drawn.
            If HayNombreExtra Then
                For I As UInt16 = 0 To DatosFiscales.Count - 1
                    If I < 6 Then
                        Desplazamiento = y0 + 30 + I * (AltLin10 - Separacion)
                        L.DrawString(DatosFiscales(I), Fuente10, Brushes.Black, x0 + 7, Desplazamiento)
                    End If
                Next I
                L.DrawString(Documento.NombreExtra, Fuente10, Brushes.Black, x0 + 7, y0 + 58)

            Else
                For I As UInt16 = 0 To DatosFiscales.Count - 1
                    If I < 7 Then
                        Desplazamiento = y0 + 30 + I * (AltLin10 - Separacion)
                        L.DrawString(DatosFiscales(I), Fuente10, Brushes.Black, x0 + 7, Desplazamiento)
                    End If
                Next I
            End If

            L.DrawString(Documento.TextoDerecha, Fuente10, Brushes.Black, x0 + 120, y0 + 58)

        Else
            Dim AltLetraCliente As Single = L.MeasureString("A", Fuente10Bold).Height
            Dim AnchoCliente As Single
            For I As UInt16 = 0 To DatosFiscales.Count - 1
                If Not IsDBNull(DatosFiscales(I)) Then
                    Dim Dato As String = Trim(DatosFiscales(I))
                    Dim AnchoCadaDato As Integer = CInt(L.MeasureString(Dato, Fuente11).Width)
                    If AnchoCadaDato > AnchoCliente Then
                        AnchoCliente = AnchoCadaDato
                    End If
                End If
            Next

            ' At most five customer lines are shown in the right-hand block, each in a box
            ' right-aligned as a group like the company block.
            Dim LineasCliente As Short = CShort(DatosFiscales.Count)
            If LineasCliente > 5 Then
                LineasCliente = 5
            End If

            For I As UInt16 = 0 To LineasCliente - 1

                If y0 < 0 Then
                    Dim r As New Rectangle(x0 + 200 - AnchoCliente, 0 + I * AltLetraCliente, AnchoCliente + 1, AltLetraCliente)
                    If Not IsDBNull(DatosFiscales(I)) Then
                        Dim Dato As String = Trim(DatosFiscales(I))
                        L.DrawString(Dato, Fuente10Bold, Brushes.Black, r)
                    End If

                Else
                    Dim r As New Rectangle(x0 + 200 - AnchoCliente, y0 + I * AltLetraCliente, AnchoCliente + 1, AltLetraCliente)
                    If Not IsDBNull(DatosFiscales(I)) Then
                        Dim Dato As String = Trim(DatosFiscales(I))
                        L.DrawString(Dato, Fuente10Bold, Brushes.Black, r)
                    End If

                End If

            Next

        End If


        Dim FuenteTipoDoc As New Font("Arial Narrow", 20, FontStyle.Bold)
        Dim LaClaveDocumentoAImprimir As String

        ' "F" documents without an invoice number print as DOCUMENTO with the internal number;
        ' with one, they print as FACTURA with the invoice number.
        If Documento.TipoDocCorto = "F" Then
            If Documento.Factura = "" Then
                LaClaveDocumentoAImprimir = "DOCUMENTO:"
                L.DrawString(LaClaveDocumentoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.NumDoc, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(LaClaveDocumentoAImprimir, FuenteTipoDoc).Width, y0 + 28)
            Else
                LaClaveDocumentoAImprimir = "FACTURA: "
                L.DrawString(LaClaveDocumentoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
                L.DrawString(Documento.Factura, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(LaClaveDocumentoAImprimir, FuenteTipoDoc).Width, y0 + 28)
            End If
        Else
            LaClaveDocumentoAImprimir = Documento.TipoDocLargo & ":"
            L.DrawString(LaClaveDocumentoAImprimir, FuenteTipoDoc, Brushes.Black, x0 + 111, y0 + 28)
            L.DrawString(Documento.NumDoc, FuenteTipoDoc, Brushes.Black, x0 + 111 + L.MeasureString(LaClaveDocumentoAImprimir, FuenteTipoDoc).Width, y0 + 28)
        End If

        Dim QueDocumento As String = ""
        Dim ClaveDocumentoAImprimir As String = ""

        ' Picks the price column and its number format. Types F, A and P read "pvp" with
        ' decimalesPVP decimals; C and G read "pc" with decimalesPC. For example, 3 decimals gives
        ' the format "N3".
        Select Case Documento.TipoDocCorto
            Case "F", "A"
                QueDocumento = "pvp"
                ClaveDocumentoAImprimir = "N" & decimalesPVP.ToString
            Case "P"
                QueDocumento = "pvp"
                ClaveDocumentoAImprimir = "N" & decimalesPVP.ToString
            Case "C", "G"
                QueDocumento = "pc"
                ClaveDocumentoAImprimir = "N" & decimalesPC.ToString
            Case Else
                MsgBox("nO DEBERIRA")
        End Select

        If pConfiguracion.VerticalClave("IMPRIMIR CODIGO DE BARRAS EN EL DINA4", "1") = "1" Then
            ModuleBas.ImprimeCB(L, Documento.NumDoc, x0 + 130, y0 + 45, True, 9.1, 0.25)
        End If
        ' The copy title is right-aligned to end 193 mm from x0, as on the receipt.
        LaClaveDocumentoAImprimir = fraseOriginalOcopia
        Dim AnchoFraseOriginal As Single = L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width
        Dim AGastar As Single = 75 - AnchoFraseOriginal
        L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 118 + AGastar, y0 + 40)


        ' Rows start 73 mm below the origin. LaClaveDocumentoAImprimir is reused below as scratch
        ' text for each value drawn.
        Dim Y As Single = y0 + 73
        Dim Indice As Integer = 0
        Dim SumaYSigue As Boolean = False
        For Each Linea As DataRow In Documento.lineas.Rows
            Indice += 1
            If Indice > NumeroFilaPrimeraPagina Then
                ' Each value is right-aligned to its column edge: quantity at 129, price at 149,
                ' discount at 160, tax rate at 169 and amount at 193 mm from x0.
                L.DrawString(Linea("descripcion"), Fuente10, Brushes.Black, x0 + 7, Y)
                LaClaveDocumentoAImprimir = Linea.Item("cantidad")
                L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 129 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                ' Delivery notes without prices show only the description and quantity.
                If Not Documento.AlbaranSinPrecios Then
                    LaClaveDocumentoAImprimir = Format(Linea(QueDocumento), ClaveDocumentoAImprimir)
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 149 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    LaClaveDocumentoAImprimir = Format(Linea.Item("descuento"), "n1")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 160 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0" Then

                        LaClaveDocumentoAImprimir = Format(Linea.Item("igic"), "n1")
                        L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 169 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    End If
                    LaClaveDocumentoAImprimir = Format(Linea.Item("importe"), "n2")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 193 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                End If

                Dim GuardaContAltura As UInt16 = 0
                ' Concatenating with "" turns a DBNull detail into an empty string, so rows
                ' without details skip this block.
                If Not CStr("" & Linea.Item("DETALLES")) = "" Then
                    Y += AltLin10
                    Dim vectorTxt() As String
                    vectorTxt = Split(Linea.Item("DETALLES"), vbCrLf)
                    For GuardaContAltura = 0 To vectorTxt.Length - 1
                        Dim brocha As New SolidBrush(System.Drawing.Color.FromArgb(230, 236, 238, 240))
                        Dim forma As New Rectangle(x0 + 7 + 4, Y, 180, AltLin9)
                        L.DrawString(Trim(vectorTxt(GuardaContAltura)), Fuente9, Brushes.Black, x0 + 7 + 5, Y)
                        Y += AltLin9
                    Next
                    ' Taking back the last step and then adding a normal line means a row with 3
                    ' detail lines moves Y down by 2×AltLin10 + 2×AltLin9 in total.
                    Y -= AltLin9
                End If
                Y += AltLin10

                ' The page break is tested after the row is drawn, so the row that crosses y0+236
                ' stays on this page, and the next page begins with the following row.
                If Y > y0 + 236 Then
                    NumeroFilaPrimeraPagina = Indice
                    SumaYSigue = True
                    Exit For
                End If

            End If
        Next

        ' Public notes go only on the final page, after the last row.
        If Not Documento.NotasPublicas = "" And Not SumaYSigue Then


            Dim partirobs() As String = Split(Documento.NotasPublicas, vbCrLf)

            Dim Cont As UInt16 = 0
            For Cont = 0 To partirobs.Length - 1
                Dim brocha As New SolidBrush(System.Drawing.Color.FromArgb(255, 236, 238, 240))
                Dim forma As New Rectangle(x0 + 7 + 4, Y, 180, AltLin9)
                L.FillRectangle(brocha, forma)
                L.DrawString(Trim(partirobs(Cont)), Fuente9, Brushes.Black, x0 + 7 + 5, Y)
                Y += AltLin9
            Next
            Y = Y
        End If
        Dim Fecha As String

        'Hasta fin de pagina
        Y = y0 + 242

        ' Footer positions are fixed offsets from y0: the date at 242, phrases at 252 and the text
        ' under the line at 275.
        L.DrawString("FECHA: " & Documento.Fecha.ToShortDateString, Fuente16, Brushes.Black, x0 + 7, Y)

        ' An account-specific text, when not empty, replaces the configured bottom-left phrases.
        Fecha = Cuenta.TextoDinA4
        If Not Fecha = "" Then
            Y = y0 + 252

            L.DrawString(Fecha, Fuente10, Brushes.Black, x0 + 7, Y)
            Y = Y + AltLin10

        Else
            Y = y0 + 252
            ' Unlike the receipt, an empty group raises nothing and draws no phrase; only an
            ' exception from the group lookup falls back to the single-value key.
            Try
                'aqui multiples lineas
                Dim frasesDinA4BajoIzquierda() As DataRow = pConfiguracion.VerticalGrupo("FRASE FACTURA DINA4 BAJO IZQUIERDA")
                For I As UInt16 = 0 To frasesDinA4BajoIzquierda.Length - 1
                    If Not IsDBNull(frasesDinA4BajoIzquierda(I).Item("valor1")) Then
                        L.DrawString(frasesDinA4BajoIzquierda(I).Item("valor1"), Fuente10, Brushes.Black, x0 + 7, Y)
                        Y += AltLin10

                    End If
                Next
            Catch ex1 As Exception
                Try
                    Dim FraseDebajoIzquierda As String = pConfiguracion.VerticalClave("FRASE FACTURA DINA5 BAJO IZQUIERDA", "")
                    L.DrawString(FraseDebajoIzquierda, Fuente10, Brushes.Black, x0 + 7, Y)
                    Y += AltLin10
                Catch ex2 As Exception
                    MsgBox(ex2.Message)
                End Try
            End Try

        End If

        'Hasta fin de pagina

        Y = y0 + 275

        Dim FraseDebajoRaya As String = pConfiguracion.VerticalClave("FRASE POR DEBAJO DE LA RAYA DIN A4", "")

        L.DrawString(FraseDebajoRaya, FuenteNormal, Brushes.Black, x0 + 7, Y)
        ' On a page with rows still pending, only the continuation banner is added, at 262 mm from
        ' the top of the sheet rather than from y0; totals wait for the last page.
        If SumaYSigue Then
            LaClaveDocumentoAImprimir = "SUMA Y SIGUE...Pag: " & NumPag
            L.DrawString(LaClaveDocumentoAImprimir, Fuente14, Brushes.Black, x0 + 180 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente14).Width, 262)
            NumPag += 1
            Return True
        Else
            If Not Documento.AlbaranSinPrecios Then

                Y = y0 + 242
                ' Without a discount, the subtotal and discount lines are skipped but their two
                ' line heights are still added, so base, tax and total keep the same height.
                If Documento.TotalDto > 0 Then
                    LaClaveDocumentoAImprimir = "SUBTOTAL: "
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 140, Y)

                    LaClaveDocumentoAImprimir = Format(Documento.TotalSinIgic, "N2")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 190 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    Y = Y + AltLin10
                    LaClaveDocumentoAImprimir = "DESCUENTO: "
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 140, Y)

                    LaClaveDocumentoAImprimir = Format(Documento.TotalDto, "N2")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 190 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    Y = Y + AltLin10
                Else
                    Y = Y + AltLin10
                    Y = Y + AltLin10
                End If

                If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0" Then
                    LaClaveDocumentoAImprimir = "BASE IMP: "
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 140, Y)


                    ' The taxable base is the pre-tax total minus the discount; 100.00 − 10.00
                    ' gives 90.00.
                    LaClaveDocumentoAImprimir = Format(Documento.TotalSinIgic - Documento.TotalDto, "N2")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 190 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    Y = Y + AltLin10
                    LaClaveDocumentoAImprimir = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 140, Y)
                    LaClaveDocumentoAImprimir = Format(Documento.TotalIgic, "N2")
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente10, Brushes.Black, x0 + 190 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente10).Width, Y)
                    Y = Y + AltLin10
                Else
                    Y = Y + AltLin10
                    Y = Y + AltLin10
                End If
                ' Type "F" documents without an invoice number total as DOCUMENTO; all others use
                ' the long type name in capitals.
                If Documento.TipoDocCorto = "F" And Documento.Factura = "" Then
                    LaClaveDocumentoAImprimir = "TOTAL DOCUMENTO: " & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                Else
                    LaClaveDocumentoAImprimir = "TOTAL " & Documento.TipoDocLargo.ToUpper & ": " & Format(Documento.TotalConIgic, "N2") & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                End If

                L.DrawString(LaClaveDocumentoAImprimir, Fuente14, Brushes.Black, x0 + 190 - L.MeasureString(LaClaveDocumentoAImprimir, Fuente14).Width, Y)
                Y = Y + AltLin14

                'desglose IVAs
                If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0" Then
                    ' The per-rate breakdown has its own column from x0+76, starting again at the
                    ' date's height, with one line per rate whose base is positive. IGICsTanto,
                    ' BIs and IGICs are read by the same index.
                    Y = y0 + 242

                    For I As UInt16 = 0 To Documento.IGICsTanto.Length - 1
                        If Documento.BIs(I) > 0 Then
                            LaClaveDocumentoAImprimir = "B.IMP." & Documento.IGICsTanto(I) & "%: " & Format(Documento.BIs(I), "n2")
                            L.DrawString(LaClaveDocumentoAImprimir, Fuente9, Brushes.Black, x0 + 76, Y)

                            LaClaveDocumentoAImprimir = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA") & Documento.IGICsTanto(I) & "%: " & Format(Documento.IGICs(I), "n2")
                            L.DrawString(LaClaveDocumentoAImprimir, Fuente9, Brushes.Black, x0 + 76 + 38, Y)
                            Y = Y + AltLin9
                        End If
                    Next
                End If
            End If

            ' For types F, C and G a status banner is drawn at y0+235: green when nothing is
            ' pending, red with the amount otherwise. The white text sits on a box the size of the
            ' text.
            If Documento.TipoDocCorto = "F" Or Documento.TipoDocCorto = "C" Or Documento.TipoDocCorto = "G" Then

                Dim PendientedeAbono As Single = Documento.ImportePendiente()

                Dim Fuente9B As New Font("courier new", 9, FontStyle.Bold)

                If PendientedeAbono = 0 Then
                    LaClaveDocumentoAImprimir = " DOCUMENTO TOTALMENTE ABONADO. "
                    L.FillRectangle(Brushes.Green, x0 + 7, y0 + 235, L.MeasureString(LaClaveDocumentoAImprimir, Fuente9B).Width, L.MeasureString(LaClaveDocumentoAImprimir, Fuente9B).Height)
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente9B, Brushes.White, x0 + 7, y0 + 235)

                Else
                    LaClaveDocumentoAImprimir = " DOCUMENTO PENDIENTE DE ABONO. IMPORTE PENDIENTE: " & Format(PendientedeAbono, "N2") & " "
                    L.FillRectangle(Brushes.Red, x0 + 7, y0 + 235, L.MeasureString(LaClaveDocumentoAImprimir, Fuente9B).Width, L.MeasureString(LaClaveDocumentoAImprimir, Fuente9B).Height)
                    L.DrawString(LaClaveDocumentoAImprimir, Fuente9B, Brushes.White, x0 + 7, y0 + 235)

                End If


            End If
            ' Final page: progress is reset, so the next print job starts again at row 1 and page
            ' 1.
            NumeroFilaPrimeraPagina = 0
            NumPag = 1

            Return False

        End If

    End Function


    ''' <summary>
    ''' Called once per page by the PrintDocument, for both preview and printing. Receipts use a
    ''' fixed origin of 3,4 mm, while documents read their origin from configuration. Each further
    ''' page adds a preview column so pages sit side by side, and the document's print count goes up
    ''' when the last page is done.
    ''' </summary>
    Private Sub pd_PrintPage_EVento(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Select Case Me.QueImprimir
            Case "RECIBO"
                If ImprimirRecibo(e.Graphics, Documento, Me.tituloOriginaOcopia, 3, 4, FechaRecibo) Then
                    Me.PrintPreviewControl1.Columns = PrintPreviewControl1.Columns + 1
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    Documento.IncrementaNumeroImpresiones()
                End If
            Case "DOCUMENTO"

                Dim X0 As Single = pConfiguracion.VerticalClave("X0 IMPRESION DOCUMENTO", "0")
                Dim Y0 As Single = pConfiguracion.VerticalClave("Y0 IMPRESION DOCUMENTO", "0")
                If ImprimirDocumento(e.Graphics, Documento, Me.tituloOriginaOcopia, X0, Y0) Then
                    e.HasMorePages = True
                    Me.PrintPreviewControl1.Columns = PrintPreviewControl1.Columns + 1
                Else
                    e.HasMorePages = False
                    Documento.IncrementaNumeroImpresiones()
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Selects the installed printer whose name equals Impresora; if none matches, pd keeps its
    ''' current printer. Each Print call below is a complete job that runs every page with its own
    ''' title. Because the drawing routines reset their counters on the last page, each copy starts
    ''' again at row 1.
    ''' </summary>
    Private Sub Imprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click

        Dim I As Integer
        For I = 0 To PrinterSettings.InstalledPrinters.Count - 1
            If PrinterSettings.InstalledPrinters.Item(I).ToString = Me.Impresora Then
                pd.PrinterSettings.PrinterName = _
                PrinterSettings.InstalledPrinters.Item(I).ToString
                Exit For
            End If
        Next I
        ' Mono's PrintPreviewControl leaves the document printing to its preview: print to the printer.
        pd.PrintController = New StandardPrintController
        Select Case Me.indiceCopia
            Case 1 'Original + 2 copias
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA SEGUNDA"
                pd.Print()
            Case 2 'Original + 1 copia
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
            Case 3 'Original solo
                Me.tituloOriginaOcopia = "ORIGINAL"
                pd.Print()
            Case 4 'Copia solo
                Me.tituloOriginaOcopia = "COPIA"
                pd.Print()
        End Select

    End Sub


    ''' <summary>
    ''' Steps the zoom by 0.5; a value the control rejects throws, and the click then only beeps.
    ''' </summary>
    Private Sub BtnZoomMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMenos.Click
        Try
            PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom - 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Same as zoom out, in the other direction.
    ''' </summary>
    Private Sub BtnZoomMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZoomMas.Click
        Try
            PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom + 0.5
        Catch ex As Exception
            Beep()
        End Try
    End Sub


    ''' <summary>
    ''' Centers the form in the primary screen's working area, fills the printer list and preselects
    ''' Impresora. It then creates the PrintDocument and hooks it to the preview, which renders
    ''' through pd_PrintPage_EVento.
    ''' </summary>
    Private Sub FrmVisor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

        LLenarComboImpresoras()
        Me.ToolTip1.SetToolTip(Me.CmbImpresoras, "Seleccion de impresoras")

        ' Selects the requested printer in the list, or reports that it does not exist.
        If Not Impresora = "" Then
            Try
                ' FindStringExact returns -1 when no item matches, so a missing printer is only
                ' reported in the label and the combo keeps its text.
                If Me.CmbImpresoras.FindStringExact(Me.Impresora) < 0 Then
                    LabMsg.Text = "La impresora : " & Me.Impresora & " no existe."
                Else
                    Me.CmbImpresoras.Text = Me.Impresora
                End If
            Catch ex As Exception
                LabMsg.Text = "La impresora : " & Me.Impresora & " no existe."
            End Try
        End If

        pd = New PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage_EVento
        PrintPreviewControl1.Document = pd
        PrintPreviewControl1.AutoZoom = True
        Me.Text = "Visor " & pd.PrinterSettings.PrinterName
        ' When no printer was preselected, the combo shows the printer the new PrintDocument
        ' defaults to.
        If Me.CmbImpresoras.Text = "" Then
            Me.CmbImpresoras.Text = pd.PrinterSettings.PrinterName
        End If

        ' The configured copy mode defaults to 3; checking the matching radio button also runs
        ' that button's CheckedChanged handler.
        Me.indiceCopia = pConfiguracion.VerticalClave("ORIGINAL Y COPIA INDICE BASE 1", "3")
        Select Case Me.indiceCopia
            Case 1
                Me.RadioButton1.Checked = True
            Case 2
                Me.RadioButton2.Checked = True
            Case 3
                Me.RadioButton3.Checked = True
            Case 4
                Me.RadioButton4.Checked = True
        End Select

    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds every installed printer name to the combo, in the order the system lists them.
    ''' </summary>
    Private Sub LLenarComboImpresoras()
        Dim numero As Integer
        Dim LaImpresora As String
        For numero = 0 To PrinterSettings.InstalledPrinters.Count - 1
            LaImpresora = PrinterSettings.InstalledPrinters.Item(numero)
            CmbImpresoras.Items.Add(LaImpresora)
        Next numero
    End Sub

    Private Sub CmbImpresoras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbImpresoras.SelectedIndexChanged
        ' Keeps Impresora equal to the chosen printer so that Imprimir_Click can match it.
        Me.Impresora = CmbImpresoras.Text
    End Sub

    Private Sub FrmVisor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Restores the normal cursor once the form is on screen.
        PermitirCombo = True
        ModuleBas.MVcursor(Me, Cursors.Default)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LabMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMsg.Click

    End Sub

    ''' <summary>
    ''' Radio buttons 1 to 4 set the copy mode that Imprimir_Click reads.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.indiceCopia = 1
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Me.indiceCopia = 2
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Me.indiceCopia = 3
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Me.indiceCopia = 4
    End Sub
End Class
