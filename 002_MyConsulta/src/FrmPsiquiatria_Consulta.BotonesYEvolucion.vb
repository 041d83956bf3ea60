' Handles the buttons and the evolution grid of a psychiatry visit form. These add picked
' medicines to the treatment text, move the scrolling panel with the wheel, open related forms,
' build a Word report and delete the visit or single evolution entries. Some handlers wait for a
' child form by pumping messages with Application.DoEvents until its Presente flag clears, then
' read what it returned. Grid edits are written to psiquiatria_evolucion through the shared
' pConexion. Deletions open their own connection from pCadenaConexion. Text edits set HayCambios,
' which the visit delete clears before closing.
Partial Public Class FrmPsiquiatria_Consulta
    Inherits System.Windows.Forms.Form

    Private Sub BtnRecetas_Click(sender As System.Object, e As System.EventArgs) Handles BtnRecetas.Click
        fRecetas = New FrmReceta
        fRecetas.Nombre = LabPaciente.Text
        FrmOpaca.Mostrar(fRecetas)
        ' The loop keeps processing messages until the recipe form clears Presente. Only then are
        ' its results read and the overlay closed.
        While fRecetas.Presente
            Application.DoEvents()
        End While
        FrmOpaca.Close()
        Dim Separador As Integer
        ' With the setting at 1, the picked medicines become one dated, signed line joined by " ,
        ' ". Any other value, including the default "0", appends them as returned.
        Separador = pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0")
        If Not IsNothing(fRecetas.RetortoMedicamentos) Then
            If Separador = 1 Then
                If Len(TexTratamiento_Farmacologico.Text) > 2 Then
                    ' Mid$ from Len-1 gives the last two characters. If the text already ends in a
                    ' line break, no extra one is added. A text of two characters or fewer is
                    ' replaced outright.
                    If Mid$(TexTratamiento_Farmacologico.Text, Len(TexTratamiento_Farmacologico.Text) - 1) = vbCrLf Then
                        ' For example, with the short name "ABC" and medicines "A" & vbCrLf & "B",
                        ' this appends " <date>: ABC: A , B".
                        TexTratamiento_Farmacologico.Text = TexTratamiento_Farmacologico.Text & " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        TexTratamiento_Farmacologico.Text = TexTratamiento_Farmacologico.Text & vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    TexTratamiento_Farmacologico.Text = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
            Else
                If Len(TexTratamiento_Farmacologico.Text) > 2 Then
                    If Mid$(TexTratamiento_Farmacologico.Text, Len(TexTratamiento_Farmacologico.Text) - 1) = vbCrLf Then
                        TexTratamiento_Farmacologico.Text = TexTratamiento_Farmacologico.Text & fRecetas.RetortoMedicamentos
                    Else
                        TexTratamiento_Farmacologico.Text = TexTratamiento_Farmacologico.Text & vbCrLf & fRecetas.RetortoMedicamentos
                    End If

                Else
                    TexTratamiento_Farmacologico.Text = fRecetas.RetortoMedicamentos
                End If
            End If
        End If
    End Sub
    Private Sub FrmPsiquiatria_Consulta_MouseWheel(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.MouseEventArgs) _
      Handles Me.MouseWheel, TexTratamiento_Farmacologico.MouseWheel, TexMotivo_Consulta.MouseWheel, TexDiagnostico.MouseWheel, TexExploracion_PsicoPatologica.MouseWheel, TexJuicio_clinico.MouseWheel, TexPlan_Terapeutico.MouseWheel, PanMovil.MouseWheel
        ' The panel moves by half the wheel delta, so a notch of 120 moves it 60 pixels. A move
        ' that would put its top below the date picker's bottom plus 8 pixels is refused with a
        ' beep.
        If PanMovil.Top + e.Delta / 2 > DTPfechaC.Top + DTPfechaC.Height + 8 Then
            Beep()
        Else
            PanMovil.Top += e.Delta / 2
        End If
    End Sub
    Private Sub BtnAntecedentes_Click(sender As System.Object, e As System.EventArgs) Handles BtnAntecedentes.Click
        ' Disposing the default instance makes the next reference create a fresh form, which then
        ' opens for this patient.
        FrmPacienteAntecedentes.Dispose()
        FrmPacienteAntecedentes.CP = CP
        FrmPacienteAntecedentes.MdiParent = MDI
        FrmPacienteAntecedentes.Show()
        FrmPacienteAntecedentes.BringToFront()
    End Sub
    ''' <summary>
    ''' Expand buttons and panel clicks both go to AmpliarReducirPanel, which gets the clicked
    ''' control as sender.
    ''' </summary>
    Private Sub BtnAmpliaReconocimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAmpliarPlan_Terapeutico.Click, BtnAmpliarMotivo_Consulta.Click, BtnAmpliaDiagnostico.Click, BtnAmpliarTratamiento.Click, BtnAmpliarJuicio_clinico.Click, BtnApliarExploracion.Click, BtnAmpliarPruebas_Complementarias.Click
        AmpliarReducirPanel(sender)
    End Sub
    Private Sub TexPlan_Terapeutico_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexPlan_Terapeutico.TextChanged
        ' Any edit marks the visit as changed. BtnBorrar clears this flag before closing the form.
        HayCambios = True
    End Sub

    Private Sub TexPruebas_Complementarias_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexPruebas_Complementarias.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexExploracion_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexExploracion_PsicoPatologica.TextChanged
        HayCambios = True
    End Sub

    Private Sub TexJuicio_clinico_TextChanged(sender As System.Object, e As System.EventArgs) Handles TexJuicio_clinico.TextChanged
        HayCambios = True
    End Sub

    Private Sub PanMotivo_Consulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanMotivo_Consulta.Click, PanTratamiento.Click, PanDiagnostico.Click, PanExploracion.Click, PanPruebas_Complementarias.Click, PanJuicio_clinico.Click, PanPlan_Terapeutico.Click
        AmpliarReducirPanel(sender)
    End Sub
    Private Sub BtnEvolucion_Click(sender As System.Object, e As System.EventArgs) Handles BtnEvolucion.Click
        ' The moving panel is first placed so that its bottom meets the bottom of the client area.
        PanMovil.Top = Me.ClientRectangle.Height - PanMovil.Height
        ' Open forms are matched by Name. If an evolution form is already open, it is brought
        ' forward and nothing else happens.
        For Each AForm As Form In Application.OpenForms
            If AForm.Name = "FrmPsiquiatria_Evolucion" Then
                AForm.BringToFront()
                Exit Sub
            End If
        Next

        Dim FPsiquiatria_Evolucion As New FrmPsiquiatria_Evolucion
        FPsiquiatria_Evolucion.Id_psiquiatria = ID_Psiquiatria
        FPsiquiatria_Evolucion.Show()
        ' Show does not block, so this loop waits, still processing messages, until the evolution
        ' form clears Presente.
        While FPsiquiatria_Evolucion.Presente
            Application.DoEvents()
        End While
        ' Only a confirmed entry reloads dtEvo, rebinds the grid and makes it 44 pixels taller.
        If FPsiquiatria_Evolucion.SeleccionOK Then
            CargarEvo()
            DGVevo.DataSource = dtEvo
            DGVevo.Height = DGVevo.Height + 44
        End If
        FPsiquiatria_Evolucion.Dispose()
    End Sub
    Private Sub PanMovil_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanMovil.Paint

    End Sub
    Private Sub BtnInforme_Click(sender As System.Object, e As System.EventArgs) Handles BtnInforme.Click

        MVcursor(Me, Cursors.WaitCursor)

        Dim Linea As String
        Dim DGVRow As DataGridViewRow
        Linea = ""
        ' ********************************************************
        ' seleccionamos medico visitador y RESPONSABLE-ACUERDO
        ' ********************************************************
        FrmSelMedico.Dispose()
        ' The doctor picker opens fresh and modal. A cancel restores the cursor and stops before
        ' any document is made.
        FrmSelMedico.ShowDialog()
        If FrmSelMedico.SeleccionOK = False Then
            MVcursor(Me, Cursors.Default)
            Exit Sub
        End If
        ' ********************************************************
        For Each DGVRow In DGVevo.Rows
            ' Each evolution row adds a block: date and evolution on one line, treatment on the
            ' next, then a blank line.
            Linea = Linea & "Fecha: " & DGVRow.Cells("fecha").Value & "  "
            Linea = Linea & "Evolución: " & DGVRow.Cells("evolucion").Value & vbCrLf
            Linea = Linea & "Tratamiento: " & DGVRow.Cells("tratamiento").Value & vbCrLf
            Linea = Linea & vbCrLf
        Next
        Dim Comando As OleDb.OleDbCommand
        Try
            ' Each entry joins a _xxx marker and its text with ";". Semicolons inside the text
            ' become commas, so ";" appears only as that separator.
            Dim Matriz(10) As String
            Matriz(0) = "_xxxnombre;Paciente: " & LabPaciente.Text & vbCrLf & "DNI: " & MDI.mdiPaciente.DNI
            Matriz(1) = "_xxxexploracion;" & TexExploracion_PsicoPatologica.Text.Replace(";", ",")
            Matriz(2) = "_xxxmotivo_consulta;" & TexMotivo_Consulta.Text.Replace(";", ",")
            Matriz(3) = "_xxxpruebas_complementarias;" & TexPruebas_Complementarias.Text.Replace(";", ",")
            Matriz(4) = "_xxxjuicio_clinico;" & TexJuicio_clinico.Text.Replace(";", ",")
            Matriz(5) = "_xxxdiagnostico;" & TexDiagnostico.Text.Replace(";", ",")
            Matriz(6) = "_xxxplan_terapeutico;" & TexPlan_Terapeutico.Text.Replace(";", ",")
            Matriz(7) = "_xxxtratamiento_farmacologico;" & TexTratamiento_Farmacologico.Text.Replace(";", ",")
            Matriz(8) = "_xxxevolucion;" & Linea.Replace(";", ",")
            Matriz(9) = "_xxxmedico;" & FrmSelMedico.Seleccionado
            ' The result reads "<place>, <day> de <month name> de <year>". The place comes from
            ' the setting, with "Las Palmas" as the default, and the month name follows the
            ' current culture.
            Matriz(10) = "_xxxfecha;" & pConfiguracion.VerticalClave("LOCALIDAD  CONSULTA", "Las Palmas") & ", " & DateAndTime.Now.Day.ToString & " de " & Format(Now, "MMMM") & " de " & DateAndTime.Now.Year.ToString

            ' Quitamos los CRLF
            For aa = 0 To 10
                ' Each CRLF pair becomes a single CR character.
                Matriz(aa) = Matriz(aa).Replace(vbCrLf, vbCr)
            Next
            ' Creamos el documento
            Dim Crono As String = Now.ToString.Replace("/", "")
            Crono = Crono.Replace(":", "")
            Crono = Crono.Replace(" ", "_")
            ' A patient "Nombre Apellido" gives PSI_<stamp>_Nombre_Apellido.doc. The stamp is Now
            ' with slashes and colons removed and spaces turned into underscores.
            Dim Arch As String = "PSI_" & Crono & "_" & LabPaciente.Text.Replace(" ", "_") & ".doc"
            msWord.AbrirWord("Policlinico plantilla informe psiquiatrico.doc", Arch, Matriz)
            System.Threading.Thread.Sleep(1000)
            ' Insertamos el documento en la tabla asociados
            Comando = New OleDb.OleDbCommand("INSERT INTO asociados (fecha,ruta,tabla,descripcion,cp,id) VALUES ('" & Now.ToString & "',?,'PSIQUIATRIA',?, " & CP & ",  " & ID_Psiquiatria & " )", pConexion)
            Comando.Parameters.AddWithValue("@ruta", msWord.pcDirTrabajo & Arch)
            Comando.Parameters.AddWithValue("@descripcion", Arch)
            Comando.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure while making the document or writing the record is only shown. The
            ' cursor is still restored below.
            MsgBox("Error. " & ex.Message)
        End Try

        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGVevo_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellClick
        Dim Celda As DataGridViewCell
        ' Header cells have index -1 and are ignored. Only the colReceta column goes on to open
        ' the recipe picker.
        If e.ColumnIndex <= -1 OrElse e.RowIndex <= -1 Then Exit Sub
        If DGVevo.Columns(e.ColumnIndex).Name = "colReceta" Then
        Else
            Exit Sub
        End If
        ' The picked medicines go into this row's tratamiento cell, formatted by Separador as in
        ' BtnRecetas. An empty or blank result changes nothing.
        Celda = DGVevo.Rows(e.RowIndex).Cells.Item("tratamiento")
        fRecetas = New FrmReceta
        fRecetas.Nombre = MDI.mdiPaciente.Nombre
        ' Here the picker is modal, so no wait loop is needed.
        fRecetas.ShowDialog()
        Dim Separador As Integer
        Separador = pConfiguracion.VerticalClave("MEDICAMENTOS SEPARADOS POR COMA EN TRATAMIENTO", "0")
        If IsNothing(fRecetas.RetortoMedicamentos) = False AndAlso fRecetas.RetortoMedicamentos.Trim <> "" Then
            If Separador = 1 Then
                If Len(Celda.Value.ToString) > 2 Then
                    If Mid$(Celda.Value.ToString, Len(Celda.Value.ToString) - 1) = vbCrLf Then
                        Celda.Value = Celda.Value & " " & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    Else
                        Celda.Value = Celda.Value & vbCrLf & Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                    End If
                Else
                    Celda.Value = Now.ToShortDateString & ": " & MDI.ToolStripStatusLabelNombreCorto.Text & ": " & Replace(fRecetas.RetortoMedicamentos, vbCrLf, " , ")
                End If
                ' The change is written by calling CellEndEdit directly. That method takes its row
                ' from CurrentRow, not from e.RowIndex.
                DGVevo_CellEndEdit(sender, e)
            Else
                If Len(Celda.Value.ToString) > 2 Then
                    If Mid$(Celda.Value.ToString, Len(Celda.Value.ToString) - 1) = vbCrLf Then
                        Celda.Value = Celda.Value & fRecetas.RetortoMedicamentos
                    Else
                        Celda.Value = Celda.Value & vbCrLf & fRecetas.RetortoMedicamentos
                    End If

                Else
                    Celda.Value = fRecetas.RetortoMedicamentos
                End If
                DGVevo_CellEndEdit(sender, e)
            End If
        End If
    End Sub

    Private Sub DGVevo_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellEndEdit
        Dim Tratamiento As String
        Dim Evolucion As String
        Dim Comando As OleDb.OleDbCommand
        Dim Consulta As String
        ' Both text columns of the current row are written back together, keyed by id_evolucion.
        ' SalvarSQL receives the statement only when the update does not throw.
        Tratamiento = DGVevo.CurrentRow.Cells.Item("tratamiento").Value.ToString
        ' Single quotes are removed because the values are placed inside quoted literals.
        Tratamiento = Tratamiento.Replace("'", "")
        Evolucion = DGVevo.CurrentRow.Cells.Item("evolucion").Value.ToString
        Evolucion = Evolucion.Replace("'", "")
        Consulta = "UPDATE psiquiatria_evolucion SET evolucion='" & Evolucion & "'"
        Consulta = Consulta + ", tratamiento='" & Tratamiento & "'"
        Consulta = Consulta + " WHERE id_evolucion=" & DGVevo.CurrentRow.Cells.Item("id_evolucion").Value
        Comando = New OleDb.OleDbCommand(Consulta, pConexion)
        Try

            Comando.ExecuteNonQuery()
            SalvarSQL(Consulta)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub DGVevo_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellEnter

    End Sub

    Private Sub BtnAsociados_Click(sender As System.Object, e As System.EventArgs) Handles BtnAsociados.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        FrmAsociados.ID = ID_Psiquiatria
        FrmAsociados.Tabla = "PSIQUIATRIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnAsociadosTodos_Click(sender As System.Object, e As System.EventArgs) Handles BtnAsociadosTodos.Click
        MVcursor(Me, Cursors.WaitCursor)
        FrmAsociados.Dispose()
        FrmAsociados.cp = CP
        ' This is the same call as BtnAsociados, but with ID 0 instead of this visit's
        ' ID_Psiquiatria.
        FrmAsociados.ID = 0
        FrmAsociados.Tabla = "PSIQUIATRIA"
        FrmAsociados.ShowDialog()
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGVevo_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVevo.CellContentClick

    End Sub

    Private Sub BtnBorrar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBorrar.Click
        ' Two Yes answers are needed, and both dialogs start on No (vbDefaultButton2).
        If MsgBox(My.Resources.Idioma.BorrarProcesoActual & ": " & DTPfechaC.Value & " ?", MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, "Atención") <> vbYes Then Exit Sub

        Dim msg As String
        msg = My.Resources.Idioma.Confirmar & "... "
        msg = msg & My.Resources.Idioma.BorrarProcesoActual & ": " & DTPfechaC.Value & " ?"

        If MsgBox(msg, MsgBoxStyle.Question + vbDefaultButton2 + MsgBoxStyle.YesNo, "Confirmar") <> vbYes Then Exit Sub

        Cursor = Cursors.WaitCursor
        Dim cnn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDb.OleDbCommand
        With cmd
            .Connection = cnn
            cnn.Open()
            ' The visit row goes first, then every evolution row with the same id_psiquiatria.
            .CommandText = "DELETE * FROM psiquiatria WHERE id_psiquiatria=" & ID_Psiquiatria
            .ExecuteNonQuery()

            .CommandText = "DELETE * FROM psiquiatria_evolucion WHERE id_psiquiatria=" & ID_Psiquiatria
            .ExecuteNonQuery()

            cnn.Close()
        End With
        Cursor = Cursors.Default
        MsgBox(My.Resources.Idioma.ProcesoBorrado, MsgBoxStyle.Information)
        ' The flag is cleared before Close, so the form closes as unchanged. The list of visits is
        ' then closed too.
        HayCambios = False
        Me.Close()
        FrmPsiquiatria_ListaConsultas.Close()

    End Sub

    Private Sub DGVevo_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGVevo.CellMouseDown

        ' A right press on a data row asks to delete that day's evolution. After the delete,
        ' CargarEvo reloads the grid.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            If MsgBox("¿" & My.Resources.Idioma.BorrarEvolucionDia & " " & DGVevo.Rows(e.RowIndex).Cells.Item("fecha").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
            Cursor = Cursors.WaitCursor
            Dim cnn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim cm As New OleDb.OleDbCommand
            cm.Connection = cnn
            cnn.Open()
            cm.CommandText = "DELETE * FROM psiquiatria_evolucion WHERE id_evolucion =" & DGVevo.Rows(e.RowIndex).Cells.Item("id_evolucion").Value
            cm.ExecuteNonQuery()
            cnn.Close()
            CargarEvo()
            Cursor = Cursors.Default
        End If


    End Sub
End Class
