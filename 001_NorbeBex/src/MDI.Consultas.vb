' Menu and button handlers on the main MDI window that open query and editing child forms. Most
' handlers build an FrmVistaH grid view by setting its SQL text, table name, key field and
' per-column settings (Hashtables keyed by column name, semicolon-separated column lists), attach
' it to this MDI parent, show it, and then wait in a DoEvents loop until the view clears its
' Presente flag. The document-type buttons open FrmTPV in document mode, each with its own
' document letter and a default account read from pConfiguracion's vertical keys. All of them
' depend on pConfiguracion for the current operator, permissions and stored settings.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class MDI
    Inherits System.Windows.Forms.Form


    Private Sub MenComprasGatosPendientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenComprasGatosPendientes.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' Lists documents still pending payment; rows open in FrmTPV, but the view allows no
        ' changes.
        Dim Frm As New FrmVistaH
        Frm.SqlString = "SELECT * FROM v_pendientes_pago"
        Frm.Titulo = "Pendientes de pago"
        Frm.NombreTabla = "v_pendientes_pago"
        Frm.CampoClave = "Id_documento"
        Dim Coleccion As New Hashtable
        ' AnchosColumnas maps a column name to its display width, so "nombre1" is drawn 300 wide.
        Coleccion.Add("nombre1", 300)
        Frm.AnchosColumnas = Coleccion
        Dim Columnas As New Hashtable
        ' "N2" is the .NET numeric format with two decimals and group separators, applied by
        ' column name through EstilosColumnas.
        Columnas.Add("importe", "N2")
        Columnas.Add("subtotal", "N2")
        Columnas.Add("pendiente", "N2")
        Columnas.Add("abonado", "N2")

        Frm.EstilosColumnas = Columnas
        ' TotalizarColumnas is a semicolon-separated list of column names to total; the same
        ' separator is used for CamposOcultos.
        Frm.TotalizarColumnas = "importe;subtotal;pendiente"
        Dim T As New Hashtable
        ' TitulosColumnas replaces header text by column name, so the "subtotal" column is headed
        ' "Abonado".
        T.Add("nombre1", "Cuenta")
        T.Add("nombre", "Concepto")
        T.Add("subtotal", "Abonado")

        Frm.TitulosColumnas = T
        Frm.MdiParent = Me
        Frm.CamposOcultos = "Id_documento;tipod"
        Frm.TextoAbuscar = ""
        Frm.Ancho = 0
        Frm.ColorFondo = pCOLOR_COMPRA
        Dim FrmEdicion As New FrmTPV
        Frm.FormularioEditable = FrmEdicion
        Frm.PermitirModificar = False
        Frm.Show()
        Frm.BringToFront()
        ' The handler does not return until the view reports it is no longer present; DoEvents
        ' keeps messages flowing meanwhile, so other menu handlers, including this one, can run
        ' nested inside this loop.
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing
    End Sub

    Private Sub MenArticulosBajoMinimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenArticulosBajoMinimo.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        ' Read-only list of articles below their minimum stock, sorted by description.
        Frm.SqlString = "SELECT * FROM V_ARTICULOS_BAJO_MINIMO ORDER BY descripcion"
        Frm.Titulo = "Artículos bajo mínimos"
        Frm.NombreTabla = "V_ARTICULOS_BAJO_MINIMO"
        Frm.CampoClave = "Id_articulo"
        Dim Columnas As New Hashtable
        Columnas.Add("descripcion", 300)
        Frm.AnchosColumnas = Columnas
        Dim FrmEdicion As New FrmArticulosEdicion
        Frm.FormularioEditable = FrmEdicion
        Frm.MdiParent = Me
        Frm.ColorFondo = pCOLOR_ALMACEN
        Frm.CamposOcultos = "Id_articulo;Id_almacen"
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        ' This second assignment replaces the FrmEdicion instance set a few lines earlier with the
        ' FrmArticulosEdicion form name itself.
        Frm.FormularioEditable = FrmArticulosEdicion

        Frm.Show()
        Frm.BringToFront()
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing

    End Sub

    Private Sub PorOperariosToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PorOperariosToolStripMenuItem.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.SqlString = "SELECT * FROM V_FACTURADO_MES_Y_OPERARIO"
        Frm.Titulo = "Facturado por meses y operarios"
        Frm.TituloCorto = "Fac. Mes y operarios"
        Frm.NombreTabla = "V_FACTURADO_MES_Y_OPERARIO"
        ' An empty key field is used for aggregated views that have no per-row identifier.
        Frm.CampoClave = ""
        Dim Columnas As New Hashtable
        Columnas.Add("nombre", 300)
        Columnas.Add("total", 200)
        Frm.AnchosColumnas = Columnas
        Frm.CamposOcultos = "id_operario"
        Frm.MdiParent = Me
        Frm.ColorFondo = Color.MediumPurple
        Frm.ColorPrimerPlano = Color.White
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.TotalizarColumnas = "total"
        Frm.Show()
        Frm.BringToFront()
        ' The number format is set straight on the grid after Show instead of through
        ' EstilosColumnas, so the "total" column must already exist in DGV at this point.
        Frm.DGV.Columns("total").DefaultCellStyle.Format = "N2"
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing
    End Sub


    Private Sub MenDiarioCorto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenDiarioCorto.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        ' Administrators see the whole journal; any other operator gets both queries filtered to
        ' their own name.
        If pConfiguracion.OperarioEsAdministrador = True Then
            Frm.SqlString = "SELECT * FROM V_diario"
            ' SqlStringInicial narrows the first load to today's rows using an Access-style
            ' #yyyy-MM-dd# date literal, while SqlString keeps the unrestricted query.
            Frm.SqlStringInicial = "SELECT * FROM V_diario WHERE fecha=#" & Now.ToString("yyyy-MM-dd") & "#"
            Frm.Titulo = "Diario"
        Else
            ' Doubling apostrophes keeps a name such as D'Arcy inside the SQL literal as
            ' 'D''Arcy'; concatenating "" turns a missing name into an empty string.
            Frm.SqlString = "SELECT * FROM V_diario WHERE operario='" & Replace(pConfiguracion.Operario("nombre") & "", "'", "''") & "'"
            Frm.SqlStringInicial = "SELECT * FROM V_diario WHERE  operario='" & Replace(pConfiguracion.Operario("nombre") & "", "'", "''") & "' AND fecha=#" & Now.ToString("yyyy-MM-dd") & "#"
            Frm.Titulo = "Diario (" & pConfiguracion.Operario("nombre") & ")"
        End If

        ' ORDER BY is appended only after both branches have built their WHERE clauses, so it
        ' always comes last in each query.
        Frm.SqlString &= " ORDER BY fecha"
        Frm.SqlStringInicial &= " ORDER BY fecha"
        Frm.NombreTabla = "V_diario"
        Frm.CampoClave = "Id_documento"
        Dim Columnas As New Hashtable
        Columnas.Add("concepto", 440)
        Columnas.Add("operario", 140)
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.ColorFondo = Color.DarkGray
        Frm.ColorPrimerPlano = Color.White
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.PermitirBorrar = False
        ' The "?" default means a missing key never equals "1", so the else branch hides "factura"
        ' and leaves "numdoc" visible.
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            Frm.CamposOcultos = "Id_documento;numdoc"
        Else
            Frm.CamposOcultos = "Id_documento;factura"
        End If
        Dim FormatoColumnas As New Hashtable
        FormatoColumnas.Add("debe", "N2")
        FormatoColumnas.Add("haber", "N2")

        Frm.EstilosColumnas = FormatoColumnas
        ' Turning on the date panel together with CampoFecha lets the user filter the journal by
        ' the "fecha" column.
        Frm.PanelFechasVisibles = True
        Frm.CampoFecha = "fecha"
        Frm.TotalizarColumnas = "debe;haber"
        MVcursor(Me, Cursors.WaitCursor)
        Dim FrmEdicion As New FrmTPV
        Frm.FormularioEditable = FrmEdicion
        Frm.Show()
        Frm.BringToFront()


        Do While Frm.Presente = True
            Application.DoEvents()
        Loop

        Frm = Nothing
    End Sub

    ''' <summary>
    ''' Hides the document-type panels; the type buttons call this through PerformClick so they
    ''' share the same hiding logic.
    ''' </summary>
    Private Sub BtnCancelarTipoDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelarTipoDoc.Click
        OcultarPaneles()
    End Sub

    Private Sub BtnTipoPre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTipoPre.Click
        ' The panel is hidden before the new document form is created.
        BtnCancelarTipoDoc.PerformClick()
        MVcursor(Me, Cursors.WaitCursor)
        Dim Facturas As New FrmTPV
        Facturas.Id_Operario = pConfiguracion.CodigoOperario
        ' The second argument of VerticalClave is the value used when the key is absent; here a
        ' "0" result is treated as the key not being stored yet.
        Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        If Facturas.C_Cuenta = "0" Then
            'Si es cero no está presente en las claves verticales
            pConfiguracion.VerticalSet("CUENTA GENERICA CLIENTE", "_OCULTO") = 1
            Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        End If
        Facturas.MdiParent = Me
        Facturas.ModoTPV = False
        ' Each type button opens the same FrmTPV in non-TPV mode and differs only in the document
        ' letter and the generic account key it reads.
        Facturas.NumeroDocumento = "P"
        Facturas.Show()
        Facturas.BringToFront()
    End Sub

    Private Sub BtnTipoCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTipoCom.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Facturas As New FrmTPV
        Facturas.Id_Operario = pConfiguracion.CodigoOperario
        Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA PROVEEDOR", "2")
        If Facturas.C_Cuenta = "0" Then
            'Si es cero no está presente en las claves verticales
            pConfiguracion.VerticalSet("CUENTA GENERICA PROVEEDOR", "_OCULTO") = 2
            Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA PROVEEDOR", "2")
        End If
        Facturas.MdiParent = Me
        Facturas.ModoTPV = False
        Facturas.NumeroDocumento = "C"
        Facturas.Show()
        Facturas.BringToFront()
        ' Unlike the other type buttons, this one hides the panel only after the purchase form has
        ' been shown.
        BtnCancelarTipoDoc.PerformClick()
    End Sub

    Private Sub BtnTipoGas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTipoGas.Click
        BtnCancelarTipoDoc.PerformClick()
        MVcursor(Me, Cursors.WaitCursor)
        Dim Facturas As New FrmTPV
        Facturas.Id_Operario = pConfiguracion.CodigoOperario
        Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA GASTO", "3")
        If Facturas.C_Cuenta = "0" Then
            'Si es cero no está presente en las claves verticales
            pConfiguracion.VerticalSet("CUENTA GENERICA GASTO", "_OCULTO") = 3
            Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA GASTO", "3")
        End If
        Facturas.MdiParent = Me
        Facturas.ModoTPV = False
        Facturas.NumeroDocumento = "G"
        Facturas.Show()
        Facturas.BringToFront()
    End Sub

    Private Sub BtnTipoFac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTipoFac.Click
        BtnCancelarTipoDoc.PerformClick()
        NuevaFactura()
    End Sub
    ''' <summary>
    ''' Opens a blank "F" document on the generic client account, creating that account key on first
    ''' use the same way the other type buttons do.
    ''' </summary>
    Private Sub NuevaFactura()
        MVcursor(Me, Cursors.WaitCursor)
        Dim Facturas As New FrmTPV
        Facturas.MdiParent = Me
        Facturas.ModoTPV = False
        Facturas.NumeroDocumento = "F"
        Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        If Facturas.C_Cuenta = "0" Then
            'Si es cero no está presente en las claves verticales
            pConfiguracion.VerticalSet("CUENTA GENERICA CLIENTE", "_OCULTO") = 1
            Facturas.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        End If
        Facturas.Id_Operario = pConfiguracion.CodigoOperario
        Facturas.Show()
        Facturas.BringToFront()
    End Sub

    ''' <summary>
    ''' Editable table of banks and cash boxes; id_banco is shown but locked, and no wait loop
    ''' follows, so the handler returns right after Show.
    ''' </summary>
    Private Sub MenBancosYcajas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenBancosYcajas.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.Titulo = "Bancos y Cajas"
        Frm.SqlString = "SELECT * FROM bancos"
        Frm.NombreTabla = "bancos"
        Frm.CampoClave = "id_banco"
        Frm.CamposBloqueados = "id_banco"
        Dim Columnas As New Hashtable
        Columnas.Add("banco", 200)
        Frm.AnchosColumnas = Columnas
        Frm.PermitirAñadir = True
        Frm.PermitirModificar = True
        Frm.MdiParent = Me

        Frm.TextoAbuscar = ""

        Frm.Show()
        Frm.BringToFront()

    End Sub

    ''' <summary>
    ''' Read-only daily totals per operator with a date filter; "total" is both summed and formatted
    ''' on the grid after Show.
    ''' </summary>
    Private Sub MenFacturadoDiaPorOprarios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenFacturadoDiaPorOprarios.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.SqlString = "SELECT * FROM V_FACTURADO_DIA_Y_OPERARIO"
        Frm.Titulo = "Facturado por día y operarios"
        Frm.NombreTabla = "V_FACTURADO_DIA_Y_OPERARIO"
        Frm.CampoClave = ""
        Dim Columnas As New Hashtable
        Columnas.Add("operario", 500)
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.ColorFondo = Color.MediumPurple
        Frm.ColorPrimerPlano = Color.White
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.TotalizarColumnas = "total"
        Frm.PanelFechasVisibles = True
        Frm.CampoFecha = "fecha"
        Frm.Show()
        Frm.BringToFront()
        Frm.DGV.Columns("total").DefaultCellStyle.Format = "N2"
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing

    End Sub

    Private Sub MenFacturadoDiaTotal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenFacturadoDiaTotal.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        Frm.SqlString = "SELECT * FROM V_FACTURADO_DIA"
        Frm.Titulo = "Facturado por día"
        Frm.NombreTabla = "V_FACTURADO_DIA"
        Frm.CampoClave = ""
        Dim Columnas As New Hashtable
        Columnas.Add("fecha", 400)
        Columnas.Add("total", 300)
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.ColorFondo = Color.MediumPurple
        Frm.ColorPrimerPlano = Color.White
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.TotalizarColumnas = "total"
        Dim FormatoColumnas As New Hashtable
        FormatoColumnas.Add("total", "N2")

        Frm.EstilosColumnas = FormatoColumnas

        Frm.PanelFechasVisibles = True
        Frm.CampoFecha = "fecha"
        ' The view opens with a range that starts five days before now and ends now; the user can
        ' change it in the date panel.
        Frm.FechaDesde = DateAdd(DateInterval.Day, -5, Now)
        Frm.FechaHasta = Now

        Frm.Show()
        Frm.BringToFront()

        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing
    End Sub

    ''' <summary>
    ''' Opens the close-cash form only when this installation runs as a TPV; the cursor is reset at
    ''' the end in both cases.
    ''' </summary>
    Private Sub BtnCerrarCaja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrarCaja.Click


        OcultarPaneles()
        MVcursor(Me, Cursors.WaitCursor)
        If pConfiguracion.EsTPV = True Then
            ' Assigning Nothing and then using the name again relies on Visual Basic default form
            ' instances, which build a new form on the next access, so each close-cash request
            ' gets a fresh window.
            FrmCerrarCaja = Nothing
            FrmCerrarCaja.MdiParent = Me
            FrmCerrarCaja.Show()
            FrmCerrarCaja.BringToFront()
            ' The operator name is passed to the close-cash form only after it is already on
            ' screen.
            FrmCerrarCaja.Operario = pConfiguracion.Operario("nombre")
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub MenArticulosBaja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenArticulosBaja.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        ' Only selected columns are read from the discontinued-articles view, so any settings
        ' aimed at other columns have no visible effect.
        Frm.SqlString = "SELECT Id_articulo,CodArt,Descripcion,Familia,SubFamilia,Ubicacion FROM V_ARTICULOS_BAJA" _
        & " ORDER BY descripcion"
        Frm.Titulo = "Almacen Obsoletos"
        Frm.NombreTabla = "V_ARTICULOS_BAJA"
        Frm.CampoClave = "Id_articulo"
        Dim Columnas As New Hashtable
        Columnas.Add("descripcion", 300)
        Frm.AnchosColumnas = Columnas
        Dim Preset As New Hashtable
        ' ValoresPredefinidos passes "VARIOS" as the preset family and subfamily values, keyed by
        ' column name.
        Preset.Add("familia", "VARIOS")
        Preset.Add("subfamilia", "VARIOS")
        Frm.ValoresPredefinidos = Preset
        Frm.MdiParent = Me
        Frm.ColorFondo = pCOLOR_ALMACEN
        Frm.CamposOcultos = "Id_articulo"
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False

        Dim FrmEdicion As New FrmArticulosEdicion
        Frm.FormularioEditable = FrmEdicion
        Frm.Show()
        Frm.BringToFront()
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing

    End Sub

    Private Sub MenDeCobrosYPagos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenDeCobrosYPagos.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim Frm As New FrmVistaH
        ' Holds how many days back the date filter starts.
        Dim del As Integer
        Dim Columnas As New Hashtable
        Frm.SqlString = "SELECT * FROM V_movimientos"
        Frm.Titulo = "Movimientos de Cobro y Pago"
        Frm.TituloCorto = "Movimientos Todos"
        Frm.NombreTabla = "V_movimientos"
        Columnas.Add("banco", 140)
        Columnas.Add("factura", 60)
        Columnas.Add("forma", 50)
        Columnas.Add("tipo", 50)
        Columnas.Add("nombre", 260)
        Columnas.Add("operario", 140)
        ' Internal identifier columns are hidden, and more names are appended below with a leading
        ' ";" so the list separator is kept.
        Frm.CamposOcultos = "id_movimiento;id_cierre;id_cuenta;Id_Operario;id_banco;tipo;cuenta;id_tpv;id_documento"
        ' When the backup-button key is "1", "numdoc" is hidden too; a missing key, read as "?",
        ' keeps it visible.
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            Frm.CamposOcultos &= ";numcaja;tpv;banco;numdoc"
        Else
            Frm.CamposOcultos &= ";numcaja;tpv;banco"
        End If
        Frm.CampoClave = "id_movimiento"
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.ColorFondo = Color.DarkGray
        Frm.ColorPrimerPlano = Color.White
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.PanelFechasVisibles = True
        Frm.CampoFecha = "fecha"
        ' The stored setting is read as a string and implicitly converted to Integer; with the
        ' default "30" the range runs from 30 days before today to today.
        del = pConfiguracion.VerticalClave("DIAS ATRAS FECHA DESDE VENTANA MOVIMIENTOS", "30")
        ' ToShortDateString drops the time part, so the range bounds are whole days rather than
        ' the current time.
        Frm.FechaDesde = DateAdd(DateInterval.Day, -del, Now).ToShortDateString
        Frm.FechaHasta = Now.ToShortDateString

        Dim FormatoColumnas As New Hashtable
        FormatoColumnas.Add("importe", "N2")
        Frm.EstilosColumnas = FormatoColumnas
        Frm.TotalizarColumnas = "Importe"
        Frm.Show()
        Frm.BringToFront()
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop

        Frm = Nothing
    End Sub

    Private Sub MenDePagosRealizados_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenDePagosRealizados.Click
        MVcursor(Me, Cursors.WaitCursor)

        Dim Frm As New FrmVistaH
        Dim del As Integer
        Dim Columnas As New Hashtable
        ' Payments to suppliers only, using the same hiding, date range and totalling rules as the
        ' general movements view.
        Frm.SqlString = "SELECT * FROM V_movimientos_de_pago ORDER BY fecha"
        Frm.Titulo = "Movimientos de pagos a Proveedores"
        Frm.TituloCorto = "Pagos Proveedores"
        Frm.NombreTabla = "V_movimientos_de_pago"
        Columnas.Add("banco", 140)
        Columnas.Add("factura", 60)
        Columnas.Add("forma", 50)
        Columnas.Add("tipo", 50)
        Columnas.Add("nombre", 260)
        Columnas.Add("operario", 140)
        Columnas.Add("concepto", 200)

        Frm.CamposOcultos = "factura;id_movimiento;id_cierre;id_cuenta;Id_Operario;id_banco;tipo;cuenta;id_tpv;id_maquina;banco;id_documentoid_maquina;id_documento;nombrepc;banco;notas;id_banco"
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            Frm.CamposOcultos &= ";numcaja;tpv;banco;numdoc"
        Else
            Frm.CamposOcultos &= ";numcaja;tpv;banco"
        End If
        Frm.CampoClave = "id_movimiento"
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.PanelFechasVisibles = True
        ' Uses the same stored day count as the general movements window, so changing that setting
        ' moves the start date of all three movement views.
        del = pConfiguracion.VerticalClave("DIAS ATRAS FECHA DESDE VENTANA MOVIMIENTOS", "30")
        Frm.FechaDesde = DateAdd(DateInterval.Day, -del, Now).ToShortDateString
        Frm.FechaHasta = Now.ToShortDateString
        Frm.CampoFecha = "fecha"
        Dim FormatoColumnas As New Hashtable
        FormatoColumnas.Add("importe", "N2")
        Frm.EstilosColumnas = FormatoColumnas
        Frm.TotalizarColumnas = "Importe"
        Frm.Show()


        Frm.BringToFront()
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing

    End Sub

    Private Sub DeCobrosRealizadosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeCobrosRealizadosToolStripMenuItem.Click
        MVcursor(Me, Cursors.WaitCursor)

        Dim Frm As New FrmVistaH
        Dim del As Integer
        Dim Columnas As New Hashtable
        ' Collections from clients only, configured like the payments view but with its own
        ' hidden-column list.
        Frm.SqlString = "SELECT * FROM V_movimientos_de_cobro ORDER BY fecha"
        Frm.Titulo = "Movimientos de cobros a Clientes"
        Frm.TituloCorto = "Cobros Clientes"
        Frm.NombreTabla = "V_movimientos_de_cobro"
        Columnas.Add("banco", 140)
        Columnas.Add("factura", 60)
        Columnas.Add("forma", 50)
        Columnas.Add("tipo", 50)
        Columnas.Add("nombre", 260)
        Columnas.Add("operario", 140)


        Frm.CamposOcultos = "id_movimiento;id_cierre;id_cuenta;Id_Operario,id_banco;tipo;cuenta;Id_Operario;id_tpv;id_maquina;id_documento;nombrepc;banco;notas;id_banco"
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            Frm.CamposOcultos &= ";numcaja;tpv;banco;numdoc"
        Else
            Frm.CamposOcultos &= ";numcaja;tpv;banco"
        End If
        Frm.CampoClave = "id_movimiento"
        Frm.AnchosColumnas = Columnas
        Frm.MdiParent = Me
        Frm.PermitirAñadir = False
        Frm.PermitirModificar = False
        Frm.PanelFechasVisibles = True
        Frm.CampoFecha = "fecha"
        ' With the default of 30, FechaDesde becomes today minus 30 days, with the time part
        ' removed by ToShortDateString.
        del = pConfiguracion.VerticalClave("DIAS ATRAS FECHA DESDE VENTANA MOVIMIENTOS", "30")
        Frm.FechaDesde = DateAdd(DateInterval.Day, -del, Now).ToShortDateString
        Frm.FechaHasta = Now.ToShortDateString

        Dim FormatoColumnas As New Hashtable
        FormatoColumnas.Add("importe", "N2")
        Frm.EstilosColumnas = FormatoColumnas
        Frm.TotalizarColumnas = "Importe"

        Frm.Show()


        Frm.BringToFront()
        ' As in the other views, the handler stays here until the collections window reports it
        ' has closed.
        Do While Frm.Presente = True
            Application.DoEvents()
        Loop
        Frm = Nothing

    End Sub


End Class
