' Handlers on the main MDI window that open filtered grid views, launch tools and run the startup
' checks. Most list handlers fill in a new FrmVistaH with its SQL, column widths, number formats,
' hidden columns and date range, make it an MDI child, and then call Application.DoEvents in a
' loop until its Presente flag turns false, so the handler does not return while the view is open.
' The Shown handler runs the year-rollover reset of the document counters and then the licence
' check, which can end the application. Every configuration read and write goes through the shared
' pConfiguracion object.
Imports System.Data.OleDb

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region " PANELES - VISUALIZACION - MENUS "

    ''' <summary>
    ''' Opens the grid of unpaid documents. It stays in the loop below until the grid closes, and it
    ''' refreshes the grid whenever other code sets the shared pRefrescar flag.
    ''' </summary>
    Private Sub BtnPendientesPago_Click(sender As Object, e As EventArgs) Handles BtnPendientesPago.Click
        Dim f As FrmVistaH, Anchos As Hashtable, Estilos As Hashtable, Titulos As Hashtable
        OcultarPaneles()
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' The bare "WHERE pendiente" keeps only the rows whose pendiente value counts as true in
        ' the database, so documents with nothing outstanding are left out.
        f.SqlString = "SELECT * FROM v_pendientes_cobro WHERE pendiente ORDER BY fecha, numdoc"
        f.Titulo = "Pendientes de Cobro en todos los puestos"
        f.TituloCorto = "Pendientes Cobro"
        f.NombreTabla = "v_pendientes_cobro"
        f.CampoClave = "Id_documento"
        Anchos = New Hashtable
        Anchos.Add("cliente", 220)
        Anchos.Add("concepto", 200)
        Anchos.Add("importe", 80)
        Anchos.Add("abonado", 90)
        Anchos.Add("pendiente", 90)
        f.AnchosColumnas = Anchos
        Estilos = New Hashtable
        Estilos.Add("importe", "N2")
        Estilos.Add("subtotal", "N2")
        Estilos.Add("pendiente", "N2")
        Estilos.Add("abonado", "N2")
        f.EstilosColumnas = Estilos
        Titulos = New Hashtable
        ' The subtotal column is shown under the header "Abonado", and it is also given the same
        ' N2 number format as the other amount columns.
        Titulos.Add("subtotal", "Abonado")
        f.TitulosColumnas = Titulos
        ' The names in this list are separated by semicolons and match the grid's column names, so
        ' the totals row covers the invoiced, paid and outstanding amounts.
        f.TotalizarColumnas = "importe;abonado;pendiente"
        f.PanelFechasVisibles = True
        f.CampoFecha = "fecha"
        ' The date filter starts five years before today, so the grid opens showing about five
        ' years of pending documents.
        f.FechaDesde = DateAdd(DateInterval.Year, -5, Now).ToShortDateString
        f.FechaHasta = Now.ToShortDateString
        f.MdiParent = Me
        ' When the configuration key is set to "1", the numdoc column is hidden as well. The same
        ' key also blocks the Shift+click in PanelLeft_Click that shows the menu.
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then
            f.CamposOcultos = "Id_documento;tipod;id_cuenta;id_maquina;nombrepc;numdoc"
        Else
            f.CamposOcultos = "Id_documento;tipod;id_cuenta;id_maquina;nombrepc"
        End If
        f.TextoAbuscar = ""
        f.Ancho = 0
        f.ColorFondo = pCOLOR_FACTURA
        Dim frm As New FrmTPV
        ' A new FrmTPV is handed to the grid as its editing form, presumably so a chosen document
        ' can be opened there.
        f.FormularioEditable = frm
        f.Show()
        f.BringToFront()
        ' The flag is cleared before the loop starts. Without this, a value left over from earlier
        ' would force a refresh straight away.
        pRefrescar = False
        ' The loop keeps processing window messages so the application stays responsive. On each
        ' pass it checks whether pRefrescar has been set elsewhere, and if so it refreshes the
        ' grid and clears the flag again.
        Do While f.Presente
            If pRefrescar Then
                f.Refrescar()
                pRefrescar = False
            End If
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

    Private Sub MenConfiguracionLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenConfiguracionLocal.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmConfiLocal.Show()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub MenConfiguracionVerticalOculta_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As FrmVistaH, Anchos As Hashtable
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        f.SqlString = "SELECT * FROM Confi_vertical WHERE grupo='_OCULTO'"
        ' The initial SQL is the same as the working SQL, so the grid's starting query is always
        ' limited to the hidden "_OCULTO" configuration group.
        f.SqlStringInicial = f.SqlString
        f.Titulo = "Configuracion"
        f.NombreTabla = "confi_vertical"
        f.CampoClave = "Id"
        Anchos = New Hashtable
        Anchos.Add("nombre1", 300)
        f.AnchosColumnas = Anchos
        f.MdiParent = Me
        f.CamposOcultos = ""
        ' This grid allows editing, which means hidden configuration values can be changed
        ' directly in it. No Handles clause is attached, so this routine runs only if it is wired
        ' up somewhere else.
        f.PermitirModificar = True
        f.Show()
        f.BringToFront()
    End Sub

    Private Sub MenBorradoDeLaBaseDeDatos_Click_2(sender As Object, e As EventArgs) Handles MenBorradoDeLaBaseDeDatos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmBorradoBD.Show()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub MenCompactarLaBaseDeDatos_Click(sender As Object, e As EventArgs) Handles MenCompactarLaBaseDeDatos.Click
        Dim Msg As String
        Msg = "Para compactar la base de datos Dermages debe estar cerrado en los demas ordenadores" & vbNewLine & _
            "¿Desea continuar?"
        ' The compaction only goes ahead after the user confirms that the program has been closed
        ' on the other computers.
        If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Anteción") = vbYes Then

            Try
                Dim filepath As String

                ' The compaction program is expected in the same folder as this application's
                ' executable.
                filepath = Application.StartupPath & "\Compactador2010.exe"

                ' After the external program starts, End stops this application at once, and the
                ' compaction carries on in that separate process. If the start fails, the
                ' exception is shown and the application keeps running.
                System.Diagnostics.Process.Start(filepath)
                End
            Catch ex As Exception
                MsgBox("Compactador2010.exe: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copia de seguridad de la base de datos (carpeta Copias junto a ella, con la fecha y la hora
    ''' en el nombre) y después la compactación, como Herramientas › Compactar.
    ''' </summary>
    Private Sub BtnPanic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPanic.Click
        ' The backup name is the database file name with a prefix in front: the current date as
        ' year, month and day, an underscore, the time as hours, minutes and seconds, and another
        ' underscore. It goes in a Copias folder under pRutaBD, so each backup taken in a
        ' different second gets its own name.
        Dim Copia As String = pRutaBD & "Copias\" & Format(Now, "yyyyMMdd_HHmmss") & "_" & pNombreBD
        Try
            My.Computer.FileSystem.CopyFile(pRutaBD & pNombreBD, Copia)
            MsgBox("Copia de seguridad guardada en " & Copia, MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' If the copy fails, the routine stops here so that compaction never runs without a
            ' fresh backup.
            Exit Sub
        End Try
        ' The compaction handler is called directly. This means the user still sees the
        ' confirmation prompt, and the application ends if the compaction program starts.
        MenCompactarLaBaseDeDatos_Click(sender, e)
    End Sub

    Private Sub EliminarCitasDermaGes()

    End Sub

    Private Sub MenProveedoresDadosDeBaja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenProveedoresDadosDeBaja.Click
        Dim f As FrmVistaH, Anchos As Hashtable, Titulos As Hashtable
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' The view lists supplier accounts (tipo 'P') that are marked inactive. FrmCuentas is the
        ' form used for editing them.
        f.SqlString = "SELECT * FROM CUENTAS WHERE tipo='P' AND activo = 0"
        f.SqlStringInicial = "SELECT * FROM CUENTAS WHERE tipo='P' AND activo =0"
        f.Titulo = "Proveedores de BAJA"
        f.NombreTabla = "CUENTAS"
        f.CampoClave = "Id_cuenta"
        Anchos = New Hashtable
        Anchos.Add("nombre1", 300)
        f.AnchosColumnas = Anchos
        Titulos = New Hashtable
        Titulos.Add("nombre1", "Empresa")
        Titulos.Add("nombre2", "Persona Contacto")
        f.TitulosColumnas = Titulos
        f.MdiParent = Me
        f.ColorFondo = pCOLOR_PROVEEDOR
        ' Everything except the name, contact and phone or address style columns is hidden, so the
        ' grid stays narrow while the full record can still be edited.
        f.CamposOcultos = "Id_cuenta;tipo;fecha;Activo;usuario;clave;nombre3;nombre4;formapago;cc;cPostal;provincia;nif;textodina4;observaciones"
        f.PermitirModificar = True
        Dim frm As New FrmCuentas
        f.FormularioEditable = frm
        f.Show()
        f.BringToFront()
        Do While f.Presente
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

    Private Sub MenClientesDadosDeBaja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenClientesDadosDeBaja.Click
        Dim f As FrmVistaH, Anchos As Hashtable
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' The columns are chosen and renamed in the SQL itself, so the width key is "nombre" (the
        ' alias) and not "nombre1".
        f.SqlString = "SELECT Id_cuenta,Nombre1 as Nombre,Nif,Telefono,Movil,Direccion FROM CUENTAS WHERE tipo='C' AND activo = 0"
        f.SqlStringInicial = f.SqlString
        f.Titulo = "Clientes de BAJA"
        f.NombreTabla = "CUENTAS"
        f.CampoClave = "Id_cuenta"
        Anchos = New Hashtable
        Anchos.Add("nombre", 300)
        Anchos.Add("direccion", 200)
        Anchos.Add("telefono", 150)
        f.AnchosColumnas = Anchos
        f.MdiParent = Me
        f.ColorFondo = pCOLOR_CLIENTE
        f.CamposOcultos = "Id_cuenta"
        f.PermitirAñadir = False
        f.PermitirModificar = True
        ' When the query returns exactly one row, the grid is asked to return that row directly.
        f.RetornarFilaSiSoloUna = True
        Dim frm As New FrmCuentas
        f.FormularioEditable = frm
        f.Show()
        f.BringToFront()
        Do While f.Presente
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

    Private Sub MenApiclas_Click(sender As Object, e As EventArgs)
        MsgBox("En construcción")
    End Sub

    Private Sub MenDesgloceDeFacturas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenDesgloceDeFacturas.Click
        Dim f As FrmVistaH, Anchos As Hashtable, Estilos As Hashtable
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' Documents for account 4 and rows with no invoice number are left out, so only real
        ' invoices are listed.
        f.SqlString = "SELECT Fecha, Factura, Cuenta, BaseImp, IGIC, Importe, Operario FROM V_DOCUMENTOS " _
                    & " WHERE (ID_cuenta <> 4) AND ( Factura <>'' AND Factura Is Not Null) "
        ' The starting query adds a limit of the last five days, using a date literal wrapped in #
        ' as Access SQL expects. This matches the date range given to the panel below.
        f.SqlStringInicial = f.SqlString & " AND fecha > #" & fechaUSA(DateAdd(DateInterval.Day, -5, Now)) & "# "
        f.Titulo = "Deglose de facturas"
        ' The table name is set to the full SELECT text, and the key field is empty. Both fit a
        ' grid that is read-only, since adding and changing are turned off below.
        f.NombreTabla = f.SqlString
        f.CampoClave = ""
        Anchos = New Hashtable
        Anchos.Add("cuenta", 300)
        f.AnchosColumnas = Anchos
        f.MdiParent = Me
        f.ColorFondo = Color.MediumPurple
        f.ColorPrimerPlano = Color.White
        f.PermitirAñadir = False
        f.PermitirModificar = False
        f.TotalizarColumnas = "importe;baseimp;igic"
        Estilos = New Hashtable
        Estilos.Add("igic", "n2")
        Estilos.Add("baseimp", "n2")
        Estilos.Add("importe", "n2")
        f.EstilosColumnas = Estilos
        f.PanelFechasVisibles = True
        f.CampoFecha = "fecha"
        f.FechaDesde = DateAdd(DateInterval.Day, -5, Now).ToShortDateString
        f.FechaHasta = Now.ToShortDateString
        f.Show()
        f.BringToFront()
        Do While f.Presente
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

#End Region

#Region "LICENCIA"

    Private Sub MDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim DiasDegracia As Long
        ' pArriba and pIzquierda are shared offsets. They grow by the menu height and are set to
        ' the left panel width, so that child windows can be placed clear of those bars.
        If MenuStrip.Visible Then
            pArriba += MenuStrip.Height
        End If
        If PanelLeft.Visible Then
            pIzquierda = PanelLeft.Width
        End If
        '___________________________________________________________________________________________LIBERAR
        Dim Msg As String
        Dim AñoGuardado As Boolean = False
        ' If the working-year key does not exist yet, it is created with the current year. Then,
        ' if the first invoice counter in contadores reads as 0, the user is asked whether all
        ' counters should be reset.
        If pConfiguracion.VerticalClave("AÑO EN CURSO FORMATO 9999", "?") = "" Then
            pConfiguracion.VerticalSet("AÑO EN CURSO FORMATO 9999", "_OCULTO") = Now.Year.ToString
            ' AÑO llega vacio??? para comproberar si la tabla de contadores tiene un numero en NumFac
            Dim cnsql As OleDbConnection
            cnsql = New OleDbConnection
            cnsql.ConnectionString = pCadenaConexion
            cnsql.Open()
            Try
            Dim sqlcm = New OleDbCommand("SELECT TOP 1 NumFac FROM contadores", cnsql)
            ' The invoice counter is read inside Try so that the connection is closed by Finally
            ' even if the query or the prompt fails.
            If sqlcm.ExecuteScalar = 0 Then
                Msg = "Se ha creado la clave <AÑO EN CURSO>. ¿Desea poner el contador de facturas, albaranes y presupuestos a cero?"
                If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    AñoGuardado = True
                Else
                    AñoGuardado = False
                End If
            End If
            Finally
            cnsql.Close()
            End Try
        Else
            ' If a year is already stored but differs from the year on the clock, the counters are
            ' reset without asking and the new year is saved. For example, a stored value one year
            ' behind the clock triggers the reset the first time the program starts in the new
            ' year.
            If pConfiguracion.VerticalClave("AÑO EN CURSO FORMATO 9999", "?") <> Now.Year.ToString Then
                ' El año de la configuracion es diferente al que coresponde con la fecha del servidor..
                AñoGuardado = True
                pConfiguracion.VerticalSet("AÑO EN CURSO FORMATO 9999", "_OCULTO") = Now.Year.ToString
            End If
        End If

        If AñoGuardado = True Then
            Dim cn = New OleDbConnection
            cn.ConnectionString = pCadenaConexion
            cn.Open()
            ' Every document counter is set to zero in one statement, so numbering for invoices,
            ' delivery notes, quotes and the other document types starts again together.
            Dim cm = New OleDbCommand("UPDATE contadores SET NumAlbaran=0,NumPresupuesto=0,NumFac=0, NumFacO=0,NumParte=0, NumCompra=0,NumCaja=0,NumGasto=0,NumPedido=0", cn)
            cm.ExecuteNonQuery()
            cn.Close()
        End If
        '___________________________________________________________________________________________/LIBERAR
        MVcursor(Me, Cursors.Default)

        ' ************************************************************************************  LICENCIA
        Dim LaClase As New claseRegistro

        ' The trial lasts 36 days, and warnings start after day 26. For example, 30 elapsed days
        ' shows "Quedan 6 dias", 36 or more days blocks use, and 26 days or fewer shows nothing.
        LaClase.DiasCaducidad = 36
        LaClase.DiasAviso = 26


        Dim CIFEncriptado As String = pConfiguracion.VerticalClave("CIF", "")
        Dim ClavPrimEncript As String = pConfiguracion.VerticalClave("CLAVE PRIMARIA", "?")
        ' There is no stored primary key yet. If the CIF value is empty, the initial data is
        ' requested. If the CIF exists and a CLAVE INICIAL row is present, that row is deleted and
        ' the initial data is requested. If the CIF exists and there is no such row, the
        ' application ends.
        If ClavPrimEncript = "" Or ClavPrimEncript = "?" Then
            'TIENE uN cifencriptado vacio. En toda aplicación debe haber una razon social, si no hay no continua
            Dim PedirDatosIniciales As Boolean = (CIFEncriptado.Trim = "")
            If Not PedirDatosIniciales Then 'TIENE uN cifenricp perfecto, y entonces la clave inicial vacio pasa a rojo asi que borra la clave inicial
                If pConfiguracion.VerticalClave("CLAVE INICIAL", "?") <> "" Then
                    Dim cn As New OleDbConnection
                    cn.ConnectionString = pCadenaConexion
                    cn.Open()
                    Dim CO As New OleDbCommand("DELETE FROM confi_vertical WHERE clave='CLAVE INICIAL';", cn)
                    CO.ExecuteNonQuery()
                    cn.Close()
                    PedirDatosIniciales = True
                Else
                    MsgBox("Ha habido un problema con la licencia de uso de esta aplicación. No se puede usar en este estado.", MsgBoxStyle.Critical)
                    End
                End If
            End If
            If PedirDatosIniciales Then
                ' The loop ends in only two ways: the user confirms the initial-data dialog, or
                ' the application ends.
                Do While True
                    FrmDatosIniciales.ShowDialog()
                    If FrmDatosIniciales.SelecionOK Then
                        ' The timestamp saved as the new primary key is one day before now, in
                        ' day, month, year, hour, minute, second order. It is encrypted with
                        ' LaClase before it is stored.
                        Dim Ant As String = Format(DateAdd(DateInterval.Day, -1, Now), "ddMMyyyyHHmmss")
                        Dim D As String = LaClase.Encriptar(Ant)
                        pConfiguracion.VerticalSet("CLAVE PRIMARIA", "_OCULTO") = D
                        ClavPrimEncript = D
                        pConfiguracion = New ClaseSetup
                        pConfiguracion.CodigoOperario = Id_Operario ' el operario de la entrada, que la nueva instancia aún no tiene
                        CIFEncriptado = pConfiguracion.VerticalClave("CIF", "") ' el CIF recién dado, contra el que se comprueba la licencia
                        Exit Do
                    Else
                        MsgBox("No se puede continuar si no se facilita el los datos de la consulta o titular", MsgBoxStyle.Critical)
                        End
                    End If
                Loop
            End If
        End If

        ' The secondary key is decrypted and compared with the stored CIF value. If they match,
        ' the copy is registered. If they differ, the trial countdown is measured from the
        ' decrypted primary key.
        Dim CompRGSTU As String = pConfiguracion.VerticalClave("CLAVE SECUNDARIA", "?")

        CompRGSTU = LaClase.Desencriptar(CompRGSTU)

        If CompRGSTU <> CIFEncriptado Then
            ClavPrimEncript = LaClase.Desencriptar(ClavPrimEncript)
            DiasDegracia = LaClase.DiasTrascurridosDesdeFecha(ClavPrimEncript)
            RegistradoOK = False
            ' DiasQuedan is set even when no warning follows. It is the number of days left before
            ' the 36-day limit.
            DiasQuedan = LaClase.DiasCaducidad - DiasDegracia
            If DiasDegracia > LaClase.DiasAviso Then
                If DiasDegracia >= LaClase.DiasCaducidad Then
                    MsgBox("El perido de pruebas ha finalizdo. Si desea continuar usando esta aplicación, debe aquirir una licencia.", MsgBoxStyle.Critical)
                    FrmRegistro.valorAcodificar = CIFEncriptado
                    ' When the trial has expired, the registration dialog is shown with the CIF
                    ' value, and the application ends once that dialog closes, whatever the
                    ' outcome.
                    FrmRegistro.ShowDialog()
                    End
                Else
                    MsgBox("Quedan " & DiasQuedan & " dias para que finalice el periodo de pruebas." & vbNewLine _
                         & "Si esta aplicación es de su agarado, se recomienda que adquiera un número de licencia.", MsgBoxStyle.Information)
                End If
            End If
        Else
            RegistradoOK = True
        End If
        ' The label shows "OK" for a registered copy. Otherwise it shows the number of trial days
        ' that have passed, which stays 0 when the secondary key matched.
        If RegistradoOK Then LabPP.Text = "OK" Else LabPP.Text = DiasDegracia
    End Sub

#End Region

    Private Sub Timer2Sgs_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2Sgs.Tick
        ' The timer is switched off on its first tick, so each message disappears only once after
        ' it is shown.
        Timer2Sgs.Enabled = False
        LabMsg.Text = ""
    End Sub

    Private Sub LabMsg_Click(sender As Object, e As EventArgs) Handles LabMsg.Click
        LabMsg.Visible = False
    End Sub

    Private Sub tsbTPV_Click(ByVal sender As Object, ByVal e As EventArgs)
        MVcursor(Me, Cursors.WaitCursor)
        Dim f As New FrmTPV
        f.MdiParent = Me
        f.ModoTPV = True
        f.NumeroDocumento = "F"
        f.Id_Operario = pConfiguracion.CodigoOperario
        f.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        ' If the generic customer account is "0" or empty, it is saved as 1 and read again. This
        ' way the sale never starts without an account.
        If f.C_Cuenta = "0" Or f.C_Cuenta = "" Then
            pConfiguracion.VerticalSet("CUENTA GENERICA CLIENTE", "_OCULTO") = 1
            f.C_Cuenta = pConfiguracion.VerticalClave("CUENTA GENERICA CLIENTE", "1")
        End If
        f.Show()
        f.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub CalculadoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalculadoraToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("calc.exe")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Click_Nombre_Operario(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As FrmVistaH, frm As FrmTPV
        Dim SQLb As String = "SELECT * FROM V_COMISIONES_OPERARIOS "
        Dim Anchos As Hashtable
        OcultarPaneles()
        Dim BT As Button = CType(sender, Button)
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' A Tag of 0 means the button stands for all operators. Any other Tag filters the rows by
        ' the button text, with single quotes doubled so that a name containing an apostrophe
        ' stays valid SQL.
        If BT.Tag = 0 Then
            f.SqlString = SQLb
        Else
            f.SqlString = SQLb & " WHERE NOMBRE = '" & Replace(BT.Text, "'", "''") & "'"
        End If
        f.NombreTabla = "V_COMISIONES_OPERARIOS"
        f.Titulo = "Facturado por " & BT.Text
        f.TituloCorto = BT.Text
        f.CampoClave = "numdoc"
        Anchos = New Hashtable
        Anchos.Add("nombre", 230)
        Anchos.Add("%", 40)
        Anchos.Add("fecha", 90)
        Anchos.Add("numdoc", 90)
        f.AnchosColumnas = Anchos
        f.TotalizarColumnas = "importe facturado;importe medico"
        f.CamposOcultos = "id_operario"
        Dim estilos As New Hashtable
        ' The format keys are written in brackets because these column names contain spaces. The
        ' totals list above uses the same names without brackets.
        estilos.Add("[importe facturado]", "N2")
        estilos.Add("[importe medico]", "N2")
        f.EstilosColumnas = estilos
        f.CampoFecha = "fecha"
        f.PanelFechasVisibles = True
        ' The start date is built as day/month/year for the first day of the current month, so the
        ' grid opens on month-to-date figures.
        f.FechaDesde = "01/" & Now.Month & "/" & Now.Year
        f.FechaHasta = Now.ToShortDateString
        f.MdiParent = Me
        f.ColorFondo = pCOLOR_FACTURA
        f.PermitirModificar = False
        f.PermitirAñadir = False
        f.PermitirBorrar = False
        frm = New FrmTPV
        f.FormularioEditable = frm
        f.Show()
        f.BringToFront()
        Do While f.Presente
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

    Private Sub Click_Nombre_Medico(ByVal sender As Object, ByVal e As EventArgs)
        OcultarPaneles()
        Dim f As FrmVistaH, frm As FrmTPV
        Dim Anchos As Hashtable, Titulos As Hashtable
        Dim BT As Button = CType(sender, Button)
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        ' A Tag of 0 shows every doctor. Otherwise the Tag value itself is the c_medico code used
        ' in the filter.
        If BT.Tag = 0 Then
            f.SqlString = "SELECT * FROM v_facturado_por_medico"
        Else
            f.SqlString = "SELECT * FROM v_facturado_por_medico WHERE c_medico=" & BT.Tag
        End If
        f.NombreTabla = "v_facturado_por_medico"
        f.Titulo = "Facturado por " & BT.Text
        f.TituloCorto = BT.Text
        f.CampoClave = "id_documento"
        Anchos = New Hashtable
        Anchos.Add("medico", 230)
        Anchos.Add("paciente", 230)
        Anchos.Add("fecha", 80)
        Anchos.Add("numdoc", 80)
        Anchos.Add("descripcion", 250)
        Anchos.Add("pc", 80)
        Anchos.Add("importe", 80)
        Anchos.Add("importe facultativo", 80)
        f.AnchosColumnas = Anchos
        f.TotalizarColumnas = "pc;pvp;importe;importe facultativo"
        Titulos = New Hashtable
        Titulos.Add("cantidad", "Cant.")
        Titulos.Add("tanto", "%")
        f.TitulosColumnas = Titulos
        Dim estilos As New Hashtable
        estilos.Add("importe", "N2")
        estilos.Add("pc", "N2")
        estilos.Add("pvp", "N2")
        estilos.Add("importe facultativo", "N2")
        estilos.Add("tanto", "N1")
        f.EstilosColumnas = estilos
        f.CampoFecha = "fecha"
        f.PanelFechasVisibles = True
        f.FechaDesde = "01/" & Now.Month & "/" & Now.Year
        f.FechaHasta = Now.ToShortDateString
        f.MdiParent = Me
        f.ColorFondo = pCOLOR_FACTURA
        f.CamposOcultos = "c_medico;id_cuenta;id_linea;id_documento;id;"
        ' The first part of the list ends with a semicolon, so adding these names straight after
        ' it keeps the list correctly separated.
        f.CamposOcultos += "pvp;cantidad;tanto"
        f.ImpresionDGVapaisado = True
        ' When a single doctor is shown, the medico column is hidden, because its value would be
        ' the same on every row.
        If BT.Tag > 0 Then
            f.CamposOcultos += ";medico"
        End If
        f.PermitirModificar = False
        f.PermitirAñadir = False
        f.PermitirBorrar = False
        frm = New FrmTPV
        f.FormularioEditable = frm
        f.Show()
        f.BringToFront()
        Do While f.Presente
            Application.DoEvents()
        Loop
        f = Nothing
    End Sub

    Private Sub BtnCancelarCliente_Click(sender As Object, e As EventArgs) Handles BtnCancelarCliente.Click
        OcultarPaneles()
    End Sub

    Private Sub BtnCancelarProveedor_Click(sender As Object, e As EventArgs) Handles BtnCancelarProveedor.Click
        OcultarPaneles()
    End Sub

    Private Sub PanelLeft_Click(sender As Object, e As EventArgs) Handles PanelLeft.Click
        '*** Muestra los menus en caso necesario
        If Not My.Computer.Keyboard.ShiftKeyDown Then Exit Sub
        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "?") = "1" Then Exit Sub
        OcultarPaneles()
        MenuStrip.Visible = True
    End Sub

    Private Sub BtnTodosArticulos_Click(sender As Object, e As EventArgs) Handles BtnTodosArticulos.Click
        Dim f As FrmVistaH, frm As FrmArticulosEdicion
        MVcursor(Me, Cursors.WaitCursor)
        f = New FrmVistaH
        f.SqlString = "SELECT id_articulo,CODART,DESCRIPCION,PVP,CANTIDAD,FAMILIA,SUBFAMILIA,ALMACEN,SIMILARES FROM V_ARTICULOS_ALTA " _
                    & "ORDER BY descripcion"
        f.Titulo = "Almacén"
        f.NombreTabla = "V_ARTICULOS_ALTA"
        f.CampoClave = "Id_articulo"
        Dim anchos As New Hashtable
        anchos.Add("descripcion", 250)
        anchos.Add("familia", 140)
        f.AnchosColumnas = anchos
        Dim estilos As New Hashtable
        estilos.Add("pvp", "N2")
        f.EstilosColumnas = estilos
        Dim VP As New Hashtable
        VP.Add("familia", "VARIOS")
        VP.Add("subfamilia", "VARIOS")
        ' New articles added through the grid start with family and subfamily set to "VARIOS".
        f.ValoresPredefinidos = VP
        f.MdiParent = Me
        f.ColorFondo = pCOLOR_ALMACEN
        f.CamposOcultos = "Id_articulo;almacen;similares"
        f.PermitirAñadir = False
        f.PermitirModificar = False
        frm = New FrmArticulosEdicion
        f.FormularioEditable = frm
        ' The article editor opens as a modal dialog. This handler has no waiting loop, so it
        ' returns as soon as the grid is shown and then hides the panels.
        f.FormularioEditableModal = True
        f.Show()
        f.BringToFront()
        OcultarPaneles()
    End Sub

End Class
