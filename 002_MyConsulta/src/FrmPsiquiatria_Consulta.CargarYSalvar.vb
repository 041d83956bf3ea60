' Lays out seven stacked text panels from configured heights, loads one psychiatry consultation
' and its evolution rows through OleDb, and saves edits back with an UPDATE or an INSERT.
' CargarConsulta fills the boxes and the patient alert label. CargarEvo fills dtEvo, which
' PosicionarCajas binds to the grid under the panels, so dtEvo must be loaded before
' PosicionarCajas runs for the grid to show rows. ID_Psiquiatria is shared state: zero selects the
' insert path on save, and an insert replaces it with the new key. Each panel's Tag keeps the
' rectangle it was laid out with, which AmpliarReducirPanel uses to toggle the panel between full
' height and its original place.
Imports System.Data.OleDb
Partial Public Class FrmPsiquiatria_Consulta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each panel's Top advances by its unscaled configured height plus a 6-pixel gap, while its
    ''' Height is the configured value times FactorI. With the defaults and FactorI 1, the tops are
    ''' 8, 93, 178, 263, 348, 433 and 518, and TopI ends at 634.
    ''' </summary>
    Private Sub PosicionarCajas(ByVal FactorI As Single)
        ' TopI is not local, so this reset restarts the running vertical cursor on every call.
        TopI = 8
        ' Each key is read with a default text value: "79" for six panels and "110" for the
        ' treatment panel.
        _AltoMotivo_Consulta = pConfiguracion.VerticalClave("Psiquiatria_altoMotivo_Consulta", "79")
        _AltoExploracion = pConfiguracion.VerticalClave("Psiquiatria_AltoExploracion", "79")
        _AltoPruebas_Complementarias = pConfiguracion.VerticalClave("Psiquiatria_AltoPruebas_Complementarias", "79")
        _AltoJuicio_Clinico = pConfiguracion.VerticalClave("Psiquiatria_AltoJuicio_Clinico", "79")
        _AltoDiagnostico = pConfiguracion.VerticalClave("Psiquiatria_AltoDiagnostico", "79")
        _AltoPlan_Terapeutico = pConfiguracion.VerticalClave("Psiquiatria_AltoPlan_Terapeutico", "79")
        _AltoTratamiento = pConfiguracion.VerticalClave("Psiquiatria_AltoTratamiento", "110")

        PanMotivo_Consulta.Top = TopI
        PanMotivo_Consulta.Height = _AltoMotivo_Consulta * FactorI
        TopI += _AltoMotivo_Consulta + 6

        PanExploracion.Top = TopI
        PanExploracion.Height = _AltoExploracion * FactorI
        TopI += _AltoExploracion + 6

        PanPruebas_Complementarias.Top = TopI
        PanPruebas_Complementarias.Height = _AltoPruebas_Complementarias * FactorI
        TopI += _AltoPruebas_Complementarias + 6

        PanJuicio_clinico.Top = TopI
        PanJuicio_clinico.Height = _AltoJuicio_Clinico * FactorI
        TopI += _AltoJuicio_Clinico + 6

        PanDiagnostico.Top = TopI
        PanDiagnostico.Height = _AltoDiagnostico * FactorI
        TopI += _AltoDiagnostico + 6

        PanPlan_Terapeutico.Top = TopI
        PanPlan_Terapeutico.Height = _AltoPlan_Terapeutico * FactorI
        TopI += _AltoPlan_Terapeutico + 6

        PanTratamiento.Top = TopI
        PanTratamiento.Height = _AltoTratamiento * FactorI
        TopI += _AltoTratamiento + 6

        ' PanMovil is sized to the bottom of the panel stack. The grid block below may enlarge it
        ' further.
        PanMovil.Height = TopI

        ' These rectangles record the laid-out geometry. AmpliarReducirPanel compares a panel's
        ' current Height with the stored one to tell whether that panel is expanded.
        PanMotivo_Consulta.Tag = New Rectangle(PanMotivo_Consulta.Left, PanMotivo_Consulta.Top, PanMotivo_Consulta.Width, PanMotivo_Consulta.Height)
        PanExploracion.Tag = New Rectangle(PanExploracion.Left, PanExploracion.Top, PanExploracion.Width, PanExploracion.Height)
        PanPruebas_Complementarias.Tag = New Rectangle(PanPruebas_Complementarias.Left, PanPruebas_Complementarias.Top, PanPruebas_Complementarias.Width, PanPruebas_Complementarias.Height)
        PanJuicio_clinico.Tag = New Rectangle(PanJuicio_clinico.Left, PanJuicio_clinico.Top, PanJuicio_clinico.Width, PanJuicio_clinico.Height)
        PanDiagnostico.Tag = New Rectangle(PanDiagnostico.Left, PanDiagnostico.Top, PanDiagnostico.Width, PanDiagnostico.Height)
        PanPlan_Terapeutico.Tag = New Rectangle(PanPlan_Terapeutico.Left, PanPlan_Terapeutico.Top, PanPlan_Terapeutico.Width, PanPlan_Terapeutico.Height)
        PanTratamiento.Tag = New Rectangle(PanTratamiento.Left, PanTratamiento.Top, PanTratamiento.Width, PanTratamiento.Height)

        ' TopI already includes the last 6-pixel gap, so the grid starts just under the treatment
        ' panel and is 4 pixels wider than the panels.
        DGVevo.Width = PanMotivo_Consulta.Width + 4
        DGVevo.Left = PanMotivo_Consulta.Left
        DGVevo.Top = TopI
        DGVevo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

        ' The grid is bound and configured only when evolution rows exist. Otherwise it stays
        ' unbound and PanMovil keeps the panel-stack height.
        If Not IsNothing(dtEvo) AndAlso dtEvo.Rows.Count > 0 Then
            DGVevo.DataSource = dtEvo
            DGVevo.Columns("id_psiquiatria").Visible = False
            DGVevo.Columns("id_evolucion").Visible = False
            DGVevo.RowHeadersVisible = False
            DGVevo.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DGVevo.RowTemplate.Height = 66
            ' Evolucion gets half of the width left after the date column, less 2. Tratamiento is
            ' 32 narrower, matching the image column width. For a 600-wide grid with a 100-wide
            ' fecha column, evolucion is 248 and tratamiento is 216.
            DGVevo.Columns("evolucion").Width = (DGVevo.Width - DGVevo.Columns("fecha").Width) / 2 - 2
            DGVevo.Columns("tratamiento").Width = DGVevo.Columns("evolucion").Width - 32
            DGVevo.Columns("fecha").DefaultCellStyle.BackColor = Color.LightGray
            DGVevo.Columns("fecha").ReadOnly = True
            ' This adds an image column that shows the BtnRecetas image on every row, placed at
            ' display position 6.
            Dim Col As New DataGridViewImageColumn
            Col.Name = "colReceta"
            Col.HeaderText = ""
            Col.Image = BtnRecetas.Image
            Col.Width = 32
            Col.DisplayIndex = 6
            DGVevo.Columns.Add(Col)
            ' The grid height covers the header plus every row at 66 pixels each, so 3 rows give
            ' 264. PanMovil then grows by that height plus 40.
            DGVevo.Height = (DGVevo.Rows.Count + 1) * DGVevo.RowTemplate.Height
            PanMovil.Height = PanMovil.Height + DGVevo.Height + 40
        End If
    End Sub
    ''' <summary>
    ''' Does nothing for a consultation without a key, which leaves any earlier dtEvo in place.
    ''' Otherwise it replaces dtEvo with every evolution row for ID_Psiquiatria. It uses the shared
    ''' pConexion, and Fill opens and closes that connection itself when it is closed.
    ''' </summary>
    Private Sub CargarEvo()
        ' Crear el datadapter
        If ID_Psiquiatria = 0 Then Exit Sub
        Dim sql As String, da As OleDbDataAdapter, cm As OleDbCommand
        sql = "SELECT * FROM psiquiatria_evolucion WHERE ID_Psiquiatria=" & ID_Psiquiatria
        cm = New OleDbCommand(sql, pConexion)
        da = New OleDbDataAdapter(cm)
        dtEvo = New DataTable
        da.Fill(dtEvo)
    End Sub
    ''' <summary>
    ''' Resets the date to now and empties all seven boxes. Clearing the monitored boxes fires their
    ''' TextChanged handlers, and CargarConsulta resets HayCambios afterwards.
    ''' </summary>
    Private Sub BorrarCajas()
        DTPfechaC.Value = Now
        TexMotivo_Consulta.Text = ""
        TexExploracion_PsicoPatologica.Text = ""
        TexPruebas_Complementarias.Text = ""
        TexJuicio_clinico.Text = ""
        TexDiagnostico.Text = ""
        TexPlan_Terapeutico.Text = ""
        TexTratamiento_Farmacologico.Text = ""
    End Sub

    ''' <summary>
    ''' Opens its own connection from pCadenaConexion and reads at most one psychiatry row. It fills
    ''' the seven boxes and the date, then loads the patient name and alerts through ClasePaciente.
    ''' When no row matches, the boxes are cleared instead.
    ''' </summary>
    Private Sub CargarConsulta()
        Dim cn As OleDbConnection, cm As OleDbCommand, dr As OleDbDataReader, sql As String

        ' The short-date string converts back to a Date at midnight today. This value stays only
        ' if no row supplies fecha.
        DTPfechaC.Value = Now.ToShortDateString
        LabAlertas.Text = ""

        TexMotivo_Consulta.Text = ""
        TexDiagnostico.Text = ""
        TexTratamiento_Farmacologico.Text = ""

        sql = "SELECT * FROM psiquiatria WHERE ID_Psiquiatria=" & ID_Psiquiatria
        cn = New OleDbConnection(pCadenaConexion)
        cm = New OleDbCommand
        cm.Connection = cn
        cm.CommandText = sql
        cn.Open()
        ' Only ExecuteReader is guarded. On failure, the error is logged, the connection is
        ' closed, and the method returns with three boxes already cleared and HayCambios
        ' unchanged.
        Try
            dr = cm.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "Cargar Consulta psiquiatria")
            cn.Close()
            Exit Sub
        End Try
        If dr.HasRows Then
            dr.Read()
            DTPfechaC.Value = dr("fecha")
            ' Concatenating with "" turns a DBNull column into an empty string instead of raising
            ' a conversion error.
            TexMotivo_Consulta.Text = "" & dr("Motivo_Consulta")
            TexExploracion_PsicoPatologica.Text = "" & dr("Exploracion_PsicoPatologica")
            TexPruebas_Complementarias.Text = "" & dr("Pruebas_Complementarias")
            TexJuicio_clinico.Text = "" & dr("Juicio_Clinico")
            TexDiagnostico.Text = "" & dr("diagnostico")
            TexPlan_Terapeutico.Text = "" & dr("Plan_Terapeutico")
            TexTratamiento_Farmacologico.Text = "" & dr("Tratamiento_Farmacologico")
            ' Cargar datos del paciente
            Dim oPac As New ClasePaciente
            ' CP is set on ClasePaciente before Nombre and Alertas are read from it.
            oPac.CP = dr("cp")
            LabPaciente.Text = oPac.Nombre

            ' The "@" characters in the alerts become spaces. An empty result shows a gray "[Sin
            ' Alertas]" placeholder, and any other text is shown in red.
            LabAlertas.Text = Trim(oPac.Alertas.Replace("@", " "))
            If Trim(LabAlertas.Text) = "" Then
                LabAlertas.ForeColor = Color.Gray
                LabAlertas.Text = "[Sin Alertas]"
            Else
                LabAlertas.ForeColor = Color.Red
            End If
            ' An existing non-zero key is kept, and only a zero key takes the value from the row.
            If ID_Psiquiatria = 0 Then
                ID_Psiquiatria = dr("ID_Psiquiatria")
            End If
        Else
            BorrarCajas()
        End If
        dr.Close()
        cn.Close()
        ' This is cleared last because filling the boxes above fires the TextChanged handlers that
        ' set it.
        HayCambios = False
    End Sub

    ''' <summary>
    ''' Replaces every straight apostrophe with an acute accent in the box itself, so the user sees
    ''' the changed text after saving.
    ''' </summary>
    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub
    ''' <summary>
    ''' Saves with an UPDATE when ID_Psiquiatria is positive and with an INSERT otherwise. OleDb
    ''' binds "?" parameters by position, so the order of the Add calls must match the column order
    ''' in each statement. Diagnostico comes before Juicio_Clinico in both the statements and the
    ''' parameter lists.
    ''' </summary>
    Private Sub SalvarConsulta()
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim dr As OleDbDataReader = Nothing
        Dim sql As String
        Dim i As UShort = 0
        Dim fecha As Date = DTPfechaC.Value.Date


        QuitaSimbolosProhibidos(TexMotivo_Consulta)
        QuitaSimbolosProhibidos(TexExploracion_PsicoPatologica)
        QuitaSimbolosProhibidos(TexPruebas_Complementarias)
        QuitaSimbolosProhibidos(TexJuicio_clinico)
        QuitaSimbolosProhibidos(TexDiagnostico)
        QuitaSimbolosProhibidos(TexPlan_Terapeutico)
        QuitaSimbolosProhibidos(TexTratamiento_Farmacologico)

        Try
        If ID_Psiquiatria > 0 Then
            ' actualizar 
            sql = "UPDATE psiquiatria SET " & _
                  "fecha=?," & _
                  "Motivo_Consulta=?," & _
                  "Exploracion_PsicoPatologica=?," & _
                  "Pruebas_Complementarias=?," & _
                  "Diagnostico=?," & _
                  "Juicio_Clinico=?," & _
                  "Plan_Terapeutico=?," & _
                  "Tratamiento_Farmacologico=? " & _
                  " WHERE ID_Psiquiatria=?"
            cm.CommandText = sql
            ' fecha holds only the date part of the picker value and is sent with an explicit Date
            ' type.
            cm.Parameters.Add("?", OleDbType.Date).Value = fecha
            cm.Parameters.AddWithValue("?", TexMotivo_Consulta.Text)
            cm.Parameters.AddWithValue("?", TexExploracion_PsicoPatologica.Text)
            cm.Parameters.AddWithValue("?", TexPruebas_Complementarias.Text)
            cm.Parameters.AddWithValue("?", TexDiagnostico.Text)
            cm.Parameters.AddWithValue("?", TexJuicio_clinico.Text)
            cm.Parameters.AddWithValue("?", TexPlan_Terapeutico.Text)
            cm.Parameters.AddWithValue("?", TexTratamiento_Farmacologico.Text)
            cm.Parameters.AddWithValue("?", ID_Psiquiatria)
            cn.Open()
            i = cm.ExecuteNonQuery
            cn.Close()
        Else
            ' insertar
            cn.Close()
            sql = "INSERT INTO psiquiatria(cp,fecha,Motivo_Consulta,Exploracion_PsicoPatologica," & _
                    "Pruebas_Complementarias,Diagnostico, Juicio_Clinico,Plan_Terapeutico," & _
                    "Tratamiento_Farmacologico) VALUES(?,?,?,?,?,?,?,?,?)"
            cm.CommandText = sql
            cm.Parameters.AddWithValue("?", CP)
            cm.Parameters.Add("?", OleDbType.Date).Value = fecha
            cm.Parameters.AddWithValue("?", TexMotivo_Consulta.Text)
            cm.Parameters.AddWithValue("?", TexExploracion_PsicoPatologica.Text)
            cm.Parameters.AddWithValue("?", TexPruebas_Complementarias.Text)
            cm.Parameters.AddWithValue("?", TexDiagnostico.Text)
            cm.Parameters.AddWithValue("?", TexJuicio_clinico.Text)
            cm.Parameters.AddWithValue("?", TexPlan_Terapeutico.Text)
            cm.Parameters.AddWithValue("?", TexTratamiento_Farmacologico.Text)
            cn.Open()
            i = cm.ExecuteNonQuery
            ' @@IDENTITY is read on the same open connection as the INSERT, so it returns that
            ' insert's key. Storing it in ID_Psiquiatria makes the next save take the UPDATE path.
            ' If the insert affected a row count other than 1, the key stays zero and the next
            ' save inserts again.
            If i = 1 Then
                cm.Parameters.Clear()
                cm.CommandText = "SELECT @@IDENTITY"
                dr = cm.ExecuteReader
                dr.Read()
                ID_Psiquiatria = dr(0)
                dr.Close()
            End If
            cn.Close()
        End If
        Finally
            ' This runs on every path. Exceptions have no Catch here, so they reach the caller
            ' after the reader and connection are closed.
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
        End Try

        ' This receives the statement text with "?" placeholders, not the values.
        SalvarSQL(sql)

    End Sub

    ''' <summary>
    ''' These three handlers mark unsaved changes for the Motivo_Consulta, Diagnostico and
    ''' Tratamiento_Farmacologico boxes.
    ''' </summary>
    Private Sub TexReconocimiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexMotivo_Consulta.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexDiagnostico_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexDiagnostico.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexTratamiento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexTratamiento_Farmacologico.TextChanged
        HayCambios = True
    End Sub

    ''' <summary>
    ''' A single handler serves the seven list buttons. It maps the clicked button's name to its
    ''' text box, opens FrmOpciones at that box's position, and appends whatever text the options
    ''' form returns.
    ''' </summary>
    Private Sub BtnListaX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnListaMotivo_Consulta.Click, BtnListaJuicio_clinico.Click, BtnListaExploracion.Click, BtnListaDiagnostico.Click, BtnListaPruebas_Complementarias.Click, BtnListaPlan_Terapeutico.Click, BtnListaTratamiento.Click
        Dim Bot = CType(sender, Button)
        Dim campo As TextBox = Nothing
        Dim p As Point
        ' Posicionar el menu emergente en la caja origen
        Select Case Bot.Name
            Case "BtnListaDiagnostico"
                TexDiagnostico.Focus()
                campo = TexDiagnostico
            Case "BtnListaExploracion"
                TexExploracion_PsicoPatologica.Focus()
                campo = TexExploracion_PsicoPatologica
            Case "BtnListaJuicio_clinico"
                TexJuicio_clinico.Focus()
                campo = TexJuicio_clinico
            Case "BtnListaMotivo_Consulta"
                TexMotivo_Consulta.Focus()
                campo = TexMotivo_Consulta
            Case "BtnListaPlan_Terapeutico"
                TexPlan_Terapeutico.Focus()
                campo = TexPlan_Terapeutico
            Case "BtnListaPruebas_Complementarias"
                TexPruebas_Complementarias.Focus()
                campo = TexPruebas_Complementarias
            Case "BtnListaTratamiento"
                TexTratamiento_Farmacologico.Focus()
                campo = TexTratamiento_Farmacologico
        End Select
        ' A button whose Name matched no Case would leave campo as Nothing here. The box's Left
        ' and Top are relative to its own container but are converted as form client coordinates.
        p = Me.PointToScreen(New Point(campo.Left, campo.Top))

        Dim Opciones As New FrmOpciones
        Opciones.Ventana = Me.Name
        ' Mid from position 4 drops the first three characters, so "TexDiagnostico" becomes
        ' "Diagnostico". The title comes from the box's Tag.
        Opciones.Campo = Mid(campo.Name, 4)
        Opciones.X = p.X
        Opciones.Y = p.Y
        Opciones.Titulo = campo.Tag

        Opciones.Show()
        Opciones.BringToFront()
        ' The options form is shown modelessly. This loop keeps pumping messages until it clears
        ' Presente, and only then is ValorRetornado read.
        While Opciones.Presente
            Application.DoEvents()
        End While

        ' The chosen text is appended to the existing text rather than replacing it, and the caret
        ' moves past it.
        If Opciones.ValorRetornado <> "" Then
            campo.Text = campo.Text + Opciones.ValorRetornado
            campo.SelectionStart = campo.Text.Length + 1
        End If
    End Sub

    ''' <summary>
    ''' Picks a panel from the sender's name, read late-bound. Buttons, boxes and the panels
    ''' themselves can trigger the toggle. A name listed in no Case leaves pan as Nothing. This
    ''' relies on the Tag rectangles set by PosicionarCajas.
    ''' </summary>
    Private Sub AmpliarReducirPanel(ByVal sender As Object)
        Dim pan As Panel = Nothing
        Dim r As Rectangle
        Select Case sender.name
            Case "BtnAmpliarJuicio_clinico", "TexJuicio_clinico", "PanJuicio_clinico"
                pan = PanJuicio_clinico
            Case "BtnAmpliarMotivo_Consulta", "TexMotivo_Consulta", "PanMotivo_Consulta"
                pan = PanMotivo_Consulta
            Case "BtnAmpliarPlan_Terapeutico", "TexPlan_Terapeutico", "PanPlan_Terapeutico"
                pan = PanPlan_Terapeutico
            Case "BtnAmpliarPruebas_Complementarias", "TexPruebas_Complementarias", "PanPruebas_Complementarias"
                pan = PanPruebas_Complementarias
            Case "BtnApliarExploracion", "TexExploracion", "PanExploracion"
                pan = PanExploracion
            Case "BtnAmpliaDiagnostico", "TexDiagnostico", "PanDiagnostico"
                pan = PanDiagnostico
            Case "BtnAmpliarTratamiento", "TexTratamiento", "PanTratamiento"
                pan = PanTratamiento
        End Select
        r = pan.Tag
        ' If the panel still has its laid-out height, it covers all of PanMovil from the top;
        ' otherwise it returns to its stored place. With defaults, the Motivo panel goes from top
        ' 8 and height 79 to top 0 and height 634, then back on the next call.
        If r.Height = pan.Height Then
            pan.BringToFront()
            pan.Top = 0
            pan.Height = PanMovil.Height
        Else
            pan.Top = r.Top
            pan.Height = r.Height
        End If
    End Sub

    ''' <summary>
    ''' Opens a modal editor on the patient's four alert columns, keyed by CP, with editing allowed
    ''' and adding disallowed. LabAlertas is not refreshed here after the dialog closes.
    ''' </summary>
    Private Sub LabAlertas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        Dim Consul As New FrmVistaV
        Dim sql As String = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & CP
        Consul.Titulo = "Alertas"

        Consul.NombreTabla = "paciente"
        Consul.CampoClave = "CP"
        Consul.valorCampoClave = CP
        Consul.PermitirModificar = True
        Consul.PermitirAñadir = False
        Consul.CamposBloqueados = ""  'con nombre
        Consul.CamposOcultos = ""
        Consul.ValoresPredefinidos = Nothing
        Consul.TitulosColumnas = Nothing
        Consul.SqlString = sql
        Consul.ShowDialog()
    End Sub

End Class
