' Edits one ultrasound consultation record from the Ecografia table, identified by ID_Ecografia
' for the patient CP, both of which the caller sets before the form loads. Load sizes the form to
' the MDI area and splits the height into three equal text panels inside the scrolling PanMovil.
' It then reads the record with CargarConsulta and lays the panels out with PosicionarCajas, which
' stores each panel's rectangle in its Tag for the expand/restore toggle. Typing in any of the
' three boxes sets HayCambios. Closing the form then saves through SalvarConsulta before the list
' form is refreshed. Buttons open related forms: antecedents, images, option lists, associated
' documents and a Word report.
#Region "Imports"
Imports System.Data.OleDb
Imports System
Imports System.Net.Mail
Imports System.Threading
#End Region

Public Class FrmEcografia_Consulta

    ''' <summary>
    ''' ID_Ecografia of 0 or less means the record is new, so SalvarConsulta inserts it and then
    ''' stores the generated key here; CP is the patient key used for inserts, images, alerts and
    ''' documents.
    ''' </summary>
    Public ID_Ecografia, CP As Long
    ''' <summary>
    ''' Set by the TextChanged handler of the three boxes, cleared at the end of CargarConsulta, and
    ''' tested on FormClosing to decide whether to save.
    ''' </summary>
    Private HayCambios As Boolean
    Private _altoMotivo_Consulta = 120, _AltoExploracion = 120, _AltoConclusion = 120
    Private FactorI As Single
    ''' <summary>
    ''' Running vertical offset, first the top of PanMovil in Load and then the stacking position in
    ''' PosicionarCajas; as a UInt16 it must stay within 0 to 65535 or CUShort throws.
    ''' </summary>
    Private TopI As UInt16
    Dim fRecetas As FrmReceta
    
#Region "Load"
    ''' <summary>
    ''' FormClosing runs before FormClosed, so any save has already happened when the list form
    ''' reloads.
    ''' </summary>
    Private Sub FrmEcografia_Consulta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FrmEcografia_ListaConsultas.CargarConsulta()
    End Sub
    Private Sub FrmEcografia_Consulta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ¿Salva la consulta?
        If HayCambios = True Then
            SalvarConsulta()
        End If

    End Sub
    Private Sub FrmEcografia_Consulta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub
    Private Sub FrmEcografia_Consulta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.Idioma.ConsultaEcografia
        LabMotivo_Consulta.Text = My.Resources.Idioma.MotivoConsulta
        LabExploracion.Text = My.Resources.Idioma.Exploracion
        LabConclusion.Text = My.Resources.Idioma.Conclusion

        ToolTip1.SetToolTip(BtnAntecedentes, My.Resources.Idioma.Antecedentes)
        ToolTip1.SetToolTip(BtnInforme, My.Resources.Idioma.Informes)
        ToolTip1.SetToolTip(BtnAsociados, My.Resources.Idioma.DocumentosAsociados)
        ToolTip1.SetToolTip(BtnAsociadosTodos, My.Resources.Idioma.DocumentosAsociados & "(" & My.Resources.Idioma.todos & ")")

        ' Shares the patient with the MDI's patient object, whose DNI is later read by the report.
        MDI.mdiPaciente.CP = CP

        Dim AnchoDisponible, AltoDisponible As Integer
        ' Width is the MDI client area minus the left panel and a 16-pixel margin; if resizing
        ' throws, the exception is ignored and the form keeps its designer size.
        AnchoDisponible = MDI.ClientSize.Width - MDI.PanLeft.Width - 16
        Try
            Me.Width = AnchoDisponible

            ' Re-read as the client width so later widths exclude the form borders.
            AnchoDisponible = Me.ClientRectangle.Width
            Me.Height = MDI.ClientSize.Height - 80
        Catch ex As Exception
        End Try

        Me.Location = New System.Drawing.Point(0, 0)

        ' The space below BtnInforme, less a 12-pixel margin, is split into three equal panel
        ' heights; e.g. client height 612 and BtnInforme.Top 60 give (612-60-12)/3 = 180 each.
        AltoDisponible = CInt((Me.ClientRectangle.Height - BtnInforme.Top - 12) / 3)
        _altoMotivo_Consulta = AltoDisponible
        _AltoExploracion = AltoDisponible
        _AltoConclusion = AltoDisponible

        ' PanMovil starts 8 pixels below the date picker; the mouse-wheel handler uses the same
        ' expression as its upper limit.
        TopI = CUShort(DTPfechaC.Top + DTPfechaC.Height + 8)
        PanMovil.Left = 0
        ' PanMovil is 36 pixels narrower than the client area and each panel is inset 6 pixels on
        ' both sides, e.g. client width 1000 gives PanMovil 964 and panels 952.
        AnchoDisponible = AnchoDisponible - 36
        PanMovil.Width = AnchoDisponible
        PanMovil.Top = CInt(TopI)

        PanMotivo_Consulta.Left = 6
        PanMotivo_Consulta.Width = AnchoDisponible - (PanMotivo_Consulta.Left * 2)
        PanExploracion.Left = 6
        PanExploracion.Width = AnchoDisponible - (PanMotivo_Consulta.Left * 2)
        PanConclusion.Left = 6
        PanConclusion.Width = AnchoDisponible - (PanConclusion.Left * 2)

        ' Layout must run after the heights above are set, because PosicionarCajas records the Tag
        ' rectangles that AmpliarReducirPanel compares against; anchors are applied afterwards so
        ' later resizes only stretch the width.
        CargarConsulta()
        PosicionarCajas(1)
        PanMotivo_Consulta.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        PanExploracion.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        PanConclusion.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        ' Activar el botón de fotos dobles si hay algún lado con foto
        If verSiHayFotos(CP, "ecografia") Then
            BtnFotosDoble.Enabled = True
        Else
            BtnFotosDoble.Enabled = False
        End If
    End Sub
#End Region

#Region "Procedimientos personalizados"


    ''' <summary>
    ''' Precondition: sender must be one of the nine controls named below, otherwise Panel stays
    ''' Nothing; here only the three expand buttons call it.
    ''' </summary>
    Private Sub AmpliarReducirPanel(ByVal sender As Object)
        ' Amplia o reduce el pnnel que está bajo el control invocador o que 
        ' potencialmente invoca e evento
        Dim nombreControl As Object
        Dim Panel As Panel = Nothing  ' El panel que se basa para ampliar
        Dim rect As Rectangle

        nombreControl = sender.name
        ' Averiguar cual es su panel
        ' Los controladores 1
        If nombreControl = "BtnAmpliarMotivo_Consulta" _
          OrElse nombreControl = "TexMotivo_Consulta" _
              OrElse nombreControl = "PanMotivo_Consulta" Then
            Panel = PanMotivo_Consulta
            ' Los controladores 2
        ElseIf nombreControl = "BtnApliarExploracion" _
               OrElse nombreControl = "TexExploracion" _
              OrElse nombreControl = "PanExploracion" Then
            Panel = PanExploracion
            ' Los controladores 3
        ElseIf nombreControl = "BtnAmpliarConclusion" _
                   OrElse nombreControl = "TexConclusion" _
                  OrElse nombreControl = "PanConclusion" Then
            Panel = PanConclusion
        End If

        ' The Tag rectangle from PosicionarCajas is the panel's initial bounds; if the current
        ' height still matches it, the panel is treated as not expanded.
        rect = CType(Panel.Tag, System.Drawing.Rectangle)
        ' Si el panel tiene su alto inicial lo maximiza hasta 
        ' PanMovil.Height, 
        ' de lo contrario lo restaura a su posición y alto iniciales
        If rect.Height = Panel.Height Then ' Estaba en su alto inicial -> lo maximiza

            ' Pasarlo al frente
            Panel.BringToFront()

            ' Expanding covers the whole of PanMovil from its top, and BringToFront keeps the
            ' other two panels behind it.
            Panel.Top = 0
            Panel.Height = PanMovil.Height

        Else    ' Estaba maximizado -> lo restaura

            Panel.Top = rect.Top
            Panel.Height = rect.Height
        End If

    End Sub
    ''' <summary>
    ''' Scrolls PanMovil by half the wheel delta, e.g. one notch of +120 moves it 60 pixels down;
    ''' scrolling up is refused with a beep once the top would pass its starting position below the
    ''' date picker, while scrolling down has no limit.
    ''' </summary>
    Private Sub FrmPsiquiatria_Consulta_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel, PanMovil.MouseWheel, TexConclusion.MouseWheel, TexExploracion.MouseWheel, TexMotivo_Consulta.MouseWheel
        ' El movimiento es controlado por este procedimiento
        ' Se hace disminuyendo 'top' 
        If (PanMovil.Top + e.Delta / 2) > DTPfechaC.Top + DTPfechaC.Height + 8 Then
            Beep()
            Return
        End If
        PanMovil.Top = CInt(PanMovil.Top + e.Delta / 2)

    End Sub
    ''' <summary>
    ''' Stacks the three panels from top 8 with 6-pixel gaps, e.g. heights of 180 give tops 8, 194
    ''' and 380 and a PanMovil height of 566; the factor scales only the heights, while offsets use
    ''' the unscaled heights.
    ''' </summary>
    Private Sub PosicionarCajas(ByVal FactorI As Single)
        TopI = 8
        ' Las situamos partiendo de la variable 'top'
        PanMotivo_Consulta.Top = TopI
        PanMotivo_Consulta.Height = CInt(_altoMotivo_Consulta * FactorI)

        TopI = CUShort(TopI + _altoMotivo_Consulta + 6)
        PanExploracion.Top = CInt(TopI)
        PanExploracion.Height = CInt(_AltoExploracion * FactorI)

        TopI = CUShort(TopI + _AltoExploracion + 6)
        PanConclusion.Top = CInt(TopI)
        PanConclusion.Height = CInt(_AltoConclusion * FactorI)

        TopI = CUShort(TopI + _AltoConclusion + 6)

        PanMovil.Height = CInt(TopI)
        ' Aplicamos tag rectangule a cada panel
        PanMotivo_Consulta.Tag = New Rectangle(PanMotivo_Consulta.Left, PanMotivo_Consulta.Top, PanMotivo_Consulta.Width, PanMotivo_Consulta.Height)
        PanExploracion.Tag = New Rectangle(PanExploracion.Left, PanExploracion.Top, PanExploracion.Width, PanExploracion.Height)
        PanConclusion.Tag = New Rectangle(PanConclusion.Left, PanConclusion.Top, PanConclusion.Width, PanConclusion.Height)
    End Sub
    ''' <summary>
    ''' Used when no record matches ID_Ecografia, leaving a blank consultation dated now.
    ''' </summary>
    Private Sub BorrarCajas()
        DTPfechaC.Value = Now
        TexMotivo_Consulta.Text = ""
        TexExploracion.Text = ""
        TexConclusion.Text = ""
    End Sub
    ''' <summary>
    ''' Reads the single Ecografia row for ID_Ecografia, fills the date and three texts, and loads
    ''' patient name and alerts through ClasePaciente from the row's cp; with no row the boxes are
    ''' cleared.
    ''' </summary>
    Private Sub CargarConsulta()
        Dim Paciente As ClasePaciente
        ' Defaults to today's date without the time part until the record's date is read.
        DTPfechaC.Value = CDate(Now.ToShortDateString)
        LabAlertas.Text = ""
        TexMotivo_Consulta.Text = ""
        Dim sql As String
        sql = "SELECT * FROM ecografia WHERE ID_Ecografia=" & ID_Ecografia
        Dim rs As OleDbDataReader
        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = cnn
        cmd.CommandText = sql
        cnn.Open()
        Try
            rs = cmd.ExecuteReader
        Catch ex As Exception
            SalvarError(ex, "Cargar Consulta Ecografia")
            cnn.Close()
            Return
        End Try
        If rs.HasRows Then
            rs.Read()

            DTPfechaC.Value = CDate(rs("fecha"))
            ' Concatenating with "" turns a DBNull field into an empty string instead of throwing.
            TexMotivo_Consulta.Text = "" & rs("Motivo_Consulta")
            TexExploracion.Text = "" & rs("Exploracion")
            TexConclusion.Text = "" & rs("Conclusion")
            Paciente = New ClasePaciente
            Paciente.CP = CLng(rs("cp"))
            LabPaciente.Text = CStr(Paciente.Nombre)
            ' '@' separators in the alerts become spaces; an empty result shows a gray
            ' placeholder, otherwise the text is red.
            LabAlertas.Text = Trim(Paciente.Alertas.Replace("@", " "))
            If Trim(LabAlertas.Text) = "" Then
                LabAlertas.ForeColor = Color.Gray
                LabAlertas.Text = "[Sin Alertas]"
            Else
                LabAlertas.ForeColor = Color.Red
            End If
            If Me.ID_Ecografia = 0 Then Me.ID_Ecografia = CLng(rs("ID_Ecografia"))
        Else
            BorrarCajas()
        End If
        rs.Close()
        cnn.Close()
        ' Reset last because assigning the texts above raised TextChanged and set the flag.
        HayCambios = False
    End Sub
    ''' <summary>
    ''' The texts are embedded inside single-quoted SQL literals in SalvarConsulta, so apostrophes
    ''' are replaced with an acute accent in the box itself.
    ''' </summary>
    Private Sub QuitaSimbolosProhibidos(ByRef cajaTexto As TextBox)
        ' Reemplaza los simbolos prohibidos por lo que sean menos problemáticos
        cajaTexto.Text = Replace(cajaTexto.Text, "'", "´")
    End Sub
    Private Sub SalvarConsulta()
        ' Salat la consulta actual añadiendo un nuevo registro en la tabla
        ' consultas o actualizando la consulta actual.
        ' Se sabe que es la consulta retenida actualmente porque su numerador (ID)
        ' es mayor que 0
        Dim cnn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = cnn
        Dim sql As String
        Dim Regs As UInt16 = 0

        'Préviamente formateamos la fecha

        Dim tmpFecha As String = ""
        ' Builds month-day-year without zero padding, the order Access reads in a #...# date
        ' literal.
        Dim resultadoFecha(4) As String
        resultadoFecha(0) = CStr(DTPfechaC.Value.Month)
        resultadoFecha(1) = "-"
        resultadoFecha(2) = CStr(DTPfechaC.Value.Day)
        resultadoFecha(3) = "-"
        resultadoFecha(4) = CStr(DTPfechaC.Value.Year)
        tmpFecha = String.Concat(resultadoFecha)

        QuitaSimbolosProhibidos(TexMotivo_Consulta)
        QuitaSimbolosProhibidos(TexExploracion)
        QuitaSimbolosProhibidos(TexConclusion)

        Try
        ' A positive ID means the record already exists and is updated in place; otherwise a new
        ' row is inserted.
        If ID_Ecografia > 0 Then  ' Actualizar
            sql = "UPDATE Ecografia SET " _
                & "fecha= #" & tmpFecha & "#," _
                & "Motivo_Consulta='" & TexMotivo_Consulta.Text & "'," _
                & "Exploracion='" & TexExploracion.Text & "'," _
                & "Conclusion='" & TexConclusion.Text & "' " _
                 & " WHERE ID_Ecografia=" & ID_Ecografia
            cmd.CommandText = sql
            cnn.Open()
            Regs = CUShort(cmd.ExecuteNonQuery)
            cnn.Close()
        Else   ' Insert
            ' Closing a connection that is not open has no effect; it just guarantees Open below
            ' starts from a closed state.
            cnn.Close()
            sql = "INSERT INTO Ecografia(cp,fecha,Motivo_Consulta,Exploracion,Conclusion )" _
                & " VALUES(" & CP & ",#" & tmpFecha & "#,'" & TexMotivo_Consulta.Text & "','" & TexExploracion.Text & "','" & TexConclusion.Text & "' )"
            cmd.CommandText = sql
            cnn.Open()
            Regs = CUShort(cmd.ExecuteNonQuery)
            If Regs = 1 Then ' Se ha insertado la consulta
                ' Actualizamos ID_consulta, en la misma conexión que hizo el INSERT
                sql = "SELECT @@IDENTITY AS maximo"
                cmd.CommandText = sql
                Dim rs As OleDbDataReader
                rs = cmd.ExecuteReader
                rs.Read()
                ID_Ecografia = CLng(rs("maximo"))
                rs.Close()
            End If
            cnn.Close()
        End If
        Catch ex As Exception
            ' Failures are logged and shown, the connection is closed, and SalvarSQL is skipped.
            SalvarError(ex, "Salvar Consulta Ecografia")
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            cnn.Close()
            Return
        End Try
        ' Runs only after the save completed without an exception.
        SalvarSQL(sql)
 

    End Sub
#End Region

#Region "Gestor de botones"

    Private Sub BtnAmpliarMotivo_Consulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAmpliarConclusion.Click, BtnAmpliarMotivo_Consulta.Click, BtnApliarExploracion.Click
        AmpliarReducirPanel(sender)
    End Sub
    ''' <summary>
    ''' Any edit in the three boxes, including text added by the list and date buttons, marks the
    ''' consultation for saving on close.
    ''' </summary>
    Private Sub TexMotivo_Consulta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexConclusion.TextChanged, TexExploracion.TextChanged, TexMotivo_Consulta.TextChanged

        HayCambios = True
    End Sub
    Private Sub BtnAntecedentes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAntecedentes.Click

        ' Disposing the default instance makes the next access create a fresh form, so it opens
        ' with this CP rather than stale state.
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = Me.CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()

    End Sub
    Private Sub LabAlertas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabAlertas.Click
        ' Opens the generic table viewer on the patient's four alert columns, allowing edits but
        ' no new rows.
        Dim visor As New FrmVistaV
        Dim sql As String
        sql = "SELECT Alerta1, Alerta2, Alerta3, Alerta4 FROM paciente WHERE cp=" & CP

        visor.Titulo = "Alertas"
        visor.NombreTabla = "paciente"
        visor.CampoClave = "CP"
        visor.valorCampoClave = CStr(CP)
        visor.PermitirModificar = True
        visor.PermitirAñadir = False
        visor.CamposBloqueados = ""
        visor.CamposOcultos = ""
        visor.ValoresPredefinidos = Nothing
        visor.TitulosColumnas = Nothing
        visor.SqlString = sql
        visor.ShowDialog()
    End Sub


#End Region

#Region "Procedimientos de imágenes"
    Private Sub BtnFotos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFotos.Click
        MVcursor(Me, Cursors.WaitCursor)
        ' The single view uses the default FrmImagenes instance with an empty side, while the
        ' double view creates two separate instances with sides "I" and "D".
        FrmImagenesI = Nothing
        FrmImagenesI = FrmImagenes
        FrmImagenesI.Lado = ""
        FrmImagenesI.CP = CP
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.TABLA = "ecografia"
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub
    Private Sub BtnFotosDoble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFotosDoble.Click
        FrmImagenesI = Nothing
        FrmImagenesI = New FrmImagenes
        FrmImagenesI.Lado = "I"
        FrmImagenesI.CP = CP
        FrmImagenesI.TABLA = "ecografia"
        FrmImagenesI.NombrPaciente = LabPaciente.Text
        FrmImagenesI.Show()
        FrmImagenesI.BringToFront()
        FrmImagenesD = Nothing
        FrmImagenesD = New FrmImagenes
        FrmImagenesD.Lado = "D"
        FrmImagenesD.CP = CP
        FrmImagenesD.TABLA = "ecografia"
        FrmImagenesD.NombrPaciente = LabPaciente.Text
        FrmImagenesD.Show()
        FrmImagenesD.BringToFront()
    End Sub
#End Region

#Region "Listas Desplegables"
    ''' <summary>
    ''' Picks the target box from the button name, opens FrmOpciones at the box's screen position,
    ''' waits for it to close and appends the chosen value.
    ''' </summary>
    Private Sub BtnListaMotivo_Consulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnListaMotivo_Consulta.Click, BtnListaExploracion.Click, BtnListaConclusion.Click
        Dim BtnExec As Button = CType(sender, Button)
        Dim caja As TextBox = Nothing
        Select Case BtnExec.Name
            Case "BtnListaMotivo_Consulta"
                TexMotivo_Consulta.Focus()
                caja = TexMotivo_Consulta
            Case "BtnListaExploracion"
                TexExploracion.Focus()
                caja = TexExploracion
            Case "BtnListaConclusion"
                TexConclusion.Focus()
                caja = TexConclusion
        End Select

        Dim opciones As FrmOpciones

        Dim p3 As Point = Me.PointToScreen(New Point(caja.Left, caja.Top))

        opciones = New FrmOpciones
        opciones.Ventana = Me.Name
        ' Drops the first three characters of the box name, e.g. "TexExploracion" gives
        ' "Exploracion".
        opciones.Campo = Mid(caja.Name, 4)
        opciones.X = p3.X
        opciones.Y = p3.Y
        opciones.Titulo = CStr(caja.Tag)
        opciones.Show()
        opciones.BringToFront()

        ' Hacer parada este proceso hasta que se cierre el formulario
        Do While opciones.Presente
            Application.DoEvents()
        Loop

        If opciones.ValorRetornado <> "" Then
            caja.Text = caja.Text & opciones.ValorRetornado
            caja.SelectionStart = caja.Text.Length + 1
        End If
    End Sub
#End Region

#Region "Impresion"
    ''' <summary>
    ''' Builds key;value pairs that msWord.AbrirWord fills into the report template, writes the
    ''' document, then records it in asociados for this patient and consultation.
    ''' </summary>
    Private Sub BtnInforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInforme.Click
        FrmSelMedico.Dispose()
        FrmSelMedico.ShowDialog()
        If Not FrmSelMedico.SeleccionOK Then Return


        Dim fecha As String
        Try
            Dim datosWord(5) As String
            Dim kWi As Integer

            datosWord(0) = "_xxxnombre;Paciente: " & LabPaciente.Text & vbCrLf & "DNI: " & MDI.mdiPaciente.DNI
            ' Semicolons in the texts become commas because ';' separates each placeholder key
            ' from its value.
            datosWord(1) = "_xxxmotivo_consulta;" & TexMotivo_Consulta.Text.Replace(";", ",")
            datosWord(2) = "_xxxexploracion;" & TexExploracion.Text.Replace(";", ",")
            datosWord(3) = "_xxxconclusion;" & TexConclusion.Text.Replace(";", ",")
            datosWord(4) = "_xxxmedico;" & FrmSelMedico.Seleccionado

            ' The locality comes from configuration, with "Las Palmas" when the key is absent,
            ' followed by today's day, month name and year.
            datosWord(5) = "_xxxfecha;" & pConfiguracion.VerticalClave("LOCALIDAD  CONSULTA", "Las Palmas") & ", " & Now.Day.ToString & " de " & Format(Now, "MMMM") & " de " & Now.Year.ToString

            For kWi = 0 To 5
                ' Word uses a lone carriage return as its paragraph mark, so CRLF pairs are
                ' reduced to CR.
                datosWord(kWi) = datosWord(kWi).Replace(vbCrLf, vbCr)
            Next

            fecha = Now.ToString
            ' The current date-time stripped of '/' and ':' and with spaces as underscores makes
            ' the file name usable.
            fecha = fecha.Replace("/", "")
            fecha = fecha.Replace(":", "")
            fecha = fecha.Replace(" ", "_")

            Dim nombreArchivoInforme As String
            nombreArchivoInforme = "ECO_" & fecha & "_" & LabPaciente.Text.Replace(" ", "_") & ".doc"
            msWord.AbrirWord("Policlinico plantilla informe ecografico.doc", nombreArchivoInforme, datosWord)
            System.Threading.Thread.Sleep(1000) ' Evitar que se acceda al siguente proceso
            ' antes de que se haya completado

            Dim sql As String
            ' OleDb parameters are positional, so the two AddWithValue calls must stay in the
            ' order of the '?' marks: path first, then description.
            sql = "INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES ('" & Now.ToString & "',?" _
                & ",'ECOGRAFIA',?, " & CP & ",  " & ID_Ecografia & " )"
            Dim cmd1 As New OleDb.OleDbCommand(sql, pConexion)
            cmd1.Parameters.AddWithValue("@ruta", msWord.pcDirTrabajo & nombreArchivoInforme)
            cmd1.Parameters.AddWithValue("@descripcion", nombreArchivoInforme)
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error. " & ex.Message)
        End Try
    End Sub
    Private Sub BtnAsociados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CStr(CP)
        ' Shows documents linked to this consultation's ID; the "all" button below passes 0
        ' instead.
        FrmAsociados.ID = ID_Ecografia
        FrmAsociados.Tabla = "ECOGRAFIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub
    Private Sub BtnAsociadosTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsociadosTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CStr(CP)
        FrmAsociados.ID = 0
        FrmAsociados.Tabla = "ECOGRAFIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub
#End Region


 

    ' Appends today's date and the user, as BtnHoy_Click does in the other consultation forms.
    Private Sub BtnHoy_Click(sender As System.Object, e As System.EventArgs) Handles BtnHoyMotivo_Consulta.Click, BtnHoyExploracion.Click, BtnHoyConclusion.Click
        ' Appends the short date and the MDI's short user name, each followed by ": ", to the box
        ' matching the clicked button, then moves the caret to the end.
        Dim Texto As TextBox = Nothing
        Select Case sender.name
            Case "BtnHoyMotivo_Consulta" : Texto = TexMotivo_Consulta
            Case "BtnHoyExploracion" : Texto = TexExploracion
            Case "BtnHoyConclusion" : Texto = TexConclusion
        End Select
        Texto.Text = Texto.Text & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": "
        Texto.SelectionStart = Texto.Text.Length + 1
        Texto.Focus()
    End Sub
End Class
