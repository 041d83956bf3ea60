' Draws a point-of-sale receipt or invoice onto one printed page, in millimetres, from top to
' bottom. A single running vertical offset, FA, is advanced before each row is drawn. Its steps
' are optional barcode and logo, company header, document number and date, one block per line
' item, totals, payment or change, a closing phrase and feed lines. Layout, texts and switches are
' read from pConfiguration. Amounts come from EsteDocumento, its lineas table and the form's
' Suministrado value.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports NorbeBex.ModuleBas
Imports System.Drawing.Printing
Imports Microsoft.Win32


Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each page the PDticket document requests. HasMorePages is never set, so the whole
    ''' ticket goes onto a single page.
    ''' </summary>
    Private Sub PDticket_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDticket.PrintPage
        Dim texto, Raya As String

        Dim Producto As String
        Dim CantidadProducto As Integer
        Dim ImportePorProducto As Single
        Dim pvp As Single

        ' With no document number there is nothing to print, so the handler returns before drawing
        ' anything.
        If EsteDocumento.NumDoc = Nothing Then
            Exit Sub
        End If

        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim L As ClaseLienzo = e.Graphics
        ' This configured number serves as the header font size and also as the step between the
        ' leading feed dots. A missing or zero value falls back to 9.
        Dim EspacioPixelesTicket As Single = pConfiguracion.Horizontal("TamañoImpresoraTickets")
        Dim NombreLetraTicket As String = pConfiguracion.Horizontal("LetraImpresoraTickets")
        If NombreLetraTicket = "" Then NombreLetraTicket = "Courier new"

        If EspacioPixelesTicket = Nothing Then EspacioPixelesTicket = 9

        Dim ftCourierNegritaTar As New Font(NombreLetraTicket, EspacioPixelesTicket, FontStyle.Bold)
        ' Line-item text uses fonts one size smaller than the header, in regular and bold, so item
        ' rows take slightly less height.
        Dim ftCourierTarjeta As New Font(NombreLetraTicket, EspacioPixelesTicket - 1, FontStyle.Regular)
        Dim ftCourierNegritaTarjeta As New Font(NombreLetraTicket, EspacioPixelesTicket - 1, FontStyle.Bold)

        Dim FA As Single   'Fila anterior
        Dim Ancho As Single
        Dim CA As Single   'Columna anterior
        Try
            ' These are the starting vertical offset and a horizontal offset. If the configuration
            ' read throws, each falls back to 0.
            FA = pConfiguracion.Horizontal("yImpresoraTickets")
        Catch er As Exception
            FA = 0
        End Try
        Try
            CA = pConfiguracion.Horizontal("xImpresoraTickets")
        Catch er As Exception
            CA = 0
        End Try
        Dim Tam As New SizeF()
        Tam = L.MeasureString("-", ftCourierNegritaTar) 'Obtengo el ancho de la impresora

        'Aqui calculo a partir del tamaño fuente
        Dim Rec3 As RectangleF
        Rec3 = e.Graphics.VisibleClipBounds
        ' Mono's printer surface has no bounds (VisibleClipBounds 0 x 0): there the printable width is the
        ' paper's width (PageBounds, in hundredths of an inch) in millimetres.
        If Rec3.Width = 0 Then Rec3.Width = e.PageBounds.Width * 0.254
        ' The number of dashes is twice the printable width divided by the measured width of one
        ' dash. For example, a 72 mm width and a 2 mm dash give 72 characters. The count is
        ' converted to an integer by New String.
        Ancho = (Rec3.Width / Tam.Width) * 2
        Raya = New String("-", Ancho)
        ' Tam now holds the height of one header-font row. Until it is measured again, that height
        ' is the step FA takes between rows.
        Tam = L.MeasureString("A", ftCourierNegritaTar) 'Obtengo el ancho de la impresora
        Dim ILT As Integer
        texto = ""

        Dim unidad As String
        ' Prints the configured number of feed lines, default 5. Each one is a dot pushed down by
        ' EspacioPixelesTicket millimetres.
        For ILT = 1 To pConfiguracion.VerticalClave("LINEAS EN BLANCO INICIO IMPRESORA TICKETS", "5")

            FA += EspacioPixelesTicket
            L.DrawString(".", ftCourierNegritaTar, Brushes.Black, 0, FA)
        Next
        ' The optional barcode encodes the number shown in LabNumDoc. ImprimeCB returns a height,
        ' and that height is added to FA so the next rows start below the barcode.
        If pConfiguracion.VerticalClave("IMPRIMIR CB EN IMPRESORA TICKETS", "0") = "1" Then FA += ModuleBas.ImprimeCB(e.Graphics, LabNumDoc.Text, 4, FA, False, 9.1, 0.3)
        ' The page unit is captured after the barcode call, forced to millimetres for the logo,
        ' and put back at the end of the logo block.
        Dim unidadMedidatickets = e.Graphics.PageUnit
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        If pConfiguracion.VerticalClave("IMPRIMIR LOGOTIPO EN IMPRESORA TICKETS", "1") = "1" Then
            If Not IsNothing(FrmImagenes.PicLogo.Image) Then

                'Definicion del area donde se dibujara la imagen
                Dim AnchoLogoTickets As Single
                Dim AltoLogoTickets As Single

                Try
                    ' If the configured logo width cannot be read, the full printable width is
                    ' used instead.
                    AnchoLogoTickets = pConfiguracion.Horizontal("wLogoImpresoratickets") 'size of drawing area.
                Catch er As Exception
                    Dim Rec4 As RectangleF
                    Rec4 = Rec3
                    AnchoLogoTickets = Rec4.Width 'Ojo toma el ancho de la pagina
                End Try

                Try
                    AltoLogoTickets = pConfiguracion.Horizontal("hLogoImpresoratickets")
                Catch er As Exception
                    ' If the height cannot be read, it is derived from the width so the picture
                    ' keeps its aspect ratio.
                    AltoLogoTickets = (FrmImagenes.PicLogo.Height * AnchoLogoTickets) / FrmImagenes.PicLogo.Width
                End Try
                'Redefinicion de tamaño
                If AnchoLogoTickets = 0 And AltoLogoTickets = 0 Then
                    Dim Rec As RectangleF
                    Rec = Rec3
                    AnchoLogoTickets = Rec.Width
                    AltoLogoTickets = (FrmImagenes.PicLogo.Height * AnchoLogoTickets) / FrmImagenes.PicLogo.Width
                ElseIf AltoLogoTickets = 0 Then
                    AltoLogoTickets = (FrmImagenes.PicLogo.Height * AnchoLogoTickets) / FrmImagenes.PicLogo.Width
                Else
                    AnchoLogoTickets = (FrmImagenes.PicLogo.Width * AltoLogoTickets) / FrmImagenes.PicLogo.Height
                End If

                Dim XLogoImpresoratickets As Single = 0
                Try
                    XLogoImpresoratickets = pConfiguracion.Horizontal("xLogoImpresoratickets")
                Catch er As Exception
                End Try

                Dim YLogoImpresoratickets As Single = 0
                Try
                    YLogoImpresoratickets = pConfiguracion.Horizontal("yLogoImpresoratickets")
                Catch er As Exception
                End Try

                'se añade la imagen al documento
                e.Graphics.DrawImage(FrmImagenes.PicLogo.Image, XLogoImpresoratickets, FA + YLogoImpresoratickets, AnchoLogoTickets, AltoLogoTickets)

                ' The logo's height, less 2 mm, is added to FA so the company header starts just
                ' under the image.
                FA = FA + AltoLogoTickets - 2
                e.Graphics.PageUnit = unidadMedidatickets
            Else
                MsgBox("No se encuentra el logo de impresion")
            End If
        End If


        ' Each header line is drawn only when its configured value is non-empty, so empty entries
        ' leave no blank rows.
        texto = "" & pConfiguracion.VerticalClave("EMPRESA", "")
        If texto <> "" Then
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If
        texto = "" & pConfiguracion.VerticalClave("DIRECCION", "")
        If texto <> "" Then
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If
        texto = Trim("" & pConfiguracion.VerticalClave("CPOSTAL", "") & " " & pConfiguracion.VerticalClave("LOCALIDAD", ""))
        If texto <> "" Then
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If

        If pConfiguracion.VerticalClave("TELEFONO", "") <> "" Then
            texto = "Tfno." & pConfiguracion.VerticalClave("TELEFONO", "")
            If pConfiguracion.VerticalClave("FAX", "") <> "" Then
                texto = texto & "   " & "Fax " & pConfiguracion.VerticalClave("FAX", "")
            End If
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If

        ' The tax ID line appears only when Factura holds a real invoice number rather than "0".
        If EsteDocumento.Factura <> "0" Then
            texto = "C.I.F.: " & pConfiguracion.VerticalClave("CIF", "")
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If
        FA = FA + Tam.Height
        L.DrawString(Raya, ftCourierNegritaTar, Brushes.Black, 0, FA)
        ' A missing, empty or "0" invoice number prints the configurable ticket title with NumDoc.
        ' Otherwise the invoice number is printed.
        If EsteDocumento.Factura = "0" Or IsNothing(EsteDocumento.Factura) Or EsteDocumento.Factura = "" Then
            texto = pConfiguracion.VerticalClave("NOMBRE DADO AL DOCUMENTO IMPRESORA TICKETS", "TICKET") & " Nº " & EsteDocumento.NumDoc
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        Else
            texto = "FACTURA Nº " & EsteDocumento.Factura
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If
        Dim FECHA As String
        If EsteDocumento.Fecha <> Nothing Then
            FECHA = EsteDocumento.Fecha
        Else
            FECHA = Now.ToString()
        End If
        ' The date is drawn right-aligned on the same row as the document title, because FA is not
        ' advanced before it.
        Tam = L.MeasureString(FECHA, ftCourierNegritaTar) 'Obtengo el ancho del texto para alinear a la derecha
        L.DrawString(FECHA, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)

        ' The customer name is printed only for documents whose short type is "F".
        If EsteDocumento.TipoDocCorto = "F" Then
            texto = "CLIENTE: " & EstaCuenta.Nombre
            FA = FA + Tam.Height
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If
        FA = FA + Tam.Height
        L.DrawString(Raya, ftCourierNegritaTar, Brushes.Black, 0, FA)
        ' Each line item with a description gets two rows. The first holds the description. The
        ' second holds quantity, price, discount and tax details with the amount right-aligned,
        ' joined by a dotted leader. Rows with an empty description are skipped entirely.
        For Each fila As DataRow In EsteDocumento.lineas.Rows
            Producto = ""
            CantidadProducto = 0
            ImportePorProducto = 0
            pvp = 0
            If "" & fila("descripcion") <> "" Then
                texto = fila("descripcion")
                FA = FA + Tam.Height
                L.DrawString(texto, ftCourierTarjeta, Brushes.Black, 0, FA)
                If "" & fila("cantidad") <> "" Then CantidadProducto = fila("cantidad")
                If "" & fila("pvp") <> "" Then pvp = fila("pvp")
                ' "qty X price" is shown only when both values are positive. Discount and IGIC
                ' percentages are appended only when non-zero. For example, 2 at 3.50 with 10%
                ' discount gives "2 X 3.50 -Dto.:10%".
                If CantidadProducto > 0 And pvp > 0 Then
                    texto = CantidadProducto & " X " & Format(pvp, "N2")
                Else
                    texto = ""
                End If
                If "" & fila("descuento") <> 0 Then
                    texto = texto & " -Dto.:" & fila("descuento") & "%"
                End If
                If "" & fila("igic") <> 0 Then
                    texto = texto & " +IGIC:" & fila("igic") & "%"
                End If
                ' Tam is re-measured in the smaller item font, so the advance for this row and the
                ' following ones uses that font's height.
                Tam = L.MeasureString(texto, ftCourierTarjeta) 'Obtengo el ancho del texto
                Dim ColIni As Single = 5
                FA = FA + Tam.Height
                L.DrawString(texto, ftCourierTarjeta, Brushes.Black, ColIni, FA)
                Dim ColFi = ColIni + Tam.Width
                If "" & fila("importe") <> 0 Then
                    texto = Format(fila("importe"), "N2")
                End If
                Tam = L.MeasureString(texto, ftCourierNegritaTarjeta) 'Obtengo el ancho del texto para alinear a la derecha
                ' The amount is lifted by 0.2 mm so the bold figure sits level with the
                ' regular-weight details on its left.
                L.DrawString(texto, ftCourierNegritaTarjeta, Brushes.Black, Rec3.Width - Tam.Width, FA - 0.2)
                Dim ColFi2 = Rec3.Width - Tam.Width
                Dim Y = New Rectangle(ColFi, FA + 1, ColFi2, 1)
                Dim Lapiz As Pen = New Pen(Color.Black, 0.3)
                Lapiz.DashStyle = Drawing2D.DashStyle.Dot
                Dim ALB As Single
                ALB = FA + 2.6
                ' The dotted 0.3 mm leader runs from 1 mm after the details to 2 mm before the
                ' amount. It is placed 2.6 mm below the row's top.
                e.Graphics.DrawLine(Lapiz, ColFi + 1, ALB, ColFi2 - 2, ALB)

            End If

        Next
        FA = FA + Tam.Height
        L.DrawString(Raya, ftCourierNegritaTar, Brushes.Black, 0, FA)

        FA = FA + Tam.Height
        ' In the totals block, labels start at one third of the printable width and amounts are
        ' right-aligned against the full width.
        L.DrawString("SUBTOTAL:", ftCourierNegritaTar, Brushes.Black, Rec3.Width / 3, FA)
        texto = Format(EsteDocumento.TotalSinIgic, "N2")
        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
        FA = FA + Tam.Height
        L.DrawString("DESCUENTO:", ftCourierNegritaTar, Brushes.Black, Rec3.Width / 3, FA)
        texto = Format(EsteDocumento.TotalDto, "N2")
        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)

        ' Base and tax rows are shown unless "OCULTAR IGIC" is set to something other than "0".
        ' The base is the subtotal minus the discount, so 100.00 and 10.00 give 90.00.
        If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "0" Then
            FA = FA + Tam.Height
            L.DrawString("BASE IMP:", ftCourierNegritaTar, Brushes.Black, Rec3.Width / 3, FA)
            texto = Format(EsteDocumento.TotalSinIgic - EsteDocumento.TotalDto, "N2")
            Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)

            unidad = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA")
            FA = FA + Tam.Height
            L.DrawString(unidad & ":", ftCourierNegritaTar, Brushes.Black, Rec3.Width / 3, FA)
            texto = Format(EsteDocumento.TotalIgic, "N2")
            Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
            L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)

        End If
        ' A negative total is labelled as an amount to refund instead of an amount to pay.
        If EsteDocumento.TotalConIgic < 0 Then
            unidad = "TOTAL A DEVOLVER:"
        Else
            unidad = "TOTAL A PAGAR:"
        End If
        FA = FA + Tam.Height
        L.DrawString(unidad, ftCourierNegritaTar, Brushes.Black, Rec3.Width / 3, FA)

        texto = Format(EsteDocumento.TotalConIgic, "N2")
        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
        FA = FA + Tam.Height
        L.DrawString(Raya, ftCourierNegritaTar, Brushes.Black, 0, FA)

        ' A numeric Suministrado is read as cash handed over, and any other text as the name of
        ' the payment method. Empty and "0" print nothing here.
        If "" & Suministrado <> "" And Suministrado <> "0" Then
            If IsNumeric(Suministrado) Then
                If EsteDocumento.TotalConIgic > 0 Then
                    ' When the cash covers the total, change is computed as cash minus total. For
                    ' example, 50 against 42.30 gives 7.70. Otherwise the document's pending
                    ' amount decides between the paid and pending messages.
                    If EsteDocumento.TotalConIgic <= Suministrado Then
                        texto = "IMPORTE SUMINSTRADO: " & Format(CDec(Suministrado), "N2")
                        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
                        FA = FA + Tam.Height
                        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
                        texto = "IMPORTE A DEVOLVER: " & Format(CDec(Suministrado) - EsteDocumento.TotalConIgic, "N2")
                        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
                        FA = FA + Tam.Height
                        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
                    ElseIf EsteDocumento.ImportePendiente = 0 Then
                        texto = "DOCUMENTO PAGADO"
                        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
                        FA = FA + Tam.Height
                        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
                    Else
                        texto = "IMPORTE PENDIENTE: " & Format(EsteDocumento.ImportePendiente, "N2")
                        Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
                        FA = FA + Tam.Height
                        L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
                    End If
                Else
                    MsgBox("devolucion")
                End If
            Else
                If EsteDocumento.TotalConIgic < 0 Then
                    texto = "FORMA DE DEVOLUCION: " & Suministrado
                Else
                    texto = "FORMA DE PAGO: " & Suministrado
                End If
                Tam = L.MeasureString(texto, ftCourierNegritaTar) 'Obtengo el ancho del texto
                FA = FA + Tam.Height
                L.DrawString(texto, ftCourierNegritaTar, Brushes.Black, Rec3.Width - Tam.Width, FA)
            End If
            FA = FA + Tam.Height
            L.DrawString(Raya, ftCourierNegritaTar, Brushes.Black, 0, FA)
        End If

        'frase final
        Dim DatFila() As DataRow = pConfiguracion.VerticalGrupo("FRASE FINAL IMPRESORA TICKETS")
        ' When the closing-phrase group has no rows, four entries are written through VerticalSet.
        ' DatFila is not read again, so the loop below still runs over the rows fetched above.
        If DatFila.Length = 0 Then
            pConfiguracion.VerticalSet("FRASE FINAL IMPRESORA TICKETS", "FRASE FINAL IMPRESORA TICKETS") = "GRACIAS POR SU COMPRA"
            pConfiguracion.VerticalSet("FRASE FINAL IMPRESORA TICKETS", "FRASE FINAL IMPRESORA TICKETS") = "THANK YOU"
            pConfiguracion.VerticalSet("FRASE FINAL IMPRESORA TICKETS", "FRASE FINAL IMPRESORA TICKETS") = ""
            pConfiguracion.VerticalSet("FRASE FINAL IMPRESORA TICKETS", "FRASE FINAL IMPRESORA TICKETS") = ""
        End If
        ' CA is no longer needed as a column offset, so it becomes the index over the
        ' closing-phrase rows. Rows whose value is empty are skipped.
        For CA = 0 To DatFila.Length - 1
            If ("" & DatFila(CA)("valor1")) <> "" Then
                FA = FA + Tam.Height
                L.DrawString("" & DatFila(CA)("valor1"), ftCourierNegritaTar, Brushes.Black, 0, FA)
            End If
        Next

        ' The trailing feed count goes through Val, so text that is not a number yields 0 lines
        ' and nothing extra is printed.
        texto = "" & pConfiguracion.VerticalClave("LINEAS EN BLANCO FINAL IMPRESORA TICKETS", "5")
        For CA = 1 To Val(texto)
            FA = FA + Tam.Height
            L.DrawString(".", ftCourierNegritaTar, Brushes.Black, 0, FA)
        Next
    End Sub
End Class
