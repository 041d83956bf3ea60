''' <summary>
''' Records a customer's payment on account: the operator picks a client, an amount and a payment
''' method, and on Aceptar the form creates a document, stores the payment, adds one line, saves the
''' document and posts a cash or bank movement. A shared Haycambios flag is set by every edit
''' handler, cleared by Shown, Cancelar and a finished Aceptar, and blocks closing while it is set.
''' The ticket path is separate: GenerarStringImpresion builds the text in sTicket and starts
''' printing, and PDentreagas_PrintPage draws a barcode from ID_Entrega, an optional logo and then
''' that text.
''' </summary>
Public Class FrmEntregasAcuenta
    ''' <summary>
    ''' Read only by PrintPage to build the barcode, so it must be set before printing; nothing here
    ''' assigns it.
    ''' </summary>
    Public ID_Entrega As Long
    ''' <summary>
    ''' True once any tracked field changes; while true, FormClosing refuses to close the form.
    ''' </summary>
    Dim Haycambios As Boolean = False
    ''' <summary>
    ''' Ticket body built by GenerarStringImpresion and drawn in one DrawString call by
    ''' PdentreagasPrintPage; each call appends to it.
    ''' </summary>
    Dim sTicket As String
    Private Sub FrmEntregasAcuenta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled rather than silently discarding edits; BtnCancelar clears the flag
        ' first so its own Close goes through.
        If Haycambios Then
            MsgBox("Hay cambios. Debes pulsar Aceptar o Cancelar antes de salir", MsgBoxStyle.Information)
            e.Cancel = True
        Else
        End If
    End Sub

    Private Sub FrmEntregasAcuenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TexFecha.Text = Now.ToShortDateString
    End Sub

    ''' <summary>
    ''' Checks run in order amount, client, payment method; the first failure shows a message, moves
    ''' focus to the control that fixes it and stops. LabNombre is only filled by the client picker
    ''' and LabForma only by the radio buttons, so empty labels mean nothing was chosen.
    ''' </summary>
    Private Function VerificarDatos() As Boolean
        If Not IsNumeric(TexImporte.Text) Then
            MsgBox("Debe especificar el importe de la entrega", MsgBoxStyle.Critical, "Datos erróneos")
            TexImporte.Focus()
            Return False
        End If
        If LabNombre.Text = "" Then
            MsgBox("Debe especificar el cliente", MsgBoxStyle.Critical, "Datos erróneos")
            BtnClientes.Focus()
            Return False
        End If
        If LabForma.Text = "" Then
            MsgBox("Debe especificar la forma de entrega", MsgBoxStyle.Critical, "Datos erróneos")
            RadioButton1.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        If Haycambios Then
            If VerificarDatos() Then
                'Entradas Acuenta
                Dim Documento As New ClaseDocumento("F")
                Documento.ModoManual = True
                ' The account code comes from configuration with "4" as the default; a stored
                ' value of 0 is written back as 4 so later runs read a non-zero code.
                Documento.CodigoDeLaCuenta = CInt(pConfiguracion.VerticalClave("CUENTA GENERICA ENTREGAS A CUENTA", "4"))
                If Documento.CodigoDeLaCuenta = 0 Then
                    pConfiguracion.VerticalSet("CUENTA GENERICA ENTREGAS A CUENTA", "_OCULTO") = 4
                    Documento.CodigoDeLaCuenta = 4
                End If

                Documento.NombreExtra = LabNombre.Text

                Documento.Id_Operario = pConfiguracion.CodigoOperario
                Documento.TextoDerecha = "E.C."
                Documento.NombreExtra = LabNombre.Text
                ' GuardarNuevoDocumento runs before the payment insert because Documento.NumDoc is
                ' passed to it and is later shown in MDI.
                Documento.GuardarNuevoDocumento()

                Dim EntregasAcuenta As New ClaseEntregasAcuenta
                Dim NumeroAsientoContable = ""

                ' Writing TexNotas fires TexNotas_TextChanged and sets Haycambios again; the reset
                ' further down is what lets Me.Close succeed.
                If TexNotas.Text.Trim = "" Then
                    TexNotas.Text = LabNombre.Text
                Else
                    TexNotas.Text = LabNombre.Text & vbNewLine & TexNotas.Text
                End If
                EntregasAcuenta.InsertarEntregaAcuentaBD(Now.ToString, TexImporte.Text, 0, LabID_Cuenta.Text, Documento.NumDoc, LabNombre.Text, LabForma.Text, TexNotas.Text)
                Dim Sesion As String = pConfiguracion.Horizontal("id_tpv")
                ' Each step runs only if the previous one succeeded: line insert, then save, then
                ' movement. A failure is logged with SalvarError and shown, but the payment record
                ' inserted above stays.
                If Documento.InsertLineaDocumento("0", LabNombre.Text, "ENTREGA A CUENTA", 1, TexImporte.Text) Then
                    If Documento.SalvarDocumento() Then
                        Dim dtBanco As DataTable
                        Dim idCaja As String
                        dtBanco = pConfiguracion(LabForma.Text, "COBROS")
                        ' Zero matching rows fall back to cash box "1" after a warning; one row
                        ' uses its id_banco; more rows warn and take the first.
                        Select Case dtBanco.Rows.Count
                            Case 0
                                MsgBox("No hay banco o TPV definido para el cobro " & LabForma.Text)
                                idCaja = "1"
                            Case 1
                                idCaja = dtBanco.Rows(0)("id_banco")
                            Case Else
                                MsgBox("Hay varios bancos/TPV definidos. Cogeremos el primero")
                                idCaja = dtBanco.Rows(0)("id_banco")
                        End Select

                        If Not Documento.NuevoMovimiento(TexImporte.Text, LabForma.Text, TexNotas.Text, Now.ToString, idCaja, Sesion, 0) Then
                            SalvarError("Fallo Nuevo momviento " & TexImporte.Text & ";" & LabForma.Text & ";" & TexNotas.Text & ";" & Now.ToString & ";" & idCaja & ";" & Sesion)
                            MsgBox("Fallo Nuevo momviento. Elimina el entrega a cuenta y vuelve a crearla")
                        End If
                    Else
                        SalvarError("Fallo SalvarDocumento")
                        MsgBox("Fallo SalvarDocumento")
                    End If
                Else
                    SalvarError("Fallo InsertarLineaDocumento")
                    MsgBox("Fallo InsertarLineaDocumento")
                End If
                ' Cleared even when a step above failed, so the form always closes after a valid
                ' Aceptar.
                Haycambios = False

                MDI.TexNumDoc.Text = Documento.NumDoc
                MDI.TexNumDoc.Tag = Nothing
                MDI.BtnBuscarDocumento_Click(Nothing, EventArgs.Empty) ' el panel del botón está oculto: PerformClick no haría nada

                Me.Close()


            End If
        End If
    End Sub

    Private Sub GenerarStringImpresion(ByVal Id_vale As String, _
                                         ByVal fecha As String, ByVal nombre As String, ByVal importe As Single)
        Dim espacios As Single = 40
        ' Forty dashes; each separator uses Linea twice, giving 80 dashes per line.
        Dim Linea As String = StrDup(CInt(espacios), "-")
        Dim valor As String = ""


        valor = pConfiguracion.VerticalClave("EMPRESA", "")
        sTicket = sTicket & valor & vbCrLf
        'CALLE
        valor = pConfiguracion.VerticalClave("DIRECCION", "")
        sTicket = sTicket & valor & vbCrLf
        'POBLACION
        valor = pConfiguracion.VerticalClave("CPOSTAL", "") & " " & pConfiguracion.VerticalClave("LOCALIDAD", "")
        sTicket = sTicket & valor & vbCrLf
        'TELEFONO Y FAX
        valor = "Tfno." & pConfiguracion.VerticalClave("TELEFONO", "") & "   " & "Fax " & pConfiguracion.VerticalClave("FAX", "")
        sTicket = sTicket & valor & vbCrLf
        'NIF
        valor = "C.I.F.: " & pConfiguracion.VerticalClave("CIF", "")
        sTicket = sTicket & valor & vbCrLf

        sTicket = sTicket & Linea & Linea & vbCrLf 'Dos lineas

        valor = "ENTREGA A CUENTA Nº " & Id_vale
        sTicket = sTicket & valor & vbCrLf

        sTicket = sTicket & Linea & Linea & vbCrLf 'Dos lineas

        valor = "Fecha :" & fecha
        sTicket = sTicket & valor & vbCrLf

        sTicket = sTicket & Linea & Linea & vbCrLf 'Dos lineas

        valor = "A FAVOR DE:"
        sTicket = sTicket & valor & vbCrLf
        valor = nombre
        sTicket = sTicket & valor & vbCrLf

        sTicket = sTicket & Linea & Linea & vbCrLf 'Dos lineas

        Dim espacios_A_Rellenar As Integer = 0
        valor = Space(15) & "IMPORTE: "
        ' The amount is right-aligned to 40 columns with dot leaders: the label takes 15 spaces
        ' plus "IMPORTE: " (24 chars), leaving 16. For importe 1234.5, an "N2" result of
        ' "1,234.50" (8 chars, exact form depends on the culture) leaves 8 dots. A formatted
        ' amount longer than 16 characters makes the StrDup count negative, and StrDup raises an
        ' error.
        espacios_A_Rellenar = espacios - Len(valor)
        sTicket = sTicket & valor
        valor = Format(importe, "N2")
        espacios_A_Rellenar = espacios_A_Rellenar - Len(valor)
        sTicket = sTicket & StrDup(espacios_A_Rellenar, ".") & valor & vbCrLf

        sTicket = sTicket & Linea & Linea & vbCrLf 'Dos lineas

        Dim ValoresFrasePie As DataRow() = pConfiguracion.VerticalGrupo("FRASE FINAL IMPRESORA ENTREGAS") ' posicion1 al nbumero de lineas
        ' One footer line per configuration row in the group, taken from column valor1 in the
        ' order returned.
        For a As Integer = 0 To ValoresFrasePie.Length - 1
            sTicket = sTicket & ValoresFrasePie(a).Item("valor1") & vbCrLf
        Next
        'Dejamos unas lineas en blanco
        For a As Integer = 1 To CInt(pConfiguracion.VerticalClave("LINEAS EN BLANCO FINAL IMPRESORA TICKETS", "5"))
            sTicket = sTicket & "." & vbCrLf
        Next
        ' The configured ticket printer is chosen only if its name exactly matches an installed
        ' printer; otherwise PrinterName keeps its current value.
        For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                PDentreagas.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).ToString
                Exit For
            End If
        Next
        ' Print raises PdentreagasPrintPage, which draws sTicket as built above.
        PDentreagas.Print() 'imprime vale
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Haycambios = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each radio button stores a fixed code in LabForma; that code is what VerificarDatos checks,
    ''' what the payment record stores and the key for the COBROS lookup.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LabForma.Text = "EFEC"
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LabForma.Text = "TARJ"
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LabForma.Text = "TALO"
    End Sub

    Private Sub TexImporte_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexImporte.KeyUp
        ' Runs after every key release on the amount box, passing "," as the allowed decimal
        ' separator.
        SoloNumero(e.KeyCode, TexImporte, ",", False, False)
    End Sub
    Private Sub TexImporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexImporte.TextChanged
        ' This handler and the three below mark unsaved changes for any edit of amount, payment
        ' method, client or notes.
        Haycambios = True
    End Sub

    Private Sub LabForma_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabForma.TextChanged
        Haycambios = True
    End Sub

    Private Sub LabNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabNombre.TextChanged
        Haycambios = True
    End Sub

    Private Sub TexNotas_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexNotas.TextChanged
        Haycambios = True
    End Sub

    Private Sub FrmEntregasAcuenta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TexImporte.Focus()
        ' Setting up controls can fire the TextChanged handlers above; clearing here starts the
        ' form with no pending changes.
        Haycambios = False
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClientes.Click
        Dim Dialogo As FrmVistaH
        MVcursor(Me, Cursors.WaitCursor)
        Dialogo = New FrmVistaH
        ' Lists accounts whose tipo is 'C' and whose activo column is true; Id_cuenta is hidden in
        ' the grid but still read back from the chosen row.
        Dialogo.SqlString = "SELECT nombre1, NIF, Id_cuenta FROM CUENTAS WHERE tipo='C' AND activo "
        Dialogo.SqlStringInicial = Dialogo.SqlString & " ORDER BY nombre1"
        Dialogo.Titulo = "Clientes"
        Dialogo.NombreTabla = "CUENTAS"
        Dialogo.CampoClave = "Id_cuenta"

        Dim anchos As New Hashtable
        anchos.Add("nombre1", 470)
        Dialogo.AnchosColumnas = anchos

        Dim titulos As New Hashtable
        titulos.Add("nombre1", "Nombre")
        Dialogo.TitulosColumnas = titulos
        Dialogo.ColorFondo = pCOLOR_CLIENTE
        Dialogo.CamposOcultos = "Id_cuenta"
        Dialogo.PermitirAñadir = False
        Dialogo.PermitirModificar = False
        Dialogo.Ancho = 640
        Dialogo.OcultarBotonVista = True

        Dialogo.BotonRetornaFila = New Button
        Dialogo.BotonRetornaFila.Text = "Cojer.."
        Dialogo.ShowDialog()
        ' Only a confirmed selection fills the labels, which in turn marks changes through
        ' LabNombre_TextChanged.
        If Dialogo.SeleccionOK Then
            LabID_Cuenta.Text = Dialogo.FilaDevuelta.Cells("id_cuenta").Value
            LabNombre.Text = Dialogo.FilaDevuelta.Cells("nombre1").Value
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNuevo.Click

    End Sub
    Private Sub BtnNuevo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnNuevo.Paint
        ' These Paint handlers write the keyboard shortcut text in the top-left corner of each
        ' button, over its normal drawing.
        Using fuente As New System.Drawing.Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Ctrl+N", fuente, Brushes.Black, 2, 2)
        End Using

    End Sub
    Private Sub BtnCancelar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCancelar.Paint
        Using fuente As New System.Drawing.Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Esc", fuente, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnAceptar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptar.Paint
        Using fuente As New System.Drawing.Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Ctrl+S", fuente, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        ' The menu items forward to the buttons so that both paths share a single handler.
        BtnNuevo.PerformClick()
    End Sub

    Private Sub AceptarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AceptarToolStripMenuItem.Click
        BtnAceptar.PerformClick()
    End Sub

    Private Sub PDentreagas_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDentreagas.PrintPage
        ' With millimetre units, the x and y offsets and the logo size are in millimetres, and y1
        ' also grows by tamFuente per blank line.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter 'todo en milimetros
        Dim tamFuente As Single = pConfiguracion.Horizontal("TamañoImpresoraTickets")
        Dim letra As String = pConfiguracion.Horizontal("LetraImpresoraTickets")
        If letra = "" Then letra = "arial"
        ' A missing size or font name falls back to 9 and "arial".
        If tamFuente = 0 Then tamFuente = 9
        Dim auxFontGrande As New Font(letra, tamFuente, FontStyle.Bold)
        Dim ex1 As Single
        Dim y1 As Single
        ' An offset that cannot be read or converted is treated as 0.
        Try
            y1 = pConfiguracion.Horizontal("yImpresoraTickets")
        Catch ex As Exception
            y1 = 0
        End Try
        Try
            ex1 = pConfiguracion.Horizontal("xImpresoraTickets")
        Catch ex As Exception
            ex1 = 0
        End Try
        ' The loop runs from 0 to N inclusive, so the default "5" prints six dot lines, moving y1
        ' down by tamFuente before each one.
        For b As Integer = 0 To pConfiguracion.VerticalClave("LINEAS EN BLANCO INICIO IMPRESORA TICKETS", "5")
            y1 = y1 + tamFuente
            e.Graphics.DrawString(".", auxFontGrande, System.Drawing.Brushes.Black, 0, y1)     '2
        Next
        Dim CodigoDeBarras As String = "EC"
        ' Pads the ID to at least five digits after "EC": ID 37 has length 2, hits Case 1 and
        ' gives "EC00037"; ID 123456 falls to Case Else and gives "EC123456".
        Select Case Len(ID_Entrega.ToString) - 1
            Case 0 : CodigoDeBarras = CodigoDeBarras & "0000" & ID_Entrega.ToString
            Case 1 : CodigoDeBarras = CodigoDeBarras & "000" & ID_Entrega.ToString
            Case 2 : CodigoDeBarras = CodigoDeBarras & "00" & ID_Entrega.ToString
            Case 3 : CodigoDeBarras = CodigoDeBarras & "0" & ID_Entrega.ToString
            Case Else : CodigoDeBarras = CodigoDeBarras & ID_Entrega.ToString
        End Select
        ' The value ImprimeCB returns is added to y1, so the logo and the text start below the
        ' barcode.
        y1 = y1 + ImprimeCB(e.Graphics, CodigoDeBarras, 0, y1, False, 10.2, 0.3)
        If pConfiguracion.VerticalClave("IMPRIMIR LOGOTIPO EN IMPRESORA TICKETS", "1") = "1" Then
            Dim Ancho As Single = e.Graphics.VisibleClipBounds.Width  'ancho valido para imprimir del papel
            ' The logo fills the printable width while keeping its aspect ratio: a 200×100 picture
            ' on a 72 mm wide area is drawn 36 mm high.
            Dim Alto As Single = FrmImagenes.PicLogo.Height * Ancho / FrmImagenes.PicLogo.Width
            e.Graphics.DrawImage(FrmImagenes.PicLogo.Image, ex1, y1, Ancho, Alto)
            y1 = y1 + Alto
        End If
        e.Graphics.DrawString(sTicket, auxFontGrande, System.Drawing.Brushes.Black, ex1, y1)     '2

    End Sub

    Private Sub BtnTecladoImporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTecladoImporte.Click
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexImporte
        Teclado.MostrarComa = True
        ' The numeric keypad is given the amount box directly, and any text it writes there goes
        ' through TexImporte_TextChanged.
        Teclado.ShowDialog()
    End Sub

    Private Sub LabID_Cuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabID_Cuenta.Click

    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LabForma.Text = "TRAN"
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LabForma.Text = "RECI"
    End Sub
End Class
