' Runs the main MDI window's maintenance actions. It opens child windows (patients, prescriptions
' and grid views over tables and views), refreshes open agenda and waiting-list windows, and runs
' batch jobs over the database through OleDb with the connection string pCadenaConexion. Several
' menu handlers simply forward to the matching toolbar handler. The batch jobs either fill a
' DataTable, change rows in memory and write them back through a DataAdapter with a positional
' UpdateCommand, or loop over a query issuing one command per row. A timer runs a statement queued
' in pSQLpendiente, and two Paint handlers draw the date and the version on the strips.
Imports System.Threading
Imports Microsoft.Office.Interop

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds open child windows by Name, compared in upper case. Agendas are refreshed only when
    ''' doctor, agenda and selected date all match, and the date is compared as a string, so the
    ''' formats must be identical. Every open waiting list is refreshed regardless of the other
    ''' arguments. Any other NombreFrm value does nothing.
    ''' </summary>
    Public Sub RefrescarVentanasAbiertas(ByVal NombreFrm As String, ByVal c_medico As Long, ByVal C_agenda As Long, ByVal Fecha As String)
        Select Case NombreFrm.ToUpper
            Case "FRMAGENDA"
                For Each ChildForm As Form In Me.MdiChildren
                    If ChildForm.Name.ToUpper = "FRMAGENDA" Then
                        ' The name check above is the only thing guaranteeing that this child can
                        ' be converted to FrmAgenda.
                        Dim FrmAg As FrmAgenda = ChildForm
                        If FrmAg.C_Medico = c_medico And FrmAg.C_Agenda = C_agenda And FrmAg.FechaSeleccionada = Fecha Then
                            FrmAg.RefrescarAgendaConTimer()
                        End If
                    End If
                Next
            Case "FRMLISTAESPERA"
                For Each ChildForm As Form In Me.MdiChildren
                    If ChildForm.Name.ToUpper = "FRMLISTAESPERA" Then
                        Dim FrmLE As FrmListaEspera = ChildForm
                        FrmLE.RefrescarListaEspera()
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Opens a non-modal grid editor over Confi_Horizontal keyed by estacion, where rows can be
    ''' edited but not added.
    ''' </summary>
    Private Sub ConfiguracionHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionHorizontalToolStripMenuItem.Click
        Dim frmV As New FrmVistaH
        frmV.Titulo = "Configuración Horizontal"
        frmV.SqlString = "SELECT * FROM Confi_Horizontal"
        frmV.NombreTabla = "Confi_Horizontal"
        frmV.CampoClave = "estacion"
        frmV.CamposOcultos = ""
        frmV.PermitirAñadir = False
        frmV.PermitirModificar = True
        frmV.MdiParent = Me
        frmV.TextoAbuscar = ""
        frmV.Show()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FrmUDP is used as the VB default instance, so repeated clicks show the same form rather
        ' than creating new ones.
        FrmUDP.Show()
    End Sub

    Private Sub ToolStripBtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnRecetas.Click
        ' The wait cursor covers construction and Show, and is restored once Show returns.
        MVcursor(Me, Cursors.WaitCursor)
        Dim FrmR As New FrmReceta
        FrmR.MdiParent = Me
        FrmR.Show()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmImportar.Show()
    End Sub

    Private Sub ToolStripBtnPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnPaciente.Click
        Dim pac As Form
        Dim Fr As FrmPaciente
        ' Val gives 0 for an empty or non-numeric CP, so any such value counts as no patient
        ' selected and the search is started instead.
        If Val(mdiPaciente.CP) = 0 Then
            Me.Text = "MyConsulta"
            ' The caller name is set before the search button is clicked.
            VentanaLLamante = "FrmPaciente" 'Suponemos que es de pacientes
            'Necesitamos la busqueda de pacientes
            ToolStripButtonBuscar.PerformClick()
            Exit Sub
        Else
            'Comprueba si ya existe
            For Each pac In Me.MdiChildren
                ' Patient windows are matched by the name "FrmPaciente" followed by the CP, so a
                ' second click for the same patient brings the existing window forward instead of
                ' opening a duplicate.
                If pac.Name = "FrmPaciente" & mdiPaciente.CP Then
                    pac.BringToFront()
                    Exit Sub
                End If
            Next
            Fr = New FrmPaciente
            Fr.CP = mdiPaciente.CP
            Fr.MdiParent = Me
            Fr.Show()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each Men* handler below forwards to the toolbar handler with the same sender and arguments,
    ''' so menu and toolbar share one implementation.
    ''' </summary>
    Private Sub MenAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButtonAgenda_Click(sender, e)
    End Sub

    Private Sub MenRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenRecetas.Click
        ToolStripBtnRecetas_Click(sender, e)
    End Sub

    Private Sub MenMedicamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenMedicamentos.Click
        ToolStripBtnMedicamentos_Click(sender, e)
    End Sub

    Private Sub MenCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStripButtonAlmanque_Click(sender, e)
    End Sub

    Private Sub MenListaEspera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenListaEspera.Click
        ToolStripButtonListaEspera_Click(sender, e)
    End Sub
    Private Sub MenBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenBuscar.Click
        ToolStripButtonBuscar_Click(sender, e)
    End Sub

    Private Sub MenPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenPaciente.Click
        ToolStripBtnPaciente_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Renumbers hc sequentially in cp order, for example cp 5, 9, 12 become hc 1, 2, 3.
    ''' </summary>
    Private Sub MenRenumeraNHistoriaClinica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenRenumeraNHistoriaClinica.Click
        Me.Cursor = Cursors.WaitCursor
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String
        sql = "SELECT cp, hc  FROM paciente order by cp"

        Dim cnx As New OleDb.OleDbConnection(pCadenaConexion)
        cm.Connection = cnx
        Try
            cnx.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' If the connection cannot be opened, the error is shown, the configuration dialog is
            ' opened modally and End then terminates the whole application.
            FrmConfig.ShowDialog()
            End
        End Try
        Dim da As New OleDb.OleDbDataAdapter(sql, cnx)

        Dim dt As New DataTable

        Try
        da.Fill(dt)

        'Cuando se actualiza mediante SQL
        Dim UpdateOrderCmd As New OleDb.OleDbCommand("UPDATE paciente SET hc = ? WHERE cp = ?", cnx)
        ' Añade los parámetros DbParameters al comando.
        UpdateOrderCmd.Parameters.Add("P1", OleDb.OleDbType.BigInt, 6, "hc")
        ' OleDb binds ? placeholders by position, so P1 (hc) and P2 (cp) must stay in the same
        ' order as in the SQL text. Each parameter takes its value from the named column of every
        ' row being updated.
        UpdateOrderCmd.Parameters.Add("P2", OleDb.OleDbType.BigInt, 6, "cp")

        ' Se asigna la instrucción Update al DataAdapter.
        da.UpdateCommand = UpdateOrderCmd
        'FIN Cuando se actualiza mediante SQL

        Dim contador As Long = 0

        Dim fila As DataRow
        For Each fila In dt.Rows
            contador = contador + 1
            fila("hc") = contador
        Next

        ' The table holds only modified rows and no added or deleted ones, so setting
        ' UpdateCommand alone is enough for Update.
        da.Update(dt)
        Me.Cursor = Cursors.Default

        MsgBox(contador.ToString & " Registros numerados correctamente.", MsgBoxStyle.Information)
        Finally
            cnx.Close()
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenAcercaDe.Click
        'EVENTO PARA QUE SE SEPA SI MYCONSULTA ESTA REGISTRADA:
        If ToolStripStatusLabDias.Text = "OK" Then
            FrmAcercaDe.RegistradoOK = True
        Else
            FrmAcercaDe.RegistradoOK = False
        End If
        FrmAcercaDe.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so each enabling gives a single run.
        Timer1.Enabled = False
        'Comprueba si hay algo preparado para sql
        If pSQLpendiente = "" Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = cn
        Dim filas As UInt16 = 0
        cmd.CommandText = pSQLpendiente
        cn.Open()
        Try
            ' Any error from the statement is swallowed. pSQLpendiente is cleared afterwards in
            ' both cases, so a failed statement is not retried.
            filas = cmd.ExecuteNonQuery
        Catch ex As Exception
            cn.Close()
        End Try
        cn.Close()
        pSQLpendiente = ""
    End Sub

    Private Sub MenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    ''' <summary>
    ''' The view first opens with the cp=0 query and uses SqlString for later searches.
    ''' </summary>
    Private Sub ToolStripButtonBuscarPatologias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmV As New FrmVistaH
        frmV.NoBuscarSiTextoAbuscarVacio = True
        frmV.Titulo = "Pacientes por patologías"
        frmV.SqlString = "SELECT * FROM v_pacientes_por_patologias"
        frmV.SqlStringInicial = "SELECT * FROM v_pacientes_por_patologias WHERE cp=0"

        frmV.NombreTabla = "v_pacientes_por_patologias"
        frmV.CampoClave = ""
        frmV.ColorFondo = System.Drawing.Color.RosyBrown
        frmV.CamposOcultos = "cp c_vg motivoc"

        Dim Anchos As Hashtable = New Hashtable
        Anchos.Add("nombre", 240)
        Anchos.Add("cpostal", 60)
        Anchos.Add("direccion", 100)
        Anchos.Add("reconocimiento", 160)
        Anchos.Add("diagnostico", 160)
        Anchos.Add("tratamiento", 160)
        frmV.AnchosColumnas = Anchos
        frmV.PermitirAñadir = False
        frmV.PermitirModificar = True
        ' Later assignments override earlier ones: CampoClave ends as c_vg, and modifying,
        ' deleting and adding all end disabled.
        frmV.CampoClave = "c_vg"
        frmV.OcultarBotonVista = False
        frmV.PermitirModificar = False
        frmV.PermitirBorrar = False
        frmV.PermitirAñadir = False
        frmV.EntrComilladoAutomatico = False
        frmV.Show()
    End Sub

    ''' <summary>
    ''' Checks only the five acute vowels in both cases. InStr returns a position or 0, and the Or
    ''' of the positions is non-zero when any vowel is found, for example "está" gives 4 and so
    ''' True. Other marks such as ñ or ü are not detected.
    ''' </summary>
    Private Function HayAcento(ByVal frase As String) As Boolean
        HayAcento = False

        If InStr(frase, "Á") Or InStr(frase, "É") Or InStr(frase, "Í") Or InStr(frase, "Ó") Or InStr(frase, "Ú") Then
            HayAcento = True
        ElseIf InStr(frase, "á") Or InStr(frase, "é") Or InStr(frase, "í") Or InStr(frase, "ó") Or InStr(frase, "ú") Then
            HayAcento = True
        End If
    End Function

    ''' <summary>
    ''' When uppercasing, lowercase accented letters become uppercase first, so only the uppercase
    ''' replacements are needed. For example "Médico" becomes "MEDICO" with True and "Medico" with
    ''' False. An empty input returns an empty string.
    ''' </summary>
    Private Function QuitarAcentos(ByVal Frase As String, ByVal ConvertirAmayusculas As Boolean) As String

        If Frase = "" Then QuitarAcentos = "" : Exit Function
        If ConvertirAmayusculas = True Then
            Frase = Frase.ToUpper
        End If
        Frase = Replace(Frase, "Á", "A") : Frase = Replace(Frase, "É", "E") : Frase = Replace(Frase, "Í", "I") : Frase = Replace(Frase, "Ó", "O") : Frase = Replace(Frase, "Ú", "U")
        If ConvertirAmayusculas = False Then
            Frase = Replace(Frase, "á", "a") : Frase = Replace(Frase, "é", "e") : Frase = Replace(Frase, "í", "i") : Frase = Replace(Frase, "ó", "o") : Frase = Replace(Frase, "ú", "u")
        End If
        QuitarAcentos = Frase
    End Function

    ''' <summary>
    ''' Fills Sin_acentos with every accented word from diagnostico, tratamiento and reconocimiento,
    ''' in that order, uppercased and without accents, separated by spaces. For example "Dolor
    ''' crónico" plus "Ibuprofeno" gives "CRONICO".
    ''' </summary>
    Private Sub Men_Generar_Campos_Sin_Acentos_Visitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String
        sql = "SELECT c_Vg, MotivoC, Reconocimiento, Diagnostico, Tratamiento, Sin_acentos FROM visitasG"

        Dim cnx As New OleDb.OleDbConnection(pCadenaConexion)
        cm.Connection = cnx
        Try
            cnx.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            FrmConfig.ShowDialog()
            End
        End Try
        Dim da As New OleDb.OleDbDataAdapter(sql, cnx)

        Dim dt As New DataTable

        Try
        da.Fill(dt)

        'Cuando se actualiza mediante SQL
        Dim UpdateOrderCmd As New OleDb.OleDbCommand("UPDATE visitasG SET sin_acentos = ? WHERE c_Vg = ?", cnx)
        ' Añade los parámetros DbParameters al comando.
        UpdateOrderCmd.Parameters.Add("P1", OleDb.OleDbType.LongVarChar, 0, "Sin_Acentos")
        ' The parameters are positional: the text comes first and the key second, matching the
        ' SQL.
        UpdateOrderCmd.Parameters.Add("P2", OleDb.OleDbType.BigInt, 6, "c_vg")

        ' Se asigna la instrucción Update al DataAdapter.
        da.UpdateCommand = UpdateOrderCmd
        'FIN Cuando se actualiza mediante SQL

        Dim cont_datos As Long = 0

        Dim Fila As DataRow
        Dim Frase As String = ""
        For Each Fila In dt.Rows
            ' ToString lets a DBNull field pass the check as an empty string. Split is reached
            ' only when accented text exists.
            If HayAcento(Fila("diagnostico").ToString) Then
                ' Splitting on single spaces keeps punctuation attached, so "crónico," becomes
                ' "CRONICO,". Empty pieces from double spaces fail HayAcento and are skipped.
                Dim trozo As String() = Split(Fila("diagnostico"), " ")
                For t = 0 To UBound(trozo)
                    If HayAcento(trozo(t)) Then
                        Frase = Frase & " " & QuitarAcentos(trozo(t), True)
                    End If
                Next
            End If
            If HayAcento(Fila("tratamiento").ToString) Then
                Dim trozo As String() = Split(Fila("tratamiento"), " ")
                For t = 0 To UBound(trozo)
                    If HayAcento(trozo(t)) Then
                        Frase = Frase & " " & QuitarAcentos(trozo(t), True)
                    End If
                Next
            End If
            If HayAcento(Fila("reconocimiento").ToString) Then
                Dim trozo As String() = Split(Fila("reconocimiento"), " ")
                For t = 0 To UBound(trozo)
                    If HayAcento(trozo(t)) Then
                        Frase = Frase & " " & QuitarAcentos(trozo(t), True)
                    End If
                Next
            End If
            Frase = Frase.Trim
            ' Rows with no accented words are left unchanged, so any previous Sin_Acentos value
            ' stays.
            If Frase <> "" Then
                Fila("Sin_Acentos") = Frase
            End If
            ' Frase is reset here so one row's words never carry into the next row.
            Frase = ""
        Next
        da.Update(dt)
        Finally
            cnx.Close()
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For every patient with non-empty Antecedentes and no row in visitasG, inserts a first visit
    ''' dated 01/01/2010 whose Tratamiento holds the antecedents. nTotalUsus counts every patient
    ''' examined, and nUSUNuevos counts only the inserts.
    ''' </summary>
    Private Sub CreaLaPrimeraVisitaParaTodosLosPacientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cm As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sql As String
        Dim Fecha As String = ""
        Dim dt As New DataTable

        Application.DoEvents()
        Dim nUSUNuevos As Long
        Dim nTotalUsus As Long
        Dim cnx As New OleDb.OleDbConnection(pCadenaConexion)

        cm.Connection = cnx
        Fecha = "01/01/2000"

        sql = "SELECT paciente.cp, paciente.Nombre, paciente.Antecedentes FROM(paciente) WHERE (((paciente.Antecedentes)<>''));"
        cnx.Open()
        Try

        Dim da As New OleDb.OleDbDataAdapter(sql, cnx)
        da.Fill(dt)

        nUSUNuevos = 0
        nTotalUsus = 0
        Dim fila As DataRow
        For Each fila In dt.Rows
            sql = "SELECT cp FROM visitasG WHERE cp=?"
            cm = New OleDb.OleDbCommand(sql, cnx)
            cm.Parameters.AddWithValue("P1", fila("cp"))
            ' The reader must be closed before another command runs on the same connection, which
            ' is why both branches close it first.
            dr = cm.ExecuteReader
            If dr.HasRows = False Then
                dr.Close()
                sql = "INSERT INTO VisitasG(cp,fechaC,MotivoC,Reconocimiento,Diagnostico,Tratamiento) VALUES (?,#01/01/2010#,'PRIMERA VISITA....','','',?)"
                cm = New OleDb.OleDbCommand(sql, cnx)
                cm.Parameters.AddWithValue("P1", fila("cp"))
                cm.Parameters.AddWithValue("P2", fila("Antecedentes"))
                cm.ExecuteNonQuery()

                nUSUNuevos = nUSUNuevos + 1
                ' DoEvents keeps the window responsive during the long per-patient loop.
                Application.DoEvents()
                Application.DoEvents()
            Else
                dr.Close()
            End If

            nTotalUsus = nTotalUsus + 1

            Application.DoEvents()
            Application.DoEvents()

        Next
        Application.DoEvents() : Application.DoEvents()
        MsgBox("Finalizado " & nUSUNuevos & " vistas creadas de  " & nTotalUsus & " pacientes sin visita en el nuevo programa")
        Finally
            ' Closes a reader that an exception left open before the connection is closed.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            cnx.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes patients whose name is exactly '' (NULL names do not match in SQL), removing their
    ''' visits first so that no visits remain for deleted patients.
    ''' </summary>
    Private Sub EliminarPacientesSinMombreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cm As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim sql As String
        Dim Fecha As String = ""
        Dim dt As New DataTable

        Application.DoEvents()
        Dim nUSUNuevos As Long
        Dim nTotalUsus As Long
        Dim cnx As New OleDb.OleDbConnection(pCadenaConexion)

        cm.Connection = cnx
        Fecha = "01/01/2000"

        sql = "SELECT paciente.cp FROM(paciente) WHERE (((paciente.nombre)=''));"
        cnx.Open()
        Try

        Dim da As New OleDb.OleDbDataAdapter(sql, cnx)
        da.Fill(dt)

        nUSUNuevos = 0
        nTotalUsus = 0
        Dim fila As DataRow
        For Each fila In dt.Rows
            sql = "SELECT cp FROM visitasG WHERE cp=?"
            cm = New OleDb.OleDbCommand(sql, cnx)
            cm.Parameters.AddWithValue("P1", fila("cp"))
            dr = cm.ExecuteReader
            ' Only patients with at least one visit get a DELETE, and nUSUNuevos counts those
            ' patients rather than deleted visit rows.
            If dr.HasRows = True Then
                dr.Close()
                sql = "DELETE FROM VisitasG WHERE cp=?"
                cm = New OleDb.OleDbCommand(sql, cnx)
                cm.Parameters.AddWithValue("P1", fila("cp"))
                cm.ExecuteNonQuery()

                nUSUNuevos = nUSUNuevos + 1
                Application.DoEvents()
                Application.DoEvents()
            Else
                dr.Close()
            End If

            nTotalUsus = nTotalUsus + 1

            Application.DoEvents()
            Application.DoEvents()

        Next
        Application.DoEvents() : Application.DoEvents()
        MsgBox(nUSUNuevos & "  visitas borradas  de " & nTotalUsus & " pacientes sin nombre")

        ' All nameless patients are removed in one statement. The count shown next is nTotalUsus
        ' from the earlier query, not the rows this statement affected.
        sql = "DELETE FROM paciente WHERE nombre=''"
        cm = New OleDb.OleDbCommand(sql, cnx)
        cm.ExecuteNonQuery()

        Application.DoEvents() : Application.DoEvents()
        MsgBox(nTotalUsus & " pacientes sin nombre borrados")
        Finally
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            cnx.Close()
        End Try

    End Sub

    Private Sub ToolStrip_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip.Paint
        'Vamos a poner la fecha y hora a la derecha
        Dim Hoy As String = Now.ToShortDateString
        ' The font is disposed after every paint. The date is drawn with its right edge 22 pixels
        ' from the form's width at y=4, measured against the form rather than the strip.
        Using tipoFuente As New Font(Me.Font.Name, 12, FontStyle.Bold)
        e.Graphics.DrawString(Hoy, tipoFuente, Brushes.DarkBlue, Me.Width - e.Graphics.MeasureString(Hoy, tipoFuente).Width - 22, 4)
        End Using
    End Sub

    Private Sub StatusStrip_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip.Paint
        Using tipoFuente As New Font("tahoma", 8, FontStyle.Regular)
        Dim Msg As String = "Ver. " & Application.ProductVersion
        ' Adds 4 pixels of padding to the text width, and assigning to Integer rounds the Single
        ' width, so 60.4 gives 64. The text is right-aligned to MenuStrip's width.
        Dim Medida As Integer = e.Graphics.MeasureString(Msg, tipoFuente).Width + 4
        e.Graphics.DrawString(Msg, tipoFuente, Brushes.DarkBlue, Me.MenuStrip.Width - Medida, 5)
        End Using
    End Sub

    Private Sub PacientesDuplicadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PacientesDuplicadosToolStripMenuItem.Click
        Dim FVH As New FrmVistaH
        ' The subquery keeps names that occur more than once with the same FechaN. For example,
        ' two "Ana Ruiz" rows born on the same date are both listed, while the same name with
        ' different birth dates is not.
        FVH.SqlString = "SELECT Paciente.Nombre, Paciente.FechaN, Paciente.cp, Paciente.Direccion, Paciente.Telefono FROM(Paciente) WHERE (((Paciente.Nombre) In (SELECT [Nombre] FROM [Paciente] As Tmp GROUP BY [Nombre],[FechaN] HAVING Count(*)>1  And [FechaN] = [Paciente].[FechaN]))) ORDER BY Paciente.Nombre, Paciente.FechaN;"
        FVH.SqlStringInicial = FVH.SqlString
        FVH.NombreTabla = "paciente"
        FVH.CampoClave = "cp"
        FVH.ColorFondo = System.Drawing.Color.Chocolate
        FVH.CamposOcultos = "cp"
        Dim Anchos As Hashtable = New Hashtable
        Anchos.Add("nombre", 300)
        Anchos.Add("direccion", 200)
        Anchos.Add("telefono", 160)
        FVH.AnchosColumnas = Anchos
        Dim TituloColumnas As Hashtable = New Hashtable
        TituloColumnas.Add("fechan", "F.Nacimiento")
        FVH.TitulosColumnas = TituloColumnas
        FVH.PermitirAñadir = False
        FVH.PermitirModificar = False
        FVH.Titulo = "Posibles Pacientes Duplicados"
        ' A new button is handed to FrmVistaH for returning the chosen row, and it reuses the
        ' search button's image.
        FVH.BotonRetornaFila = New Button
        FVH.BotonRetornaFila.Image = ToolStripButtonBuscar.Image
        FVH.BotonRetornaFila.Text = "Coger"
        FVH.CamposEnLosQueBuscar = "Nombre"
        FVH.EntrComilladoAutomatico = True
        ' Shown modally, so SeleccionOK and FilaDevuelta can be read as soon as the dialog closes.
        FVH.ShowDialog()
        If FVH.SeleccionOK Then
            Try
                ' A cp value that CLng cannot convert, or a failure in PacienteEnPantalla, is
                ' shown to the user and stops the handler before the patient window is opened.
                PacienteEnPantalla(CLng(FVH.FilaDevuelta.Cells("cp").Value), "")
            Catch ex As Exception
                MsgBox(ex.Message) : Exit Sub
            End Try
            ToolStripBtnPaciente_Click(sender, e)
        End If
    End Sub

End Class
