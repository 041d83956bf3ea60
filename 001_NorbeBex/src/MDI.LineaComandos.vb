' Applies the current operator's permissions to the menus and toolbar buttons, and reads
' command-line arguments passed by a calling program to open a sales document, a document listing
' or an account balance. LineaComandos gathers the "/key=value" arguments and sets the shared
' IDcita and Codigo_Externo values. It then checks the operator against the operarios table,
' falling back to operator 1, opens the matching window and returns that operator code. The
' side-panel click handlers all call OcultarPaneles first, so only the chosen panel is left
' showing. The reporting handlers open read-only FrmVistaH views and wait for each to close; a
' budget import and a sample ticket layout complete the form.
Imports NorbeBex.ModuleBas
Imports System.Data.OleDb

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the operator code first, then reads every permission flag after it, and shows, hides,
    ''' enables or colours menus and buttons to match each flag.
    ''' </summary>
    Public Sub CargarOperarioYbloquearMenus(ByVal Id_Operario As Integer)
        pConfiguracion.CodigoOperario = Id_Operario
        ' The Explotación menu is hidden rather than disabled when the flag is off.
        MenExplotacion.Visible = pConfiguracion.Operario("EXPLOTACION")

        ' *******************************************************
        'cargar el pocibilidad de que aparezca el boton de "Cerrar Caja"
        'que esta inicialmente INVISIBLE

        If pConfiguracion.Operario("CERRARCAJA") Then
            BtnCerrarCaja.Visible = True

        Else
            BtnCerrarCaja.Visible = False
        End If


        '**********************************
        '------------------------
        'cargar el pocibilidad de que aparezca el boton de acceso a ALMACEN
        ', si no es la configuracion tiene activada la opcion, se deshabilita proo no visible
        MenAlmacen.Visible = pConfiguracion.Operario("ALMACEN")
        ' The Almacén menu is hidden, while its toolbar button stays visible but disabled.
        BtnAlmacen.Enabled = pConfiguracion.Operario("ALMACEN")

        ' The client menu and client button always change together, from the same CLIENTES flag.
        If pConfiguracion.Operario("CLIENTES") = True Then
            MenClientes.Enabled = True
            BtnClientes.Enabled = True
        Else
            MenClientes.Enabled = False
            BtnClientes.Enabled = False
        End If
        '-------------------------------
        If pConfiguracion.Operario("PROVEEDORES") = True Then
            MenProveedores.Enabled = True
            BtnProveedores.Enabled = True

        Else
            MenProveedores.Enabled = False
            BtnProveedores.Enabled = False
        End If
        '-------------------------------
        BtnDocumentos.Enabled = pConfiguracion.Operario("TPV")
        ' The VENTAS flag drives every sale-document button. The TPV value just given to
        ' BtnDocumentos is replaced further down by the sales-or-purchases rule.
        BtnTipoFac.Enabled = pConfiguracion.Operario("VENTAS")
        ' Enabled buttons take their document-type colour and disabled ones turn Gainsboro. The
        ' "Todas" buttons only change colour here; their Enabled state is not touched.
        If BtnTipoFac.Enabled = True Then

            ' The pending-payments button follows the VENTAS flag as well.
            BtnPendientesPago.Enabled = True
            BtnTipoFac.Enabled = True
            BtnTipoPre.Enabled = True
            BtnTipoAlb.Enabled = True
            BtnTipoFac.BackColor = pCOLOR_FACTURA
            BtnTipoPre.BackColor = pCOLOR_PRESUPUESTO
            BtnTipoAlb.BackColor = pCOLOR_ALBARAN

            BtnTipoFacTodas.BackColor = pCOLOR_FACTURA
            BtnTipoPreTodos.BackColor = pCOLOR_PRESUPUESTO
            BtnTipoAlbTodos.BackColor = pCOLOR_ALBARAN
        Else
            BtnPendientesPago.Enabled = False
            BtnTipoFac.Enabled = False
            BtnTipoPre.Enabled = False
            BtnTipoAlb.Enabled = False

            BtnTipoFac.BackColor = Color.Gainsboro
            BtnTipoPre.BackColor = Color.Gainsboro
            BtnTipoAlb.BackColor = Color.Gainsboro

            BtnTipoFacTodas.BackColor = Color.Gainsboro
            BtnTipoPreTodos.BackColor = Color.Gainsboro
            BtnTipoAlbTodos.BackColor = Color.Gainsboro
        End If
        ' The COMPRAS flag drives the purchase and expense buttons the same way that VENTAS drives
        ' the sales ones.
        MenCompras.Enabled = pConfiguracion.Operario("COMPRAS")

        If MenCompras.Enabled = True Then
            BtnTipoCom.Enabled = True
            BtnTipoGas.Enabled = True


            BtnTipoCom.BackColor = pCOLOR_COMPRA
            BtnTipoGas.BackColor = pCOLOR_GASTO

            BtnTipoComTodas.BackColor = pCOLOR_COMPRA
            BtnTipoGasTodas.BackColor = pCOLOR_GASTO
        Else
            BtnTipoCom.Enabled = False
            BtnTipoGas.Enabled = False
            BtnTipoCom.BackColor = Color.Gainsboro
            BtnTipoGas.BackColor = Color.Gainsboro

            BtnTipoComTodas.BackColor = Color.Gainsboro
            BtnTipoGasTodas.BackColor = Color.Gainsboro
        End If
        '---------------------------------
        If BtnTipoFac.Enabled = False And MenCompras.Enabled = False Then
            ' Documentos ends up disabled only when both sales and purchases are off. With either
            ' one on, it is enabled, whatever the TPV flag said.
            BtnDocumentos.Enabled = False
        Else
            BtnDocumentos.Enabled = True
        End If
        '---------------------------------
        MenConfiguracion.Visible = pConfiguracion.Operario("CONFIGURACION")

    End Sub
    ''' <summary>
    ''' Returns 0 when no arguments were given. Otherwise it returns the checked operator code,
    ''' using 1 when the code is unknown or has no name, after opening the window that "/comando="
    ''' selects.
    ''' </summary>
    Private Function LineaComandos() As Integer
        If My.Application.CommandLineArgs.Count = 0 Then Return 0

        Dim Scomando As String = "" 'lo que nos viniene detras de la "/comando:"
        Dim Nombre As String = "" 'Nombre del cliente, proveedor, usuario o empresa
        Dim Tbd As String = ""    'telefono del cliente, proveedor, usuario o empresa
        Dim C_cuenta As String = ""  'Codigo de cliente, proveedor, usuario o empresa
        Dim CodOper As String = ""   'Codigo del operario
        Dim Dir As String = ""       'dirección postal
        Dim CPos As String = ""      'Codigo postal
        Dim Loca As String = ""      'Localidad
        Dim Prov As String = ""      'Provincia
        Dim Dni As String = ""       'Numero del documento nacional de identidad
        Dim Doc As String = ""       'Numero del documento de presupuesto

        For Each parametro In My.Application.CommandLineArgs
            ' Only the key is matched in lowercase, so keys are case-insensitive. Each value is
            ' cut from the original argument and keeps its case. For example "/Nombre=Ana@Ruiz"
            ' gives Left "/nombre=" and a value of "Ana@Ruiz".
            Dim temp As String = parametro.ToLower.ToString
            ' Left runs up to and including the first "=". An argument with no "=" makes InStr
            ' return 0, so Left is "", it matches no case and is skipped.
            Dim Left As String = Mid(temp, 1, InStr(1, temp, "=", vbBinaryCompare))
            Select Case Left
                Case "/comando="

                    ' Remove drops as many leading characters as the key has, leaving everything
                    ' after the first "=", including any further "=" signs.
                    Scomando = parametro.Remove(0, Left.Length)

                Case "/idcita="

                    IDcita = parametro.Remove(0, Left.Length)

                Case "/cp=" ' código del paciente en el programa que llama (MyConsulta, OdonGes)

                    Codigo_Externo = parametro.Remove(0, Left.Length)

                Case "/nombre="

                    Nombre = parametro.Remove(0, Left.Length)
                    ' "@" becomes a space in the name, phone, address, locality and province
                    ' values, so "Ana@Ruiz" is stored as "Ana Ruiz". Codes, postal code, DNI and
                    ' document number keep any "@" as it came.
                    Nombre = Nombre.Replace("@", " ")

                Case "/telefono="

                    Tbd = parametro.Remove(0, Left.Length)
                    Tbd = Tbd.Replace("@", " ")


                Case "/c_cuenta="

                    C_cuenta = parametro.Remove(0, Left.Length)

                Case "/codoper="

                    CodOper = parametro.Remove(0, Left.Length)

                Case "/direccion="

                    Dir = parametro.Remove(0, Left.Length)
                    Dir = Dir.Replace("@", " ")


                Case "/localidad="


                    Loca = parametro.Remove(0, Left.Length)
                    Loca = Loca.Replace("@", " ")


                Case "/cpostal="

                    CPos = parametro.Remove(0, Left.Length)

                Case "/provincia="


                    Prov = parametro.Remove(0, Left.Length)
                    Prov = Prov.Replace("@", " ")


                Case "/dni="

                    Dni = parametro.Remove(0, Left.Length)

                Case "/documento="

                    Doc = parametro.Remove(0, Left.Length)

            End Select
        Next

        ' The operator code is bound to the positional "?" placeholder, so OleDb uses the order of
        ' the parameters rather than their name.
        Dim Conex1 As New System.Data.OleDb.OleDbConnection()
        Conex1.ConnectionString = pCadenaConexion
        Conex1.Open()
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("SELECT nombre, cobros FROM operarios WHERE id_operario=?", Conex1)
        cmd.Parameters.AddWithValue("@id_operario", CodOper)
        Dim LectorC As OleDbDataReader = cmd.ExecuteReader()

        If LectorC.HasRows = True Then

            LectorC.Read()
            ' Joining with "" makes a null nombre count as empty. An operator with a blank name is
            ' then treated like one that does not exist.
            If ("" & LectorC("nombre")) = "" Then
                ' Assigning the integer 1 to the string variable stores "1". That value is what
                ' the windows below and the return value receive.
                CodOper = 1
            End If

        Else
            CodOper = 1
        End If
        LectorC.Close()
        Conex1.Close()


        ' The command value is compared exactly, so "1" to "5" select a window and anything else
        ' opens nothing. Cases 1 to 3 set the form up identically except for the Comando they pass
        ' on.
        Select Case Scomando
            Case "1" ' Factura

                ' With no account code given, a client account ("C") is created from the personal
                ' data and Codigo_Externo, and the code it returns is used.
                If C_cuenta = "" Then
                    Dim Consultas As New ClaseCuenta
                    C_cuenta = Consultas.CrearNuevaCuenta("C", Nombre, Dni, Tbd, Dir, Loca, CPos, Prov, Codigo_Externo)
                End If
                Dim nu As New FrmTPV
                nu.Comando = Scomando
                nu.MdiParent = Me
                nu.ModoTPV = True
                nu.NumeroDocumento = "F"
                nu.C_Cuenta = C_cuenta
                nu.Id_Operario = CodOper
                nu.Show()
            Case "2" ' presupuesto

                If C_cuenta = "" Then
                    Dim Consultas As New ClaseCuenta
                    C_cuenta = Consultas.CrearNuevaCuenta("C", Nombre, Dni, Tbd, Dir, Loca, CPos, Prov, Codigo_Externo)
                End If
                Dim nu As New FrmTPV
                nu.Comando = Scomando
                nu.MdiParent = Me
                nu.ModoTPV = True
                nu.NumeroDocumento = "F"
                nu.C_Cuenta = C_cuenta
                nu.Id_Operario = CodOper
                nu.Show()

            Case "3" ' Albaran

                If C_cuenta = "" Then
                    Dim Consultas As New ClaseCuenta
                    C_cuenta = Consultas.CrearNuevaCuenta("C", Nombre, Dni, Tbd, Dir, Loca, CPos, Prov, Codigo_Externo)
                End If
                Dim nu As New FrmTPV
                nu.Comando = Scomando
                nu.MdiParent = Me
                nu.ModoTPV = True
                nu.NumeroDocumento = "F"
                nu.C_Cuenta = C_cuenta
                nu.Id_Operario = CodOper
                nu.Show()

            Case "4" ' Listar documentos
                ' Any value other than "0" opens that document. The form is shown before
                ' VerificarDatosYsalvarDocumento(False) runs on it. A missing "/documento=" leaves
                ' Doc as "", which also passes this test.
                If Doc <> "0" Then
                    Dim nu As New FrmTPV
                    nu.NumeroDocumento = Doc
                    nu.MdiParent = Me
                    nu.Show()
                    nu.VerificarDatosYsalvarDocumento(False)
                    nu.BringToFront()

                End If
                ' The left panel is made visible for command 4 whether or not a document was
                ' opened.
                PanelLeft.Visible = True


            Case "5" ' Saldo de un cliente

                Dim nu As New FrmSaldoCuenta
                nu.MdiParent = Me
                ' Val reads the leading digits and gives 0 for empty or non-numeric text. For
                ' example, Val("12abc") is 12 and Val("") is 0.
                nu.cp = Val(Codigo_Externo)
                nu.Id_cuenta = Val(C_cuenta)
                nu.Show()

            Case Else


        End Select

        ' The operator code text is converted to the Integer result. For example, "7" returns 7,
        ' and the fallback returns 1.
        Return CodOper
    End Function


#Region "Utilidades varias"

    ''' <summary>
    ''' Builds a budget ("P") for the given account and operator from presupuesto.txt in the startup
    ''' folder and saves it. It returns Doc.NumDoc read after saving, or "" when the file cannot be
    ''' read.
    ''' </summary>
    Private Function PresupuestoDesdeOdonges(ByVal C_cuenta As String, ByVal CodOper As String) As String
        'Procesar el presupuesto viniente de "Odoncare" 
        'Archivo: "Presupuesto.txt"
        Dim Doc As New ClaseDocumento("P")
        Doc.CodigoDeLaCuenta = C_cuenta
        Doc.Id_Operario = CodOper


        ' These columns are the line layout handed to Doc.lineas. The precio, importe, NumLinea
        ' and Borrada columns are left empty for every imported line.
        Dim DataPresu As New DataTable
        DataPresu.Columns.Add("Id_Articulo")
        DataPresu.Columns.Add("codArt")
        DataPresu.Columns.Add("descripcion")
        DataPresu.Columns.Add("cantidad", Type.GetType("System.Int32"))
        DataPresu.Columns.Add("precio")
        DataPresu.Columns.Add("precioTag", Type.GetType("System.Single"))
        DataPresu.Columns.Add("descuento", Type.GetType("System.Single"))
        DataPresu.Columns.Add("igic", Type.GetType("System.Single"))
        DataPresu.Columns.Add("importe")
        DataPresu.Columns.Add("importeTag", Type.GetType("System.Single"))
        DataPresu.Columns.Add("DETALLES")
        DataPresu.Columns.Add("NumLinea")
        DataPresu.Columns.Add("Borrada")
        DataPresu.Columns.Add("Id_linea")

        Dim Stream As IO.StreamReader
        Try
            Stream = New System.IO.StreamReader(Application.StartupPath & "\presupuesto.txt")
            Do While Not Stream.EndOfStream
                Dim Linea As String = Stream.ReadLine
                ' Each line is split on tabs. Lines with at least one tab become one budget line
                ' from their first two fields, and extra fields are ignored. Lines without a tab
                ' are skipped.
                Dim subs() As String = Split(Linea, vbTab)
                If subs.Length > 1 Then
                    DataPresu.Rows.Add()
                    Dim Lin As Integer = DataPresu.Rows.Count - 1
                    DataPresu.Rows(Lin)("Id_Articulo") = Lin
                    DataPresu.Rows(Lin)("codArt") = ""
                    DataPresu.Rows(Lin)("descripcion") = subs(0)
                    DataPresu.Rows(Lin)("cantidad") = 1
                    ' The second field fills both the unit price and the amount. With quantity 1
                    ' and zero discount and tax, a line "Limpieza<tab>45" gives a price of 45 and
                    ' an amount of 45.
                    DataPresu.Rows(Lin)("precioTag") = subs(1)
                    DataPresu.Rows(Lin)("descuento") = 0
                    DataPresu.Rows(Lin)("igic") = 0
                    DataPresu.Rows(Lin)("importeTag") = subs(1)
                    DataPresu.Rows(Lin)("detalles") = ""
                    ' An Id_linea of -1 is given to every imported line.
                    DataPresu.Rows(Lin)("Id_linea") = -1

                End If

            Loop

            Stream.Close()

        Catch ex As Exception

            ' Any failure while opening or reading the file lands here. The message is shown and
            ' "" is returned before the document is saved.
            MsgBox("No se encuentra el traspaso del presupuesto.", MsgBoxStyle.Critical)
            Return ""
        End Try

        Doc.lineas = DataPresu
        Doc.SalvarDocumento()
        Return Doc.NumDoc
    End Function

    ''' <summary>
    ''' Hides every side panel. Each panel handler calls this before showing its own panel, so
    ''' panels never stack.
    ''' </summary>
    Private Sub OcultarPaneles()
        PanMedicos.Visible = False
        PanExplotacion.Visible = False
        PanCliente.Visible = False
        PanProveedor.Visible = False
        PanTipoDoc.Visible = False
        PanAlmacen.Visible = False
        PanSelPaciente.Visible = False
        PanListados.Visible = False
        PanConfiguracion.Visible = False
        PanSelCliente.Visible = False

        PanListadoFacturas.Visible = False

    End Sub

    Private Sub BtnFac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDocumentos.Click

        OcultarPaneles()
        PanTipoDoc.Show()
        PanTipoDoc.BringToFront()
    End Sub

    Private Sub BtnClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientes.Click
        OcultarPaneles()
        PanCliente.Show()
        PanCliente.BringToFront()
    End Sub

    Private Sub BtnProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProveedores.Click
        OcultarPaneles()
        PanProveedor.Show()
        PanProveedor.BringToFront()
    End Sub

    Private Sub ToolStripTexCuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter (character 13) is marked as handled, so the text box does not process it further.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnAlmacen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAlmacen.Click
        ' Both configuration keys default to "0". Only the value "1" hides the button, and nothing
        ' in this handler makes it visible again.
        If pConfiguracion.VerticalClave("OCULTAR BOTON ARTICULOS DADOS DE BAJA", "0") = "1" Then
            BtnArticulosDadosBaja.Visible = False
        End If
        If pConfiguracion.VerticalClave("OCULTAR BOTON ETIQUETAS DE PRECIOS", "0") = "1" Then
            BtnEtiquetasPrecios.Visible = False
        End If
        OcultarPaneles()
        PanAlmacen.Show()
        PanAlmacen.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens a read-only view of the invoiced totals by year and operator. The "total" column is
    ''' summed and shown with the "N2" format.
    ''' </summary>
    Private Sub PorOperariosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenFacturadoPorAñoOperarios.Click
        MVcursor(Me, Cursors.WaitCursor)

        Dim FrmSQL As New FrmVistaH
        FrmSQL.SqlString = "SELECT * FROM V_FACTURADO_AÑO_Y_OPERARIO"
        FrmSQL.Titulo = "Facturado por años y operarios"
        FrmSQL.TituloCorto = "Fac. año y operarios"
        FrmSQL.NombreTabla = "V_FACTURADO_AÑO_Y_OPERARIO" 'tabla nombre
        FrmSQL.CampoClave = "" ' Campo Autonumenco
        Dim tablaAnchos As New Hashtable
        tablaAnchos.Add("nombre", 400)

        FrmSQL.AnchosColumnas = tablaAnchos
        FrmSQL.MdiParent = Me
        FrmSQL.ColorFondo = Color.MediumPurple
        FrmSQL.ColorPrimerPlano = Color.White
        FrmSQL.PermitirAñadir = False
        FrmSQL.PermitirModificar = False
        FrmSQL.TotalizarColumnas = "total"
        Dim tablaFormatos As New Hashtable
        tablaFormatos.Add("total", "N2")
        FrmSQL.EstilosColumnas = tablaFormatos
        FrmSQL.Show()
        FrmSQL.BringToFront()

        ' The loop pumps window messages until the view reports it is closed, so this handler does
        ' not return while the report is open.
        While FrmSQL.Presente = True
            Application.DoEvents()
        End While

        FrmSQL = Nothing

    End Sub

    Private Sub TotalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenFacturadoMesTotal.Click
        MVcursor(Me, Cursors.WaitCursor)

        ' Same read-only view pattern for totals by month, with the search button hidden.
        Dim FrmSQL As New FrmVistaH
        FrmSQL.SqlString = "SELECT * FROM V_FACTURADO_MES"
        FrmSQL.Titulo = "Facturado por meses"
        FrmSQL.NombreTabla = "V_FACTURADO_MES" 'tabla nombre
        FrmSQL.CampoClave = "" ' Campo Autonumenco
        Dim tablaAnchos As New Hashtable
        tablaAnchos.Add("nombre", 300)

        FrmSQL.AnchosColumnas = tablaAnchos
        FrmSQL.MdiParent = Me
        FrmSQL.ColorFondo = Color.MediumPurple
        FrmSQL.ColorPrimerPlano = Color.White
        FrmSQL.PermitirAñadir = False
        FrmSQL.PermitirModificar = False
        FrmSQL.TotalizarColumnas = "total"
        Dim tablaFormatos As New Hashtable
        tablaFormatos.Add("total", "N2")
        FrmSQL.EstilosColumnas = tablaFormatos
        FrmSQL.OcultarBotonBuscar = True
        FrmSQL.Show()

        While FrmSQL.Presente = True
            Application.DoEvents()
        End While

        FrmSQL = Nothing

    End Sub

    Private Sub TotalToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenFacturadoPorAñoTotal.Click
        MVcursor(Me, Cursors.WaitCursor)

        ' Same pattern for totals by year, with the año and total column widths set and the search
        ' button hidden.
        Dim FrmSQL As New FrmVistaH
        FrmSQL.SqlString = "SELECT * FROM V_FACTURADO_AÑO"
        FrmSQL.Titulo = "Facturado por años"
        FrmSQL.NombreTabla = "V_FACTURADO_AÑO" 'tabla nombre
        FrmSQL.CampoClave = "" ' Campo Autonumenco
        Dim tablaAnchos As New Hashtable
        tablaAnchos.Add("año", 300)
        tablaAnchos.Add("total", 200)


        FrmSQL.AnchosColumnas = tablaAnchos
        FrmSQL.MdiParent = Me
        FrmSQL.ColorFondo = Color.MediumPurple
        FrmSQL.ColorPrimerPlano = Color.White
        FrmSQL.PermitirAñadir = False
        FrmSQL.PermitirModificar = False
        FrmSQL.TotalizarColumnas = "total"
        Dim tablaFormatos As New Hashtable
        tablaFormatos.Add("total", "N2")
        FrmSQL.EstilosColumnas = tablaFormatos
        FrmSQL.OcultarBotonBuscar = True
        FrmSQL.Show()

        FrmSQL.BringToFront()

        While FrmSQL.Presente = True
            Application.DoEvents()
        End While

        FrmSQL = Nothing

    End Sub

    Private Sub BtnAcceso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAcceso.Click
        OcultarPaneles()

        ' Setting the default instance to Nothing disposes it, so the next reference creates a
        ' fresh login form. Repeating this after the dialog leaves no old state for the next
        ' login.
        My.Forms.FrmClaveEntrada = Nothing
        FrmClaveEntrada.OcultarBotonCancelar = True
        FrmClaveEntrada.PreSeleccionUsuario = False
        FrmClaveEntrada.ShowDialog()


        ' Permissions are reloaded only after a correct password. A failed attempt leaves the
        ' current operator and menus unchanged.
        If FrmClaveEntrada.ClaveOK = True Then
            CargarOperarioYbloquearMenus(FrmClaveEntrada.Id_OperarioRetornado)
        End If
        My.Forms.FrmClaveEntrada = Nothing
        MVcursor(Me, Cursors.Default)

    End Sub


    ''' <summary>
    ''' Draws a sample price ticket in millimetres: a dotted 57 x 32 frame, then the title, the
    ''' price in a large font, a 12 mm barcode and the small description, each placed below the
    ''' previous one.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDtickets.PrintPage
        Const ALTOCODIGOBARRAS As Single = 12 '  mm
        e.Graphics.PageUnit = GraphicsUnit.Millimeter 'esta puesto en mm
        Dim afont As New Font("arial", 11, FontStyle.Regular)
        Dim afontPeque As New Font("arial", 8, FontStyle.Regular)
        Dim afontGrande As New Font("arial", 18, FontStyle.Regular)
        Dim Codigo_Barras As String = "F09123456"

        Dim borde As Rectangle = New Rectangle(0, 0, 57, 32) 'Enmarca el area imprimible de la bandeja. (No es necesario)
        Dim dp As Pen = New Pen(Color.Black, 0.3)
        dp.DashStyle = Drawing2D.DashStyle.Dot
        e.Graphics.DrawRectangle(dp, borde)
        Dim X As Single = 0.8, Y As Single = 0.8 'margen del papel
        Dim y2 As Single

        Dim titu As String = "PRUEBA DE ARTICULO XXXX "
        Dim desc As String = "Esta es la descripcion del " & vbCrLf & "articulo en cuestion"
        ' The currency symbol comes from configuration and defaults to "€".
        Dim preu As String = "1.230,50 " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
        y2 = 0

        e.Graphics.DrawString(titu, afont, Brushes.Black, X, Y)
        y2 = y2 + e.Graphics.MeasureString(titu, afont).Height

        e.Graphics.DrawString(preu, afontGrande, Brushes.Black, X + 3, y2)
        ' Only the height of the measured text is used, so measuring the title in the large font
        ' gives that font's line height for the price line.
        y2 = y2 + e.Graphics.MeasureString(titu, afontGrande).Height


        ImprimeCB(e.Graphics, Codigo_Barras, X + 3, y2, False, ALTOCODIGOBARRAS)
        ' The barcode advances the vertical position by its fixed 12 mm height rather than a
        ' measured one.
        y2 = y2 + ALTOCODIGOBARRAS

        e.Graphics.DrawString(desc, afontPeque, Brushes.Black, X, y2)

    End Sub

#End Region

End Class
