' Drives the document grid of the point-of-sale form and moves the current document between the
' grid and EsteDocumento. Key and mouse handlers give the grid a blank table row when the user
' enters or clicks its new-row line; F9 either collects payment or saves, and two Escapes in a row
' close the form. VerificarDatosYsalvarDocumento checks the document against the configuration and
' saves it. On a plain save it then reloads the document through CargarDocumentoEnTPV, which fills
' the labels, the notes, the related-document links and the table DS.Tables(0) behind the grid,
' then sums the totals. Grid rows and DS.Tables(0) rows are addressed by the same index, and
' EsteDocumento.HayCambios is set by deleting lines, parked by the details panel and cleared after
' each load.
Imports System.IO

Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blank bitmaps that DGV_CellFormatting shows in column 0 for rows whose cell 1 reads "Rojo";
    ''' nothing in this file draws on them.
    ''' </summary>
    Private ImgSesionRojo As New Bitmap(20, 20)
    ''' <summary>
    ''' Blank bitmap shown for rows whose cell 1 reads "Azul".
    ''' </summary>
    Private ImgSesionAzul As New Bitmap(10, 10)

    ' Mono's bound grid, entered on its new-row line, adds a table row and leaves one more line with none: Enter on
    ' the line above it goes to a blank table row instead (while typing in a cell; else DGV_KeyDown).
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso DGV.EditingControl IsNot Nothing AndAlso msg.HWnd = DGV.EditingControl.Handle AndAlso DGV.CurrentCellAddress.Y = DGV.NewRowIndex - 1 Then NuevaFila()
        ' The key still goes on to normal processing after NuevaFila, so the grid handles Enter as
        ' usual on the row it now has.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' A press on that line, too, goes to a blank table row (MouseDown comes before the grid takes the press).
    Private Sub DGV_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseDown
        ' NewRowIndex is -1 when the grid has no new-row line, and the check keeps a press on no
        ' row (HitTest gives -1) from matching it.
        If DGV.NewRowIndex >= 0 AndAlso DGV.HitTest(e.X, e.Y).RowIndex = DGV.NewRowIndex Then NuevaFila()
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Static, so the count of consecutive Escape presses survives between events.
        Static i As Integer
        If e.KeyCode = Keys.Enter AndAlso DGV.CurrentCellAddress.Y = DGV.NewRowIndex - 1 Then NuevaFila() ' (ProcessCmdKey)
        Select Case e.KeyCode
            Case Keys.F1
                TexCB.Focus()
            Case Keys.F9
                If ModoTPV = True Then
                    BtnCobroPago.PerformClick()
                Else
                    VerificarDatosYsalvarDocumento(True)
                End If
            Case Keys.Escape 'salir
                ' Escape then Escape gives 1 then 2 and closes the form. Only keys that reach Case
                ' Else reset the count, so F1 or F9 pressed between the two Escapes does not stop
                ' the close.
                i += 1
                If i = 2 Then Me.Close()
            Case Else
                i = 0
        End Select
    End Sub

    Private Sub TexCB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexCB.LostFocus
        TexCB.BackColor = Color.White
    End Sub

    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus
        ' With no current cell there is no row to move within.
        If IsNothing(DGV.CurrentCell) Then
            Exit Sub
        End If
        Try
            ' Column 0 holds the image cell, so focus arriving there is moved to column 1 of the
            ' same row; any exception from the move is swallowed.
            If DGV.CurrentCell.ColumnIndex = 0 Then DGV.CurrentCell = DGV.CurrentRow.Cells.Item(1)
        Catch ex As Exception
        End Try
    End Sub

    Public Function VerificarDatosYsalvarDocumento(ByVal CerrandoFormulario As Boolean) As Boolean
        ' Every exit that does not return explicitly yields False. MensajeFinal starts True and is
        ' cleared only on the paths below that already showed their own message.
        VerificarDatosYsalvarDocumento = False
        MensajeFinal = True
        'verificar antes de salvar
        If "" & EsteDocumento.TipoDocCorto = "" Then
            MsgBox("Definir tipo de documento")
            Exit Function
        End If
        ' A line counts only when id_articulo is set, so a table holding just blank rows counts as
        ' empty.
        If DS.Tables(0).Select("id_articulo IS NOT NULL").Length = 0 Then
            ' With no lines (a blank row, as an expense's, is none: SalvarDocumento skips it), a plain
            ' save is refused. When closing, it returns True with MensajeFinal cleared, and nothing is saved.
            If CerrandoFormulario = False Then
                MsgBox("El documento no tiene lineas. Al menos debe tener un artículo o servicio.")
                Return False
            Else
                MensajeFinal = False
                Return True 'no salir del formulario ni mostrar mensaje.
            End If
        Else
            ' The grid's table becomes the document's lines, so the rules and the save below work
            ' on exactly what the user sees.
            EsteDocumento.lineas = DS.Tables(0)
            ' The concept is every real line's description followed by "+ ". For example, lines
            ' "Pan" and "Leche" give "Pan+ Leche+ ", trailing separator included.
            If pConfiguracion.VerticalClave("PRIMERA LINEA FACTURA COMO CONCEPTO", "1") = "1" Then
                Dim Concepto As String = ""
                For Each R As DataRow In EsteDocumento.lineas.Rows
                    If IsDBNull(R("id_articulo")) Then Continue For ' no line (an expense's blank line), as SalvarDocumento skips it
                    Concepto += R("descripcion") & "+ "
                Next
                EsteDocumento.concepto = Concepto
            End If
            'minidialogo, solicitando quién es el que vende
            If pConfiguracion.VerticalClave("EXIGIR OPERARIO AL FACTURAR", "1") = "1" Then
                ' Id_Operario 0 means no operator has been chosen yet. The operator list is opened
                ' for the user and the save is abandoned until one is picked.
                If EsteDocumento.Id_Operario = 0 Then
                    MsgBox("Selecione el operario")
                    LisOperarios.Visible = True
                    LisOperarios.Focus()
                    Return False 'faltan mas datos por rellenar
                End If
            End If

            'que será cliente de esta factura en el caso que no lo sea ya
            If EsteDocumento.CodigoDeLaCuenta = 0 Then
                Select Case EsteDocumento.TipoCuenta
                    Case "P"
                        EsteDocumento.CodigoDeLaCuenta = pConfiguracion.VerticalClave("CUENTA GENERICA PROVEEDOR", "2")
                    Case "C"
                        EsteDocumento.CodigoDeLaCuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
                    Case Else
                        MsgBox("EsteDocumento.TipoCuenta=" & EsteDocumento.TipoCuenta)
                End Select
            End If

            'realmente se va a guardar el documento. Observar sihay facturas o compras en contado, o albaranes finalizados
            If CerrandoFormulario = True Then
                Select Case (EsteDocumento.TipoCuenta)
                    Case "C" 'si es venta
                        Select Case EsteDocumento.TipoDocCorto
                            Case "F"
                                ' A sale invoice still owing money, rounded to 2 decimals, on the
                                ' generic customer cannot be left open. After the message, the
                                ' collect button is clicked and the save is refused. Because `And`
                                ' evaluates both operands, ImportePendiente always runs here.
                                If (Not Math.Round(EsteDocumento.ImportePendiente(), 2) = 0) And (EsteDocumento.CodigoDeLaCuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")) Then
                                    MsgBox("Las facturas, sin especificar el cliente, se deben cobrar en el momento." & vbCrLf & "Para posponer el cobro seleccione un cliente.", MsgBoxStyle.Critical)
                                    MensajeFinal = False
                                    BtnCobroPago.PerformClick()
                                    Return False
                                End If
                            Case "A" 'Albaranes
                                ' A delivery note on the generic customer is refused whatever is
                                ' owed.
                                If EsteDocumento.CodigoDeLaCuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1") Then
                                    MsgBox("En albarán es necesario especificar un Cliente No genérico")
                                    MensajeFinal = False
                                    Return False
                                End If
                            Case "P"

                        End Select
                    Case "P" 'si es COMPRAS
                        ' A purchase still owing money on the generic supplier is refused for
                        ' types G and C; type E passes. Here the pending amount is compared
                        ' unrounded.
                        If (Not EsteDocumento.ImportePendiente() = 0) And (EsteDocumento.CodigoDeLaCuenta = pConfiguracion.VerticalClave("CUENTA GENERICA PROVEEDOR", "2")) Then
                            Select Case EsteDocumento.TipoDocCorto
                                Case "G"
                                    MsgBox("Los Gastos, si especificar el proveeedor, se deben pagar en el momento.", MsgBoxStyle.Critical)
                                    MensajeFinal = False
                                    Return False
                                Case "C"
                                    MsgBox("Las Compras, si especificar el proveeedor, se deben pagar en el momento.", MsgBoxStyle.Critical)
                                    MensajeFinal = False
                                    Return False
                                Case "E"
                            End Select
                        End If
                End Select
            End If


            Try
                If EsteDocumento.SalvarDocumento() Then
                    If CerrandoFormulario = False Then
                        ' After a plain save, the document is reloaded by number so the grid picks
                        ' up what SalvarDocumento stored. When closing there is nothing left to
                        ' refresh.
                        CargarDocumentoEnTPV(EsteDocumento.NumDoc)
                    End If
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Save exceptions are not shown. They are appended, with a timestamp and the
                ' message, to a text file in the startup folder, and the method returns False.
                Dim W As System.IO.StreamWriter = System.IO.File.AppendText(Application.StartupPath & "\Errores_BrinoLix.txt")
                W.WriteLine(Date.Now.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & ex.Message & vbCrLf)
                W.Close()
                Return False
            End Try
        End If
    End Function

    Private Function CargarDocumentoEnTPV(ByVal NumeroDocumento As String) As Boolean


        If IsNothing(EsteDocumento) Then
            ' The first load creates the document object. With an empty number the function
            ' returns its default False before any control is filled.
            EsteDocumento = New ClaseDocumento(NumeroDocumento)
            If NumeroDocumento = "" Then Exit Function 'Eso es que no hay documento
        Else
            EsteDocumento.RecuperarDocumento(NumeroDocumento)
        End If

        LabNumDoc.Text = EsteDocumento.NumDoc
        ' The title shows the number with every zero replaced by a dot: "000123" becomes "...123".
        Me.Text = LabNumDoc.Text.Replace("0", ".")
        LabTipoDoc.Text = EsteDocumento.TipoDocLargo
        LabFactura.Text = EsteDocumento.Factura
        CrearLabelAsociados()

        TexNombreExtra.Text = EsteDocumento.NombreExtra
        LabOperario.Text = EsteDocumento.NombreOperario
        LabFecha.Text = EsteDocumento.Fecha
        ToolTip1.SetToolTip(LabFecha, EsteDocumento.Fecha)
        Me.BackColor = EsteDocumento.ColorDocumento
        LabNumDoc.BackColor = RebajarColor(Me.BackColor, 25)
        ' Observaciones holds public and internal notes joined by a separator. TimerNotas runs
        ' whenever public notes exist. With more than two parts no case matches, so the note boxes
        ' and the timer are left as they were.
        Dim arrayNotas() As String = Split(EsteDocumento.Observaciones, "~~~#~~~~")

        Select Case arrayNotas.Length
            Case 0
                TexNotasPublicas.Text = ""
                TexNotasInternas.Text = ""
                TimerNotas.Enabled = False
            Case 1
                If arrayNotas(0) = "" Then
                    TexNotasPublicas.Text = ""
                    TimerNotas.Enabled = False
                Else
                    TexNotasPublicas.Text = arrayNotas(0)
                    TimerNotas.Enabled = True
                End If
                TexNotasInternas.Text = ""
            Case 2
                TexNotasPublicas.Text = arrayNotas(0)
                TexNotasInternas.Text = arrayNotas(1)
                TimerNotas.Enabled = True
        End Select
        DGV.BackgroundColor = EsteDocumento.ColorDocumento
        LabTipoDoc.BackColor = Me.BackColor
        ' The invoice number is shown only for the Factura and Compra types, matched by their enum
        ' names against the label text.
        If LabTipoDoc.Text = ClaseDocumento.TiposDocumentos.Factura.ToString Or LabTipoDoc.Text = ClaseDocumento.TiposDocumentos.Compra.ToString Then
            LabFactura.Visible = True
            LabFactura.Text = EsteDocumento.Factura
        Else
            LabFactura.Visible = False
        End If

        ' A document without a type keeps the label clickable with a prompt. Once a type is set,
        ' the label is disabled so the type cannot change.
        If LabTipoDoc.Text = "" Then
            LabTipoDoc.Text = "Pulse aqui..."
        Else
            LabTipoDoc.Enabled = False
            LabTipoDoc.Cursor = Cursors.Default
        End If

        ' The grid table is emptied and rebuilt from the saved lines; DetallesLineas collects each
        ' non-blank detail followed by a line break.
        DS.Tables(0).Rows.Clear()
        DetallesLineas = ""
        If Not IsNothing(EsteDocumento.lineas) Then
            For Each row As DataRow In EsteDocumento.lineas.Rows
                ' NuevaFila supplies the grid row that each saved line is copied into.
                Dim NewRow As DataRow = NuevaFila()
                NewRow("Id_linea") = row("ID_linea") 'ID bbd (en blanco si es nueva)
                NewRow("Id_Articulo") = row("ID_Articulo") 'id del articulo
                NewRow("descripcion") = row("descripcion")
                NewRow("codArt") = row("codArticulo") 'codigo del articulo
                NewRow("cantidad") = row("cantidad")
                Select Case EsteDocumento.TipoDocCorto
                    ' Sale types read the sale price (pvp) and purchase types the cost (pc). The
                    ' "tag" columns keep the full value, while the visible ones are rounded to
                    ' decimalesPVP, or formatted with two decimals for importe.
                    Case "F", "A", "P"
                        NewRow("preciotag") = row("pvp")
                        NewRow("precio") = Math.Round(row("pvp"), decimalesPVP)
                    Case "C", "G", "E"
                        NewRow("preciotag") = row("pc")
                        NewRow("precio") = Math.Round(row("pc"), decimalesPVP)
                End Select
                NewRow("descuento") = row("descuento")
                NewRow("igic") = row("igic")
                NewRow("importetag") = row("importe")
                NewRow("importe") = Format(row("importe"), "N2")
                NewRow("DETALLES") = row("DETALLES")
                If Not row("DETALLES").ToString.Trim = "" Then
                    DetallesLineas += row("DETALLES").ToString & vbCrLf
                End If
                NewRow("NumLinea") = row("Id_linea") 'numero de linea
            Next
        End If
        If Not DGV.AllowUserToAddRows And Not DGV.ReadOnly Then NuevaFila() ' a reloaded expense keeps its blank line (Load)
        LabOperario.Text = EsteDocumento.NombreOperario
        ' The account object is rebuilt from the document's code, and the customer/supplier list
        ' is filled only when that account has a positive id.
        EstaCuenta = New ClaseCuenta(EsteDocumento.CodigoDeLaCuenta)
        If EstaCuenta.Id_cuenta > 0 Then
            LLenarListaClienteProveedor()
            LabId_cuenta.Text = EstaCuenta.Id_cuenta
        End If

        ' Totals are recomputed after the rows are in place and before the change flag is cleared.
        SumarDocumento()
        If EsteDocumento.TipoDocCorto = "A" Then
            CheAlbaranSinprecios.Visible = True
            CheAlbaranSinprecios.Checked = EsteDocumento.AlbaranSinPrecios
        End If
        ' The grid scrolls so its last row is the first one displayed.
        Dim Ultimo As Integer = DGV.Rows.Count - 1
        DGV.FirstDisplayedScrollingRowIndex = Ultimo
        DGV.Select()
        CargarDocumentoEnTPV = True
        ' Loading fills many controls, so the flag is reset at the end so that the load itself
        ' does not count as an unsaved change.
        EsteDocumento.HayCambios = False
        If Not IsNothing(EsteDocumento.NumDoc) Then 'si no es nuevo
            MDI.LLenarListaDocuemntos(EsteDocumento.NumDoc)
        End If
    End Function

    Private Sub CrearLabelAsociados()
        Dim C As Control
        ' Earlier links are removed from the last index down, so removing one does not shift the
        ' controls still to be checked; each removed label is disposed.
        For j As Integer = PanLinks.Controls.Count - 1 To 0 Step -1
            C = PanLinks.Controls(j)
            If C.Name = "LabLinkAsociado" Then
                PanLinks.Controls.Remove(C)
                C.Dispose()
            End If
        Next

        Dim DocumentosAsociados() As String = EsteDocumento.DocumentosAociados
        If Not IsNothing(DocumentosAsociados) Then
            ' Links start at the right edge of LabAsociados. For example, Left 100 and Width 80
            ' put the first link at 180; if it sizes itself to 60 wide, the next starts at 240.
            Dim X As Integer = LabAsociados.Left + LabAsociados.Width
            For i As Integer = 0 To DocumentosAsociados.Length - 1
                Dim L As New Label
                L.Name = "LabLinkAsociado"
                L.Font = LabAsociados.Font
                L.ForeColor = LabAsociados.ForeColor
                L.Text = DocumentosAsociados(i)
                L.AutoSize = True
                ' Each link is placed to the right of LabAsociados, after the widths of the
                ' links before it.
                L.Left = X
                L.Cursor = Cursors.Hand
                L.Top = LabAsociados.Top
                ' Every link shares Click_Asociados; the label passed as sender tells which
                ' document was clicked.
                AddHandler L.Click, AddressOf Click_Asociados
                PanLinks.Controls.Add(L)
                X += L.Width
            Next
        End If
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        If IsNothing(EsteDocumento) Then Exit Sub
        ' The wait cursor covers the action, and DoEvents lets pending repaints run before the
        ' cursor is restored.
        MVcursor(Me, Cursors.WaitCursor)
        Select Case DGV.Columns(e.ColumnIndex).Name
            Case "ColumnaImgDetalles"
                MostarDetalles()
            Case "ColumnaImgBorrar"
                ' The deletion mark changes which lines count, so the totals are summed again
                ' straight away.
                BorrarFilaDGV()
                SumarDocumento()
            Case Else
        End Select
        Application.DoEvents()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BorrarFilaDGV()
        Try
            ' The flag is read from the current row and written to DS.Tables(0) at the same row
            ' index, which relies on the grid showing the table rows in their own order.
            Dim cellcontainingimage As DataGridViewCell = DGV.CurrentRow.Cells.Item("borrada")
            ' The "borrada" cell toggles: "SI" returns to "" with white/black cells and the row
            ' editable again, anything else becomes "SI" with greyed cells and the row read-only.
            If "" & cellcontainingimage.Value = "SI" Then
                DS.Tables(0).Rows(cellcontainingimage.RowIndex).Item("borrada") = ""
                With DGV.Rows(cellcontainingimage.RowIndex)
                    .Cells("descripcion").Style.BackColor = Color.White
                    .Cells("descripcion").Style.ForeColor = Color.Black
                    .Cells("cantidad").Style.BackColor = Color.White
                    .Cells("cantidad").Style.ForeColor = Color.Black
                    .Cells("precio").Style.BackColor = Color.White
                    .Cells("precio").Style.ForeColor = Color.Black
                    .Cells("descuento").Style.BackColor = Color.White
                    .Cells("descuento").Style.ForeColor = Color.Black
                    .Cells("igic").Style.BackColor = Color.White
                    .Cells("igic").Style.ForeColor = Color.Black
                    .ReadOnly = False
                End With
            Else
                DS.Tables(0).Rows(cellcontainingimage.RowIndex).Item("borrada") = "SI"
                With DGV.Rows(cellcontainingimage.RowIndex)
                    .Cells("descripcion").Style.BackColor = Color.DarkGray
                    .Cells("descripcion").Style.ForeColor = Color.Gray
                    .Cells("cantidad").Style.BackColor = Color.DarkGray
                    .Cells("cantidad").Style.ForeColor = Color.Gray
                    .Cells("precio").Style.BackColor = Color.DarkGray
                    .Cells("precio").Style.ForeColor = Color.Gray
                    .Cells("descuento").Style.BackColor = Color.DarkGray
                    .Cells("descuento").Style.ForeColor = Color.Gray
                    .Cells("igic").Style.BackColor = Color.DarkGray
                    .Cells("igic").Style.ForeColor = Color.Gray
                    .ReadOnly = True
                End With
            End If
            ' Either direction counts as an unsaved change; a failure is shown in a message box
            ' and the flag is left as it was.
            EsteDocumento.HayCambios = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MostarDetalles()
        ' The details of the current row go into the panel's text box, and the caret is placed at
        ' the end of the text.
        TexDetalle.Text = "" & DGV.CurrentRow.Cells("DETALLES").Value
        TexDetalle.SelectionStart = TexDetalle.Text.Length + 1
        PanDetalles.Visible = True
        ' The current change flag is parked in TexDetalle.Tag and then cleared, so from here the
        ' flag starts False for the panel. The grid stays disabled while the panel is open.
        TexDetalle.Tag = EsteDocumento.HayCambios
        EsteDocumento.HayCambios = False
        DGV.Enabled = False
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If DGV.Columns(e.ColumnIndex).Name = "ColumnaImgBorrar" Then
            ' Only column 0 is formatted, and only when it is named ColumnaImgBorrar. Its image is
            ' chosen by the text in cell 1 of the same row, and any other text raises a message
            ' box each time the cell is formatted.
            If e.ColumnIndex = 0 Then
                Dim Sesion As String = DGV.Rows(e.RowIndex).Cells(1).Value
                Select Case Sesion
                    Case "Rojo"
                        e.Value = ImgSesionRojo
                    Case "Azul"
                        e.Value = ImgSesionAzul
                    Case Else
                        MsgBox("Sesion fuera de rango")
                End Select
            End If
        End If
    End Sub

End Class
