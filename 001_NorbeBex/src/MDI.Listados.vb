' Opens the list, configuration and document windows reached from the main window's listing
' buttons, and resets operator payment options. Most handlers create a FrmVistaH, fill in its
' query, title, table, key field, column widths, totals, formats, hidden columns and date range,
' make it a child of this window and show it. The invoice lists then set number formats on the
' shown grid's columns by name, so every named column must be in the result. Shared state comes
' from pConfiguracion, the pCOLOR_ colours and OcultarPaneles. The closures and delivery-note
' handlers keep running, pumping messages, until their view closes.
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Administrators see closures for every till. Anyone else sees only rows whose id_banco equals
    ''' the machine id from the horizontal settings. That value is joined unquoted into the SQL, so
    ''' it must be numeric. The title names the bank from a different key, id_tpv.
    ''' </summary>
    Private Sub BtnListadoCierres_Click(sender As System.Object, e As System.EventArgs) Handles BtnListadoCierres.Click
        OcultarPaneles()

        Dim DiasAtras As Integer
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH

        If pConfiguracion.OperarioEsAdministrador Then
            Form.SqlString = "SELECT * FROM v_cierres"
            Form.Titulo = "Cierres de caja"
        Else
            Form.SqlString = "SELECT * FROM v_cierres WHERE id_banco=" & pConfiguracion.Horizontal("id_maquina")
            Form.Titulo = "Cierres de caja " & pConfiguracion.NombreBanco(pConfiguracion.Horizontal("id_tpv"))
        End If

        Form.NombreTabla = "v_cierres"
        Form.CampoClave = ""
        ' Column widths are keyed by column name. Keys with spaces or the "nº" sign must match the
        ' view's column headers exactly.
        Dim hashAnchos As New Hashtable
        hashAnchos.Add("tpv", 180)
        hashAnchos.Add("fecha", 80)
        hashAnchos.Add("nº cierre", 50)
        hashAnchos.Add("numcaja", 80)
        hashAnchos.Add("total facturado", 80)
        hashAnchos.Add("total anulado", 80)
        hashAnchos.Add("total caja", 80)
        hashAnchos.Add("total gastos", 80)
        hashAnchos.Add("efec", 80)
        hashAnchos.Add("talo", 80)
        hashAnchos.Add("tarj", 80)
        hashAnchos.Add("tran", 80)
        hashAnchos.Add("reci", 80)
        hashAnchos.Add("desde", 80)
        hashAnchos.Add("hasta", 80)
        Form.AnchosColumnas = hashAnchos

        Form.MdiParent = Me
        Form.ColorFondo = Color.MediumPurple
        Form.ColorPrimerPlano = Color.White
        Form.PermitirAñadir = False
        Form.PermitirModificar = False
        ' Totals are a semicolon-separated list of column names. Each one is given the two-decimal
        ' format below.
        Form.TotalizarColumnas = "total facturado;total anulado;total caja;total gastos;efec;tarj;talo;tran;reci"
        Dim hashEstilos As New Hashtable
        hashEstilos.Add("total facturado", "N2")
        hashEstilos.Add("total anulado", "N2")
        hashEstilos.Add("total caja", "N2")
        hashEstilos.Add("total gastos", "N2")
        hashEstilos.Add("efec", "N2")
        hashEstilos.Add("tarj", "N2")
        hashEstilos.Add("talo", "N2")
        hashEstilos.Add("tran", "N2")
        hashEstilos.Add("reci", "N2")
        Form.EstilosColumnas = hashEstilos
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        ' The look-back in days comes from a vertical setting that defaults to "30", converted to
        ' Integer. For example, 30 sets the start date to 30 days before now. ToShortDateString
        ' uses the current culture's date format.
        DiasAtras = pConfiguracion.VerticalClave("DIAS ATRAS FECHA DESDE VENTANA CIERRES DE CAJA", "30")
        Form.FechaDesde = DateAdd(DateInterval.Day, -DiasAtras, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        ' Hidden columns start from the ids and the operator. Each disabled payment method then
        ' appends its own column. For example, with TARJ and RECI disabled the list ends
        ' ";cred;tarj;reci".
        Form.CamposOcultos = "id_cierre;id_banco;desde;hasta;operario;cred"
        If Not pConfiguracion.PermitirCobroEFEC Then Form.CamposOcultos &= ";efec"
        If Not pConfiguracion.PermitirCobroTARJ Then Form.CamposOcultos &= ";tarj"
        If Not pConfiguracion.PermitirCobroTALO Then Form.CamposOcultos &= ";talo"
        If Not pConfiguracion.PermitirCobroTRAN Then Form.CamposOcultos &= ";tran"
        If Not pConfiguracion.PermitirCobroRECI Then Form.CamposOcultos &= ";reci"
        Form.Show()
        Form.BringToFront()

        ' The handler stays here while the view reports itself present. DoEvents keeps the
        ' interface responding. The local reference is dropped only after the loop ends.
        While Form.Presente
            Application.DoEvents()
        End While
        Form = Nothing
    End Sub


    ''' <summary>
    ''' The listings panel is placed just to the right of the operations panel, so both stay
    ''' visible.
    ''' </summary>
    Private Sub BtnListados_Click(sender As System.Object, e As System.EventArgs) Handles BtnListados.Click
        PanListados.Left = PanExplotacion.Left + PanExplotacion.Width
        PanListados.Show()
        PanListados.BringToFront()
    End Sub

    ''' <summary>
    ''' The doctors list allows editing and deleting but not adding. The initial query is the same
    ''' as the working one. This handler does not wait for the view to close.
    ''' </summary>
    Private Sub MenMedicos_Click(sender As System.Object, e As System.EventArgs) Handles MenMedicos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        Form.SqlString = "SELECT * FROM medicos_externos"
        Form.SqlStringInicial = Form.SqlString
        Form.Titulo = "Médicos"
        Form.NombreTabla = "medicos_externos"
        Form.CampoClave = "Id"
        Dim Tabla As New Hashtable
        Tabla.Add("nombre", 300)
        Form.AnchosColumnas = Tabla
        Form.MdiParent = Me
        Form.ColorFondo = pCOLOR_CLIENTE
        Form.CamposOcultos = "Id"
        Form.PermitirAñadir = False
        Form.PermitirModificar = True
        Form.PermitirBorrar = True
        Form.Show()
    End Sub

    Private Sub BtnListadoFacturas_Click(sender As System.Object, e As System.EventArgs) Handles BtnListadoFacturas.Click
        ' When the backup button is visible, a sub-panel with the invoice filters opens. Otherwise
        ' all invoices are listed at once. Top is a Double result rounded into an Integer. For
        ' example, a height of 600 and a panel of 201 gives 199.5, stored as 200.
        If BtnPanic.Visible Then
            PanListadoFacturas.Top = (Me.ClientRectangle.Height - PanListadoFacturas.Height) / 2
            PanListadoFacturas.Left = PanListados.Left + PanListados.Width
            PanListadoFacturas.Visible = True
            PanListadoFacturas.BringToFront()
        Else
            CargaFacTodas()
        End If
    End Sub

    Private Sub BtnListadoFacTodas_Click(sender As System.Object, e As System.EventArgs) Handles BtnListadoFacTodas.Click
        CargaFacTodas()
    End Sub


    ''' <summary>
    ''' Shared by the listing button and the "all" sub-button. It lists every invoice from five days
    ''' back, oldest first. Rows open in a modal sale form. The panels are hidden last, after the
    ''' view is up.
    ''' </summary>
    Public Sub CargaFacTodas()
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        Form.SqlString = "SELECT * FROM V_facturas ORDER BY fecha, NumDoc"
        ' Search fields are separated by spaces, unlike the semicolon lists used for totals and
        ' hidden columns.
        Form.CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto"
        Form.Titulo = "Facturas"
        Form.NombreTabla = "V_facturas"
        Form.CampoClave = "Id_documento"
        Dim Tabla As New Hashtable
        Tabla.Add("cliente", 220)
        Tabla.Add("factura", 70)
        Tabla.Add("importe", 90)
        Tabla.Add("abonado", 90)
        Tabla.Add("pendiente", 90)
        Tabla.Add("concepto", 200)
        Form.TotalizarColumnas = "importe;pendiente;abonado"
        Form.AnchosColumnas = Tabla
        Form.MdiParent = Me
        Form.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina"
        Form.ColorFondo = pCOLOR_FACTURA
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        Form.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        Dim FormTpv As New FrmTPV
        Form.FormularioEditable = FormTpv
        Form.FormularioEditableModal = True
        Form.Show()
        Form.BringToFront()
        ' The formats are applied to the grid after Show, by column name. A name missing from the
        ' view makes this lookup fail.
        Form.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("abonado").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("pendiente").DefaultCellStyle.Format = "N2"
        OcultarPaneles()
    End Sub

    Private Sub BtnListadoFacNumeradas_Click(sender As System.Object, e As System.EventArgs) Handles BtnListadoFacNumeradas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        ' Holding Shift lists every invoice. Without Shift, rows with a null or empty invoice
        ' number are left out.
        If My.Computer.Keyboard.ShiftKeyDown Then
            Form.SqlString = "SELECT * FROM V_facturas  ORDER BY fecha, NumDoc"
        Else
            Form.SqlString = "SELECT * FROM V_facturas WHERE NOT (factura IS NULL OR factura='')  ORDER BY fecha, NumDoc"
        End If
        Form.CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto"
        Form.Titulo = "Facturas  X Número"
        Form.NombreTabla = "V_facturas"
        Form.CampoClave = "Id_documento"
        Dim hashAnchos As New Hashtable
        hashAnchos.Add("cliente", 220)
        hashAnchos.Add("factura", 70)
        hashAnchos.Add("importe", 90)
        hashAnchos.Add("abonado", 90)
        hashAnchos.Add("pendiente", 90)
        hashAnchos.Add("concepto", 200)
        Form.TotalizarColumnas = "importe;pendiente;abonado"
        Form.AnchosColumnas = hashAnchos
        Form.MdiParent = Me
        Form.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina"
        Form.ColorFondo = pCOLOR_FACTURA
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        Form.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        Dim FormTpv As New FrmTPV
        Form.FormularioEditable = FormTpv
        Form.FormularioEditableModal = True
        Form.Show()
        Form.BringToFront()
        Form.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("abonado").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("pendiente").DefaultCellStyle.Format = "N2"
        OcultarPaneles()
    End Sub

    Private Sub BtnListadoFacNoNumeradas_Click(sender As System.Object, e As System.EventArgs) Handles BtnListadoFacNoNumeradas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        ' Only invoices without a number are listed. No ORDER BY is given, so the row order is
        ' whatever the view returns.
        Form.SqlString = "SELECT * FROM V_facturas WHERE (factura IS NULL OR factura='') "
        Form.CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto"
        Form.Titulo = "Facturas NO numeradas"
        Form.NombreTabla = "V_facturas"
        Form.CampoClave = "Id_documento"
        Dim hashAnchos As New Hashtable
        hashAnchos.Add("cliente", 220)
        hashAnchos.Add("factura", 70)
        hashAnchos.Add("importe", 90)
        hashAnchos.Add("abonado", 90)
        hashAnchos.Add("pendiente", 90)
        hashAnchos.Add("concepto", 200)
        Form.TotalizarColumnas = "importe;pendiente;abonado"
        Form.AnchosColumnas = hashAnchos
        Form.MdiParent = Me
        Form.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina"
        Form.ColorFondo = pCOLOR_FACTURA
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        Form.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        Dim FormTpv As New FrmTPV
        Form.FormularioEditable = FormTpv
        Form.FormularioEditableModal = True
        Form.Show()
        Form.BringToFront()
        Form.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("abonado").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("pendiente").DefaultCellStyle.Format = "N2"
        OcultarPaneles()
    End Sub


    Private Sub BtnFac347_Click(sender As System.Object, e As System.EventArgs) Handles BtnFac347.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        ' factura <> '' also drops null invoice numbers, because comparing NULL in SQL is never
        ' true. Only amounts of 3000 or more are kept, so 2999.99 is excluded and 3000 is
        ' included.
        Form.SqlString = "SELECT * FROM V_facturas WHERE factura <> '' AND importe >= 3000  ORDER BY fecha, numDoc "
        Form.CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto"
        Form.Titulo = "Facturas Mod 347 "
        Form.NombreTabla = "V_facturas"
        Form.CampoClave = "Id_documento"
        Dim hashAnchos As New Hashtable
        hashAnchos.Add("cliente", 220)
        hashAnchos.Add("factura", 70)
        hashAnchos.Add("importe", 90)
        hashAnchos.Add("abonado", 90)
        hashAnchos.Add("pendiente", 90)
        hashAnchos.Add("concepto", 200)
        Form.TotalizarColumnas = "importe;pendiente;abonado"
        Form.AnchosColumnas = hashAnchos
        Form.MdiParent = Me
        ' Besides the ids, the document number, paid and pending columns are hidden here. The
        ' totals list still names paid and pending.
        Form.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina;numdoc;abonado;pendiente"
        Form.ColorFondo = pCOLOR_FACTURA
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        Form.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        Dim FormTpv As New FrmTPV
        Form.FormularioEditable = FormTpv
        Form.FormularioEditableModal = True
        Form.Show()
        Form.BringToFront()
        Form.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("abonado").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("pendiente").DefaultCellStyle.Format = "N2"
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Every operator row is overwritten, because neither UPDATE has a WHERE. Each string pairs a
    ''' code with a digit: the first five get 1 and the rest 0.
    ''' </summary>
    Private Sub ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem.Click

        Dim Cmd As OleDb.OleDbCommand
        Dim Cnn As New OleDb.OleDbConnection

        Cnn.ConnectionString = pCadenaConexion
        Cnn.Open()
        ' The two updates share one connection but no transaction. If the second fails, the first
        ' stays written. Finally closes the connection, and the exception skips the messages
        ' below.
        Try

        Dim Sql As String
        Sql = "UPDATE operarios SET cobros='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 VALE.0 ACUE.0 ANUL.0'"
        Cmd = New OleDb.OleDbCommand(Sql, Cnn)
        Cmd.ExecuteNonQuery()

        Sql = "UPDATE operarios SET pagos='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 ANUL.0'"
        Cmd = New OleDb.OleDbCommand(Sql, Cnn)
        Cmd.ExecuteNonQuery()

        Finally
            Cnn.Close()
        End Try

        ' End stops the process after the two messages. The new settings are read on the next
        ' start.
        MsgBox("Registros actualizados correctamente", MsgBoxStyle.Information)
        MsgBox("Pulse Aceptar para cerrar el programa y que los cambios surtan efecto", MsgBoxStyle.Information)
        End
    End Sub

    Private Sub BtnConfiguración_Click(sender As System.Object, e As System.EventArgs) Handles BtnConfiguración.Click
        OcultarPaneles()
        ' Only administrators get the configuration panel. Anyone else just sees the open panels
        ' hidden.
        If pConfiguracion.OperarioEsAdministrador Then
            PanConfiguracion.Show()
            PanConfiguracion.BringToFront()
        End If
    End Sub

    Private Sub BtnCancelarConfiguracion_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancelarConfiguracion.Click
        OcultarPaneles()
    End Sub

    Private Sub BtnEliminarDocumento_Click(sender As System.Object, e As System.EventArgs) Handles BtnEliminarDocumento.Click
        OcultarPaneles()
        Dim Ana As New FrmAnularDocumento
        ' The number typed in TexNumDoc is passed on only when it is not empty. Otherwise the
        ' cancel form opens without a preset document.
        If TexNumDoc.Text <> "" Then Ana.Documento = TexNumDoc.Text
        Ana.Show()
        Ana.BringToFront()
    End Sub


    Private Sub BtnConfiguracionVertical_Click(sender As System.Object, e As System.EventArgs) Handles BtnConfiguracionVertical.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' The default instance of the vertical-settings form is shown. The cursor is reset as soon
        ' as Show returns.
        FrmConfiVerticalListado.Show()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnConfiguracionHorizontal_Click(sender As System.Object, e As System.EventArgs) Handles BtnConfiguracionHorizontal.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.Titulo = "Configuración Horizontal"
        Frm.SqlString = "SELECT * FROM Confi_Horizontal"
        Frm.NombreTabla = "Confi_Horizontal"
        ' Rows are keyed by id_maquina, and that column is locked against editing. The view allows
        ' adding and editing and opens maximised with no search text.
        Frm.CampoClave = "id_maquina"
        Frm.CamposOcultos = "registro"
        Frm.CamposBloqueados = "id_maquina"
        Frm.PermitirAñadir = True
        Frm.PermitirModificar = True
        Frm.TextoAbuscar = ""
        Frm.WindowsEstado = FormWindowState.Maximized
        Frm.Show()
        Frm.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnOperarios_Click(sender As System.Object, e As System.EventArgs) Handles BtnOperarios.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.Titulo = "Operarios"
        Frm.SqlString = "SELECT * FROM operarios"

        Frm.NombreTabla = "operarios"
        Frm.CampoClave = "Id_Operario"
        Frm.CamposBloqueados = "Id_Operario"
        Dim Anchos As New Hashtable
        ' The cobros and pagos columns are widened to 250 so the full strings written by the reset
        ' handler fit.
        Anchos.Add("cobros", 250)
        Anchos.Add("pagos", 250)
        Frm.AnchosColumnas = Anchos
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = True
        Frm.TextoAbuscar = ""
        Frm.WindowsEstado = FormWindowState.Maximized
        Frm.Show()
        Frm.BringToFront()
    End Sub


    Private Sub BtnTipoAlb_Click(sender As System.Object, e As System.EventArgs) Handles BtnTipoAlb.Click

        ' The cancel button's handler runs first, before the new delivery-note form is built.
        BtnCancelarTipoDoc.PerformClick()
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmTPV
        Form.Id_Operario = pConfiguracion.CodigoOperario
        Form.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        ' A generic client account of "0" is stored as 1 in the hidden group and read back. For
        ' example, "0" becomes "1". An empty value is not replaced here.
        If Form.C_Cuenta = "0" Then
            pConfiguracion.VerticalSet("CUENTA GENERICA CLIENTE", "_OCULTO") = 1
            Form.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        End If
        Form.MdiParent = Me
        Form.ModoTPV = False
        ' ModoTPV False with document type "A" makes a delivery note rather than a till sale.
        Form.NumeroDocumento = "A"
        Form.Show()
        Form.BringToFront()
    End Sub

    Private Sub BtnTipoAlbTodos_Click(sender As System.Object, e As System.EventArgs) Handles BtnTipoAlbTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Form As New FrmVistaH
        Form.SqlString = "SELECT * FROM V_albaranes  ORDER by Fecha, NumDoc"
        Form.SqlStringInicial = Form.SqlString
        ' Delivery notes can be searched by date, number, type, year, account and amount.
        Form.CamposEnLosQueBuscar = "fecha numdoc tipod añod cuenta importe"
        Form.Titulo = "Albaranes"
        Form.NombreTabla = "V_albaranes"
        Form.CampoClave = "Id_documento"
        Dim hashAnchos As New Hashtable
        hashAnchos.Add("cuenta", 250)
        hashAnchos.Add("numdoc", 80)
        hashAnchos.Add("igic", 80)
        hashAnchos.Add("concepto", 200)
        Form.AnchosColumnas = hashAnchos
        Form.MdiParent = Me
        ' The base and tax columns are hidden, yet they are still formatted by name below. They
        ' must therefore stay in V_albaranes.
        Form.CamposOcultos = "id_documento;tipod;añod;numd;igic;baseImp"
        Form.PanelFechasVisibles = True
        Form.CampoFecha = "fecha"
        Form.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        Form.FechaHasta = Now().ToShortDateString
        Form.ColorFondo = pCOLOR_ALBARAN
        MVcursor(Me, Cursors.WaitCursor)
        Dim FormTpv As New FrmTPV
        Form.FormularioEditable = FormTpv
        Form.Show()
        Form.BringToFront()
        OcultarPaneles()
        ' These formats run after Show and after the panels are hidden, while the view already
        ' holds its columns.
        Form.DGV.Columns("subtotal").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("baseimp").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("descuento").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("igic").DefaultCellStyle.Format = "N2"
        Form.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        While Form.Presente
            Application.DoEvents()
        End While
        Form = Nothing
    End Sub

    Private Sub LisDocumentos_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LisDocumentos.MouseClick
        ' Only text of exactly nine characters is accepted. Anything else beeps and changes
        ' nothing. A valid entry is copied to the clipboard and shown in LabPP.
        If LisDocumentos.Text.Length <> 9 Then
            Beep()
            Exit Sub
        End If
        Clipboard.SetText(LisDocumentos.Text)
        LabPP.Text = LisDocumentos.Text
    End Sub

End Class
