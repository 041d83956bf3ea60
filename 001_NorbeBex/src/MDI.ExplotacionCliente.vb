' Handles the main MDI window's buttons, menus and text boxes that open child windows: sales
' documents (FrmTPV), price labels, e-mail, the archived-articles and movements grids, and a
' client account statement. The client statement is a two-step flow. BtnExplotacionCliente shows
' PanSelCliente. BtnBuscarCliente_Click turns a typed name or number into one account and writes
' its id to LabId_cliente. BtnAceptarSelCliente_Click passes that id and the optional dates to
' FrmSaldoCuenta. The Enter key moves from name to start date, then end date, then accept, and
' document lookup goes through TexNumDoc and BtnBuscarDocumento_Click.
Imports System.Data.Common

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private Sub LisDocumentos_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LisDocumentos.MouseDoubleClick
        ' Only an entry of exactly nine characters is treated as a document number; anything else
        ' beeps and opens nothing.
        If LisDocumentos.Text.Length <> 9 Then
            Beep()
            Exit Sub
        End If

        'comprobar que no esta ya abierto
        Dim frm As FrmTPV
        ' Looks for an open FrmTPV child showing the same document number and brings that window
        ' forward, so the same document is never opened in two windows from this list.
        For Each x In Me.MdiChildren
            If TypeOf x Is FrmTPV Then
                frm = x
                If frm.NumeroDocumento = LisDocumentos.Text Then
                    x.BringToFront()
                    TexNumDoc.Text = LisDocumentos.Text
                    Exit Sub
                End If
            End If
        Next

        ' No open window matched, so a new one is created; its Name is also set to the document
        ' number.
        frm = New FrmTPV
        frm.Name = LisDocumentos.Text
        frm.NumeroDocumento = LisDocumentos.Text
        frm.MdiParent = Me
        frm.Show()
        frm.BringToFront()
        TexNumDoc.Text = LisDocumentos.Text
    End Sub
    Private Sub LisDocumentos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles LisDocumentos.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' The menu item sets DesdeCompra to False and the one below sets it to True; they differ only
    ''' in that flag.
    ''' </summary>
    Private Sub ImprimirEtiquetasDePreciosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirEtiquetasDePreciosToolStripMenuItem.Click
        Dim frm = New FrmImprimeCB
        frm.DesdeCompra = False
        frm.MdiParent = Me
        frm.Show()

    End Sub
    Private Sub ImprimirEtiquetasPreciosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImprimirEtiquetasPreciosToolStripMenuItem.Click
        Dim frm = New FrmImprimeCB
        frm.DesdeCompra = True
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub CuentaCorreoElectronicoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CuentaCorreoElectronicoToolStripMenuItem.Click
        ' Uses the form's default instance, so repeated clicks show the same window instead of
        ' creating new ones.
        FrmConfigurarCorreo.MdiParent = Me
        FrmConfigurarCorreo.Show()
    End Sub
    Private Sub CorreoElectronicoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CorreoElectronicoToolStripMenuItem.Click
        ' cargarSetings must run first: the fields read below come from that form's controls,
        ' which hold nothing useful until the settings are loaded.
        FrmConfigurarCorreo.cargarSetings()

        FrmCorreoE.De = FrmConfigurarCorreo.TexDe.Text
        FrmCorreoE.Para = FrmConfigurarCorreo.TexPara.Text
        FrmCorreoE.Asunto = FrmConfigurarCorreo.TexAsunto.Text
        ' CInt throws if the stored port text is empty or not numeric, and the e-mail form is then
        ' never shown.
        FrmCorreoE.puertoSalida = CInt(FrmConfigurarCorreo.TexPuertoSaliente.Text)
        If FrmConfigurarCorreo.CheSSL.Checked Then
            FrmCorreoE.HabilitarSSL = True
        Else
            FrmCorreoE.HabilitarSSL = False
        End If

        FrmCorreoE.Mensaje = ""
        FrmCorreoE.Show()
    End Sub
    Private Sub PanelLeft_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelLeft.Paint

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FrmConfigurarCorreo.cargarSetings()

        ' The same settings transfer as the e-mail menu item, with mass sending hidden and an
        ' attachments array added.
        FrmCorreoE.De = FrmConfigurarCorreo.TexDe.Text
        FrmCorreoE.Para = FrmConfigurarCorreo.TexPara.Text
        FrmCorreoE.Asunto = FrmConfigurarCorreo.TexAsunto.Text
        FrmCorreoE.puertoSalida = CInt(FrmConfigurarCorreo.TexPuertoSaliente.Text)
        If FrmConfigurarCorreo.CheSSL.Checked Then
            FrmCorreoE.HabilitarSSL = True
        Else
            FrmCorreoE.HabilitarSSL = False
        End If

        FrmCorreoE.Mensaje = ""
        FrmCorreoE.Ocultarmasivo = True
        Dim Adjuntos(1) As String
        Adjuntos(0) = "C:\borra\xxx.pdf"
        FrmCorreoE.adjuntos = Adjuntos
        FrmCorreoE.Show()
    End Sub


    ''' <summary>
    ''' Opens a read-only grid over V_ARTICULOS_BAJA. Adding and changing rows are both off, and
    ''' FrmArticulosEdicion is attached as a modal edit form.
    ''' </summary>
    Private Sub BtnArticulosDadosBaja_Click(sender As Object, e As System.EventArgs) Handles BtnArticulosDadosBaja.Click
        MVcursor(Me, Cursors.WaitCursor)

        Dim frmV As New FrmVistaH
        frmV.SqlString = "SELECT Id_articulo,CodArt,Descripcion,Familia,SubFamilia,Ubicacion FROM V_ARTICULOS_BAJA ORDER BY descripcion"
        frmV.Titulo = "Almacén Baja"

        frmV.NombreTabla = "V_ARTICULOS_BAJA"
        frmV.CampoClave = "Id_articulo"
        Dim columnas As New Hashtable
        columnas.Add("descripcion", 300)
        frmV.AnchosColumnas = columnas

        ' Default values keyed by lower-case column name: familia and subfamilia both default to
        ' VARIOS.
        Dim Defe As New Hashtable()
        Defe.Add("familia", "VARIOS")
        Defe.Add("subfamilia", "VARIOS")

        frmV.ValoresPredefinidos = Defe

        frmV.MdiParent = Me
        frmV.ColorFondo = pCOLOR_ALMACEN

        frmV.CamposOcultos = "Id_articulo"
        frmV.PermitirAñadir = False
        frmV.PermitirModificar = False
        Dim FormularioEditable As New FrmArticulosEdicion
        frmV.FormularioEditable = FormularioEditable
        frmV.FormularioEditableModal = True
        frmV.Show()
        frmV.BringToFront()
        OcultarPaneles()

    End Sub


    Private Sub RegistroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroToolStripMenuItem.Click
        ' The technical panel opens only when Shift is held during the click and the code typed
        ' into the input box matches; any other click does nothing.
        If My.Computer.Keyboard.ShiftKeyDown Then
            If InputBox("boniato%") <> "bio1501%" Then Exit Sub
            FrmPanelTecnico.Show()
            ' Fills the panel's text box with the configuration value stored under the CIF key.
            FrmPanelTecnico.TexAencriptar.Text = CStr(pConfiguracion.VerticalClave("CIF", "?"))
        End If

    End Sub
    Private Sub BtnEtiquetasPrecios_Click(sender As System.Object, e As System.EventArgs) Handles BtnEtiquetasPrecios.Click
        Dim frm As New FrmImprimeCB
        frm.DesdeCompra = False
        frm.MdiParent = Me
        frm.Show()
        OcultarPaneles()
    End Sub
    Private Sub ColorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        FrmColor.ShowDialog()


        ' colorActual and colorNuevo are compared after the modal dialog closes. When they differ,
        ' the user is told that the new colours take effect only after a restart.
        If FrmColor.colorActual <> FrmColor.colorNuevo Then
            MsgBox("Hasta que no cierre el programa los cambios de color no se actualizarán", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub BtnExplotacionCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExplotacionCliente.Click
        ' Resets the client selection: Tag 0 and LabId_cliente 0 mean no client is chosen yet.
        OcultarPaneles()
        TexNombreCliente.Text = ""
        TexNombreCliente.Tag = 0
        LabId_cliente.Text = 0
        ' Centres the panel vertically; for example, a client area 600 high and a panel 200 high
        ' give Top = 200.
        PanSelCliente.Top = (Me.ClientRectangle.Height - PanSelCliente.Height) / 2
        PanSelCliente.Show()
        PanSelCliente.BringToFront()
        TexNombreCliente.Focus()
    End Sub
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' An empty box becomes "A", so the condition below is always true and an empty search
        ' lists names starting with A.
        If TexNombreCliente.Text.Length = 0 Then TexNombreCliente.Text = "A"
        ' Only accounts whose activo column equals -1 are searched; the tipo='C' filter is added
        ' below.
        Dim vSQl As String = "SELECT id_cuenta,Nombre1 AS Nombre FROM cuentas WHERE activo = -1 "
        If TexNombreCliente.Text <> "" Then
            Dim t As String
            Dim u As String
            ' A leading "%" makes the search match anywhere in the name. "%lopez" gives LIKE
            ' '%lopez%', while "lopez" gives LIKE 'lopez%'.
            If Mid(TexNombreCliente.Text, 1, 1) = "%" Then
                u = "%"
                t = Mid(TexNombreCliente.Text, 2)
            Else
                u = ""
                t = TexNombreCliente.Text
            End If
            ' Numeric text is taken as an exact account id: "125" adds id_cuenta=125 and ignores
            ' the name.
            If IsNumeric(t) Then
                vSQl = vSQl & " AND tipo='C' AND id_cuenta=" & t
            Else
                ' Single quotes are doubled so a name such as O'Brien stays inside the SQL
                ' literal.
                vSQl = vSQl & " AND tipo='C' AND nombre1 LIKE '" & u & t.Replace("'", "''") & "%'"
            End If
        End If

        vSQl = vSQl & " ORDER BY nombre1"

        Dim cn As DbConnection
        Dim cmd As DbCommand
        ' The connection, command and adapter come from the provider factory pFabrica, so this
        ' query does not depend on a fixed provider class.
        cn = pFabrica.CreateConnection
        cn.ConnectionString = pCadenaConexion
        cn.Open()
        Dim dt As New DataTable
        Try
            cmd = pFabrica.CreateCommand
            cmd.CommandText = vSQl
            cmd.Connection = cn
            Dim da As DbDataAdapter = pFabrica.CreateDataAdapter
            da.SelectCommand = cmd

            da.Fill(dt)
        Finally
            cn.Close()
        End Try

        ' No match clears the selection; one match is taken at once and focus moves to the start
        ' date; several matches open the search dialog, seeded with the typed text.
        Select Case dt.Rows.Count
            Case 0
                MsgBox("Cliente no encontrado", MsgBoxStyle.OkOnly)
                LabId_cliente.Text = 0
                TexNombreCliente.Text = ""
                TexNombreCliente.Tag = 0
            Case 1
                TexNombreCliente.Text = dt.Rows(0)("nombre")
                TexNombreCliente.Tag = dt.Rows(0)("id_cuenta")
                LabId_cliente.Text = dt.Rows(0)("id_cuenta")
                TexFechaIcliente.Focus()
            Case Else
                FrmBuscarPacientesEnCuentas.CadenaBusquedaPrevia = TexNombreCliente.Text
                FrmBuscarPacientesEnCuentas.ShowDialog()
                ' filaRetornada stays Nothing when the dialog closes without a choice, and the
                ' previous selection is then kept.
                If Not IsNothing(FrmBuscarPacientesEnCuentas.filaRetornada) Then
                    LabId_cliente.Text = FrmBuscarPacientesEnCuentas.filaRetornada("id_cuenta")
                    TexNombreCliente.Text = FrmBuscarPacientesEnCuentas.filaRetornada("nombre")
                    LabId_cliente.Text = FrmBuscarPacientesEnCuentas.filaRetornada("id_cuenta")
                    TexFechaIcliente.Focus()
                End If
        End Select
    End Sub
    Private Sub BtnCancelarSelCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarSelCliente.Click
        OcultarPaneles()
    End Sub
    Private Sub BtnAceptarSelCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarSelCliente.Click
        ' Both date boxes are checked through compruebaFecha before their text is read; the start
        ' date is capped at the current moment.
        compruebaFecha(TexFechaIcliente, "-", False, CDate("01/02/1903"), Now)
        compruebaFecha(TexFechaFcliente, "-", False, CDate("01/02/1903"), CDate("01/01/9999"))
        Dim formu As New FrmSaldoCuenta
        formu.MdiParent = Me
        ' LabId_cliente still reads 0 when no client was found or chosen, and that 0 is passed as
        ' the account id.
        formu.Id_cuenta = CLng(LabId_cliente.Text)
        ' A valid start date gets 00:00:00 and a valid end date gets 23:59:59, so both end days
        ' are fully included. An invalid or empty box leaves that bound unset.
        If IsDate(TexFechaIcliente.Text) Then formu.FechaI = TexFechaIcliente.Text & " 00:00:00"
        If IsDate(TexFechaFcliente.Text) Then formu.FechaF = TexFechaFcliente.Text & " 23:59:59"
        formu.Show()
        OcultarPaneles()
    End Sub
    Private Sub TexNombreCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexNombreCliente.KeyPress, TexFechaIcliente.KeyPress, TexFechaFcliente.KeyPress
        ' Marking the Enter character as handled keeps the text boxes from acting on it; the KeyUp
        ' handlers do the Enter work.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub TexNombreCliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNombreCliente.KeyUp
        If e.KeyCode = 13 Then
            e.Handled = True
            ' Enter in the name box runs the same search as the button.
            BtnBuscarCliente.PerformClick()
        End If
    End Sub
    Private Sub TexFechaIpaciente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexFechaIpaciente.TextChanged

    End Sub
    Private Sub TexFechaIcliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexFechaIcliente.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' An empty start date is allowed and just moves on to the end date.
            If TexFechaIcliente.Text.Trim = "" Then
                TexFechaFcliente.Focus()
                Exit Sub
            End If
            ' An invalid date beeps, clears the box and keeps focus here; a valid one moves to the
            ' end date.
            If Not compruebaFecha(TexFechaIcliente, "-", True, CDate("01/02/1903"), CDate("01/01/9999")) Then
                Beep()
                TexFechaIcliente.Text = ""
                TexFechaIcliente.Focus()
            Else
                TexFechaFcliente.Focus()
            End If

        End If
    End Sub
    Private Sub TexFechaIcliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexFechaIcliente.TextChanged

    End Sub

    Private Sub TexFechaFpaciente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexFechaFpaciente.TextChanged

    End Sub
    Private Sub TexFechaFcliente_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexFechaFcliente.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' An empty or valid end date accepts the selection at once; an invalid one is cleared
            ' and focus stays in the box.
            If TexFechaFcliente.Text.Trim = "" Then
                BtnAceptarSelCliente.PerformClick()
                Exit Sub
            End If
            If Not compruebaFecha(TexFechaFcliente, "-", True, CDate("01/02/1903"), CDate("01/01/9999")) Then
                Beep()
                TexFechaFcliente.Text = ""
                TexFechaFcliente.Focus()
            Else
                BtnAceptarSelCliente.PerformClick()
            End If

        End If
    End Sub
    Private Sub TexFechaFcliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexFechaFcliente.TextChanged

    End Sub
    Private Sub TexNombreCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexNombreCliente.TextChanged

    End Sub
    Private Sub BtnentregasAcuentaTraspasos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnentregasAcuentaTraspasos.Click
        OcultarPaneles()
        Dim frm As New FrmFrmEntregasAcuentaTraspasos
        frm.MdiParent = Me
        frm.Show()
        frm.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens the movements grid, a read-only view of V_movimientos ordered by date and document
    ''' number.
    ''' </summary>
    Private Sub BtnListadoMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListadoMov.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim frm As New FrmVistaH
        Dim columnas As New Hashtable
        frm.SqlString = "SELECT * FROM V_movimientos"

        ' Without Shift only rows with a non-empty factura are listed; holding Shift lists every
        ' movement.
        If Not My.Computer.Keyboard.ShiftKeyDown Then frm.SqlString &= " WHERE factura <> '' "

        frm.SqlString &= " ORDER BY fecha, numDoc "



        frm.Titulo = "Facturas por forma de Cobro"
        frm.TituloCorto = "Facturas X Forma"
        frm.NombreTabla = "V_movimientos"


        columnas.Add("banco", 140)

        columnas.Add("factura", 60)
        columnas.Add("forma", 50)
        columnas.Add("tipo", 50)
        columnas.Add("nombre", 300)


        ' Semicolon-separated columns to hide. The two configuration keys below decide whether
        ' numdoc and operario are hidden as well.
        Dim t = "id_movimiento;id_cierre;id_cuenta;Id_Operario;id_banco;tipo;cuenta;id_tpv;id_documento"
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            t = t & ";numcaja;tpv;banco;numdoc"
        Else
            t = t & ";numcaja;tpv;banco"
        End If
        If pConfiguracion.VerticalClave("OCULTAR FACTURADO POR OPERARIOS", "0") = "1" Then
            t = t & ";operario"
        Else
            ' When operario is not hidden, it gets a width of 140.
            columnas.Add("operario", 140)
        End If
        frm.CamposOcultos = t
        frm.CampoClave = "id_movimiento"
        frm.AnchosColumnas = columnas
        frm.MdiParent = Me
        frm.ColorFondo = pCOLOR_FACTURA
        frm.ColorPrimerPlano = Color.White
        frm.PermitirAñadir = False
        frm.PermitirModificar = False
        frm.PanelFechasVisibles = True

        frm.CampoFecha = "fecha"
        ' Default date range is the last 30 days: opened at a given moment, FechaDesde is 30 days
        ' earlier and FechaHasta is today, both as short dates.
        Dim Ndias As Integer = 30
        frm.FechaDesde = DateAdd(DateInterval.Day, -Ndias, Now).ToShortDateString
        frm.FechaHasta = Now.ToShortDateString


        Dim estilos As New Hashtable
        ' importe is shown with two decimals and totalled; the names are given in different case
        ' here and in TotalizarColumnas.
        estilos.Add("importe", "N2")
        frm.EstilosColumnas = estilos

        frm.TotalizarColumnas = "Importe"

        frm.Show()
        frm.BringToFront()
        OcultarPaneles()

    End Sub
    Private Sub TexNumDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexNumDoc.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub TexNumDoc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNumDoc.KeyUp
        If e.KeyCode = 13 Then
            ' Enter resets the Tag to 0 before searching; BtnBuscarDocumento_Click copies this Tag
            ' onto the FrmTPV it opens.
            TexNumDoc.Tag = 0

            BtnBuscarDocumento.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Declared Friend, so other forms can run the search; the Tag of TexNumDoc set by the caller
    ''' reaches the opened document.
    ''' </summary>
    Friend Sub BtnBuscarDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarDocumento.Click
        ' Text starting with "VD" (any case) is rejected with a message and never searched.
        If Mid(TexNumDoc.Text, 1, 2).ToUpper = "VD" Then
            MsgBox("Esto es un vale devolucion", MsgBoxStyle.OkOnly)
            Exit Sub

        End If
        If TexNumDoc.Text.Trim = "" Then Beep() : Exit Sub


        If "" & TexNumDoc.Text <> "" Then

            ' SintaxisDocumento9digitos is called with True, and a False result stops the search.
            If SintaxisDocumento9digitos(TexNumDoc.Text, True) = False Then Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)
        Dim cmd As New OleDb.OleDbCommand
        Dim letra As String = Mid(TexNumDoc.Text, 1, 1).ToUpper
        ' Text without "/" is matched against NumDoc; text with "/" is matched against the factura
        ' column in the branch below.
        If InStr(TexNumDoc.Text, "/") = 0 Then
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = pCadenaConexion
            cn.Open()
            cmd = New OleDb.OleDbCommand("SELECT NumDoc FROM DOCUMENTOS WHERE NumDoc LIKE ?;", cn)
            ' The value is passed as a parameter wrapped in "%", so it matches anywhere in the
            ' field; "123" finds any NumDoc containing 123.
            cmd.Parameters.AddWithValue("?", "%" & TexNumDoc.Text & "%")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(cmd)
            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            cn.Close()
            LisDoc.Items.Clear()
            ' No match puts "NO HAY" in LisDoc; one match opens a new FrmTPV at once; several are
            ' listed in LisDoc.
            Select Case dt.Rows.Count
                Case 0
                    LisDoc.Items.Add("NO HAY")
                Case 1
                    MVcursor(Me, Cursors.WaitCursor)
                    Dim num As String = letra
                    'para que no se queda la ant 
                    Dim frm1 As New FrmTPV
                    frm1.NumeroDocumento = dt.Rows(0)("numDoc")
                    If Not IsNothing(TexNumDoc.Tag) Then
                        frm1.Tag = TexNumDoc.Tag
                    End If

                    frm1.MdiParent = Me
                    frm1.Show()
                    frm1.BringToFront()

                    OcultarPaneles()
                    MVcursor(Me, Cursors.Default)
                Case Else
                    For Each fil As DataRow In dt.Rows
                        LisDoc.Items.Add(fil("numdoc"))
                    Next
            End Select
        Else

            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = pCadenaConexion
            cn.Open()
            cmd = New OleDb.OleDbCommand("SELECT factura FROM DOCUMENTOS WHERE factura LIKE ?;", cn)
            cmd.Parameters.AddWithValue("?", "%" & TexNumDoc.Text & "%")
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(cmd)
            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            cn.Close()
            LisDoc.Items.Clear()
            ' The same three cases as the document-number branch, but a single invoice match needs
            ' a second query to find its document number.
            Select Case dt.Rows.Count
                Case 0
                    LisDoc.Items.Add("NO HAY")
                Case 1
                    MVcursor(Me, Cursors.WaitCursor)
                    Dim num As String = letra
                    Dim frm1 As New FrmTPV
                    cn = New OleDb.OleDbConnection
                    cn.ConnectionString = pCadenaConexion
                    cn.Open()
                    ' Looks up the numDoc of the exact factura value just found, using a fresh
                    ' connection because the first one was closed.
                    cmd = New OleDb.OleDbCommand("SELECT numDoc FROM documentos WHERE factura = ?;", cn)
                    cmd.Parameters.AddWithValue("?", dt.Rows(0)("factura"))
                    Dim nnumDOc = cmd.ExecuteScalar
                    cn.Close()
                    ' When the stored numDoc is DBNull, an error naming the invoice is shown
                    ' instead of opening a window.
                    If IsDBNull(nnumDOc) Then
                        MsgBox("No encontrada factura " & dt.Rows(0)("factura"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    Else
                        frm1.NumeroDocumento = nnumDOc.ToString

                        If Not IsNothing(TexNumDoc.Tag) Then
                            frm1.Tag = TexNumDoc.Tag
                        End If

                        frm1.MdiParent = Me
                        frm1.Show()
                        frm1.BringToFront()
                        OcultarPaneles()
                    End If
                    MVcursor(Me, Cursors.Default)
                Case Else
                    For Each fil As DataRow In dt.Rows
                        LisDoc.Items.Add(fil("factura"))
                    Next
            End Select

        End If

        ' Resets the cursor on every path that reaches the end, including the no-match and list
        ' cases.
        MVcursor(Me, Cursors.Default)

    End Sub
    Private Sub BtnCalendarioFechaIniCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalendarioFechaIniCliente.Click
        ' Places the calendar panel over the clicked button, using PanSelCliente's position plus
        ' the button's offset inside it.
        PanFecha.Left = PanSelCliente.Left + BtnCalendarioFechaIniCliente.Left
        PanFecha.Top = PanSelCliente.Top + BtnCalendarioFechaIniCliente.Top
        ' The calendar starts on the box's date when it holds a valid one; otherwise only
        ' TodayDate is set to now.
        If IsDate(TexFechaIcliente.Text) Then
            MonthCalendar1.SetDate(CDate(TexFechaIcliente.Text))
        Else
            MonthCalendar1.TodayDate = Now
        End If
        ' PanFecha.Tag records which text box the calendar was opened for; the end-date button
        ' below stores TexFechaFcliente instead.
        PanFecha.Tag = TexFechaIcliente
        PanFecha.Visible = True
        PanFecha.BringToFront()
    End Sub
    Private Sub BtnCalendarioFfinalCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalendarioFechaFinalCliente.Click
        PanFecha.Left = PanSelCliente.Left + BtnCalendarioFechaFinalCliente.Left
        PanFecha.Top = PanSelCliente.Top + BtnCalendarioFechaFinalCliente.Top
        If IsDate(TexFechaFcliente.Text) Then
            MonthCalendar1.SetDate(CDate(TexFechaFcliente.Text))
        Else
            MonthCalendar1.TodayDate = Now
        End If
        PanFecha.Tag = TexFechaFcliente
        PanFecha.Visible = True
        PanFecha.BringToFront()
    End Sub


End Class
