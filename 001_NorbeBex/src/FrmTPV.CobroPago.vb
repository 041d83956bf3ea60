' Handles choosing the document's account and taking its charge or payment on the point-of-sale
' form, and can write a document's total into an appointment database. Choosing an account opens a
' search dialog over CUENTAS, fills the account list from the returned row, reloads EstaCuenta and
' picks the price column that later article queries read through sqlCampos. The charge button
' first saves pending changes, then opens FrmCobrosPagos; for invoices it may also number the
' invoice, open the drawer and print the ticket. The three Actualizar methods link a document to
' an appointment in agenda_citacion and keep one row per document holding its total with IGIC, two
' in Access databases and one in SQL Server. The first two methods share EsteDocumento and stop
' early while it is Nothing; the Actualizar methods read it without that check.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list is refilled through the search dialog on every click, and its colour is reset to
    ''' black afterwards.
    ''' </summary>
    Private Sub LisCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisCliPro.Click
        BuscarYCargarClienteOproveedor()
        LisCliPro.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Shows the account search for the current document's type and, on a confirmed row, replaces
    ''' the displayed account, the loaded ClaseCuenta and the price column used for articles.
    ''' Cancelling changes nothing.
    ''' </summary>
    Private Sub BuscarYCargarClienteOproveedor()
        If IsNothing(EsteDocumento) Then
            Beep()
            Exit Sub
        End If
        Dim sql As String
        Dim Titulo As String = ""
        Dim Dato As String = ""
        ' A TipoCuenta other than P or C leaves the title and the button text without a name, but
        ' the query still filters on that type.
        Select Case EsteDocumento.TipoCuenta
            Case "P"
                Titulo = "Proveedores"
                Dato = "proveedor"
            Case "C"
                Titulo = "Clientes"
                Dato = "cliente"

        End Select

        ' Both filters apply together: only accounts of the document's type with an Id_cuenta
        ' above 9 are offered.
        sql = "SELECT Id_cuenta, Nombre1, Nombre2, Nombre3,Nif, Direccion, Localidad, cPostal, Provincia, Telefono, Fax, eMail " _
        & " FROM CUENTAS WHERE Id_cuenta > 9 AND tipo='" & EsteDocumento.TipoCuenta & "'"
        MVcursor(Me, Cursors.WaitCursor)
        Dim fv As New FrmVistaH

        fv.Titulo = Titulo
        ' Width and title maps are keyed by the lowercase field names used in CamposOcultos.
        Dim a As New Collections.Hashtable
        a.Add("nombre1", 300)
        a.Add("direccion", 300)
        fv.AnchosColumnas = a
        fv.NombreTabla = "CUENTAS"
        fv.CampoClave = "Id_cuenta"
        fv.CamposOcultos = "id_cuenta;nombre2;nombre3;nif;localidad;cPostal;provincia;fax;email"
        fv.CamposEnLosQueBuscar = "Nombre1;Nombre2;Nif"
        Dim t As New Collections.Hashtable
        t.Add("nombre1", "Nombre")
        fv.TitulosColumnas = t
        fv.valorCampoClave = 0
        fv.SqlString = sql
        fv.PermitirAñadir = False
        fv.BotonRetornaFila = New Button
        fv.BotonRetornaFila.Text = ""
        fv.BotonRetornaFila.Tag = "Retorna el " & Dato & " seleccionado"
        fv.RetornarFilaSiSoloUna = True
        fv.OcultarBotonImprimir = True
        fv.OcultarBotonVista = True
        fv.ShowDialog()
        ' Both a confirmed selection and a returned row are needed before the list, the account or
        ' the change flag are touched.
        If fv.SeleccionOK Then
            If Not IsNothing(fv.FilaDevuelta) Then
                LisCliPro.Items.Clear()
                LisCliPro.ForeColor = Color.Black
                ' Starts at 1, so the first cell is never listed. DBNull cells are skipped, and so
                ' are empty texts and numbers of zero or less. Because IsNumeric also accepts
                ' numeric text, a phone stored as the text "0" is dropped, while "922000000" is
                ' kept.
                For n = 1 To fv.FilaDevuelta.Cells.Count - 1
                    If Not IsDBNull(fv.FilaDevuelta.Cells(n).Value) Then
                        If Not IsNumeric(fv.FilaDevuelta.Cells(n).Value) Then
                            If fv.FilaDevuelta.Cells(n).Value <> "" Then
                                LisCliPro.Items.Add(fv.FilaDevuelta.Cells(n).Value)
                            End If
                        Else
                            If fv.FilaDevuelta.Cells(n).Value > 0 Then
                                LisCliPro.Items.Add(fv.FilaDevuelta.Cells(n).Value)
                            End If
                        End If
                    End If
                Next
                ' The key is read by column name, so it does not depend on the position of
                ' Id_cuenta in the row.
                EsteDocumento.CodigoDeLaCuenta = fv.FilaDevuelta.Cells("id_cuenta").Value
                EstaCuenta = New ClaseCuenta(EsteDocumento.CodigoDeLaCuenta)
                LabId_cuenta.Text = EstaCuenta.Id_cuenta
                ' Picks which price column is aliased as PVP, so later article queries always read
                ' one field name. A TipoPVP outside 0–3, or a purchase or expense (cost columns),
                ' leaves sqlCampos and the column header unchanged.
                Select Case If(sqlCampos = sqlCamposCompra, -1, EstaCuenta.TipoPVP)
                    Case 0
                        DGV.Columns("precio").HeaderText = "PVP"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 1
                        DGV.Columns("precio").HeaderText = "PVP1"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP1 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 2
                        DGV.Columns("precio").HeaderText = "PVP2"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP2 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 3
                        DGV.Columns("precio").HeaderText = "PVP3"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP3 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                End Select

                ' Marked as changed only when a new account was taken, so the save before charging
                ' stores it.
                EsteDocumento.HayCambios = True
            End If

        End If
        MVcursor(Me, Cursors.Default)
        ' Keys go to the article box (an expense's lines, without it, to the grid): the account's list takes none
        ' (SelectionMode None; Mono's ListBox throws on a key typed into it).
        If TexCB.Visible Then TexCB.Focus() Else DGV.Focus()

    End Sub

    ''' <summary>
    ''' Copies the detail box into the current row's DETALLES cell. Prefixing "" turns a Nothing
    ''' text into an empty string. The box's Tag only sets the change flag when none is set yet, so
    ''' a change already pending is never cleared. Any exception, such as having no current row, is
    ''' swallowed, and the panel is still closed and the grid enabled again.
    ''' </summary>
    Private Sub BtnAceptarDetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarDetalles.Click
        Try

            DGV.CurrentRow.Cells("DETALLES").Value = "" & TexDetalle.Text
            If EsteDocumento.HayCambios = False Then
                EsteDocumento.HayCambios = TexDetalle.Tag
            End If
            ActualizaBotonesDGV()
        Catch ex As Exception
        End Try
        PanDetalles.Visible = False
        DGV.Enabled = True
        DGV.Focus()
    End Sub

    ''' <summary>
    ''' Charges or pays the current document: unsaved changes are saved first, and a failed save
    ''' stops everything. What follows depends on TipoDocCorto, "F" or "C"/"G", and any other type
    ''' only restarts the button timer.
    ''' </summary>
    Private Sub BtnCobroPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCobroPago.Click
        If IsNothing(EsteDocumento) Then
            Beep()
            Exit Sub
        End If
        MVcursor(Me, Cursors.WaitCursor)
        If EsteDocumento.HayCambios = True Then
            If VerificarDatosYsalvarDocumento(False) = False Then
                MVcursor(Me, Cursors.Default)
                Me.Focus() ' the grid takes keys again after its box (as after the payment form, below)
                Exit Sub
            End If
        End If

        ' A pending amount of exactly -1 calls the save routine with True before going on. Its
        ' result is not checked.
        Dim f As Single = EsteDocumento.ImportePendiente
        If f = -1 Then VerificarDatosYsalvarDocumento(True)

        Select Case EsteDocumento.TipoDocCorto
            Case "F"

                ' With this setting at "1", an invoice with no number shown gets one before the
                ' payment form opens. The label only changes when numbering returns a non-empty
                ' string.
                If pConfiguracion.VerticalClave("POR DEFECTO DOCUMENTO CON NUMERO DE FACTURA", "0") = "1" Then


                    If LabFactura.Text = "" Then

                        If EsteDocumento.GenerarNumeroDeFactura <> "" Then LabFactura.Text = EsteDocumento.Factura
                    End If

                End If
                Dim f2 As New FrmCobrosPagos(EsteDocumento)
                MVcursor(Me, Cursors.Default)
                f2.ShowDialog()

                ' Lets pending window messages run after the payment form closes and before the
                ' drawer or the printer is used.
                For i = 1 To 100
                    Application.DoEvents()
                Next

                If f2.SeleccionOK Then
                    Dim cajon As String
                    ' When no ticket is printed, the drawer is opened here through the configured
                    ' ticket printer. Otherwise it is opened further down.
                    If pConfiguracion.Horizontal("AbrirCajon") > 0 And Not f2.ImprimirTicket Then
                        ' The drawer string is sent raw, outside PDticket, to the configured
                        ' ticket printer by name.
                        cajon = Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250)
                        RawPrinterHelper.SendStringToPrinter(pConfiguracion.Horizontal("ImpresoraTickets"), cajon)
                    End If
                    Suministrado = f2.ImporteSuministrado
                    ' Any payment form other than ANUL, EFEC, VALE or ACUE numbers the invoice
                    ' here if it has no number yet. For example, any other Forma code on an
                    ' unnumbered invoice gets a number, while EFEC never does at this point.
                    If f2.Forma <> "ANUL" And f2.Forma <> "EFEC" And f2.Forma <> "VALE" And f2.Forma <> "ACUE" And EsteDocumento.Factura = "" Then
                        EsteDocumento.GenerarNumeroDeFactura()
                        LabFactura.Text = EsteDocumento.Factura
                        If pConfiguracion.VerticalClave("ACTUALIZAR FECHA FACTURA CUANDO TARJETA", "0") = "1" Then
                            ' Whole days between the document date and now. Only more than one day
                            ' asks: a document from two days ago prompts, one from yesterday does
                            ' not.
                            Dim Distancia = DateDiff(DateInterval.Day, EsteDocumento.Fecha, Now)

                            If DateDiff(DateInterval.Day, EsteDocumento.Fecha, Now) > 1 Then

                                If MsgBox("El documento original tiene fecha de factura " & EsteDocumento.Fecha.ToShortDateString & ". (Hace " & Distancia & " dias)" & vbCrLf &
                                      "¿ Actualizar fecha de factura a dia de hoy?", MsgBoxStyle.Question + vbYesNo) = vbYes Then
                                    Me.LabFecha.Text = Now.ToString
                                    ToolTip1.SetToolTip(Me.LabFecha, LabFecha.Text)
                                    ' The date goes back into the document as the label's text, so
                                    ' it is parsed with the current culture.
                                    EsteDocumento.Fecha = LabFecha.Text
                                End If

                            End If

                        End If
                    End If


                    If f2.ImprimirTicket Then
                        f = EsteDocumento.ImportePendiente
                        ' Matches the configured ticket printer by name among the installed
                        ' printers. If none matches, PDticket keeps the printer it already had.
                        For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                            If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                                PDticket.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString
                                Exit For
                            End If
                        Next
                        ' Opened through the printer just chosen, before the ticket prints.
                        If pConfiguracion.Horizontal("AbrirCajon") > 0 Then
                            cajon = Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250)
                            RawPrinterHelper.SendStringToPrinter(PDticket.PrinterSettings.PrinterName, cajon)
                        End If

                        PDticket.Print()
                    End If
                    ' A cancelled payment saves the document again and restarts the button timer.
                    If f2.Forma = "ANUL" Then
                        VerificarDatosYsalvarDocumento(False)

                        TimerPreparaBotones.Enabled = True
                    End If

                Else

                End If
            ' Receipts and expenses skip invoice numbering, the drawer and printer selection. The
            ' ANUL check runs even when the form was not confirmed.
            Case "C", "G"
                Dim f2 As New FrmCobrosPagos(EsteDocumento)

                f2.ShowDialog()
                If f2.SeleccionOK Then
                    If f2.ImprimirTicket Then
                        PDticket.Print()

                    End If


                End If
                If f2.Forma = "ANUL" Then
                    VerificarDatosYsalvarDocumento(False)
                    TimerPreparaBotones.Enabled = True
                End If

        End Select

        ' Runs for every document type, including types that matched no Case.
        TimerPreparaBotones.Enabled = True
        MVcursor(Me, Cursors.Default)
        ' Under Mono the focus does not come back to this form when the payment form closes: its active control (the grid)
        ' took no keys, and a click on it does not select it again. Focusing the form gives the focus to that control.
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Reads the database folder from SetupMyConsulta.xml in the working directory. The file must
    ''' hold configuracion, then ruta, then C_UsuarioPorDefectoPrograma. The folder is joined to the
    ''' file name as it is, so it must end in a separator: "D:\X\" gives "D:\X\MyConsulta.accdb". A
    ''' read error shows its message and returns before any database work.
    ''' </summary>
    Private Sub ActualizarMyConsultaImportePaciente(ByVal Id_Documento As Long, ByVal IDcita As Long)
        Dim constr As String = ""

        Dim password As String = ""
        Dim xmlLec As New Xml.XmlTextReader("SetupMyConsulta.xml")
        ' With no resolver, the reader resolves no external resources named in the file.
        xmlLec.XmlResolver = Nothing
        Dim Ruta As String = ""
        Try
            xmlLec.Read()
            xmlLec.ReadStartElement("configuracion")
            xmlLec.ReadStartElement("ruta")
            Ruta = xmlLec.ReadString
            xmlLec.Read()
            xmlLec.ReadStartElement("C_UsuarioPorDefectoPrograma")
            Dim u As String = xmlLec.ReadString
            xmlLec.Close()

            constr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Ruta & "MyConsulta.accdb;Persist Security Info=False;"
            password = "Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"

            constr += password
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' A failure to open or update is logged and shown, and the method still goes on to the
        ' medidas step, which then logs its own error.
        Dim conn As New OleDbConnection
        conn.ConnectionString = constr
        Dim cmd As New OleDbCommand
        cmd.CommandText = "UPDATE agenda_citacion SET Id_Documento= " & Id_Documento
        cmd.CommandText += " WHERE IDcita= " & IDcita
        cmd.Connection = conn
        Dim a As Long = 0
        Try
            conn.Open()
            a = cmd.ExecuteNonQuery
        Catch ex As Exception
            SalvarError(ex, "Actualizar MyConsultaImportePaciente2: " & cmd.CommandText)
            'si falla 'recoge esta excepción
            MsgBox(ex.Message)
        End Try

        Try
            Dim Registros As Long = 0
            ' The count chooses between insert and update, so this code adds at most one medidas
            ' row per document. The total has its decimal comma replaced, so 12,50 is written as
            ' 12.50. The date goes in as Now's culture text. OleDb binds the ? by position, not by
            ' the @cp name.
            cmd = New OleDbCommand("SELECT COUNT(id_Medida) as total FROM medidas WHERE id_documento=" & Id_Documento, conn)
            Registros = cmd.ExecuteScalar()

            If Registros = 0 Then
                cmd = New OleDbCommand("INSERT INTO medidas (cp,fecha,medida,id_documento) VALUES (?,'" & Now.ToString &
                "'," & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", " & Id_Documento & ");", conn)
                cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDbCommand("UPDATE medidas SET medida = " & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", fecha='" & Now.ToString &
                "', cp=? WHERE Id_Documento=" & Id_Documento & ";", conn)
                cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            SalvarError(ex, "Actualizar MyConsulta ImportePaciente3: " & cmd.CommandText)
            MsgBox(ex.Message)

        End Try
        ' Closing is guarded on its own: an error there is only logged, never shown.
        Try
            conn.Close()
        Catch ex As Exception
            SalvarError(ex, "Actualizar MyConsulta ImportePaciente4: " & cmd.CommandText)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the previous method on Dermages.accdb, except for the password. It is read
    ''' from the credenciales element of credencialesdermages.xml and appended whole, so that text
    ''' must be a complete connection-string segment. If reading it fails, a fixed segment is used
    ''' instead.
    ''' </summary>
    Private Sub ActualizarDermaGesImportePaciente(ByVal Id_Documento As Long, ByVal IDcita As Long)
        Dim constr As String = ""

        Dim password As String = ""
        Dim xmlLec As New Xml.XmlTextReader("SetupDermaGes.xml")
        xmlLec.XmlResolver = Nothing
        Dim Ruta As String = ""
        Try
            xmlLec.Read()
            xmlLec.ReadStartElement("configuracion")
            xmlLec.ReadStartElement("ruta")
            Ruta = xmlLec.ReadString
            xmlLec.Read()
            xmlLec.ReadStartElement("C_UsuarioPorDefectoPrograma")
            Dim u As String = xmlLec.ReadString
            xmlLec.Close()

            constr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Ruta & "Dermages.accdb;Persist Security Info=False;"
            xmlLec = New Xml.XmlTextReader("credencialesdermages.xml")
            xmlLec.XmlResolver = Nothing
            Try
                xmlLec.Read()
                xmlLec.ReadStartElement("configuracion")
                xmlLec.ReadStartElement("credenciales")
                password = xmlLec.ReadString
                xmlLec.Close()
            Catch ex As Exception
                password = "Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
            End Try
            constr += password
        Catch ex As Exception
            SalvarError(ex, "ActualizarDermaGesImportePaciente1")
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim conn As New OleDbConnection
        conn.ConnectionString = constr
        Dim cmd As New OleDbCommand
        cmd.CommandText = "UPDATE agenda_citacion SET Id_Documento= " & Id_Documento
        cmd.CommandText += " WHERE IDcita= " & IDcita
        cmd.Connection = conn
        Dim a As Long = 0
        Try
            conn.Open()
            a = cmd.ExecuteNonQuery
        Catch ex As Exception
            SalvarError(ex, "ActualizarDermaGesImportePaciente2: " & cmd.CommandText)
            'si falla 'recoge esta excepción
            MsgBox(ex.Message)
        End Try

        Try
            Dim Registros As Long = 0
            cmd = New OleDbCommand("SELECT COUNT(id_Medida) as total FROM medidas WHERE id_documento=" & Id_Documento, conn)
            Registros = cmd.ExecuteScalar()

            If Registros = 0 Then
                cmd = New OleDbCommand("INSERT INTO medidas (cp,fecha,medida,id_documento) VALUES (?,'" & Now.ToString &
                "'," & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", " & Id_Documento & ");", conn)
                cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDbCommand("UPDATE medidas SET medida = " & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", fecha='" & Now.ToString &
                "', cp=? WHERE Id_Documento=" & Id_Documento & ";", conn)
                cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            SalvarError(ex, "ActualizarDermaGesImportePaciente3: " & cmd.CommandText)
            MsgBox(ex.Message)

        End Try
        Try
            conn.Close()
        Catch ex As Exception
            SalvarError(ex, "ActualizarDermaGesImportePaciente4: " & cmd.CommandText)
        End Try
    End Sub
    ''' <summary>
    ''' SQL Server with Windows authentication. The server is chosen by this machine's name. Any
    ''' error goes to the caller, and the connection is closed in all cases.
    ''' </summary>
    Private Sub ActualizarOdonGesImportePaciente(ByVal Id_Documento As Long, ByVal IDcita As Long)
        Dim conn As SqlConnection

        ' The machine name is compared in upper case. One named machine uses its local instance,
        ' and every other machine uses the shared server instance.
        If My.Computer.Name.ToUpper = "LENOVO" Then

            conn = New SqlConnection("Data Source=LENOVO\SQLEXPRESS;Initial Catalog=OdonGes;Integrated Security=True")
        Else

            conn = New SqlConnection("Data Source=SERVIDOR-2008\SQLEXPRESS;Initial Catalog=OdonGes;Integrated Security=True")
        End If
        ' There is no Catch here, so any error, including a failed Open, reaches the caller after
        ' Finally closes the connection.
        Try
        conn.Open()
        Dim cmd As SqlCommand
        cmd = New SqlCommand("UPDATE agenda_citacion SET Id_Documento= " & Id_Documento & " WHERE IDcita= " & IDcita, conn)
        cmd.ExecuteNonQuery()

        Dim Registros As Long = 0

        ' In o_medidas the document id is kept in milimetros, Codigo_Externo in distancia and the
        ' date in validez. SqlClient binds the @ parameters by name.
        cmd = New SqlCommand("SELECT COUNT(id_Medida) as total FROM o_medidas WHERE milimetros=" & Id_Documento, conn)
        Registros = cmd.ExecuteScalar()

        ' Only the insert records Id_Operario in CodOper. An update keeps the operator stored
        ' first.
        If Registros = 0 Then
            cmd = New SqlCommand("INSERT INTO o_medidas (distancia,validez,medida,milimetros,CodOper) VALUES (@cp,'" & Now.ToString &
            "'," & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", " & Id_Documento & ",@CodOper);", conn)
            cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
            cmd.Parameters.AddWithValue("@CodOper", Id_Operario)
            cmd.ExecuteNonQuery()
        Else
            cmd = New SqlCommand("UPDATE o_medidas SET medida = " & EsteDocumento.TotalConIgic.ToString.Replace(",", ".") & ", validez='" & Now.ToString &
            "', distancia=@cp WHERE milimetros=" & Id_Documento & ";", conn)
            cmd.Parameters.AddWithValue("@cp", Codigo_Externo)
            cmd.ExecuteNonQuery()
        End If


        Finally
            conn.Close()
        End Try

    End Sub

End Class
