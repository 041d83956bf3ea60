' Handlers of the dental chart form that write treatments to the O_tratamientos table over the
' shared OleDb connection pConexion and keep the grid DGV in step with it. Whole-quadrant entry
' adds one treatment per tooth to the in-memory table pDtTratamientos, draws it, inserts it into
' the database and copies the new id back. Grid edits go through a floating date picker or tooth
' combo whose Tag holds the edited row index; they are saved with SalvarCambioDGV and the list is
' reloaded. Row headers open an up/down panel that reorders two treatments by exchanging their
' dates, and DGV_Click hides every floating control.
Imports System.Data.OleDb
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    '' Pieza elegida en el CmbPieza

    'Tabla de tratamientos


    'fase desde donde se ha seleccionado el paciente
    'Si es una cita la cita - consulta, control. Presupuesto, radiografías..


    Private Sub BtnAceptarCuad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarCuad.Click
        ' The quadrant panel closes before any work, so it stays hidden even if an insert below
        ' throws.
        PanCuad.Visible = False

        'Si la radiografía o boca entera contiene infantiles núemros altos
        Dim sumar As Integer = 0


        ' iFin stays 0 for adult teeth. With the child chart shown, sumar 40 and iFin 3 shift and
        ' shorten each range: quadrant 1 runs from 11+40=51 to 18+40-3=55, five teeth instead of
        ' eight.
        Dim iFin, pieza As Integer
        If PicOinfantil.Visible = True Then
            sumar = 40
            iFin = 3
        End If
        ' The four quadrant blocks differ only in their first tooth (11, 21, 31, 41), so checking
        ' several quadrants adds one treatment per tooth in each of them.
        If CheCuad1.Checked = True Then
            For pieza = 11 + sumar To 18 + sumar - iFin
                ' The row is added with no id yet; after the insert, the id is written into the
                ' table's last row, which is taken to be this one.
                AñadirTratamiento_a_la_DataTable(pieza, 0, pFase)

                DibujarTratamientoPieza(pieza, True)

                Dim StSql As String
                Dim Dcm As OleDbCommand

                ' Every value except the treatment code is spliced into the SQL text; the code
                ' goes in as the single positional ? parameter. id_documento is 0, superficies and
                ' observaciones are empty, and fecha is the current time as text in the machine's
                ' format.
                StSql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                StSql &= "" & pPaciente.CP & ","
                StSql &= "" & c_medico & ","
                StSql &= "0,"
                StSql &= "" & pFase & ","
                StSql &= "" & pieza.ToString & ","
                StSql &= "'" & Now.ToString & "',"
                StSql &= "'',"
                StSql &= "?,"
                StSql &= "'' "
                StSql &= ")"
                Dcm = New OleDbCommand(StSql, pConexion)
                ' The code comes from LabTttuloCuad.Tag; appending an empty string turns a Nothing
                ' tag into an empty code.
                Dcm.Parameters.AddWithValue("?", CStr(LabTttuloCuad.Tag & ""))
                Dcm.ExecuteNonQuery()

                '' Devolverme el id que se ha creado con el tratamiento
                Dcm = New OleDbCommand("SELECT @@IDENTITY", pConexion)
                ' @@IDENTITY reports the last id generated on this connection, so it must run on
                ' pConexion straight after the insert, before any other insert on it.
                Dim IdUltimo As Long = Dcm.ExecuteScalar()

                '' Actualizo la Tabla DataTable con el id del tratamiento
                pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1)("Id_tratamiento") = IdUltimo
            Next

        End If

        If CheCuad2.Checked = True Then
            ' Same steps as quadrant 1, for teeth 21–28, or 61–65 on the child chart.
            For pieza = 21 + sumar To 28 + sumar - iFin
                AñadirTratamiento_a_la_DataTable(pieza, 0, pFase)

                DibujarTratamientoPieza(pieza, True)

                Dim StSql As String
                Dim Dcm As OleDbCommand

                StSql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                StSql &= "" & pPaciente.CP & ","
                StSql &= "" & c_medico & ","
                StSql &= "0,"
                StSql &= "" & pFase & ","
                StSql &= "" & pieza.ToString & ","
                StSql &= "'" & Now.ToString & "',"
                StSql &= "'',"
                StSql &= "?,"
                StSql &= "'' "
                StSql &= ")"
                Dcm = New OleDbCommand(StSql, pConexion)
                Dcm.Parameters.AddWithValue("?", CStr(LabTttuloCuad.Tag & ""))
                Dcm.ExecuteNonQuery()

                '' Devolverme el id que se ha creado con el tratamiento
                Dcm = New OleDbCommand("SELECT @@IDENTITY", pConexion)
                Dim IdUltimo As Long = Dcm.ExecuteScalar()

                '' Actualizo la Tabla DataTable con el id del tratamiento
                pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1)("Id_tratamiento") = IdUltimo
            Next
        End If
        If CheCuad3.Checked = True Then
            ' Same steps as quadrant 1, for teeth 31–38, or 71–75 on the child chart.
            For pieza = 31 + sumar To 38 + sumar - iFin
                AñadirTratamiento_a_la_DataTable(pieza, 0, pFase)

                DibujarTratamientoPieza(pieza, True)

                Dim StSql As String
                Dim Dcm As OleDbCommand

                StSql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                StSql &= "" & pPaciente.CP & ","
                StSql &= "" & c_medico & ","
                StSql &= "0,"
                StSql &= "" & pFase & ","
                StSql &= "" & pieza.ToString & ","
                StSql &= "'" & Now.ToString & "',"
                StSql &= "'',"
                StSql &= "?,"
                StSql &= "'' "
                StSql &= ")"
                Dcm = New OleDbCommand(StSql, pConexion)
                Dcm.Parameters.AddWithValue("?", CStr(LabTttuloCuad.Tag & ""))
                Dcm.ExecuteNonQuery()

                '' Devolverme el id que se ha creado con el tratamiento
                Dcm = New OleDbCommand("SELECT @@IDENTITY", pConexion)
                Dim IdUltimo As Long = Dcm.ExecuteScalar()

                '' Actualizo la Tabla DataTable con el id del tratamiento
                pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1)("Id_tratamiento") = IdUltimo
            Next
        End If
        If CheCuad4.Checked = True Then
            ' Same steps as quadrant 1, for teeth 41–48, or 81–85 on the child chart.
            For pieza = 41 + sumar To 48 + sumar - iFin
                AñadirTratamiento_a_la_DataTable(pieza, 0, pFase)

                DibujarTratamientoPieza(pieza, True)

                Dim StSql As String
                Dim Dcm As OleDbCommand

                StSql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                StSql &= "" & pPaciente.CP & ","
                StSql &= "" & c_medico & ","
                StSql &= "0,"
                StSql &= "" & pFase & ","
                StSql &= "" & pieza.ToString & ","
                StSql &= "'" & Now.ToString & "',"
                StSql &= "'',"
                StSql &= "?,"
                StSql &= "'' "
                StSql &= ")"
                Dcm = New OleDbCommand(StSql, pConexion)
                Dcm.Parameters.AddWithValue("?", CStr(LabTttuloCuad.Tag & ""))
                Dcm.ExecuteNonQuery()

                '' Devolverme el id que se ha creado con el tratamiento
                Dcm = New OleDbCommand("SELECT @@IDENTITY", pConexion)
                Dim IdUltimo As Long = Dcm.ExecuteScalar()

                '' Actualizo la Tabla DataTable con el id del tratamiento
                pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1)("Id_tratamiento") = IdUltimo
            Next
        End If
        ' Marks the added rows and their filled-in ids as unchanged, since the database already
        ' holds them.
        pDtTratamientos.AcceptChanges()

        ' The grid is refilled from the table, then CargarTratamientosPaciente(0) reloads the
        ' patient's treatments, as after a tooth edit.
        LLenarDGV()
        CargarTratamientosPaciente(0)

    End Sub


    ''' <summary>
    ''' DateTimePicker1.Tag holds the index of the grid row being edited. Any exception is caught
    ''' and shown.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Try
            ' The full date and time goes into the cell first so SalvarCambioDGV stores it; only
            ' after saving is the cell rewritten as a short date for display.
            DGV.Rows(DateTimePicker1.Tag).Cells.Item("fecha").Value = DateTimePicker1.Value.ToString
            DateTimePicker1.Visible = False
            SalvarCambioDGV(DGV.Rows(DateTimePicker1.Tag))

            DGV.Rows(DateTimePicker1.Tag).Cells.Item("fecha").Value = DateTimePicker1.Value.ToShortDateString

            DGV.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
            SalvarError(ex, "DateTimePicker1_ValueChanged")
        End Try


    End Sub

    Private Sub ChePRE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChePRE.CheckedChanged
        For Each fil As DataGridViewRow In DGV.Rows
            ' Only rows in fase 2 follow the PRE box; rows in other phases keep their value.
            If fil.Cells("fase").Value = 2 Then
                fil.Cells("pre").Value = ChePRE.Checked
            End If
        Next

    End Sub

    Private Sub CheFAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheFAC.CheckedChanged
        For Each fil As DataGridViewRow In DGV.Rows
            ' Read-only fac cells are skipped, so only editable rows in fase 4 take the FAC box's
            ' state.
            If fil.Cells("fac").ReadOnly = False Then
                If fil.Cells("fase").Value = 4 Then
                    fil.Cells("fac").Value = CheFAC.Checked
                End If
            End If
        Next


    End Sub

    Private Sub BtnRecetas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecetas.Click
        ' Disposing the default instance makes the next use of FrmReceta build a fresh form, so
        ' each click opens a new FrmReceta inside MDI rather than reusing the previous one.
        FrmReceta.Dispose()

        FrmReceta.MdiParent = MDI
        FrmReceta.Show()
        FrmReceta.BringToFront()

    End Sub

    Private Sub BtnCancelarUpDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarUpDn.Click
        PanUpDn.Visible = False
    End Sub

    Private Sub DGV_RowHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        ' The panel only appears when soloUnaPieza holds. BtnUp_Click needs a row above or below,
        ' so Up is hidden on the first row and Down on the last.
        If soloUnaPieza Then
            BtnDn.Visible = True
            BtnUp.Visible = True

            If e.RowIndex = DGV.Rows.Count - 1 Then BtnDn.Visible = False
            If e.RowIndex = 0 Then BtnUp.Visible = False
            PanUpDn.Show()
        End If

    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' Mono's grid raises no RowHeaderMouseClick and leaves the current row as it was: a row-header click does both here,
        ' on release, after the grid's Click (DGV_Click) has hidden the panels.
        Dim sitio As DataGridView.HitTestInfo = DGV.HitTest(e.X, e.Y)
        If sitio.Type <> DataGridViewHitTestType.RowHeader Then Exit Sub
        ' Selects the first visible cell of the clicked row, because BtnUp_Click reads
        ' DGV.CurrentRow; First throws if no column is visible.
        DGV.CurrentCell = DGV.Rows(sitio.RowIndex).Cells(DGV.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        ' Column index -1 matches a header click, and reusing the handler keeps the first/last-row
        ' button rules in one place.
        DGV_RowHeaderMouseClick(DGV, New DataGridViewCellMouseEventArgs(-1, sitio.RowIndex, e.X, e.Y, e))
    End Sub


    ''' <summary>
    ''' Serves both buttons, which are told apart by Name. A treatment is moved by exchanging the
    ''' fecha of the current row and its neighbour in the database and then reloading the grid.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDn.Click, BtnUp.Click
        Dim BotonX As Button = sender

        Dim Id1 As String = DGV.CurrentRow.Cells("id_tratamiento").Value.ToString
        Dim Id2 As String

        If BotonX.Name = "BtnUp" Then
            ' The neighbour is the row just above for BtnUp and just below for BtnDn;
            ' DGV_RowHeaderMouseClick hides the button that would step past either end.
            Id2 = DGV.Rows(DGV.CurrentRow.Cells(0).RowIndex - 1).Cells("id_tratamiento").Value.ToString
        Else
            Id2 = DGV.Rows(DGV.CurrentRow.Cells(0).RowIndex + 1).Cells("id_tratamiento").Value.ToString
        End If

        '======1
        Dim StSql As String = "SELECT * FROM o_tratamientos WHERE id_tratamiento=?"
        ' Both treatments are read back from the table rather than the grid, so the swap uses the
        ' stored dates, not the text shown in the cells.
        Dim dcm As New OleDbCommand(StSql, pConexion)
        dcm.Parameters.Add("?", OleDbType.Integer).Value = Id1
        Dim da As New OleDbDataAdapter(dcm)

        Dim dt As New DataTable
        da.Fill(dt)

        '======2
        StSql = "SELECT * FROM o_tratamientos WHERE id_tratamiento=?"
        dcm = New OleDbCommand(StSql, pConexion)
        dcm.Parameters.Add("?", OleDbType.Integer).Value = Id2
        da = New OleDbDataAdapter(dcm)

        Dim dt2 As New DataTable
        da.Fill(dt2)

        '===
        If dt2.Rows(0).Item("fecha") = dt.Rows(0).Item("fecha") Then

            ' Equal dates would swap to no change, so one copy is pushed one second later first.
            ' For BtnUp with both at 10:00:00, the neighbour's copy becomes 10:00:01, so the
            ' current row gets 10:00:01 and the neighbour keeps 10:00:00; BtnDn does the reverse.
            If BotonX.Name = "BtnUp" Then
                dt2.Rows(0).Item("fecha") = DateAdd(DateInterval.Second, 1, dt2.Rows(0).Item("fecha"))
            Else
                dt.Rows(0).Item("fecha") = DateAdd(DateInterval.Second, 1, dt.Rows(0).Item("fecha"))
            End If

        End If
        ' Id1 gets the neighbour's date and Id2 gets the current row's; the string ids are
        ' converted through the Integer parameters.
        StSql = "UPDATE o_tratamientos SET "
        StSql &= " fecha=? "
        StSql += " WHERE id_tratamiento=?"
        dcm = New OleDbCommand(StSql, pConexion)
        dcm.Parameters.Add("?", OleDbType.Date).Value = dt2.Rows(0).Item("fecha")
        dcm.Parameters.Add("?", OleDbType.Integer).Value = Id1
        dcm.ExecuteNonQuery()


        StSql = "UPDATE o_tratamientos SET "
        StSql &= " fecha=? "
        StSql += " WHERE id_tratamiento=?"
        dcm = New OleDbCommand(StSql, pConexion)
        dcm.Parameters.Add("?", OleDbType.Date).Value = dt.Rows(0).Item("fecha")
        dcm.Parameters.Add("?", OleDbType.Integer).Value = Id2
        dcm.ExecuteNonQuery()

        ' Reloads passing soloUnaPieza, unlike the other handlers here, which pass 0.
        CargarTratamientosPaciente(soloUnaPieza)

        PanUpDn.Visible = False
    End Sub

    Private Sub BtnBorrarBis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarBis.Click
        ' Runs BtnBorrar's Click handlers as if that button were pressed; PerformClick does
        ' nothing while BtnBorrar cannot be selected, for example when it is hidden or disabled.
        BtnBorrar.PerformClick()
    End Sub

    ''' <summary>
    ''' CmbPieza.Tag holds the index of the grid row being edited. Any exception is caught and
    ''' shown.
    ''' </summary>
    Private Sub CmbPieza_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPieza.SelectedIndexChanged
        Try
            ' The tooth is written into the cell and saved at once; the full reload afterwards
            ' redraws the list with the new tooth.
            DGV.Rows(CmbPieza.Tag).Cells.Item("pieza").Value = CmbPieza.Text
            CmbPieza.Visible = False
            SalvarCambioDGV(DGV.Rows(CmbPieza.Tag))


            DGV.Focus()
            CargarTratamientosPaciente(0)

        Catch ex As Exception
            MsgBox(ex.Message)
            SalvarError(ex, "CmbPieza_SelectedIndexChanged")
        End Try
    End Sub

    ''' <summary>
    ''' Every floating editor and panel closes on any click in the grid.
    ''' </summary>
    Private Sub DGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV.Click
        DateTimePicker1.Visible = False
        CmbPieza.Visible = False

        PanUpDn.Visible = False

        PanCambioFaseDGV.Visible = False
    End Sub

    Private Sub BtnExplotacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExplotacion.Click
        Dim args As String

        ' Every running NorbeBex is killed first, so only the one started below stays open.
        Dim rr As Process() = Process.GetProcessesByName("NorbeBex") 'Obtenemos los procesos
        If rr.Length > 0 Then 'Si hay procesos 
            Dim cnt As Short = rr.Length - 1
            While cnt >= 0
                rr(cnt).Kill() 'Matamos el proceso                
                cnt -= 1
            End While
        End If

        ' The doctor code and the patient CP shown in LabCP are passed as command-line switches
        ' along with /comando=5.
        args = "/comando=5 /codoper=" + c_medico.ToString + " /cp=" + LabCP.Text

        Try
            ' The program is looked for next to this application's executable; a failure to start
            ' is shown and logged rather than raised.
            Process.Start(IO.Path.Combine(Application.StartupPath, "NorbeBex.exe"), args)
        Catch ex As Exception
            MsgBox("NorbeBex.exe: " + ex.Message)
            SalvarError(ex, "BtnExplotacion")
        End Try
    End Sub



End Class
