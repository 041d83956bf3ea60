' Draws appointments as colored blocks on PanContenedor and saves what the booking panel PanCitar
' holds. BtnAceptarPanelCitar_Click checks the input with VerificarCita. If a cut is pending, it
' deletes the cut appointment. It then sets the color with PonerColorGrupo, inserts or updates the
' row, and redraws the block with DibujarCitaRectangulo. Each block is a PictureBox named
' "pic_citaid_" plus the appointment id, and the removal loops find blocks by that name.
' PanCitar.Tag is 0 for a new appointment and holds the id when editing. Cuts and changes are
' appended as tab-separated lines to a daily text file.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the block for one appointment and adds it to PanContenedor. The vertical scale is 3
    ''' pixels per minute. Times before HoraC2 are measured from HoraC1. Later times are measured
    ''' from HoraC2 and start at PrincipioZona2Pixeles. Example: with HoraC1 at 09:00, an
    ''' appointment from 09:20 to 10:00 gives 60 and 180, then 75 and 195 after the +15, so the
    ''' bitmap is 119 pixels high.
    ''' </summary>
    Private Sub DibujarCitaRectangulo(ByRef pG As Graphics, ByVal Fecha As Date, ByVal IdCita As Long, ByVal cp As Long, ByVal Nombre As String, ByVal HoraI As String, ByVal HoraF As String, ByVal MotivoC As String, ByVal Movil As String, ByVal Telefono As String, ByVal Notas As String, ByVal llego As Integer)

        ' Equal times would make the height 0 - 1 = -1, and a Bitmap cannot be created with that
        ' height, so nothing is drawn.
        If HoraI = HoraF Then
            Exit Sub

        End If

        Dim MinutosDesdeVacio As Integer
        Dim PosicionYinicio As Integer
        Dim PosicionYfinal As Integer
        ' The zone is chosen from the start time only, and the end time is measured from the same
        ' base.
        If DateDiff(DateInterval.Minute, drSetup("HoraC2"), CDate(HoraI)) < 0 Then
            MinutosDesdeVacio = DateDiff(DateInterval.Minute, drSetup("HoraC1"), CDate(HoraI))
            PosicionYinicio = MinutosDesdeVacio * 3
            MinutosDesdeVacio = DateDiff(DateInterval.Minute, drSetup("HoraC1"), CDate(HoraF))
            PosicionYfinal = MinutosDesdeVacio * 3
        Else
            MinutosDesdeVacio = DateDiff(DateInterval.Minute, drSetup("HoraC2"), CDate(HoraI))
            PosicionYinicio = PrincipioZona2Pixeles + MinutosDesdeVacio * 3
            MinutosDesdeVacio = DateDiff(DateInterval.Minute, drSetup("HoraC2"), CDate(HoraF))
            PosicionYfinal = PrincipioZona2Pixeles + MinutosDesdeVacio * 3
        End If

        ' Both edges move down 15 pixels, and the PictureBox adds 1 more pixel when it is placed.
        PosicionYinicio = PosicionYinicio + 15
        PosicionYfinal = PosicionYfinal + 15

        Dim miBit As Bitmap
        If rbSemana.Checked = True Then
            ' The height is one pixel less than the span. Week view is one pixel narrower than the
            ' column, and the other views are two pixels narrower.
            miBit = New Bitmap(anchoDia - 1, PosicionYfinal - PosicionYinicio - 1)
        Else
            miBit = New Bitmap(anchoDia - 2, PosicionYfinal - PosicionYinicio - 1)  'le quito el borde
        End If

        Dim manita As Graphics = Graphics.FromImage(miBit)

        Dim MiColorCita As Color = Color.WhiteSmoke
        Dim hayGrupo As Boolean = False
        ' The block color comes from the first group whose c_grupo equals the first two characters
        ' of MotivoC, darkened by RebajarColor(…, 33). A color that cannot be read gives gray, and
        ' no match leaves WhiteSmoke.
        For Each r As DataRow In dtGrupos.rows
            If r("c_grupo") = Mid(MotivoC, 1, 2) Then
                hayGrupo = True
                Try
                    MiColorCita = Color.FromArgb(r("colorGrupo"))
                    MiColorCita = RebajarColor(MiColorCita, 33)
                Catch ex As Exception
                    MiColorCita = Color.Gray
                End Try
                Exit For
            End If
        Next

        ' The text has up to four lines: the header, then the notes if any, then MotivoC only when
        ' no group matched, then the time range. The same text goes into the PictureBox Tag.
        Dim textoEnCita As String = cp.ToString + " - " + Nombre + " " + Movil + " " + Telefono
        If Notas.Trim <> "" Then
            textoEnCita = textoEnCita & vbCrLf & Notas
        End If
        If MotivoC.Trim <> "" Then
            If hayGrupo = False Then
                textoEnCita = textoEnCita & vbCrLf & MotivoC
            End If
        End If

        textoEnCita = textoEnCita + vbCrLf + HoraI + " - " + HoraF


        Dim diaSeleccionado As Date = MonthCalendar1.SelectionRange.Start()

        Dim fechaNormal As Date = diaSeleccionado.Date

        Dim posInicialX As Integer
        ' The column is chosen as follows. Day view uses a fixed X after the hour columns, and
        ' persons view uses X = 10. Week view places Monday first, so a Wednesday goes to
        ' anchoHoras + 2 * anchoDia.
        If rbDia.Checked = True Then
            posInicialX = anchoHoras + anchoSubHoras
        Else
            If rbPersonas.Checked = True Then
                posInicialX = 10
            Else


                Select Case Fecha.DayOfWeek
                    Case DayOfWeek.Monday
                        posInicialX = anchoHoras
                    Case DayOfWeek.Tuesday
                        posInicialX = anchoHoras + (anchoDia)
                    Case DayOfWeek.Wednesday
                        posInicialX = anchoHoras + (anchoDia * 2)
                    Case DayOfWeek.Thursday
                        posInicialX = anchoHoras + (anchoDia * 3)
                    Case DayOfWeek.Friday
                        posInicialX = anchoHoras + (anchoDia * 4)
                    Case DayOfWeek.Saturday
                        posInicialX = anchoHoras + (anchoDia * 5)
                    Case DayOfWeek.Sunday
                        posInicialX = anchoHoras + (anchoDia * 6)
                End Select
            End If
        End If
        Dim brushFondoCita As New SolidBrush(MiColorCita)
        manita.FillRectangle(brushFondoCita, 0, 0, miBit.Width, miBit.Height)
        brushFondoCita.Dispose()
        ' Text is inset 2 pixels from the top-left corner and clipped to the bitmap.
        Dim r2 As New Rectangle(2, 2, miBit.Width - 2, miBit.Height - 2)
        Dim lf As New Font("courier", 8, FontStyle.Bold)
        manita.DrawString(textoEnCita, lf, Brushes.Black, r2)

        '---------------------Si el paciente ya ha llegado se pinta un circulito verde en la esquina inferior derecha
        Dim ObjetoEstadoCita As New ClaseEstadoDeCita(llego)

        ' The arrival marker is a 16-pixel circle, 18 pixels in from the right and bottom edges.
        ' ClaseEstadoDeCita gives its color and label from llego.
        Dim brushColorYaLlegoPaci As New SolidBrush(ObjetoEstadoCita.YaLlegoColor)
        Dim desplazamiento As Int16
        ' On blocks under 16 pixels high, the circle moves 3 pixels down.
        If miBit.Height < 16 Then
            desplazamiento = 3
        Else
            desplazamiento = 0
        End If
        Dim rectElipse As New Rectangle(miBit.Width - 18, miBit.Height - 18 + desplazamiento, 16, 16)
        manita.FillEllipse(brushColorYaLlegoPaci, rectElipse)
        Dim rectElipseBorde As New Rectangle(miBit.Width - 18, miBit.Height - 18 + desplazamiento, 16, 16)
        manita.DrawEllipse(Pens.Gray, rectElipseBorde)


        Dim r3 As New Rectangle(miBit.Width - 16, miBit.Height - 16 + desplazamiento, 14, 14)
        manita.DrawString(ObjetoEstadoCita.YaLlegoValor, lf, Brushes.Black, r3)
        brushColorYaLlegoPaci.Dispose()
        lf.Dispose()
        manita.Dispose()
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------

        Dim miPic As New PictureBox
        ' Every block gets the same three mouse handlers, so they apply to each appointment drawn.
        AddHandler miPic.MouseDown, AddressOf Evento_MouseDown_PicCita
        AddHandler miPic.MouseUp, AddressOf Envento_MouseUP_PicCita
        AddHandler miPic.MouseMove, AddressOf Evento_PicX_MouseMove
        miPic.SizeMode = PictureBoxSizeMode.AutoSize
        miPic.Image = miBit
        miPic.Left = posInicialX + 1
        miPic.Top = PosicionYinicio + 1
        PanContenedor.Controls.Add(miPic)
        miPic.BringToFront()
        ' The name carries the appointment id. The removal loops read it back with Mid after the
        ' length of the prefix.
        miPic.Name = "pic_citaid_" & IdCita
        miPic.Tag = textoEnCita
    End Sub

    ''' <summary>
    ''' Appends only texStr to Citas_yyyyMMdd.txt under pRutaBrinolix, so each day gets its own
    ''' file. Errors are shown in a message box and not passed to the caller.
    ''' </summary>
    Private Sub SalvarCitasSQLTXT(ByVal sqlstr As String, ByVal texStr As String)
        Try
            Dim salvarSqlEnTxt As New StreamWriter(pRutaBrinolix & "Citas_" & Format(Now, "yyyyMMdd") & ".txt", True)
            salvarSqlEnTxt.WriteLine(texStr)
            salvarSqlEnTxt.Close()
        Catch ex As Exception
            MsgBox("SalvarCitasTXT: " & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub
  
    ''' <summary>
    ''' The checks run first, so a failed check leaves any pending cut untouched. The cut is applied
    ''' before the new data is saved.
    ''' </summary>
    Private Sub BtnAceptarPanelCitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarPanelCitar.Click

        Dim llego As Integer
        If TexNombre.Text.Trim = "" Then
            MsgBox("Hay que indicar Apellidos y Nombre del paciente.", MsgBoxStyle.Critical)
            TexNombre.Focus()
            Exit Sub
        End If

        ' False when the times or the name are invalid; nothing is cut, inserted or updated then.
        Dim esNuevaCita As Boolean = VerificarCita()
        If esNuevaCita = False Then Exit Sub

        'Cortar
        If pIdCitaCortar > 0 Then
            Dim drCitaCortada() As DataRow = dtCitas.Select("idCita=" & pIdCitaCortar)

            ' Deletes the cut appointment from the database by its id.
            Dim sSQL As String = "DELETE FROM agenda_citacion WHERE idCita=" & pIdCitaCortar
            Dim SqlBorraCita As New OleDbCommand(sSQL, pConexion)
            SqlBorraCita.ExecuteNonQuery()


            ' Removes the block of the cut appointment and frees its bitmap as well as the
            ' control.
            For Each pp As PictureBox In PanContenedor.Controls
                If Mid(pp.Name, Len("pic_citaid_") + 1) = pIdCitaCortar.ToString Then
                    Dim imgCitaCortada As Image = pp.Image
                    pp.Dispose()
                    If imgCitaCortada IsNot Nothing Then imgCitaCortada.Dispose()
                End If
            Next

            Try
                ' Failures when deleting the held DataRow are ignored.
                pDataRowsPorta.Delete()
            Catch ex As Exception
            End Try


            ' The "- " prefix marks a removal in the daily file, while _ModificarCita writes "= "
            ' for a change.
            Dim texConCorte As String = "- " & vbTab & C_Medico.ToString & vbTab & Me.LabFechaCita.Tag & vbTab & Me.LabHoraI.Text & vbTab & Me.LabHoraF.Text & vbTab & Me.LabCP.Text & vbTab & Me.TexNombre.Text & vbTab & Me.TexMovil.Text & vbTab & Me.TexTelefono.Text & vbTab & Me.TexMotivoC.Text
            SalvarCitasSQLTXT(sSQL, texConCorte)

            ' Clears the cut and copy state so the next acceptance is a plain save.
            pIdCitaCortar = 0
            pIidCitaCopiar = 0
            BtnPegar.Visible = False
            BtnAceptarPanelCitar.Visible = True
        End If
        'Fin de cortar

        'obtener el estado de llegada del paciente
        llego = 0
        ' Sets BtnColorFondo from the group, and its ARGB is what gets stored as colorLed.
        PonerColorGrupo()


        If Me.PanCitar.Tag = 0 Then
            ' The id returned by the insert names the new block.
            Dim idCitaNueva As Long = _InsertarCita(Me.BtnColorFondo.BackColor.ToArgb)
            DibujarCitaRectangulo(pG, CDate(Me.LabFechaCita.Tag), idCitaNueva, CLng(Me.LabCP.Text), Me.TexNombre.Text, Me.LabHoraI.Text, Me.LabHoraF.Text, Me.TexMotivoC.Text, Me.TexMovil.Text, Me.TexTelefono.Text, Me.TexNotas.Text, CInt(Me.LabLLego.Tag))
        Else
            _ModificarCita(Me.PanCitar.Tag, Me.BtnColorFondo.BackColor.ToArgb)
            ' The old block is removed before the redraw, so only one PictureBox stays per id.
            For Each pp As PictureBox In PanContenedor.Controls
                If Mid(pp.Name, Len("pic_citaid_") + 1) = Me.PanCitar.Tag.ToString Then
                    Dim imgCitaAnterior As Image = pp.Image
                    pp.Dispose()
                    If imgCitaAnterior IsNot Nothing Then imgCitaAnterior.Dispose()
                End If
            Next
            DibujarCitaRectangulo(pG, CDate(Me.LabFechaCita.Tag), CLng(Me.PanCitar.Tag), CLng(Me.LabCP.Text), Me.TexNombre.Text, Me.LabHoraI.Text, Me.LabHoraF.Text, Me.TexMotivoC.Text, Me.TexMovil.Text, Me.TexTelefono.Text, Me.TexNotas.Text, CInt(Me.LabLLego.Tag))
        End If
        Me.PanCitar.Visible = False
        ' Resetting Tag to 0 makes the panel start as a new appointment next time.
        Me.PanCitar.Tag = 0
        Me.PicManoAlzada.Visible = False


    End Sub

    ''' <summary>
    ''' Uses the same group lookup as the drawing code. No match, or a color that cannot be read,
    ''' falls back to the panel background.
    ''' </summary>
    Private Sub PonerColorGrupo()
        Dim hayGrupo As Boolean = False
        For Each r As DataRow In dtGrupos.rows
            If r("c_grupo") = Mid(TexMotivoC.Text, 1, 2) Then
                hayGrupo = True
                Try
                    BtnColorFondo.BackColor = Color.FromArgb(r("colorGrupo"))

                    BtnColorFondo.BackColor = RebajarColor(BtnColorFondo.BackColor, 33)
                Catch ex As Exception
                    BtnColorFondo.BackColor = PanCitar.BackColor
                End Try
                Exit For
            End If
        Next
        If hayGrupo = False Then
            BtnColorFondo.BackColor = PanCitar.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Free-text fields go through positional ? placeholders. OleDb ignores parameter names, so the
    ''' AddWithValue calls must follow the placeholder order. The other values are joined into the
    ''' text. Returns the same id it received.
    ''' </summary>
    Private Function _ModificarCita(ByVal idCitaModificar As Long, ByVal colorled As Integer)
        Dim sSQL As String = "UPDATE Agenda_citacion SET fecha='" & LabFechaCita.Tag & "'," & _
            "horaI='" & Me.LabHoraI.Text & "'," & _
            "HoraF='" & Me.LabHoraF.Text & "'," & _
            "cp=" & Me.LabCP.Text & "," & _
            "C_Medico=" & Me.C_Medico & "," & _
            "C_Agenda=" & Me.C_Agenda & "," & _
            "llego=" & Me.LabLLego.Tag & "," & _
            "nombre=?," & _
            "colorLed=" & colorled & "," & _
            "telefono=?," & _
            "movil=?," & _
            "MotivoC=?," & _
            "Notas=?" & _
            " WHERE idCita=" & idCitaModificar
        Dim Sqlcmd As New OleDbCommand(sSQL, pConexion)
        Sqlcmd.Parameters.AddWithValue("@nombre", Me.TexNombre.Text)
        Sqlcmd.Parameters.AddWithValue("@telefono", Me.TexTelefono.Text.Trim)
        Sqlcmd.Parameters.AddWithValue("@movil", Me.TexMovil.Text.Trim)
        Sqlcmd.Parameters.AddWithValue("@MotivoC", Me.TexMotivoC.Text)
        Sqlcmd.Parameters.AddWithValue("@Notas", Me.TexNotas.Text)
        Sqlcmd.ExecuteNonQuery()

        ' Expects dtCitas to hold the row. An empty result makes drUpdate(0) throw.
        Dim drUpdate() As DataRow = dtCitas.Select("idCita=" & idCitaModificar)
        Dim esNuevaCita As Boolean
        ' Compares the key fields before they are overwritten. Changes only to color, phone,
        ' mobile, motive, notes or arrival do not trigger the "= " line.
        If drUpdate(0)("idCita") = idCitaModificar And _
            drUpdate(0)("fecha") = Me.LabFechaCita.Tag And _
            drUpdate(0)("horaI") = Me.LabHoraI.Text And _
            drUpdate(0)("horaF") = Me.LabHoraF.Text And _
            drUpdate(0)("cp") = Me.LabCP.Text And _
            drUpdate(0)("C_Medico") = Me.C_Medico And _
            drUpdate(0)("C_Agenda") = Me.C_Agenda And _
            drUpdate(0)("Nombre") = Me.TexNombre.Text Then
            esNuevaCita = False
        Else
            esNuevaCita = True
        End If

        ' Copies the saved values into the cached row so dtCitas matches the database without a
        ' reload.
        drUpdate(0)("idCita") = idCitaModificar
        drUpdate(0)("fecha") = Me.LabFechaCita.Tag
        drUpdate(0)("horaI") = Me.LabHoraI.Text
        drUpdate(0)("horaF") = Me.LabHoraF.Text
        drUpdate(0)("cp") = Me.LabCP.Text
        drUpdate(0)("C_Medico") = Me.C_Medico
        drUpdate(0)("C_Agenda") = Me.C_Agenda
        drUpdate(0)("Nombre") = Me.TexNombre.Text
        drUpdate(0)("colorled") = colorled
        drUpdate(0)("telefono") = Me.TexTelefono.Text
        drUpdate(0)("movil") = Me.TexMovil.Text
        drUpdate(0)("MotivoC") = Me.TexMotivoC.Text
        drUpdate(0)("notas") = Me.TexNotas.Text
        drUpdate(0)("llego") = Me.LabLLego.Tag

        If esNuevaCita = True Then
            Dim texConCorte As String = "= " & vbTab & C_Medico.ToString & vbTab & Me.LabFechaCita.Tag & vbTab & Me.LabHoraI.Text & vbTab & Me.LabHoraF.Text & vbTab & Me.LabCP.Text & vbTab & Me.TexNombre.Text & vbTab & Me.TexMovil.Text & vbTab & Me.TexTelefono.Text & vbTab & Me.TexMotivoC.Text
            SalvarCitasSQLTXT(sSQL, texConCorte)
        End If

        Return idCitaModificar
    End Function

    ''' <summary>
    ''' Rejects an end before the start, equal times, and an empty name, in that order. A time text
    ''' that is not a valid time makes CDate throw.
    ''' </summary>
    Private Function VerificarCita() As Boolean
        If DateDiff(DateInterval.Minute, CDate(LabHoraI.Text), CDate(LabHoraF.Text)) < 0 Then
            Beep()
            MsgBox("La hora inicial de la cita debe se menor que la hora final", MsgBoxStyle.Critical)
            Return False
        End If

        If LabHoraI.Text = LabHoraF.Text Then
            Beep()
            MsgBox("No se admiten citas de 0 minutos", MsgBoxStyle.Critical)
            Return False
        End If

        If TexNombre.Text = "" Then
            Beep()
            MsgBox("Falta el nombre del paciente", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
    End Function

End Class
