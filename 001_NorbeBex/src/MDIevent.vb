' Handles the menu buttons and key events of the MDI main window. Each listing button sets up a
' FrmVistaH grid viewer (query, key column, widths, titles, hidden and totalled columns, date
' filter and the form used to edit a row), shows it as an MDI child, then pumps
' Application.DoEvents until the viewer's Presente flag clears. The "new" buttons open edit forms
' directly. The patient panel looks up an account by its cp number and opens its balance form, and
' the doctors panel is rebuilt from the database each time it opens. OcultarPaneles is called
' around most actions so that the menu panels close once a window opens.
Option Strict Off
Option Explicit On 

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists active accounts of tipo 'C', the same tipo the new-client button gives a new account,
    ''' using FrmCuentas as the row editor. SqlStringInicial is left empty here, unlike the supplier
    ''' list, which repeats its query there. Unlike the other listings, modal editing is switched on
    ''' only after Show.
    ''' </summary>
    Private Sub BtnClientesTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientesTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        ' Keeps only rows with activo = -1 and id_cuenta above 9. Column names in this SELECT must
        ' match the lowercase keys used for widths, titles and hidden fields below.
        formulario.SqlString = "SELECT Id_cuenta,tipo,Nombre1, Telefono, Nif,Direccion,Localidad FROM CUENTAS WHERE tipo='C' AND activo = -1  AND id_cuenta > 9"
        formulario.SqlStringInicial = ""
        formulario.Titulo = "Clientes"
        formulario.NombreTabla = "CUENTAS"
        formulario.CampoClave = "Id_cuenta"
        Dim anchos As New Hashtable
        anchos.Add("id_cuenta", 60)
        anchos.Add("nombre1", 300)
        anchos.Add("direccion", 250)
        anchos.Add("localidad", 150)
        formulario.AnchosColumnas = anchos
        formulario.MdiParent = Me
        formulario.ColorFondo = pCOLOR_CLIENTE
        ' Semicolon-separated column names. Tipo is needed by the query but is not shown.
        formulario.CamposOcultos = "tipo;localidad"
        formulario.PermitirAñadir = False
        formulario.PermitirModificar = True
        ' With this flag the viewer is told to return the row directly when the query yields a
        ' single match.
        formulario.RetornarFilaSiSoloUna = True
        Dim titulos As New Hashtable
        titulos.Add("id_cuenta", "Codigo")
        titulos.Add("nombre1", "Cliente")
        formulario.TitulosColumnas = titulos
        Dim form As New FrmCuentas
        formulario.FormularioEditable = form
        formulario.Show()
        formulario.FormularioEditableModal = True
        formulario.BringToFront()
        OcultarPaneles()
        ' Blocks this handler until the viewer clears Presente. DoEvents keeps the MDI window
        ' responsive meanwhile, so other menu handlers can run inside this loop and start their
        ' own wait loops nested within it.
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing
    End Sub

    ''' <summary>
    ''' Supplier list: the same CUENTAS table and FrmCuentas editor as clients, filtered on tipo 'P'
    ''' and showing the contact name column (nombre2) with its own title.
    ''' </summary>
    Private Sub BtnProveeedoresTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProveeedoresTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT id_cuenta, Nombre1,nombre2, Telefono, Direccion, NIF FROM CUENTAS WHERE tipo='P'  AND activo = -1 AND id_cuenta > 9"
        formulario.SqlStringInicial = "SELECT id_cuenta, nombre1, nombre2, Telefono, Direccion, NIF FROM CUENTAS WHERE tipo='P' AND activo = -1 AND id_cuenta > 9"
        formulario.Titulo = "Proveedores"
        formulario.NombreTabla = "CUENTAS"
        formulario.CampoClave = "Id_cuenta"
        Dim anchos As New Hashtable
        anchos.Add("nombre1", 300)
        anchos.Add("id_cuenta", 60)
        formulario.AnchosColumnas = anchos
        Dim titulos As New Hashtable
        titulos.Add("nombre1", "Empresa")
        titulos.Add("nombre2", "Persona Contacto")
        titulos.Add("id_cuenta", "Codigo")
        formulario.TitulosColumnas = titulos

        formulario.MdiParent = Me
        formulario.ColorFondo = pCOLOR_PROVEEDOR
        formulario.CamposOcultos = ""
        formulario.PermitirModificar = True
        Dim form As New FrmCuentas
        formulario.FormularioEditable = form
        formulario.FormularioEditableModal = True
        formulario.Show()
        formulario.BringToFront()
        OcultarPaneles()
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing

    End Sub

    ''' <summary>
    ''' Opens the article editor with Id_articulo 0 instead of an existing article id. The form is
    ''' shown without a wait loop, so this handler returns at once.
    ''' </summary>
    Private Sub BtnNuevoArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevoArticulo.Click
        Dim f As New FrmArticulosEdicion
        f.Id_articulo = 0
        f.MdiParent = Me
        f.Show()
        f.BringToFront()
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Opens FrmCuentas with Id_cuenta 0 and tipo "C", the value the client listing filters on, so
    ''' an account saved with this tipo appears in that list.
    ''' </summary>
    Private Sub BtnNuevoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevoCliente.Click
        Dim f As New FrmCuentas
        f.Id_cuenta = 0
        f.tipo = "C"
        f.MdiParent = Me
        f.Show()
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Same as the new-client button, but with tipo "P", which matches the supplier listing's
    ''' filter.
    ''' </summary>
    Private Sub BtnNuevoProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNuevoProveedor.Click
        Dim f As New FrmCuentas
        f.Id_cuenta = 0
        f.tipo = "P"
        f.MdiParent = Me
        f.Show()
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Budget listing over V_presupuestos, edited through FrmTPV. The date panel opens on a
    ''' five-day window ending today.
    ''' </summary>
    Private Sub BtnTipoPreTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTipoPreTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT * FROM V_presupuestos ORDER by Fecha, NumDoc"
        formulario.SqlStringInicial = formulario.SqlString

        ' Space-separated fields, unlike the semicolon lists used for hidden and totalled columns.
        formulario.CamposEnLosQueBuscar = "fecha numdoc tipod añod cuenta importe"
        formulario.Titulo = "Presupuestos"
        formulario.NombreTabla = "V_presupuestos"
        formulario.CampoClave = "Id_documento"
        Dim anchos As New Hashtable
        anchos.Add("cuenta", 250)
        anchos.Add("numdoc", 80)
        anchos.Add("igic", 80)
        anchos.Add("concepto", 200)
        formulario.AnchosColumnas = anchos
        formulario.MdiParent = Me
        formulario.CamposOcultos = "id_documento;tipod;añod;numd;igic;baseImp"
        formulario.PanelFechasVisibles = True
        formulario.CampoFecha = "fecha"
        ' DateAdd with -5 days: if today is the 20th, the range starts on the 15th. Both bounds
        ' are passed as short-date strings in the current culture.
        formulario.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        formulario.FechaHasta = Now.ToShortDateString
        formulario.ColorFondo = pCOLOR_PRESUPUESTO
        MVcursor(Me, Cursors.WaitCursor)
        Dim form As New FrmTPV
        formulario.FormularioEditable = form
        formulario.Show()
        formulario.BringToFront()
        OcultarPaneles()
        ' Formats are applied after Show, on the grid the viewer has filled. Each name must be a
        ' column of the view's result; otherwise Columns(name) returns Nothing and the Format
        ' access throws. Hidden columns such as igic and baseimp are formatted too.
        formulario.DGV.Columns("subtotal").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("baseimp").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("descuento").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("igic").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing

    End Sub

    ''' <summary>
    ''' Invoice listing over V_facturas, excluding rows with id_Cuenta 4. Importe, pendiente and
    ''' abonado are totalled and shown with two decimals.
    ''' </summary>
    Private Sub BtnTipoFacTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTipoFacTodas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT * FROM V_facturas WHERE id_Cuenta <> 4   ORDER by Fecha, NumDoc"
        formulario.SqlStringInicial = formulario.SqlString

        formulario.CamposEnLosQueBuscar = "fecha numdoc cliente importe concepto"
        formulario.Titulo = "Facturas"
        formulario.NombreTabla = "V_facturas"
        formulario.CampoClave = "Id_documento"
        Dim anchos As New Hashtable
        anchos.Add("cliente", 220)
        anchos.Add("factura", 70)
        anchos.Add("importe", 90)
        anchos.Add("abonado", 90)
        anchos.Add("pendiente", 90)
        anchos.Add("concepto", 200)
        ' Semicolon-separated names of the columns whose sums the viewer shows.
        formulario.TotalizarColumnas = "importe;pendiente;abonado"
        formulario.AnchosColumnas = anchos
        formulario.MdiParent = Me
        ' When this configuration key reads "1", numdoc is added to the hidden columns. Otherwise
        ' only the id columns are hidden.
        If (pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1") Then
            formulario.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina;numdoc"
        Else
            formulario.CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina"
        End If
        formulario.ColorFondo = pCOLOR_FACTURA
        formulario.PanelFechasVisibles = True
        formulario.CampoFecha = "fecha"
        formulario.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        formulario.FechaHasta = Now.ToShortDateString
        Dim form As New FrmTPV
        formulario.FormularioEditable = form
        formulario.FormularioEditableModal = True
        formulario.Show()
        formulario.BringToFront()
        OcultarPaneles()
        formulario.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("abonado").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("pendiente").DefaultCellStyle.Format = "N2"
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing
    End Sub

    ''' <summary>
    ''' Purchase listing over V_COMPRAS. It is set up like the budget listing, but it totals five
    ''' amount columns and opens FrmTPV modally.
    ''' </summary>
    Private Sub BtnTipoComTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTipoComTodas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT * FROM V_COMPRAS  ORDER by Fecha, NumDoc"
        formulario.SqlStringInicial = formulario.SqlString
        formulario.TotalizarColumnas = "subtotal;baseimp;descuento;igic;importe"
        formulario.CamposEnLosQueBuscar = "fecha numdoc tipod añod cuenta importe"
        formulario.Titulo = "Compras"
        formulario.NombreTabla = "V_COMPRAS"
        formulario.CampoClave = "Id_documento"
        Dim anchos As New Hashtable
        anchos.Add("cuenta", 250)
        anchos.Add("numdoc", 80)
        anchos.Add("igic", 80)
        formulario.AnchosColumnas = anchos
        formulario.MdiParent = Me
        formulario.CamposOcultos = "id_documento;tipod;añod;numd;igic;baseImp"
        formulario.ColorFondo = pCOLOR_COMPRA
        formulario.PanelFechasVisibles = True
        formulario.CampoFecha = "fecha"
        formulario.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        formulario.FechaHasta = Now.ToShortDateString
        Dim form As New FrmTPV
        formulario.FormularioEditable = form
        formulario.FormularioEditableModal = True
        formulario.Show()
        formulario.BringToFront()
        OcultarPaneles()
        formulario.DGV.Columns("subtotal").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("baseimp").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("descuento").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("igic").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing

    End Sub

    ''' <summary>
    ''' Expense listing over V_GASTOS. It is set up like purchases, but only subtotal, descuento and
    ''' importe are totalled.
    ''' </summary>
    Private Sub BtnTipoGasTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTipoGasTodas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT * FROM V_GASTOS  ORDER by Fecha, NumDoc"
        formulario.SqlStringInicial = formulario.SqlString

        formulario.CamposEnLosQueBuscar = "fecha numdoc tipod añod cuenta importe"
        formulario.TotalizarColumnas = "subtotal;descuento;importe"
        formulario.Titulo = "Gastos"
        formulario.NombreTabla = "V_GASTOS"
        formulario.CampoClave = "Id_documento"
        Dim anchos As New Hashtable
        anchos.Add("cuenta", 250)
        anchos.Add("numdoc", 80)
        anchos.Add("igic", 80)
        formulario.AnchosColumnas = anchos
        formulario.MdiParent = Me
        formulario.CamposOcultos = "id_documento;tipod;añod;numd;igic;baseImp"
        formulario.ColorFondo = pCOLOR_GASTO
        formulario.PanelFechasVisibles = True
        formulario.CampoFecha = "fecha"
        formulario.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        formulario.FechaHasta = Now.ToShortDateString
        Dim form As New FrmTPV
        formulario.FormularioEditable = form
        formulario.FormularioEditableModal = True
        formulario.Show()
        formulario.BringToFront()
        OcultarPaneles()
        formulario.DGV.Columns("subtotal").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("baseimp").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("descuento").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("igic").DefaultCellStyle.Format = "N2"
        formulario.DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing

    End Sub

    Private Sub BtnCancelarArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarArticulos.Click
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the end-date box accepts the panel. An empty box is accepted as is, a
    ''' valid date is accepted after compruebaFecha checks it, and an invalid one beeps, clears the
    ''' box and keeps focus there.
    ''' </summary>
    Private Sub TexFechaF_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexFechaFpaciente.KeyUp
        If e.KeyCode = Keys.Return Then
            If TexFechaFpaciente.Text.Trim() = "" Then
                BtnAceptarPaciente.PerformClick()
            Else
                If compruebaFecha(TexFechaFpaciente, "-", True, CDate("01/02/1903"), CDate("01/01/9999")) = False Then
                    Beep()
                    TexFechaFpaciente.Text = ""
                    TexFechaFpaciente.Focus()
                Else
                    BtnAceptarPaciente.PerformClick()
                End If
            End If
        End If
    End Sub

    Private Sub BtnCancelarPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarPaciente.Click
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Validates the patient number, builds the connection string, finds the patient's id_cuenta by
    ''' its cp value and opens FrmSaldoCuenta for that account, limited to the dates typed when they
    ''' parse.
    ''' </summary>
    Private Sub BtnAceptarPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarPaciente.Click
        Dim stringcnn As String
        ' The return values are ignored here. Further down, IsDate alone decides whether each date
        ' bound is passed on. The start date is capped at the current time, while the end date
        ' gets a far-future upper bound.
        compruebaFecha(TexFechaIpaciente, "-", False, CDate("01/02/1903"), Now)
        compruebaFecha(TexFechaFpaciente, "-", False, CDate("01/02/1903"), CDate("01/01/9999"))
        ' Checked before CDec below, so that text that is not numeric is rejected with a message
        ' instead of failing the conversion.
        If Not IsNumeric(TexCP.Text) Then
            MsgBox("Se espera un valor númerico en C. paciente", MsgBoxStyle.Critical)
            TexCP.Text = ""
            TexCP.Focus()
            Exit Sub
        End If
        ' On one specific machine name a fixed local connection string is used. Every other
        ' machine reads it from the setup XML file in the working directory.
        If My.Computer.Name.ToUpper = "LENOVO" Then
            stringcnn = "Data Source=LENOVO\SQLEXPRESS;Initial Catalog=OdonGes;Integrated Security=True"
        Else
            Dim ReadXml As New Xml.XmlTextReader("Setup_Odonges.xml")
            ' Clearing the resolver keeps the reader from fetching external resources such as DTDs
            ' referenced by the file.
            ReadXml.XmlResolver = Nothing
            Try
                ReadXml.Read()
                ' Expects the root element configuracion with cadenaConexion as its first child.
                ' ReadStartElement skips a leading XML declaration, and ReadString returns the
                ' text inside. Any mismatch or missing file throws, and the catch block reports
                ' the error and abandons the lookup.
                ReadXml.ReadStartElement("configuracion")
                ReadXml.ReadStartElement("cadenaConexion")
                stringcnn = ReadXml.ReadString
                ReadXml.Close()

            Catch ex As Exception
                ReadXml.Close()
                MsgBox("Error en Setup: " + ex.Message)
                Exit Sub
            End Try
        End If
        'Recuperamos el proveedor a partir de la clase: System.Data.SqlClient
        Dim proveedor As String = "System.Data.SqlClient"
        ' The connection, command and parameter are all created through the provider factory, so
        ' only the invariant name picks SqlClient.
        Dim factoria_de_proveedores As System.Data.Common.DbProviderFactory = Data.Common.DbProviderFactories.GetFactory(proveedor)

        'Creamos una nueva conexión con su cadena de conexión:
        Dim cnn As Data.Common.DbConnection = factoria_de_proveedores.CreateConnection
        cnn.ConnectionString = stringcnn


        'Creamos un objeto de tipo comand para realizar una consulta y obtenedr el Id_cuenta
        Dim cmn As Data.Common.DbCommand = factoria_de_proveedores.CreateCommand
        cmn.Connection = cnn
        ' The cp value is sent as a parameter instead of being concatenated into the SQL text.
        cmn.CommandText = "SELECT id_cuenta FROM paciente WHERE cp = @cp"
        Dim parametro As Data.Common.DbParameter = cmn.CreateParameter
        parametro.ParameterName = "@cp"
        parametro.Value = CDec(TexCP.Text)
        cmn.Parameters.Add(parametro)

        Try
            cnn.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' ExecuteScalar returns Nothing when no row matches, and with Option Strict Off that
        ' converts to 0, which the check below treats as not found. When several rows match, only
        ' the first row's id is used.
        Dim Id_cuenta As Long = cmn.ExecuteScalar
        cnn.Close()
        If Id_cuenta = 0 Then
            ' Shows the message 32 pixels right of the panel's left edge, at half its height. For
            ' a panel with Top 100 and Height 200, y is 200.
            MsgBoxConLabel("Paciente no encotrado", PanSelPaciente.Left + 32, CInt(PanSelPaciente.Top + PanSelPaciente.Height / 2))
            TexCP.Focus()
            Exit Sub
        End If

        Dim f As New FrmSaldoCuenta
        f.MdiParent = Me
        f.Id_cuenta = Id_cuenta
        If IsDate(TexFechaIpaciente.Text) Then
            ' The time suffixes make the range cover whole days. A start of 05/03 runs from
            ' midnight, and an end of 07/03 runs to 23:59:59 of that day.
            f.FechaI = TexFechaIpaciente.Text & " 00:00:00"
        End If
        If IsDate(TexFechaFpaciente.Text) Then
            f.FechaF = TexFechaFpaciente.Text & " 23:59:59"
        End If
        f.Show()
        f.BringToFront()
        ' The panel is sent behind the new form, not hidden.
        PanSelPaciente.SendToBack()

    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled in both date boxes, so the text box does not process
    ''' it. Enter is acted on only in the KeyUp handlers.
    ''' </summary>
    Private Sub TexNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexFechaFpaciente.KeyPress, TexFechaIpaciente.KeyPress
        If Asc(e.KeyChar) = 13 Then e.Handled = True

    End Sub

    Private Sub BtnCancelarExplotacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarExplotacion.Click
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Resets LabId_cliente to "0" and opens the patient selection panel with the cursor in the cp
    ''' box.
    ''' </summary>
    Private Sub BtnPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPaciente.Click
        OcultarPaneles()
        LabId_cliente.Text = CStr(0)
        PanSelPaciente.Show()
        PanSelPaciente.BringToFront()
        TexCP.Focus()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the start-date box moves focus to the end-date box when the box is empty
    ''' or holds a valid date. An invalid date beeps, clears the box and keeps focus there.
    ''' </summary>
    Private Sub TexFechaI_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexFechaIpaciente.KeyUp
        If e.KeyCode = Keys.Return Then
            If TexFechaIpaciente.Text.Trim() = "" Then
                TexFechaFpaciente.Focus()
            Else
                If compruebaFecha(TexFechaIpaciente, "-", True, CDate("01/02/1903"), CDate("01/01/9999")) = False Then
                    Beep()
                    TexFechaIpaciente.Text = ""
                    TexFechaIpaciente.Focus()
                Else
                    TexFechaFpaciente.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Operators marked as administrators see the cash-closing and listings buttons. For others
    ''' only the cash-closing button is hidden, and the listings button keeps its current
    ''' visibility.
    ''' </summary>
    Private Sub BtnExplotacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExplotacion.Click
        OcultarPaneles()
        If pConfiguracion.OperarioEsAdministrador Then
            BtnCierresCaja.Visible = True
            BtnListados.Visible = True
        Else
            BtnCierresCaja.Visible = False
        End If
        PanExplotacion.Show()
        PanExplotacion.BringToFront()
    End Sub

    Private Sub BtncancelarMedicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtncancelarMedicos.Click
        OcultarPaneles()
    End Sub

    ''' <summary>
    ''' Rebuilds the doctor buttons from the database each time the panel opens. A configuration key
    ''' picks the source table: medicos_externos, with handler Click_Nombre_Medico, or operarios,
    ''' with handler Click_Nombre_Operario.
    ''' </summary>
    Private Sub BtnMedicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMedicos.Click
        Dim x As Integer

        ' Buttons from an earlier opening are found by the names "medico" or "operario" and
        ' disposed. The loop runs backwards because disposing a control removes it from the
        ' collection and shifts the later indexes.
        For x = PanMedicos.Controls.Count - 1 To 0 Step -1
            If PanMedicos.Controls.Item(x).Name = "medico" OrElse PanMedicos.Controls.Item(x).Name = "operario" Then
                PanMedicos.Controls.Item(x).Dispose()
            End If
        Next

        Dim n As Integer
        ' "1" is also the value given as the second argument, so this branch and
        ' BtnMedicoTodos_Click both take the external-doctors path for it.
        If pConfiguracion.VerticalClave("USAR TABLA MEDICOS EXTERNOS", "1") = "1" Then
            Dim CnnOle As New OleDb.OleDbConnection(pCadenaConexion)
            Dim CmnOle As New OleDb.OleDbCommand
            CmnOle.CommandText = "SELECT * FROM medicos_externos  ORDER BY nombre"
            CmnOle.Connection = CnnOle
            CnnOle.Open()
            Dim REader As OleDb.OleDbDataReader
            REader = CmnOle.ExecuteReader
            n = 1
            While REader.Read
                ' Concatenating with "" makes a null name compare as empty. Such rows are skipped
                ' without advancing n, so the buttons stay evenly spaced.
                If "" & REader.Item("nombre") <> "" Then
                    Dim botonaux As New Button
                    botonaux.Name = "medico"
                    botonaux.Text = REader.Item("nombre").ToString
                    ' The Tag carries the doctor's c_medico so that Click_Nombre_Medico can tell
                    ' which button was pressed.
                    botonaux.Tag = REader.Item("c_medico")
                    botonaux.BackColor = BtnMedicoTodos.BackColor
                    botonaux.Font = BtnMedicoTodos.Font
                    botonaux.FlatStyle = FlatStyle.Flat
                    botonaux.FlatAppearance.BorderSize = 0
                    botonaux.Width = BtnMedicoTodos.Width
                    botonaux.Height = BtnMedicoTodos.Height
                    botonaux.Left = BtnMedicoTodos.Left
                    ' Stacks the buttons below BtnMedicoTodos with a 4-pixel gap. With Top 10 and
                    ' Height 30, the first button (n=1) sits at 44 and the second at 78.
                    botonaux.Top = BtnMedicoTodos.Top + (BtnMedicoTodos.Height + 4) * n
                    n = n + 1
                    AddHandler botonaux.Click, AddressOf Me.Click_Nombre_Medico
                    PanMedicos.Controls.Add(botonaux)

                End If
            End While
            REader.Close()
            CnnOle.Close()
            ' n ends one past the number of buttons. With two buttons n is 3, so with Top 10 and
            ' Height 30 the panel height is 10 + 30 × 4 = 130.
            PanMedicos.Height = BtnMedicoTodos.Top + BtnMedicoTodos.Height * (n + 1)
        Else
            Dim CnnOle As New OleDb.OleDbConnection(pCadenaConexion)
            Dim CmnOle As New OleDb.OleDbCommand
            CmnOle.CommandText = "SELECT id_operario, nombre FROM operarios ORDER BY nombre"
            CmnOle.Connection = CnnOle
            CnnOle.Open()
            Dim REader As OleDb.OleDbDataReader
            REader = CmnOle.ExecuteReader
            n = 1
            While REader.Read
                If "" & REader.Item("nombre") <> "" Then
                    Dim botonaux As New Button
                    botonaux.Name = "operario"
                    botonaux.Text = REader.Item("nombre").ToString
                    ' The operator's id_operario goes into the Tag for Click_Nombre_Operario.
                    botonaux.Tag = REader.Item("id_operario")
                    botonaux.BackColor = BtnMedicoTodos.BackColor
                    botonaux.Font = BtnMedicoTodos.Font
                    botonaux.FlatStyle = FlatStyle.Flat
                    botonaux.FlatAppearance.BorderSize = 0
                    botonaux.Width = BtnMedicoTodos.Width
                    botonaux.Height = BtnMedicoTodos.Height
                    botonaux.Left = BtnMedicoTodos.Left
                    botonaux.Top = BtnMedicoTodos.Top + (BtnMedicoTodos.Height + 4) * n
                    n = n + 1
                    AddHandler botonaux.Click, AddressOf Me.Click_Nombre_Operario
                    PanMedicos.Controls.Add(botonaux)

                End If
            End While
            REader.Close()
            CnnOle.Close()
            PanMedicos.Height = BtnMedicoTodos.Top + BtnMedicoTodos.Height * (n + 1)
        End If
        ' Centres the panel vertically in the client area. For a client height of 600 and a panel
        ' height of 130, Top is (600 − 130) / 2 = 235, converted to Integer implicitly.
        PanMedicos.Top = (Me.ClientRectangle.Height - PanMedicos.Height) / 2
        ' Called after the rebuild and before Show, so this panel is the only one left visible.
        OcultarPaneles()
        PanMedicos.Show()
        PanMedicos.BringToFront()
    End Sub

    ''' <summary>
    ''' The "all" button uses the same configuration test as the panel build, so it goes to the
    ''' handler that matches the buttons now shown, with itself as sender.
    ''' </summary>
    Private Sub BtnMedicoTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMedicoTodos.Click
        If pConfiguracion.VerticalClave("USAR TABLA MEDICOS EXTERNOS", "1") = "1" Then
            Click_Nombre_Medico(sender, e)
        Else
            Click_Nombre_Operario(sender, e)
        End If
    End Sub

    Private Sub BtnEntregaAcuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntregaAcuenta.Click
        OcultarPaneles()
        Dim f As New FrmEntregasAcuenta
        f.MdiParent = Me
        f.Show()
        f.BringToFront()
    End Sub

    ''' <summary>
    ''' Lists advance payments from one year before today up to today. Rows can only be deleted
    ''' here, and the entrada and salida columns are totalled.
    ''' </summary>
    Private Sub BtnEntregaAcuentaTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEntregaAcuentaTodas.Click
        OcultarPaneles()
        MVcursor(Me, Cursors.WaitCursor)
        Dim formulario As New FrmVistaH
        formulario.SqlString = "SELECT * FROM entregas_a_cuenta "
        ' Only the initial query adds ORDER BY id_entrega. SqlString itself stays unordered.
        formulario.SqlStringInicial = formulario.SqlString & " ORDER by id_entrega"
        formulario.Titulo = "Estregas a cuenta"
        formulario.NombreTabla = "entregas_a_cuenta"
        formulario.CampoClave = "id_entrega"
        Dim anchos As New Hashtable
        anchos.Add("nombre", 250)
        anchos.Add("fecha", 80)
        anchos.Add("entrada", 80)
        anchos.Add("salida", 80)
        anchos.Add("documento", 90)
        anchos.Add("notas", 200)
        formulario.AnchosColumnas = anchos
        Dim titulos As New Hashtable
        titulos.Add("id_entrega", "Nº")
        formulario.TitulosColumnas = titulos
        formulario.OcultarBotonVista = True
        formulario.OcultarBotonImprimir = True
        formulario.CamposOcultos = "id_entrega;id_cuenta;liberada"
        formulario.CamposEnLosQueBuscar = "nombre"
        formulario.TotalizarColumnas = "entrada;salida"
        formulario.PanelFechasVisibles = True
        formulario.CampoFecha = "fecha"
        formulario.FechaDesde = DateAdd(DateInterval.Year, -1, Now).ToShortDateString
        formulario.FechaHasta = Now.ToShortDateString
        formulario.MdiParent = Me
        formulario.ColorFondo = Color.YellowGreen
        formulario.ColorPrimerPlano = Color.Black
        formulario.PermitirAñadir = False
        formulario.PermitirModificar = False
        formulario.PermitirBorrar = True
        formulario.Show()
        formulario.BringToFront()
        formulario.Text = "Entregas a Cuenta..."
        While formulario.Presente
            Application.DoEvents()
        End While
        formulario = Nothing
    End Sub

    Private Sub BtnCierresCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCierresCaja.Click
        OcultarPaneles()
        ' My.Forms returns the single default instance, creating a new one if the earlier one was
        ' disposed, so repeated clicks bring the same window forward instead of opening another
        ' one.
        My.Forms.FrmCierreCajaCentral.MdiParent = Me
        My.Forms.FrmCierreCajaCentral.Show()
        My.Forms.FrmCierreCajaCentral.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides only the listings panel, not all panels as the other cancel buttons do.
    ''' </summary>
    Private Sub BtnCancelarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarListado.Click
        PanListados.Visible = False
    End Sub
End Class
