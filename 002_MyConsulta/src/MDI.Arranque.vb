' Builds the main MDI window at startup and routes its menu and toolbar clicks to child forms. The
' Load handler localises captions from the Idioma resources and reads the local setup. It then
' opens the shared OleDb connection, loads the doctors table and shows the login dialog. From the
' logged-in user it sets permissions, builds the agenda buttons and creates one toolbar button per
' "ESP_" table. Several handlers share the VentanaLLamante field: when no patient is selected, a
' handler stores its target in that field and fires the patient search.
' ToolStripButtonBuscar_Click then reads the field to reopen the requested window once a patient
' is chosen.
Imports System.Windows.Forms

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Unhandled exceptions on the UI thread go to BasMyConsulta.Application_ThreadException
        ' from here on, so errors raised by the later steps of Load are reported there.
        AddHandler Application.ThreadException, New Threading.ThreadExceptionEventHandler(AddressOf BasMyConsulta.Application_ThreadException)

        ' Captions come from the Idioma resource set, so the menus follow the resource culture in
        ' use rather than text fixed in the designer.
        MenuToolStripMenuItem.Text = My.Resources.Idioma.Menu
        MenHerramientas.Text = My.Resources.Idioma.Herramientas
        ListadosToolStripMenuItem.Text = My.Resources.Idioma.Listados
        WindowsMenu.Text = My.Resources.Idioma.Ventana
        HelpMenu.Text = My.Resources.Idioma.Ayuda
        MenAcercaDe.Text = My.Resources.Idioma.AcercaDe
        ManualUsuarioToolStripMenuItem.Text = My.Resources.Idioma.ManualUsuario

        PacientesToolStripMenuItem.Text = My.Resources.Idioma.Pacientes
        AgendaCitasToolStripMenuItem.Text = My.Resources.Idioma.Citas
        ConfiguracionLocalToolStripMenuItem.Text = My.Resources.Idioma.Configuracion
        MenSAT.Text = My.Resources.Idioma.Acciones
        CadenaDeConexiónToolStripMenuItem.Text = My.Resources.Idioma.RutaYusuario
        ConfiguracionHorizontalToolStripMenuItem.Text = My.Resources.Idioma.ConfiguracionMultiple
        ConfiguraciónVerticalToolStripMenuItem.Text = My.Resources.Idioma.ConfiguracionComun
        UsuariosToolStripMenuItem.Text = My.Resources.Idioma.Usuarios
        ColorToolStripMenuItem.Text = My.Resources.Idioma.Color
        ActivaciónDelProgramaToolStripMenuItem.Text = My.Resources.Idioma.ActivacionPrograma

        MenAgendas.Text = My.Resources.Idioma.Agendas
        MenListaEspera.Text = My.Resources.Idioma.ListaEspera
        MenBuscar.Text = My.Resources.Idioma.Buscar

        MenPaciente.Text = My.Resources.Idioma.Paciente
        MenMedicamentos.Text = My.Resources.Idioma.Medicamentos
        MenRecetas.Text = My.Resources.Idioma.Recetas
        MenMensajeria.Text = My.Resources.Idioma.Mensajeria
        MenRenumeraNHistoriaClinica.Text = My.Resources.Idioma.RenumerarHC
        BorrarBaseDeDatosToolStripMenuItem.Text = My.Resources.Idioma.BorrarBaseDatos
        BorrarCitasAgendaAntiguasToolStripMenuItem.Text = My.Resources.Idioma.BorrarAgendaCitas
        PanelTécnicoToolStripMenuItem.Text = My.Resources.Idioma.PanelTecnico

        ToolStripButtonMedicinaGeneral.Text = My.Resources.Idioma.MGeneral
        ToolStripButtonPsiquiatria.Text = My.Resources.Idioma.Psiquiatria
        ToolStripButtonEcografia.Text = My.Resources.Idioma.Ecografia
        ToolStripButtonRadiografia.Text = My.Resources.Idioma.Radiologia

        Try


            ' CargarSetUpPuestoXml runs before the provider factory and connection below are
            ' created from pProveedorDatos and pCadenaConexion.
            CargarSetUpPuestoXml()


            '-----------------------------------------------
            pFabrica = System.Data.Common.DbProviderFactories.GetFactory(pProveedorDatos)
            ' pConexion is opened here and stays open for the rest of Load, because the later Fill
            ' and GetOleDbSchemaTable calls both use it.
            pConexion = New OleDb.OleDbConnection(pCadenaConexion)
            Dim cmd As String = "SELECT * FROM agenda_medicos"
            Try
                pConexion.Open()
            Catch ex As Exception
                ' The message is upper-cased before searching, so any letter case of the provider
                ' name matches. That message means the OleDb provider is not installed, so the
                ' user is guided to install it instead of seeing a raw error.
                If InStr(ex.Message.ToUpper, "ACE.OLEDB") > 0 Then
                    MsgBox("INFORMACION:" & vbCrLf &
                           "Su ordenador necesita actualizar instalar un componente de Microsoft para que funcione este programa", MsgBoxStyle.Information)
                    MsgBox("Para solventar este problema debe descargar y ejecutar  'AccessDatabaseEngine.exe' de internet.", MsgBoxStyle.Information)
                    If MsgBox("¿Quiere intentar descargar AccessDatabaseEngine desde Microsoft?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle)) = MsgBoxResult.Yes Then
                        Try
                            ' Process.Start with a web address opens the download page in the
                            ' default browser. If that fails, only its error is shown and the
                            ' program still closes below.
                            System.Diagnostics.Process.Start("http://www.microsoft.com/es-ES/download/details.aspx?id=13255")
                        Catch ex2 As Exception
                            MsgBox(ex2.Message, MsgBoxStyle.Critical)
                        End Try
                    End If
                Else
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End If
                ' Whatever the cause of the connection failure, the user is told and the
                ' application ends, because nothing after this point can run without a database.
                MsgBox(My.Resources.Idioma.PulseAceptarCerrarPrograma, MsgBoxStyle.Information)
                End
            End Try


            '-----------------------------------------------
            pConfiguracion = New ClaseSetup
            Dim objConsulta As New OleDb.OleDbDataAdapter(cmd, pConexion)
            tMedicos = New Data.DataTable
            ' tMedicos keeps every agenda_medicos row; Click_Agenda and Click_Agenda_Config later
            ' look up C_Medico in it by matching the clicked item's text against "nombre".
            objConsulta.Fill(tMedicos)

            ' The login dialog is modal and shown before ClaseMedicos is created, so pMedicos and
            ' UsuarioSeleccionado below are built after the user has logged in.
            FrmClave.ShowDialog()
            pMedicos = New ClaseMedicos
            pMedicos.C_UsuarioPorDefectoPrograma = pC_UsuarioPorDefectoPrograma
            ' permisos de escrituras en bd
            If pMedicos.UsuarioSeleccionado.PermitirMantenimiento Then
                ' Users with PermitirMantenimiento get the tools, local configuration and MenSAT
                ' menus; all others have them disabled.
                MenHerramientas.Enabled = True
                ConfiguracionLocalToolStripMenuItem.Enabled = True
                MenSAT.Enabled = True
            Else
                MenHerramientas.Enabled = False
                ConfiguracionLocalToolStripMenuItem.Enabled = False
                MenSAT.Enabled = False
            End If
            ' permisos ver icono
            If pMedicos.UsuarioSeleccionado.SoloFiliacion Then
                ' SoloFiliacion users keep patient identification but lose the clinical buttons
                ' and the medicines menu and button.
                ToolStripButtonPsiquiatria.Enabled = False
                ToolStripButtonEcografia.Enabled = False
                ToolStripButtonRadiografia.Enabled = False
                ToolStripBtnMedicamentos.Enabled = False
                MenMedicamentos.Enabled = False
                ToolStripButtonAsociados.Enabled = False
            Else
                ToolStripButtonPsiquiatria.Enabled = True
                ToolStripButtonEcografia.Enabled = True
                ToolStripButtonRadiografia.Enabled = True
                ToolStripBtnMedicamentos.Enabled = True
                MenMedicamentos.Enabled = True
                ToolStripButtonAsociados.Enabled = True
            End If
            If pMedicos.UsuarioSeleccionado.Recetas Then
                ' The prescriptions button and menu are enabled only when the user's Recetas flag
                ' is set.
                ToolStripBtnRecetas.Enabled = True
                MenRecetas.Enabled = True
            Else
                ToolStripBtnRecetas.Enabled = False
                MenRecetas.Enabled = False
            End If

            ToolStripStatusLabelNombreCorto.Text = pMedicos.UsuarioSeleccionado.NombreCorto
            ' Generando los botones de la agenda en el panel izquierdo
            If pMedicos.ConAgenda.Rows.Count > 1 Then
                ' Each new button is placed 2 pixels below the previous one, starting at 4. For
                ' example, with a height of 30 the tops are 4, 36 and 68.
                Dim yTemp As Integer = 4
                For Each dtr As DataRow In pMedicos.ConAgenda.Rows
                    ' Rows with a null name are skipped, so they get neither a dropdown entry nor
                    ' a panel button.
                    If Not IsDBNull(dtr("nombre")) Then
                        ToolStripDropDownButtonAgenda.DropDownItems.Add(CStr(dtr("nombre")), My.Resources.Resources.AgendaVista, AddressOf Click_Agenda)
                        Dim btn As New Button
                        btn.BackColor = System.Drawing.Color.Gainsboro
                        ' Every new button copies its image, alignment and size from BtnAgenda0,
                        ' so all agenda buttons look like that one.
                        btn.Image = BtnAgenda0.Image
                        btn.ImageAlign = BtnAgenda0.ImageAlign
                        btn.TextAlign = BtnAgenda0.TextAlign
                        btn.Width = BtnAgenda0.Width
                        btn.Height = BtnAgenda0.Height
                        ' The dropdown entry and the panel button share Click_Agenda, which finds
                        ' the doctor from the button text.
                        AddHandler btn.Click, AddressOf Click_Agenda
                        btn.Text = CStr(dtr("nombre"))
                        btn.Left = 0
                        btn.Top = yTemp
                        yTemp += btn.Height + 2
                        PanLeft.Controls.Add(btn)
                        btn.Visible = True

                    End If
                Next
            Else
                ToolStripDropDownButtonAgenda.Visible = False
            End If

            ' The menu items reuse the toolbar icons, so both places show the same image for each
            ' action.
            MenListaEspera.Image = ToolStripButtonListaEspera.Image
            MenBuscar.Image = ToolStripButtonBuscar.Image
            MenPaciente.Image = ToolStripBtnPaciente.Image
            MenMedicamentos.Image = ToolStripBtnMedicamentos.Image
            MenRecetas.Image = ToolStripBtnRecetas.Image

        Catch ex As Exception
            ' Any other error during initialisation shows its message and ends the application.
            MsgBox("Error inicial: " & ex.Message)
            End
        End Try
        'cargar parametros de la configuracion vertical del listado de consultas
        CargarSetUpMyConsultaXml()
        If pRutaBD = "" Then
            ' An empty pRutaBD falls back to the executable folder with a trailing backslash, so
            ' the Word folders below default to its "Plantillas\" and "Informes\" subfolders.
            pRutaBD = Application.StartupPath & "\"
        End If
        ' VerticalClave returns the stored value for the key, or the given default when there is
        ' none. The result sets the template and output folders used by msWord.
        msWord.pcDirPlantilla = CStr(pConfiguracion.VerticalClave("RUTA PLANTILLAS WORD", pRutaBD & "Plantillas\"))
        msWord.pcDirTrabajo = CStr(pConfiguracion.VerticalClave("RUTA INFORMES WORD", pRutaBD & "Informes\"))


        For Each dtr As DataRow In pMedicos.ConAgenda.Rows
            ' This loop runs whatever the row count, so the agenda configuration submenu gets one
            ' entry per ConAgenda row. Each entry opens FrmAgendaSetup through
            ' Click_Agenda_Config.
            ConfiguracionDeAgendasToolStripMenuItem.DropDownItems.Add(CStr(dtr("nombre")), Nothing, AddressOf Click_Agenda_Config)
        Next

        'Si se oculta los botones del mdi (20170926)
        If pConfiguracion.VerticalClave("OCULTAR BOTON MEDICINA GENERAL", "0") = "1" Then
            ' Only the exact value "1" hides a specialty button; each one is hidden together with
            ' its separator.
            ToolStripButtonMedicinaGeneral.Visible = False
            ToolStripSeparatorMedicinaG.Visible = False
        End If
        If pConfiguracion.VerticalClave("OCULTAR BOTON PSIQUIATRIA", "0") = "1" Then
            ToolStripButtonPsiquiatria.Visible = False
            ToolStripSeparatorPsiquiatria.Visible = False
        End If
        If pConfiguracion.VerticalClave("OCULTAR BOTON ECOGRAFIA", "0") = "1" Then
            ToolStripButtonEcografia.Visible = False
            ToolStripSeparatorEcografia.Visible = False
        End If
        If pConfiguracion.VerticalClave("OCULTAR BOTON RADIOGRAFIA", "0") = "1" Then
            ' The radiology button is hidden without a separator.
            ToolStripButtonRadiografia.Visible = False
        End If

        'Nueva forma de cargar opciones menu mdi
        ' Cargando barra especialidades

        '' 1) Vamos a obtener listado de especialidades desde la BBDD 
        Dim dataTbl As System.Data.DataTable = pConexion.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)
        ' 2) Las metemos en un array list quitando tablas sistema (o empezadas por más)
        listaUSR = New ArrayList
        For indice As Integer = 0 To dataTbl.Rows.Count - 1
            ' Column 2 of the OleDb Tables schema is TABLE_NAME. Only tables whose names start
            ' with "ESP_" become specialty buttons, and system tables are excluded.
            If Not dataTbl.Rows(indice)(dataTbl.Columns(2).ColumnName).ToString.StartsWith("MSys") AndAlso dataTbl.Rows(indice)(dataTbl.Columns(2).ColumnName).ToString.StartsWith("ESP_") Then
                listaUSR.Add(dataTbl.Rows(indice)(dataTbl.Columns(2).ColumnName).ToString)
            End If
        Next
        ' 3) Ordeno la lista alfabéticamente para priorizar las usuales
        listaUSR.Sort()
        ' The list is sorted, so the first nine names get PictureBox1 to PictureBox9 in order and
        ' every later name gets PictureBox0.
        For indice As Integer = 0 To listaUSR.Count - 1
            Dim pb As Image
            Select Case indice
                Case 0
                    pb = PictureBox1.Image
                Case 1
                    pb = PictureBox2.Image
                Case 2
                    pb = PictureBox3.Image
                Case 3
                    pb = PictureBox4.Image
                Case 4
                    pb = PictureBox5.Image
                Case 5
                    pb = PictureBox6.Image
                Case 6
                    pb = PictureBox7.Image
                Case 7
                    pb = PictureBox8.Image
                Case 8
                    pb = PictureBox9.Image
                Case Else
                    pb = PictureBox0.Image
            End Select
            ' Mid from position 5 drops the four-character "ESP_" prefix, so table "ESP_X" shows
            ' as "X". Each button is followed by a separator.
            ToolStrip.Items.Add(Mid(listaUSR(indice).ToString, 5), pb, AddressOf Clic_Especialidad)
            ToolStrip.Items.Add(New System.Windows.Forms.ToolStripSeparator)
        Next
    End Sub

    Private Sub Clic_Especialidad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Apertura de ventana multidocumento (especialidades medicas) camnbian capa y controles
        Dim btn As ToolStripButton = CType(sender, ToolStripButton)
        ' With no patient selected, the button text is stored in VentanaLLamante and the search is
        ' started. ToolStripButtonBuscar_Click then reaches its Case Else and opens this same
        ' specialty window for the chosen patient.
        If Val(mdiPaciente.CP) = 0 Then
            Text = btn.Text
            VentanaLLamante = btn.Text
            Me.ToolStripButtonBuscar.PerformClick()
            Return
        End If
        Dim frmEspecialidad As New FrmEspecialidad_ListaConsulta
        frmEspecialidad.MdiParent = Me
        frmEspecialidad.CP = mdiPaciente.CP
        ' NombreTabla receives the button text, which has no "ESP_" prefix.
        frmEspecialidad.NombreTabla = btn.Text
        frmEspecialidad.Show()
        frmEspecialidad.BringToFront()

    End Sub

    ''' <summary>
    ''' Click_Agenda_Config is for the configuration submenu items. The item's ToString is matched
    ''' against each doctor name, and an FrmAgendaSetup opens for every matching row.
    ''' </summary>
    Private Sub Click_Agenda_Config(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i As UShort = 0 To tMedicos.Rows.Count - 1
            If ("" & tMedicos.Rows(i)("nombre")) = sender.ToString Then
                Dim frmAgendaSetup As New FrmAgendaSetup
                frmAgendaSetup.c_medico = tMedicos.Rows(i)("C_Medico")
                frmAgendaSetup.MdiParent = Me
                frmAgendaSetup.Show()

            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts the paciente rows through a new connection made by the provider factory, not through
    ''' pConexion. It returns 99999 if the count query throws, and disposes the connection either
    ''' way.
    ''' </summary>
    Private Function NummeroDepacientes()
        Dim cn As System.Data.Common.DbConnection = pFabrica.CreateConnection
        cn.ConnectionString = pCadenaConexion
        Dim cmd As System.Data.Common.DbCommand = pFabrica.CreateCommand()
        cmd.Connection = cn
        cmd.CommandText = "SELECT COUNT (*) FROM paciente"
        cn.Open()
        Dim x As Integer = 0
        Try
            x = CInt(cmd.ExecuteScalar)
        Catch ex As Exception
            x = 99999
        End Try
        cn.Dispose()
        Return x
    End Function

    Private Sub Click_Tratamiento(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Click_Tratamiento follows the same no-patient rule as the specialty buttons. Since the
        ' stored "tratamientos" does nothing in ToolStripButtonBuscar_Click, the user has to click
        ' the item again after choosing a patient.
        If Val(mdiPaciente.CP) = 0 Then
            Text = "MyConsulta"
            VentanaLLamante = "tratamientos"
            Me.ToolStripButtonBuscar.PerformClick()
            Return
        End If

        Dim mnu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim frm As Form
        ' Child windows are named "Frm" plus the menu item's Tag. An already open treatment window
        ' is brought to the front, so no second copy is opened.
        For Each frm In MyBase.MdiChildren
            If frm.Name = "Frm" & mnu.Tag Then
                frm.BringToFront()
                Exit Sub
            End If
        Next
        Dim FrmTratamiento As New FrmTratamiento
        FrmTratamiento.Name = "Frm" & mnu.Tag
        FrmTratamiento.Titulo = mnu.Text
        FrmTratamiento.Paciente = CStr(mdiPaciente.Nombre)
        FrmTratamiento.MdiParent = Me
        FrmTratamiento.NombreTabla = CStr(mnu.Tag)
        FrmTratamiento.ValorCampoClave = CStr(mdiPaciente.CP)
        FrmTratamiento.Show()

    End Sub

    ''' <summary>
    ''' Click_Agenda opens an FrmAgenda for every tMedicos row whose name equals the clicked item's
    ''' text. The sender is late-bound, so it accepts both the dropdown items and the panel buttons.
    ''' </summary>
    Private Sub Click_Agenda(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Localiza el médico propietario de la agenda clicada
        ' nombre c_agenda - c_medico agenda_setup
        If sender.ToString <> "ToolStripDropDownButton1" Then
            Dim i As UShort
            For i = 0 To tMedicos.Rows.Count - 1
                If "" & tMedicos.Rows(i)("nombre") = sender.text.ToString Then
                    Dim frmAgenda As New FrmAgenda
                    frmAgenda.C_Medico = tMedicos.Rows(i)("C_Medico")
                    frmAgenda.MdiParent = Me
                    frmAgenda.Show()
                End If
            Next
        End If

    End Sub

    Private Sub ToolStripButtonAlmanque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FrmAlmanaque As New FrmAlmanaque
        FrmAlmanaque.MdiParent = Me
        ' The calendar always opens for doctor 1, agenda 1.
        FrmAlmanaque.C_Medico = 1
        FrmAlmanaque.C_Agenda = 1
        FrmAlmanaque.Show()

    End Sub

    Private Sub ToolStripButtonListaEspera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonListaEspera.Click
        Dim frm As New FrmListaEspera
        frm.MdiParent = Me
        ' Titulo is set before Show so that the window opens with the localised title.
        frm.Titulo = My.Resources.Idioma.ListaEspera 'esto es un nuevo parametro para controlar el titulo del formulario
        frm.Show()

    End Sub

    Private Sub ToolStripButtonBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBuscar.Click
        ' Disposing the form's default instance makes the next reference create a new one, so each
        ' search starts from a fresh dialog.
        FrmBuscarPacientes.Dispose()
        FrmBuscarPacientes.ShowDialog()
        ' A null filaRetornada means no patient was chosen: the current patient and
        ' VentanaLLamante are left as they were.
        If IsNothing(FrmBuscarPacientes.filaRetornada) Then Return
        PacienteEnPantalla(FrmBuscarPacientes.filaRetornada("cp"), "")

        ' Llamada a la ventana desde la cual se ha llamado cerrando el buscador
        Select Case VentanaLLamante
            Case "Asociados" : Me.ToolStripButtonAsociados.PerformClick()
            Case "radiologia" : Me.ToolStripButtonRadiografia.PerformClick()
            Case "ecografia" : Me.ToolStripButtonEcografia.PerformClick()
            Case "psiquiatria" : Me.ToolStripButtonPsiquiatria.PerformClick()
            Case "FrmPaciente" : ToolStripBtnPaciente.PerformClick()
            Case "medicinag" : CargarVentanaMedicinaGeneral()

            ' For these two values the search only sets the current patient and opens nothing.
            Case "tratamientos"
            Case "FrmImagenes"
            Case ""
                ToolStripBtnPaciente.PerformClick()
            Case Else ' FichaEspecialidad (nombre de la tabla) 
                Dim frmEspecialidad As New FrmEspecialidad_ListaConsulta
                frmEspecialidad.MdiParent = Me
                frmEspecialidad.CP = mdiPaciente.CP
                frmEspecialidad.NombreTabla = VentanaLLamante
                frmEspecialidad.Show()
                frmEspecialidad.BringToFront()
        End Select
        ' The field is cleared so that a later direct search falls back to opening the patient
        ' form.
        VentanaLLamante = ""
    End Sub

    Public Sub PacienteEnPantalla(ByVal cp As Long, ByVal TituloExtra As String)
        ' CP is assigned before the title is built, and the title then reads Nombre and Edad from
        ' mdiPaciente. The result looks like "MyConsulta: <name>.<Edad label>: <age> <extra>".
        mdiPaciente.CP = cp


        Me.Text = "MyConsulta: " & mdiPaciente.Nombre & "." & My.Resources.Idioma.Edad & ": " & mdiPaciente.Edad & " " & TituloExtra
    End Sub
    Private Sub ConfiguraciónVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguraciónVerticalToolStripMenuItem.Click

        FrmConfiVerticalListado.Show()
    End Sub
    Private Sub CadenaDeConexiónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CadenaDeConexiónToolStripMenuItem.Click
        FrmConfig.ShowDialog()
    End Sub


    ''' <summary>
    ''' Opens agenda_medicos in the generic grid editor: id_medico is read-only, "nombre" is 300
    ''' wide, and the listed contact columns are hidden.
    ''' </summary>
    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click
        Dim frmTabla As New FrmVistaH()
        frmTabla.Titulo = "Usuarios y médicos"
        frmTabla.SqlString = "SELECT * FROM Agenda_medicos"
        frmTabla.NombreTabla = "Agenda_medicos"
        frmTabla.CampoClave = "Id_Medico"
        frmTabla.CamposOcultos = "Id_Medico Historial"
        Dim htAnchos As New Hashtable()
        htAnchos.Add("nombre", 300)

        frmTabla.AnchosColumnas = htAnchos

        frmTabla.CamposOcultos = "nif direccion cp localidad telefono fax"
        frmTabla.CamposBloqueados = "id_medico"

        Dim htValoresPorDefecto As New Hashtable
        ' New user rows default to first table VISITASG and access to TODAS.
        htValoresPorDefecto.Add("primeratabla", "VISITASG")
        htValoresPorDefecto.Add("tablasacceso", "TODAS")
        frmTabla.ValoresPredefinidos = htValoresPorDefecto

        frmTabla.PermitirAñadir = True
        frmTabla.PermitirModificar = True
        frmTabla.MdiParent = Me
        frmTabla.TextoAbuscar = ""
        frmTabla.Show()
    End Sub

    ''' <summary>
    ''' Reads the cp stored in Agenda_setup for the default agenda doctor, agenda 1. It returns the
    ''' first row's value, or warns and returns an empty string when there are no rows.
    ''' </summary>
    Private Function GetProximoPaciente() As String
        Dim cmd As String = "SELECT cp FROM Agenda_setup WHERE c_medico=" & pC_MedicoPorDefectoAgenda & " AND c_agenda=1"
        Dim oConn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim oCmd As New OleDb.OleDbCommand()
        oCmd.Connection = oConn
        oCmd.CommandText = cmd

        oConn.Open()
        Dim cp_ As OleDb.OleDbDataReader = oCmd.ExecuteReader()
        Try
            If cp_.HasRows Then
                cp_.Read()
                Return cp_("cp")
            End If
        Finally
            cp_.Close()
            oConn.Close()
        End Try
        MsgBox("No hay Proximo Paciente seleccionado", MsgBoxStyle.Critical, "Atención")
        Return ""
    End Function

    Private Sub ToolStripBtnMedicamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnMedicamentos.Click
        ' The wait cursor covers only setting up and showing the grid; it is reset after Show
        ' returns.
        MVcursor(Me, Cursors.WaitCursor)
        Dim frmTabla As New FrmVistaH()
        frmTabla.Titulo = "Medicamentos"
        ' SqlString sorts by commercial name, while SqlStringInicial has no ORDER BY; both select
        ' the same columns.
        frmTabla.SqlString = "SELECT Medicamentos.Id_medicamento, Medicamentos.[Nombre Comercial], Medicamentos.Posologia,  Medicamentos.[Otras Caracteristicas], Medicamentos.[Datos Tecnicos], Medicamentos.Multibusqueda,RMO  FROM Medicamentos ORDER BY Medicamentos.[Nombre Comercial];"
        frmTabla.SqlStringInicial = "SELECT  Medicamentos.Id_medicamento, Medicamentos.[Nombre Comercial], Medicamentos.Posologia,   Medicamentos.[Otras Caracteristicas], Medicamentos.[Datos Tecnicos], Medicamentos.Multibusqueda,RMO  FROM Medicamentos"
        frmTabla.NombreTabla = "medicamentos"
        frmTabla.CampoClave = "id_medicamento"
        frmTabla.CamposBloqueados = "id_medicamento"


        Dim htAnchos As New Hashtable()
        ' Width keys are lower-case column names, for example "nombre comercial" for [Nombre
        ' Comercial].
        htAnchos.Add("rmo", 40)
        htAnchos.Add("id_medicamento", 40)
        htAnchos.Add("nombre comercial", 250)
        htAnchos.Add("posologia", 90)
        htAnchos.Add("otras caracteristicas", 120)
        htAnchos.Add("datos tecnicos", 120)
        htAnchos.Add("multibusqueda", 120)
        frmTabla.AnchosColumnas = htAnchos
        Dim htTitulos As New Hashtable
        htTitulos.Add("id_medicamento", "ID")
        frmTabla.TitulosColumnas = htTitulos
        frmTabla.PermitirAñadir = True
        frmTabla.PermitirModificar = True

        frmTabla.MdiParent = Me
        frmTabla.TextoAbuscar = ""
        frmTabla.ColorFondo = System.Drawing.Color.YellowGreen
        frmTabla.AltoFilaInicial = 1
        frmTabla.CampoOrdenadoPor = "[Nombre Comercial]"
        frmTabla.BotonesAltoFilaVisibles = True
        Dim htValoresPorDefecto As New Hashtable
        ' New medicine rows start with RMO set to 1.
        htValoresPorDefecto.Add("rmo", 1)

        frmTabla.ValoresPredefinidos = htValoresPorDefecto
        frmTabla.Show()
        MVcursor(Me, Cursors.Default)

    End Sub
End Class
