''' <summary>
''' Shows, creates or edits one appointment row in agenda_citacion. The caller sets the public
''' fields (idCita, Fecha, Hora, cp, c_medico, c_agenda, Agenda and optionally HoraF and HorasStrip)
''' before showing the form. Load then either reads the existing row or blanks the controls for a
''' new one. Accept checks the name, inserts or updates the row through OleDb, appends a line to
''' Citas.txt, sets SeleccionOK and closes, so the caller reads SeleccionOK after the dialog
''' returns. The patient button links a paciente record by setting cp, and the SMS button sends a
''' reminder and raises the row's sms counter, both keyed on idCita. ColorLed carries the chosen
''' colour index between the colour buttons, Load and the save statements.
''' </summary>
Public Class FrmAgendaNotas
    ''' <summary>
    ''' Zero means a new appointment and any positive value selects the row to edit. The
    ''' patient-link and SMS statements also use it in their WHERE clauses.
    ''' </summary>
    Public idCita As Long
    Public Fecha As String
    Public Hora As String
    ''' <summary>
    ''' Patient code. Zero means no patient is linked yet, and a positive value makes the name box
    ''' read-only.
    ''' </summary>
    Public cp As Long
    Public c_medico As Long
    Public c_agenda As Long
    ''' <summary>
    ''' When non-empty on a new appointment, LabHoraF is shown, and that visibility later makes
    ''' Accept insert the extra slots taken from HorasStrip.
    ''' </summary>
    Public HoraF As String = ""
    Public HorasStrip As String = ""
    ''' <summary>
    ''' Used only in the line written to Citas.txt.
    ''' </summary>
    Public Agenda As String
    ''' <summary>
    ''' True from Load until FormClosing.
    ''' </summary>
    Public Presente As Boolean
    ''' <summary>
    ''' Set to True only at the end of a successful Accept. Cancel and Load reset it to False.
    ''' </summary>
    Public SeleccionOK As Boolean = False
    ''' <summary>
    ''' Colour index taken from the last digit of a BtnColor button name, or 0 when none is chosen.
    ''' It is written literally into the INSERT and UPDATE.
    ''' </summary>
    Public ColorLed As Integer = 0

    Private Sub FrmAgendaNotas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Presente = False
    End Sub

    Private Sub FrmAgendaNotas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Presente = True

        Me.Text = My.Resources.Idioma.Agenda

        LabVerificar.Text = My.Resources.Idioma.LabVerificar
        LabTnombre.Text = My.Resources.Idioma.Nombre
        LabTmotivo.Text = My.Resources.Idioma.MotivoConsulta
        LabTconsulta.Text = My.Resources.Idioma.TipoConsulta
        LabTtelefonos.Text = My.Resources.Idioma.Telefonos
        LabColorPiloto.Text = My.Resources.Idioma.ColorPiloto
        LabTaseguradora.Text = My.Resources.Idioma.Aseguradora
        LabTnotas.Text = My.Resources.Idioma.Notas
        LabTmovilSMS.Text = My.Resources.Idioma.MovilSMS
        ChePrimeraVez.Text = My.Resources.Idioma.EsPrimeraVez


        ' Edit branch: reads the existing row by id. The id is concatenated as a number, so no
        ' parameter is needed.
        If idCita > 0 Then 'si es cita es una modificacion
            Me.Text = My.Resources.Idioma.EdicionCita
            Dim cn As New OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = "SELECT * FROM agenda_citacion WHERE idcita=" & idCita

            cn.Open()
            Dim dr As OleDb.OleDbDataReader
            Try
                dr = cmd.ExecuteReader
            Catch ex As Exception
                cn.Close()
                BasMyConsulta.SalvarError(ex, "FrmAgendaNotasLoad")
                Exit Sub
            End Try
            ' With no matching row, the error is logged and shown, and the form stays open with
            ' empty fields and idCita unchanged.
            If Not dr.HasRows Then
                BasMyConsulta.SalvarError("Agenda Notas: El registro no exsiste")
                MsgBox("Agenda Notas: El registro no exsiste", vbCritical)
                dr.Close()
                cn.Close()
                Exit Sub
            End If
            dr.Read()
            ' The background colour depends only on whether id_documento is zero.
            If dr("id_documento") = 0 Then
                BackColor = Color.Pink
            Else
                BackColor = Color.LightGreen
            End If
            LabFecha.Text = dr("Fecha")
            LabHora.Text = dr("Hora")
            TexNombre.Text = dr("nombre")
            LabHora.Text = dr("hora")
            ' Prefixing with "" turns a DBNull column into an empty string instead of raising a
            ' conversion error. Nombre, Fecha and Hora above are assigned without this guard.
            TexMotivoC.Text = "" & dr("motivoC")
            TexTelefono.Text = "" & dr("telefono")
            TexMovil.Text = "" & dr("movil")
            TexAseguradora.Text = "" & dr("aseguradora")
            TexTipoConsulta.Text = "" & dr("tipoConsulta")
            TexNotas.Text = "" & dr("notas")

            ChePrimeraVez.Checked = CBool(dr("primeravez"))
            If Not IsDBNull(dr("ColorLed")) Then
                ' Values 1 to 8 copy the matching button image. Any other value clears the picture
                ' but is still stored in ColorLed, so 9 gives no picture and ColorLed = 9.
                Select Case dr("ColorLed")
                    Case 1
                        PicPiloto.Image = BtnColor1.Image
                    Case 2
                        PicPiloto.Image = BtnColor2.Image
                    Case 3
                        PicPiloto.Image = BtnColor3.Image
                    Case 4
                        PicPiloto.Image = BtnColor4.Image
                    Case 5
                        PicPiloto.Image = BtnColor5.Image
                    Case 6
                        PicPiloto.Image = BtnColor6.Image
                    Case 7
                        PicPiloto.Image = BtnColor7.Image
                    Case 8
                        PicPiloto.Image = BtnColor8.Image
                    Case Else
                        PicPiloto.Image = Nothing
                End Select
                ColorLed = CInt(dr("ColorLed"))
            Else
                PicPiloto.Image = Nothing
                ColorLed = 0
            End If
            dr.Close()
            cn.Close()

            ' Places the caret after the existing notes so typing appends to them.
            TexNotas.SelectionStart = TexNotas.Text.Length + 1
            ' The verify label appears when no patient is linked and the name has at least 6
            ' characters, the same minimum Accept enforces.
            If cp = 0 And TexNombre.Text.Length > 5 Then
                LabVerificar.Visible = True
            Else
                LabVerificar.Visible = False
            End If
            ' A linked patient locks the name so it stays consistent with the paciente record;
            ' changing it goes through the patient button.
            If cp > 0 Then
                TexNombre.ReadOnly = True
                TexNombre.BackColor = Color.LightGray
            Else
                TexNombre.ReadOnly = False
                TexNombre.BackColor = Color.White
            End If
        Else ' si es una cita NUEVA
            ' New-appointment branch: the date and hour come from the caller's fields, and every
            ' input is cleared.
            Me.Text = "Nueva Cita"
            LabFecha.Text = Fecha
            LabHora.Text = Hora
            ' A non-empty HoraF marks a multi-slot booking. LabHoraF.Visible is what Accept checks
            ' later.
            If HoraF <> "" Then
                LabHoraF.Visible = True
                LabHoraF.Text = Trim(HoraF)
            End If
            TexNombre.Text = ""
            TexMotivoC.Text = ""
            TexTelefono.Text = ""
            TexMovil.Text = ""
            TexAseguradora.Text = ""
            TexTipoConsulta.Text = ""
            TexNotas.Text = ""
            ChePrimeraVez.Checked = False
            ' Shows the BtnColor9 image while ColorLed stays 0, so a new appointment saves colour
            ' 0 unless a button is pressed.
            PicPiloto.Image = BtnColor9.Image
            ColorLed = 0


        End If
        ' Reset here so a reused instance never reports an earlier acceptance.
        SeleccionOK = False

    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click

        ' Names shorter than 6 characters are rejected before any database work, so "Ana P" (5
        ' characters) stops here.
        If TexNombre.Text.Length < 6 Then
            MsgBox(My.Resources.Idioma.DebesIndicarApellidosY, vbCritical, My.Resources.Idioma.DatosIncompletos)
            Exit Sub
        End If

        Dim cn As New OleDb.OleDbConnection(BasMyConsulta.pCadenaConexion)
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = cn
        If idCita = 0 Then
            ' Fecha, Hora, the codes, the checkbox and ColorLed are concatenated literally, and
            ' the checkbox becomes True or False text. The seven ? placeholders are bound by
            ' position, so the AddWithValue calls must stay in the order nombre, motivoC,
            ' Telefono, movil, aseguradora, tipoConsulta, notas.
            cmd.CommandText = "INSERT INTO agenda_citacion " & _
            "(fecha,hora,c_medico,c_agenda,CP,nombre" & _
            ",motivoC,Telefono,movil,aseguradora,tipoConsulta" & _
            ",primeravez,notas,EstadoFinal,ColorLed) " & _
            "VALUES " & _
            "('" & Fecha & "', '" & Hora & "', " & _
                c_medico & ", " & _
                c_agenda & ", " & _
                cp & ", ?, ?, ?, ?, ?, ?, " & _
                ChePrimeraVez.Checked & ", ?, '0', " & _
                CStr(ColorLed) & ")"    '0 cita no realizada, nueva 
            cmd.Parameters.AddWithValue("?", TexNombre.Text)
            cmd.Parameters.AddWithValue("?", TexMotivoC.Text)
            cmd.Parameters.AddWithValue("?", TexTelefono.Text)
            cmd.Parameters.AddWithValue("?", TexMovil.Text)
            cmd.Parameters.AddWithValue("?", TexAseguradora.Text)
            cmd.Parameters.AddWithValue("?", TexTipoConsulta.Text)
            cmd.Parameters.AddWithValue("?", TexNotas.Text)

            cn.Open()

            Try
                cmd.ExecuteNonQuery()
                cn.Close()
            Catch ex As Exception
                cn.Close()
                ' The log entry includes the full command text. After logging, the Sub exits so
                ' SeleccionOK stays False.
                BasMyConsulta.SalvarError(ex, "btnAceptar AgendaNotas: " & cmd.CommandText)
                MsgBox(ex.Message, vbCritical)
                Exit Sub
            End Try
            'si hay marcasdo varios huecos ademas del principal.
            If LabHoraF.Visible Then
                Dim HorasFinal() As String
                ' HorasStrip is split on single spaces and element 0 is skipped. For "10:00 10:15
                ' 10:30", rows are added for 10:15 and 10:30, each with the same date, doctor and
                ' agenda, nombre '~~' and no other details.
                HorasFinal = Split(HorasStrip, " ")
                For i = 1 To HorasFinal.Length - 1
                    cmd.CommandText = "INSERT INTO agenda_citacion " & _
            "(fecha,hora,c_medico,c_agenda,cp,EstadoFinal,nombre) " & _
            "VALUES " & _
            "('" & Fecha & "', '" & HorasFinal(i) & "', " & _
                c_medico & ", " & _
                c_agenda & ", " & _
                cp & ", '0', '~~')"    '0 cita no realizada, nueva 
                    ' The command object is reused, so the seven bindings from the main insert
                    ' must be removed. The slot statement has no placeholders.
                    cmd.Parameters.Clear()

                    cn.Open()

                    ' A failed slot insert is only logged, and the loop continues with the next
                    ' hour.
                    Try
                        cmd.ExecuteNonQuery()
                        cn.Close()
                    Catch ex As Exception
                        cn.Close()
                        BasMyConsulta.SalvarError(ex, "INSERT INTO Agenda_Citacion: " & cmd.CommandText)
                    End Try
                Next

            End If

        Else 'si hay idcita modificar
            ' Edit path: date, hour and any extra slots are left untouched. The seven ? bindings
            ' follow the same order as in the insert. cp, primeravez, ColorLed and idCita are
            ' concatenated.
            cmd.CommandText = "UPDATE agenda_citacion SET nombre=?, motivoC=?" & _
                                ", cp=" & cp & ", telefono=? ,movil=?" & _
                                " ,aseguradora=? ,tipoConsulta=?" & _
                                " ,primeravez=" & ChePrimeraVez.Checked & " ,notas=? ,ColorLed=" & CStr(ColorLed) & _
                                "  WHERE Idcita=" & idCita & ";"
            cmd.Parameters.AddWithValue("?", TexNombre.Text)
            cmd.Parameters.AddWithValue("?", TexMotivoC.Text)
            cmd.Parameters.AddWithValue("?", TexTelefono.Text)
            cmd.Parameters.AddWithValue("?", TexMovil.Text)
            cmd.Parameters.AddWithValue("?", TexAseguradora.Text)
            cmd.Parameters.AddWithValue("?", TexTipoConsulta.Text)
            cmd.Parameters.AddWithValue("?", TexNotas.Text)
            cn.Open()

            Try
                cmd.ExecuteNonQuery()
                cn.Close()
            Catch ex As Exception
                cn.Close()
                BasMyConsulta.SalvarError(ex, "UPDATE Agenda_citacion: " & cmd.CommandText)
                MsgBox(ex.Message, vbCritical)
                Exit Sub
            End Try
        End If

        Application.DoEvents()

        ' When editing, the caller may not have set Hora, so the hour read from the row is used.
        ' Fecha has no such fallback and is written as the caller set it.
        If IsNothing(Hora) Then Hora = LabHora.Text
        If IsNothing(Hora) Then Hora = LabHora.Text
        Dim strLinea As String
        ' Tab-separated fields: date, hour, agenda, name, "telefono movil" joined by a space, and
        ' motive.
        strLinea = Fecha & vbTab & Hora & vbTab & Agenda & vbTab & TexNombre.Text & vbTab & TexTelefono.Text & " " & TexMovil.Text & vbTab & TexMotivoC.Text
        ' Each accepted insert or update adds a line prefixed with "+ ".
        SalvarCitaTXT("+ ", strLinea)
        ' Errors in the main insert or update leave the Sub above. Errors in the extra slots are
        ' only logged, so this point is still reached and SeleccionOK becomes True after them.
        SeleccionOK = True
        ' Closing raises FormClosing, which clears Presente.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends one line to Citas.txt; the file name is joined directly onto pRutaBD. Errors are
    ''' only shown in a message box and not rethrown, so a failed write does not stop Accept from
    ''' finishing.
    ''' </summary>
    Sub SalvarCitaTXT(ByVal Signo As String, ByVal linea As String)
        Try
            Dim Fichero As New System.IO.StreamWriter(BasMyConsulta.pRutaBD & "Citas.txt", True)
            Fichero.WriteLine(Signo & linea)
            Fichero.Close()
        Catch ex As Exception
            MsgBox("SalvarCitasTXT: " & ex.Message & vbNewLine & ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' The insurer, consultation-type and motive buttons all call the same helper, differing only
    ''' in the target text box and caption.
    ''' </summary>
    Private Sub BtnAseguradora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAseguradora.Click
        BasMyConsulta.MostarVentanaOpciones(TexAseguradora, My.Resources.Idioma.Aseguradora, Me, False)
    End Sub

    Private Sub BtnTipoConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTipoConsulta.Click
        BasMyConsulta.MostarVentanaOpciones(TexTipoConsulta, My.Resources.Idioma.TipoConsulta, Me, False)
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' Leaves SeleccionOK False so the caller treats the dialog as cancelled.
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub ChePrimeraVez_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChePrimeraVez.CheckedChanged
        ' Highlights the checkbox while the first-visit flag is set.
        If ChePrimeraVez.Checked Then
            ChePrimeraVez.BackColor = Color.LightCoral
        Else
            ChePrimeraVez.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all nine colour buttons. Mid with start Len(name) takes the last
    ''' character, so BtnColor7 gives ColorLed = 7 and BtnColor9 gives 9. It depends on every button
    ''' name ending in a single digit.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColor1.Click, BtnColor2.Click, BtnColor3.Click, BtnColor4.Click, BtnColor5.Click, BtnColor6.Click, BtnColor7.Click, BtnColor8.Click, BtnColor9.Click
        Dim BtnColor As Button = sender
        PicPiloto.Image = BtnColor.Image
        ColorLed = CInt(Mid(BtnColor.Name, Len(BtnColor.Name)))
    End Sub

    Private Sub BtnPacientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPacientes.Click
        BasMyConsulta.MVcursor(Me, Cursors.WaitCursor)

        ' With no patient linked and a name typed, an exact-name lookup in paciente decides the
        ' path: no match, one match, or several.
        If cp = 0 And TexNombre.Text <> "" Then ' nuevo paciente nuevo!!!
            Dim strSQlcliente As String = "SELECT cp,Nombre,NIF,FechaN,Telefono,Movil FROM paciente WHERE nombre=?;"
            ' The shared pConexion is used. Fill opens a closed connection by itself, but the
            ' ExecuteNonQuery calls below need it already open.
            Dim DtaClientes As New OleDb.OleDbCommand(strSQlcliente, BasMyConsulta.pConexion)
            DtaClientes.Parameters.AddWithValue("?", TexNombre.Text)
            Dim dadClientes As New OleDb.OleDbDataAdapter(DtaClientes)
            Dim dtPacientes As New DataTable

            dadClientes.Fill(dtPacientes)

            Select Case dtPacientes.Rows.Count
                Case 0
                    Dim Fpaciente As New FrmPaciente

                    Fpaciente.TexNombre.Text = TexNombre.Text
                    Fpaciente.TexTelefono.Text = TexTelefono.Text
                    Fpaciente.TexMovil.Text = TexMovil.Text
                    Fpaciente.TexAseguradora.Text = TexAseguradora.Text
                    Fpaciente.ShowDialog()
                    ' The form is prefilled from this appointment. The link is taken only when
                    ' FrmPaciente leaves a positive CP.
                    If Fpaciente.CP > 0 Then
                        TexNombre.Text = "" & Fpaciente.TexNombre.Text
                        TexTelefono.Text = "" & Fpaciente.TexTelefono.Text
                        TexMovil.Text = "" & Fpaciente.TexMovil.Text
                        cp = Fpaciente.CP

                        ' The link is written to the row at once, independent of Accept. With
                        ' idCita 0 the WHERE targets Idcita=0, and the new row gets cp later from
                        ' the INSERT in Accept.
                        strSQlcliente = "UPDATE agenda_citacion SET nombre=?, cp=" & cp & _
                                        ", telefono=? ,movil=?  WHERE Idcita=" & idCita & ";"
                        DtaClientes = New OleDb.OleDbCommand(strSQlcliente, BasMyConsulta.pConexion)
                        DtaClientes.Parameters.AddWithValue("?", TexNombre.Text)
                        DtaClientes.Parameters.AddWithValue("?", TexTelefono.Text)
                        DtaClientes.Parameters.AddWithValue("?", TexMovil.Text)
                        DtaClientes.ExecuteNonQuery()
                        TexNombre.ReadOnly = True
                        TexNombre.BackColor = Color.LightGray
                    End If
                    Fpaciente.Dispose()

                Case 1
                    Dim Fpaciente As New FrmPaciente
                    ' The single match is opened by code, and linking happens only after the user
                    ' confirms name, NIF and birth date.
                    Fpaciente.CP = dtPacientes.Rows(0)("cp")
                    Fpaciente.ShowDialog()
                    If MsgBox(My.Resources.Idioma.ConfirmarPacienteCitado & ":" & vbNewLine & Fpaciente.TexNombre.Text & vbNewLine & Fpaciente.TexNIF.Text & vbNewLine & Fpaciente.DTPfechaN.Text & "?", vbQuestion + vbYesNo) = vbYes Then
                        TexNombre.Text = "" & Fpaciente.TexNombre.Text
                        TexTelefono.Text = "" & Fpaciente.TexTelefono.Text
                        TexMovil.Text = "" & Fpaciente.TexMovil.Text
                        cp = Fpaciente.CP

                        strSQlcliente = "UPDATE agenda_citacion SET nombre=?, cp=" & cp & _
                                        ", telefono=? ,movil=?  WHERE Idcita=" & idCita & ";"
                        DtaClientes = New OleDb.OleDbCommand(strSQlcliente, BasMyConsulta.pConexion)
                        DtaClientes.Parameters.AddWithValue("?", TexNombre.Text)
                        DtaClientes.Parameters.AddWithValue("?", TexTelefono.Text)
                        DtaClientes.Parameters.AddWithValue("?", TexMovil.Text)
                        DtaClientes.ExecuteNonQuery()
                        TexNombre.ReadOnly = True
                        TexNombre.BackColor = Color.LightGray
                    End If
                    Fpaciente.Dispose()

                Case Else
                    ' Disposing the default instance makes the next reference create a fresh
                    ' search form, so no earlier result or search text carries over.
                    FrmBuscarPacientes.Dispose()
                    If TexNombre.Text <> "" Then
                        ' Seeds the search with the typed name.
                        FrmBuscarPacientes.CadenaBusquedaPrevia = TexNombre.Text
                    End If
                    FrmBuscarPacientes.ShowDialog()
                    ' filaRetornada stays Nothing when the search closes without a choice, and
                    ' then nothing changes.
                    If Not IsNothing(FrmBuscarPacientes.filaRetornada) Then


                        If MsgBox(My.Resources.Idioma.ConfirmarPacienteCitado & ":" & vbNewLine & "" & FrmBuscarPacientes.filaRetornada("nombre") & vbNewLine & "" & FrmBuscarPacientes.filaRetornada("NIF") & vbNewLine & "" & FrmBuscarPacientes.filaRetornada("telefono") & vbNewLine & "" & FrmBuscarPacientes.filaRetornada("movil") & "?", vbQuestion + vbYesNo) = vbYes Then

                            TexNombre.Text = "" & FrmBuscarPacientes.filaRetornada("nombre")
                            TexTelefono.Text = "" & FrmBuscarPacientes.filaRetornada("telefono")
                            TexMovil.Text = "" & FrmBuscarPacientes.filaRetornada("movil")
                            cp = FrmBuscarPacientes.filaRetornada("cp")

                            strSQlcliente = "UPDATE agenda_citacion SET nombre=?, cp=" & cp & _
                                            ", telefono=? ,movil=?  WHERE Idcita=" & idCita & ";"
                            DtaClientes = New OleDb.OleDbCommand(strSQlcliente, BasMyConsulta.pConexion)
                            DtaClientes.Parameters.AddWithValue("?", TexNombre.Text)
                            DtaClientes.Parameters.AddWithValue("?", TexTelefono.Text)
                            DtaClientes.Parameters.AddWithValue("?", TexMovil.Text)
                            DtaClientes.ExecuteNonQuery()
                            TexNombre.ReadOnly = True
                            TexNombre.BackColor = Color.LightGray
                        End If
                    End If
                    BasMyConsulta.MVcursor(Me, Cursors.Default)
            End Select
        Else
            ' With a patient already linked or an empty name, the search opens without a seed
            ' text. The chosen patient replaces cp and the contact fields on the form only, and
            ' the row is saved later by Accept.
            FrmBuscarPacientes.Dispose()

            FrmBuscarPacientes.ShowDialog()
            If Not IsNothing(FrmBuscarPacientes.filaRetornada) Then
                cp = CLng(FrmBuscarPacientes.filaRetornada("cp"))
                TexNombre.Text = FrmBuscarPacientes.filaRetornada("nombre")
                TexTelefono.Text = "" & FrmBuscarPacientes.filaRetornada("telefono")
                TexMovil.Text = "" & FrmBuscarPacientes.filaRetornada("movil")

                ' The insurer comes from a ClasePaciente whose CP is set to the chosen patient.
                Dim cPaciente As New ClasePaciente
                cPaciente.CP = CLng(FrmBuscarPacientes.filaRetornada("cp"))
                TexAseguradora.Text = cPaciente.Aseguradora
            End If
        End If
        BasMyConsulta.MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub BtnMotivoC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMotivoC.Click
        BasMyConsulta.MostarVentanaOpciones(TexMotivoC, My.Resources.Idioma.MotivoConsulta, Me, False)
    End Sub
    ''' <summary>
    ''' Only draws the shortcut hint at the button's top-left corner, over the normal caption.
    ''' </summary>
    Private Sub BtnAceptar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnAceptar.Paint
        Using f As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Ctrl+S", f, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnCancelar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnCancelar.Paint
        Using f As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("Esc", f, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub WqewqToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WqewqToolStripMenuItem.Click
        ' Goes through BtnAceptar so the same name check and save run.
        BtnAceptar.PerformClick()
    End Sub

    Private Sub FrmAgendaNotas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A linked patient means the name is fixed, so focus goes to the motive. Otherwise it goes
        ' to the name box. The caret is placed after any existing text.
        If cp > 0 Then
            TexMotivoC.Focus()
            TexMotivoC.SelectionStart = TexMotivoC.Text.Length + 1
        Else
            TexNombre.Focus()
            TexNombre.SelectionStart = TexNombre.Text.Length + 1
        End If

        BasMyConsulta.MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSMS.Click
        Dim FSMSmensario As New FrmSMSmensario
        FSMSmensario.Movil = TexMovil.Text
        ' Nothing is sent when VerificaMovil rejects the number.
        If FSMSmensario.VerificaMovil Then
            Dim strFechaCita As String
            Dim Usuario As String = ""
            Dim Password As String = ""
            Dim DIA As Date
            Dim Licencia As String = ""
            Dim Remitente As String = ""
            Dim pais As String = ""
            Dim strFraseInicialRecordatorio As String
            Dim strFraseFinalRecordatorio As String

            ' The locals start empty, so each value is loaded from configuration. Remitente
            ' defaults to "MICLINICA" and the country code to "34".
            If Usuario = "" Then Usuario = BasMyConsulta.pConfiguracion.VerticalClave("SMS USUARIO PLATAFORMA MENSARIO", "")
            If Password = "" Then Password = BasMyConsulta.pConfiguracion.VerticalClave("SMS CLAVE PLATAFORMA MENSARIO", "")
            If Licencia = "" Then Licencia = BasMyConsulta.pConfiguracion.VerticalClave("SMS LICENCIA PLATAFORMA MENSARIO", "")
            If Remitente = "" Then Remitente = BasMyConsulta.pConfiguracion.VerticalClave("SMS REMITENTE PLATAFORMA MENSARIO", "MICLINICA")
            If pais = "" Then pais = BasMyConsulta.pConfiguracion.VerticalClave("SMS CODIGO PAIS PLATAFORMA MENSARIO", "34")
            ' All three of user, password and licence are required; if any is empty, the Sub stops
            ' after a notice.
            If Usuario = "" Or Password = "" Or Licencia = "" Then
                MsgBox(My.Resources.Idioma.NoDefinidoParametros, vbInformation)
                Exit Sub
            End If

            strFraseInicialRecordatorio = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE INICIAL RECORDATORIO CITA", "Le recordamos que tiene cita el ")
            strFraseFinalRecordatorio = BasMyConsulta.pConfiguracion.VerticalClave("SMS FRASE FINAL RECORDATORIO CITA", ". Por favor acudir 15 minutos antes.")
            ' CDate parses the label with the current culture, so the label must hold a date in
            ' that format.
            DIA = CDate(LabFecha.Text)
            strFechaCita = FormatDateTime(DIA, DateFormat.LongDate)

            ' Replaces the long-date string with the pattern "dddd, dd de MMMM", using the
            ' localized "de" and month and weekday names from the current culture.
            strFechaCita = Format(DIA, "dddd") & ", " & Format(DIA, "dd") & " " & My.Resources.Idioma.de & " " & Format(DIA, "MMMM")

            FSMSmensario.Mensaje = strFraseInicialRecordatorio & " " & strFechaCita & " " & My.Resources.Idioma.aLas & " " & LabHora.Text & " " & strFraseFinalRecordatorio
            FSMSmensario.ShowDialog()

            If FSMSmensario.EnvioOK Then

                ' The counter is increased in the row, and the number shown on the button is then
                ' read back by ObtenerNumeroSMSenviados.
                Dim Com As New OleDb.OleDbCommand("UPDATE agenda_citacion SET sms = sms + 1 WHERE idcita=" & idCita, BasMyConsulta.pConexion)
                Dim veces As Integer = CInt(Com.ExecuteScalar)
                BtnSMS.Text = "SMS (" & ObtenerNumeroSMSenviados(idCita) & ")"

            End If
            FSMSmensario.Dispose()
        Else
            ' The SMS form is also disposed here when the number fails VerificaMovil.
            FSMSmensario.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns the row's sms count. ExecuteScalar gives Nothing when no row matches, and
    ''' CInt(Nothing) is 0. A NULL column makes CInt throw, which resets sms to 0 so later "sms + 1"
    ''' updates start counting. Any failure in that reset is ignored.
    ''' </summary>
    Function ObtenerNumeroSMSenviados(ByVal ID_CITA As Long) As Long
        Dim Com As New OleDb.OleDbCommand("SELECT sms FROM agenda_citacion WHERE idcita=" & ID_CITA, BasMyConsulta.pConexion)
        Try
            Dim n = CInt(Com.ExecuteScalar)
            Return CLng(n)
        Catch ex As Exception
            Com = New OleDb.OleDbCommand("UPDATE agenda_citacion SET sms=0 WHERE idcita=" & ID_CITA, BasMyConsulta.pConexion)
            Try
                Com.ExecuteNonQuery()
            Catch ex2 As Exception

            End Try
            Return 0
        End Try
    End Function

    Private Sub TexMovil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexMovil.TextChanged
        ' Only a number of exactly 9 characters, such as "612345678", enables SMS. This also runs
        ' when Load fills TexMovil, refreshing the count for the current idCita.
        If TexMovil.Text.Length = 9 Then
            BtnSMS.Enabled = True
            BtnSMS.Text = "SMS (" & ObtenerNumeroSMSenviados(idCita) & ")"
        Else
            BtnSMS.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Forwards to the SMS button. PerformClick does nothing while that button is disabled.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BtnSMS.PerformClick()
    End Sub
End Class
