' Edits one radiology consultation: a date and three free-text fields, read from and written to
' the Radiologia table over OleDb. On load the form fits itself to the MDI client area, gives each
' of the three panels a third of the free height, loads the row for ID_Radiologia and stacks the
' panels inside PanMovil, which the mouse wheel scrolls. Any text edit sets HayCambios, and
' FormClosing then saves, updating when ID_Radiologia is positive and inserting otherwise;
' FormClosed then reloads the list form. Buttons open related forms and a phrase picker, and build
' a Word report that is linked back through the asociados table.
Imports System.Data.OleDb

Public Class FrmRadiologia_Consulta
    ''' <summary>
    ''' Key of the row being edited, set by the caller before Load. When it is 0 or less,
    ''' SalvarConsulta inserts a row and stores the new key here, so later saves update that row.
    ''' </summary>
    Public ID_Radiologia As Long
    ''' <summary>
    ''' Set by the caller before Load; it is copied to MDI.mdiPaciente and written into inserted
    ''' rows.
    ''' </summary>
    Public CP As Long
    ''' <summary>
    ''' Set by every TextChanged of the three boxes and cleared at the end of CargarConsulta;
    ''' FormClosing saves only when it is True.
    ''' </summary>
    Dim HayCambios As Boolean
    ''' <summary>
    ''' These 120-pixel heights are only defaults; Load replaces all three with a third of the free
    ''' client height.
    ''' </summary>
    Dim _altoMotivo_Consulta = 120
    Dim _AltoExploracion = 120
    Dim _AltoConclusion = 120
    Dim FactorI As Single
    ''' <summary>
    ''' Holds the top just below the date picker after Load, then PosicionarCajas reuses it as a
    ''' running vertical offset inside PanMovil.
    ''' </summary>
    Dim TopI As UShort
    Dim fRecetas As FrmReceta
    Private Sub FrmRadiologia_Consulta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed runs after FormClosing, so the list is reloaded only after any pending save.
        FrmRadilogia_ListaConsultas.CargarConsulta()
    End Sub
    Private Sub FrmRadiologia_Consulta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If HayCambios Then SalvarConsulta()
    End Sub
    Private Sub FrmRadiologia_Consulta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = My.Resources.Idioma.ConsultaRadiologia

        ' The shared patient object is pointed at this CP so other code reads this patient, such
        ' as the DNI used by BtnInforme.
        MDI.mdiPaciente.CP = CP

        ' The 16-pixel margin and the left panel are taken off; after sizing, Wwidth is re-read
        ' from ClientRectangle so the layout below uses the inner width. Any exception while
        ' sizing is ignored.
        Dim Wwidth = (MDI.ClientSize.Width - MDI.PanLeft.Width - 16)
        Try : Width = Wwidth : Wwidth = ClientRectangle.Width
            Height = MDI.ClientSize.Height - 80
        Catch ex As Exception

        End Try

        With Me
            .Location = New Point(0, 0)

            ' Example: client height 700 and BtnInforme.Top 100 give (700 - 100 - 12) / 3 = 196
            ' pixels per panel.
            Dim AltoTxt As Integer = (ClientRectangle.Height - BtnInforme.Top - 12) / 3
            _altoMotivo_Consulta = AltoTxt : _AltoExploracion = AltoTxt : _AltoConclusion = AltoTxt

            ' The same limit, date picker bottom plus 8, is the highest Top the mouse-wheel
            ' handler allows for PanMovil.
            TopI = DTPfechaC.Top + DTPfechaC.Height + 8


            PanMovil.Left = 0
            ' PanMovil is 36 pixels narrower than the client area and each inner panel keeps 6
            ' pixels each side: a client width of 1000 gives PanMovil 964 and panels 952.
            Wwidth = Wwidth - 36
            PanMovil.Width = Wwidth
            PanMovil.Top = TopI
            PanMotivo_Consulta.Left = 6
            PanMotivo_Consulta.Width = Wwidth - PanMotivo_Consulta.Left * 2
            PanExploracion.Left = 6
            PanExploracion.Width = Wwidth - PanMotivo_Consulta.Left * 2
            PanConclusion.Left = 6
            PanConclusion.Width = Wwidth - PanConclusion.Left * 2

            ' Anchors are set only after the widths are fixed by hand, so later resizes of
            ' PanMovil stretch the panels from these widths.
            CargarConsulta()
            PosicionarCajas(1)
            PanMotivo_Consulta.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            PanExploracion.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            PanConclusion.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

            '**========================================================**
            '** Permite agregar fotos 
            If verSiHayFotos(CP, "radiologia") Then
                ' The double image view is enabled only when verSiHayFotos reports images for this
                ' CP in the radiologia table.
                BtnFotosDoble.Enabled = True
            Else
                BtnFotosDoble.Enabled = False
            End If


        End With
    End Sub
    ''' <summary>
    ''' Finds the panel from the sender's name and toggles it between filling PanMovil and the size
    ''' saved in its Tag by PosicionarCajas. If the height still equals the saved one the panel is
    ''' at rest and is expanded; otherwise it is restored. A sender with any other name leaves
    ''' elPanel as Nothing.
    ''' </summary>
    Private Sub AmpliarReducirPanel(ByVal sender)
        Dim elPanel As Panel = Nothing
        Select Case sender.name
            Case "BtnAmpliarMotivo_Consulta", "TexMotivo_Consulta", "PanMotivo_Consulta"
                elPanel = PanMotivo_Consulta
            Case "BtnApliarExploracion", "TexExploracion", "PanExploracion"
                elPanel = PanExploracion
            Case "BtnAmpliarConclusion", "TexConclusion", "PanConclusion"
                elPanel = PanConclusion
        End Select
        Dim antesR As Rectangle = elPanel.Tag
        If antesR.Height = elPanel.Height Then
            elPanel.BringToFront()
            ' Top 0 inside PanMovil plus BringToFront makes the expanded panel cover the other
            ' two.
            elPanel.Top = 0
            elPanel.Height = PanMovil.Height
        Else
            elPanel.Top = antesR.Top
            elPanel.Height = antesR.Height
        End If
    End Sub
    ''' <summary>
    ''' Scrolls PanMovil by half the wheel delta (a notch of 120 moves 60 pixels). A move that would
    ''' put it below its resting top beeps and is refused; scrolling the other way has no limit.
    ''' </summary>
    Private Sub FrmPsiquiatria_Consulta_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel, PanMovil.MouseWheel, TexMotivo_Consulta.MouseWheel, TexExploracion.MouseWheel, TexConclusion.MouseWheel
        If PanMovil.Top + (e.Delta / 2) > DTPfechaC.Top + DTPfechaC.Height + 8 Then Beep() : Exit Sub
        PanMovil.Top += (e.Delta / 2)
    End Sub

    ''' <summary>
    ''' Stacks the three panels 6 pixels apart from Top 8, with heights scaled by FactorI and
    ''' offsets advanced by the unscaled heights, then makes PanMovil tall enough for all three.
    ''' With factor 1 and heights of 196 the tops are 8, 210 and 412, and PanMovil is 614 high.
    ''' </summary>
    Private Sub PosicionarCajas(ByVal FactorI As Single)
        TopI = 8
        PanMotivo_Consulta.Top = TopI
        PanMotivo_Consulta.Height = _altoMotivo_Consulta * FactorI

        TopI += _altoMotivo_Consulta + 6
        PanExploracion.Top = TopI
        PanExploracion.Height = _AltoExploracion * FactorI

        TopI += _AltoExploracion + 6
        PanConclusion.Top = TopI
        PanConclusion.Height = _AltoConclusion * FactorI

        TopI += _AltoConclusion + 6
        PanMovil.Height = TopI

        ' These rectangles are the resting sizes AmpliarReducirPanel compares against and
        ' restores.
        PanMotivo_Consulta.Tag = New Rectangle(PanMotivo_Consulta.Left, PanMotivo_Consulta.Top, PanMotivo_Consulta.Width, PanMotivo_Consulta.Height)
        PanExploracion.Tag = New Rectangle(PanExploracion.Left, PanExploracion.Top, PanExploracion.Width, PanExploracion.Height)
        PanConclusion.Tag = New Rectangle(PanConclusion.Left, PanConclusion.Top, PanConclusion.Width, PanConclusion.Height)

    End Sub
    Private Sub BorrarCajas()
        ' Used when no row matches ID_Radiologia, so the form shows an empty consultation dated
        ' now.
        DTPfechaC.Value = Now
        TexMotivo_Consulta.Text = ""
        TexExploracion.Text = ""
        TexConclusion.Text = ""
    End Sub

    Private Sub CargarConsulta()
        ' The date defaults to today with no time, in case no row is found.
        DTPfechaC.Value = Now.ToShortDateString
        LabAlertas.Text = ""
        TexMotivo_Consulta.Text = ""


        Dim Sql As String = "SELECT * FROM Radiologia WHERE ID_Radiologia=" & ID_Radiologia
        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim comm As New OleDbCommand With {.Connection = cnn, .CommandText = Sql}
        cnn.Open()
        Dim dr As OleDbDataReader
        ' If the reader cannot be opened, the error is logged, the connection closed and the form
        ' keeps the defaults set above.
        Try : dr = comm.ExecuteReader
        Catch ex As Exception : SalvarError(ex, "Cargar Consulta Radiologia") : cnn.Close() : Exit Sub
        End Try

        If dr.HasRows Then
            dr.Read()
            DTPfechaC.Value = dr!fecha
            ' Concatenating with "" turns a DBNull column into an empty string instead of
            ' throwing.
            TexMotivo_Consulta.Text = "" & dr!Motivo_Consulta
            TexExploracion.Text = "" & dr!Exploracion
            TexConclusion.Text = "" & dr!Conclusion

            ' Patient name and alerts come from the row's own cp column; '@' in the alerts is
            ' shown as a space, and empty alerts show a grey placeholder.
            Dim cpac As New ClasePaciente With {.CP = dr!cp}
            LabPaciente.Text = cpac.Nombre
            LabAlertas.Text = Trim(cpac.Alertas.Replace("@", " "))
            If Trim(LabAlertas.Text) = "" Then
                LabAlertas.ForeColor = Color.Gray
                LabAlertas.Text = "[Sin Alertas]"
            Else
                LabAlertas.ForeColor = Color.Red
            End If

            If ID_Radiologia = 0 Then
                ID_Radiologia = dr!ID_Radiologia
            End If
        Else
            BorrarCajas()
        End If
        dr.Close()
        cnn.Close()
        ' Setting the boxes above fires TextChanged; clearing the flag here stops an unedited form
        ' from saving on close.
        HayCambios = False
    End Sub

    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        ' Apostrophes are replaced in the box itself, so the user also sees the change.
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub

    ''' <summary>
    ''' Updates or inserts from the current box values. OleDb binds '?' placeholders by position, so
    ''' parameters must be added in the order they appear in the SQL. Only the date part of the
    ''' picker is stored.
    ''' </summary>
    Private Sub SalvarConsulta()
        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim comm As New OleDbCommand With {.Connection = cnn}
        Dim registros As UShort = 0
        Dim Sqlstr As String = ""

        Call QuitaSimbolosProhibidos(TexMotivo_Consulta)
        Call QuitaSimbolosProhibidos(TexExploracion)
        Call QuitaSimbolosProhibidos(TexConclusion)
        Try
        If ID_Radiologia > 0 Then
            '** Actualiza ***
            Sqlstr = "UPDATE Radiologia SET fecha= ?,Motivo_Consulta=?,Exploracion=?,Conclusion=?  WHERE ID_Radiologia=" & ID_Radiologia
            comm.CommandText = Sqlstr
            comm.Parameters.Add("@fecha", OleDbType.Date).Value = DTPfechaC.Value.Date
            comm.Parameters.AddWithValue("@Motivo_Consulta", TexMotivo_Consulta.Text)
            comm.Parameters.AddWithValue("@Exploracion", TexExploracion.Text)
            comm.Parameters.AddWithValue("@Conclusion", TexConclusion.Text)
            cnn.Open()
            registros = comm.ExecuteNonQuery
            cnn.Close()
        Else
            '** Inserta ***
            cnn.Close()
            Sqlstr = "INSERT INTO Radiologia(cp,fecha,Motivo_Consulta,Exploracion,Conclusion ) VALUES(" & CP & ",?,?,?,? )"
            comm.CommandText = Sqlstr
            comm.Parameters.Add("@fecha", OleDbType.Date).Value = DTPfechaC.Value.Date
            comm.Parameters.AddWithValue("@Motivo_Consulta", TexMotivo_Consulta.Text)
            comm.Parameters.AddWithValue("@Exploracion", TexExploracion.Text)
            comm.Parameters.AddWithValue("@Conclusion", TexConclusion.Text)
            cnn.Open()
            registros = comm.ExecuteNonQuery
            ' Parameters are cleared so the command can be reused for the identity query.
            comm.Parameters.Clear()
            If registros = 1 Then
                ' The new row's key is read back with @@IDENTITY on the same connection, so later saves
                ' update this row instead of inserting another.
                Dim dr As OleDbDataReader
                comm.CommandText = "SELECT @@IDENTITY AS maximo"
                dr = comm.ExecuteReader
                dr.Read()
                ID_Radiologia = dr!maximo
                dr.Close()
            End If
            cnn.Close()
        End If
        Finally
            ' The connection is closed even when a step throws; the exception still reaches the
            ' caller, and SalvarSQL then does not run.
            cnn.Close()
        End Try
        ' SalvarSQL gets the statement text with its '?' placeholders, not the bound values.
        SalvarSQL(Sqlstr)
    End Sub
    Private Sub BtnAmpliarMotivo_Consulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmpliarConclusion.Click, BtnApliarExploracion.Click, BtnAmpliarMotivo_Consulta.Click
        AmpliarReducirPanel(sender)
    End Sub

    Private Sub TexMotivo_Consulta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexExploracion.TextChanged, TexConclusion.TextChanged, TexMotivo_Consulta.TextChanged
        ' **** Fuerza a salvar ****
        HayCambios = True
    End Sub

    Private Sub BtnAntecedentes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAntecedentes.Click
        ' Disposing the default instance first makes the next access create a fresh form, so the
        ' new CP takes effect.
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()
    End Sub

    Private Sub LabAlertas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        ' Opens a modal grid over the four alert columns of this patient's row, with editing
        ' allowed and adding disabled.
        Dim frV As New FrmVistaV
        Dim sql As String = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & CP
        With frV
            .Titulo = "Alertas"
            .NombreTabla = "paciente" : .CampoClave = "CP" : .valorCampoClave = CP : .PermitirModificar = True
            .PermitirAñadir = False : .CamposBloqueados = "" : .CamposOcultos = ""
            .ValoresPredefinidos = Nothing : .TitulosColumnas = Nothing : .SqlString = sql : .ShowDialog()
        End With
        frV.Dispose()
    End Sub

    Private Sub BtnFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFotos.Click


        MVcursor(Me, Cursors.WaitCursor)
        ' The single view uses the default FrmImagenes instance with Lado ""; BtnFotosDoble
        ' creates two new instances with Lado "I" and "D".
        FrmImagenesI = Nothing
        FrmImagenesI = FrmImagenes
        With FrmImagenesI
            .Lado = "" : .CP = CP : .NombrPaciente = LabPaciente.Text
            .TABLA = "radiologia"
            .Show()
            .BringToFront()
        End With
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnFotosDoble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFotosDoble.Click


        FrmImagenesI = Nothing

        FrmImagenesI = New FrmImagenes
        With FrmImagenesI
            .Lado = "I"
            .CP = CP
            .TABLA = "radiologia"
            .NombrPaciente = LabPaciente.Text
            .Show()
            .BringToFront()
        End With

        FrmImagenesD = Nothing
        FrmImagenesD = New FrmImagenes
        With FrmImagenesD
            .Lado = "D"
            .CP = CP
            .TABLA = "radiologia"
            .NombrPaciente = LabPaciente.Text
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub BtnListaMotivo_Consulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaConclusion.Click, BtnListaExploracion.Click, BtnListaMotivo_Consulta.Click
        Dim Boton As Button = sender
        Dim txtPulsado As TextBox = Nothing : Dim miFrOpc As FrmOpciones
        ' Each list button is tied to its text box; Campo drops the first three letters of the box
        ' name, so "TexExploracion" becomes "Exploracion".
        Select Case Boton.Name
            Case "BtnListaMotivo_Consulta" : TexMotivo_Consulta.Focus() : txtPulsado = TexMotivo_Consulta
            Case "BtnListaExploracion" : TexExploracion.Focus() : txtPulsado = TexExploracion
            Case "BtnListaConclusion" : TexConclusion.Focus() : txtPulsado = TexConclusion
        End Select
        Dim P As Point = Me.PointToScreen(New Point(txtPulsado.Left, txtPulsado.Top))

        miFrOpc = New FrmOpciones
        miFrOpc.Ventana = Me.Name
        miFrOpc.Campo = Mid(txtPulsado.Name, 4)
        miFrOpc.X = P.X
        miFrOpc.Y = P.Y
        miFrOpc.Titulo = txtPulsado.Tag
        miFrOpc.Show()
        miFrOpc.BringToFront()

        ' Pumping messages until Presente turns False makes this non-modal picker block like a
        ' dialog.
        Do While miFrOpc.Presente
            Application.DoEvents()
        Loop

        If miFrOpc.ValorRetornado <> "" Then
            ' The picked text is appended, never replacing what is already there.
            txtPulsado.Text = txtPulsado.Text & miFrOpc.ValorRetornado
            ' ** Para poner el cursor al final del control
            txtPulsado.SelectionStart = txtPulsado.Text.Length + 1

        End If
    End Sub

    Private Sub BtnInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInforme.Click
        ' A fresh doctor picker is shown modally, and no report is built without a selection.
        FrmSelMedico.Dispose()
        FrmSelMedico.ShowDialog()

        If Not FrmSelMedico.SeleccionOK Then Exit Sub

        Try


            ' Each entry is a placeholder name and its text joined by ';'; semicolons inside the
            ' text become commas so each entry holds only that one separator.
            Dim Param(5) As String
            Param(0) = "_xxxnombre;" & "Paciente: " & LabPaciente.Text & vbNewLine & "DNI: " & MDI.mdiPaciente.DNI
            Param(1) = "_xxxmotivo_consulta;" & TexMotivo_Consulta.Text.Replace(";", ",")
            Param(2) = "_xxxexploracion;" & TexExploracion.Text.Replace(";", ",")
            Param(3) = "_xxxconclusion;" & TexConclusion.Text.Replace(";", ",")
            Param(4) = "_xxxmedico;" & FrmSelMedico.Seleccionado

            ' The place comes from configuration with a built-in default, followed by the day,
            ' month name and year.
            Param(5) = "_xxxfecha;" & pConfiguracion.VerticalClave("LOCALIDAD  CONSULTA", "Las Palmas") & ", " & Now.Day.ToString & " de " & Format(Now, "MMMM") & " de " & Now.Year.ToString

            For g = 0 To Param.Length - 1
                ' Line breaks are reduced to a lone CR, which Word uses as its paragraph mark.
                Param(g) = Param(g).Replace(vbNewLine, vbCr)
            Next

            ' ** Para poner nombre de archivo
            Dim FechaS As String = Now.ToString
            ' The culture-dependent Now.ToString loses '/' and ':' and gets '_' for spaces, so a
            ' value like dd/MM/yyyy HH:mm:ss becomes ddMMyyyy_HHmmss.
            FechaS = FechaS.Replace("/", "")
            FechaS = FechaS.Replace(":", "")
            FechaS = FechaS.Replace(" ", "_")
            Dim NombreArchivo As String = "RAD_" & FechaS & "_" & LabPaciente.Text.Replace(" ", "_") & ".doc"

            AbrirWord("Policlinico plantilla informe radiologico.doc", NombreArchivo, Param)
            ' After a one-second pause, the document is linked to this consultation in asociados
            ' using the shared pConexion; any error is shown in a message box.
            Threading.Thread.Sleep(1000)
            Dim mySqlZ As String = "INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES (?,?,'RADIOLOGIA',?,?,? )"
            Dim myCmdZ As New OleDb.OleDbCommand(mySqlZ, pConexion)
            myCmdZ.Parameters.AddWithValue("@fecha", Now.ToString)
            myCmdZ.Parameters.AddWithValue("@ruta", msWord.pcDirTrabajo & NombreArchivo)
            myCmdZ.Parameters.AddWithValue("@descripcion", NombreArchivo)
            myCmdZ.Parameters.AddWithValue("@cp", CInt(CP))
            myCmdZ.Parameters.AddWithValue("@id", CInt(ID_Radiologia))
            myCmdZ.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Error. " & ex.Message)
        End Try

    End Sub

    Private Sub BtnAsociados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' Lists the documents linked to this consultation; BtnAsociadosTodos does the same with ID
        ' 0 instead of this record's key.
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = ID_Radiologia
        FrmAsociados.Tabla = "RADIOLOGIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnAsociadosTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociadosTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = 0
        FrmAsociados.Tabla = "RADIOLOGIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    ' Appends today's date and the user, as BtnHoy_Click does in the other consultation forms.
    Private Sub BtnHoy_Click(sender As System.Object, e As System.EventArgs) Handles BtnHoyMotivo_Consulta.Click, BtnHoyExploracion.Click, BtnHoyConclusion.Click
        Dim Texto As TextBox = Nothing
        Select Case sender.name
            Case "BtnHoyMotivo_Consulta" : Texto = TexMotivo_Consulta
            Case "BtnHoyExploracion" : Texto = TexExploracion
            Case "BtnHoyConclusion" : Texto = TexConclusion
        End Select
        ' The caret is moved to the end and the box focused so typing continues after the appended
        ' text.
        Texto.Text = Texto.Text & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
        Texto.SelectionStart = Texto.Text.Length + 1
        Texto.Focus()
    End Sub
End Class
