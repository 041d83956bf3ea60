' Part of the odontogram form: it searches treatment subgroups, edits, saves and deletes patient
' treatments, starts a budget, and draws treatment marks on the enlarged tooth image. Every
' database call goes through the shared OleDb connection pConexion with positional "?" parameters.
' Grid edits are written back either one row at a time when a cell edit ends, or in a batch from
' the row list kept in Btnsalvar.Tag. After a batch save, a delete or a phase filter change,
' CargarTratamientosPaciente reloads the grid. Drawing goes into the shared pG graphics and pBM
' bitmap, which are then shown in PicD3X.
Imports System.Data.OleDb
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The local f declared in BtnPresupuestar_Click hides this field inside that method.
    ''' </summary>
    Private f As Boolean

#Region "Buscador"

    ''' <summary>
    ''' Builds a stacked list of subgroup buttons when Enter is pressed, and moves focus into that
    ''' list when Down is pressed while it is visible.
    ''' </summary>
    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp
        If TexBuscar.Text.Trim = "" Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            'Realizar una consulta a la base de datos para ver si hay algún codigo o denominacion que tenga el texto
            Dim Sql As String = "SELECT * FROM o_tratamientos_subgrupos WHERE " &
            "c_subgrupo LIKE ? OR " &
            "subgrupo LIKE ? ORDER BY subgrupo;"

            ' Declared As Object, so calls such as dt.rows and dt.Rows are resolved at run time.
            Dim dt As Object = New DataTable
            Dim da As New OleDbDataAdapter(Sql, pConexion)
            ' OleDb binds "?" placeholders by position, not by name, so these two values must keep
            ' the order of c_subgrupo and subgrupo in the SQL. The appended "%" turns each
            ' condition into a prefix match, so "12" finds "12", "120" and so on.
            da.SelectCommand.Parameters.AddWithValue("@c_subgrupo", TexBuscar.Text & "%")
            da.SelectCommand.Parameters.AddWithValue("@subgrupo", TexBuscar.Text & "%")
            da.Fill(dt)

            If dt.rows.count = 0 Then
                ' With no match, the message label is placed over the search box with its right
                ' edge aligned to the box, and Timer2Sgs is started.
                Beep()
                LabMsg.Text = "No se ha encontrado : " & TexBuscar.Text & "..."
                LabMsg.TextAlign = ContentAlignment.MiddleCenter
                LabMsg.Top = Me.TexBuscar.Top
                LabMsg.Left = Me.TexBuscar.Left + Me.TexBuscar.Width - Me.LabMsg.Width
                LabMsg.BringToFront()
                Timer2Sgs.Enabled = True
                Exit Sub
            End If

            Dim top As Integer = 0
            Me.PanSubGrupos.Controls.Clear()
            PanSubGrupos.Top = PanGrupos.Height
            PanSubGrupos.Width = anchoBotonSubgrupo
            For Each dr As Data.DataRow In dt.Rows
                Dim boton As New Button
                boton.Name = "SubGrupo" & dr.Item("c_subgrupo")
                ' The whole DataRow is stored in Tag so that botonSubGrupo_Click can read the
                ' chosen subgroup without running another query.
                boton.Tag = dr ' para poder capturarla cuando se clicale en el EVENTO
                boton.Text = dr("subgrupo") & " - " & dr("c_subgrupo")
                boton.FlatStyle = FlatStyle.Flat
                boton.FlatAppearance.BorderSize = 0
                boton.TextAlign = ContentAlignment.MiddleLeft

                boton.Width = Me.PanSubGrupos.Width
                boton.Height = AltoBotonSubgrupo
                boton.Top = top * boton.Height
                boton.Left = 0
                top += 1
                AddHandler boton.Click, AddressOf botonSubGrupo_Click
                AddHandler boton.MouseWheel, AddressOf botonSubGrupo_MouseWheel
                PanSubGrupos.Controls.Add(boton)
            Next

            'Posicionar a la derecha y mostrar el el panel de los sbgrupos
            PanSubGrupos.Left = PicO.Width - PanSubGrupos.Width
            PanSubGrupos.Height = top * AltoBotonSubgrupo
            PanSubGrupos.Show()
            PanSubGrupos.BringToFront()
            ' A single match is chosen at once by clicking its button in code, as though the user
            ' had clicked it.
            If dt.rows.count = 1 Then
                Dim BT As Button = PanSubGrupos.Controls(0)
                BT.PerformClick()
                Exit Sub
            End If
        End If

        If e.KeyCode = Keys.Down And Me.PanSubGrupos.Visible = True Then

            ' Only reached when a key other than Enter is released. The panel was filled by an
            ' earlier Enter, so Controls(0) is its first button.
            Dim boton As Button = PanSubGrupos.Controls(0)
            boton.Focus()

        End If
    End Sub

#End Region


    Private Sub EliminarTodosLosTratamientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarTodosLosTratamientosToolStripMenuItem.Click
        ' Deletes every treatment of the patient on the tooth whose number is held in
        ' pDiente1X.Tag, first in the database and then in the in-memory table.
        If MsgBox("¿Eliminar todos los tratamientos en la pieza " & pDiente1X.Tag, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Dim Sql As String = "DELETE FROM O_Tratamientos WHERE cp=? AND pieza=?"
        Dim icm = New OleDbCommand(Sql, pConexion)
        icm.Parameters.AddWithValue("@cp", pPaciente.CP)
        icm.Parameters.AddWithValue("@pieza", pDiente1X.Tag)

        ' ExecuteNonQuery returns the number of rows affected. A non-zero count counts as True, so
        ' the local table and the drawing are refreshed only when something was actually deleted.
        If icm.ExecuteNonQuery() Then
            For i As Integer = 0 To pDtTratamientos.Rows.Count - 1
                ' Delete only marks the row, and AcceptChanges afterwards removes the marked rows.
                ' Errors raised while a row is compared are ignored, and that row is left as it
                ' is.
                Try
                    If pDtTratamientos.Rows.Item(i).Item("pieza") = pDiente1X.Tag Then pDtTratamientos.Rows.Item(i).Delete()
                Catch ex As Exception

                End Try
            Next
            pDtTratamientos.AcceptChanges()
            LimpiarDiente3X()
            pDiente1X.Image = DibujarContornoArea(pDiente1X.Tag, 0, 0)
            LLenarDGV()
        End If

    End Sub

    ''' <summary>
    ''' Returns False when the area is below 6, when the phase is not 1–5 (after setting a message)
    ''' or when the image cannot be loaded. Otherwise it draws the image for that phase and returns
    ''' True. Areas above 11 draw nothing but still return True.
    ''' </summary>
    Private Function T_Endodoncia(ByVal NumeroPieza As Integer, ByVal NumArea As Integer, ByVal fase As Integer) As Boolean
        If NumArea < 6 Then Return False
        Dim pathImage As String = ""
        Select Case fase
            Case 1
                pathImage = pRutaImagenesOdontograma & "_endodoncia1.png"
            Case 2
                pathImage = pRutaImagenesOdontograma & "_endodoncia2.png"
            Case 3
                pathImage = pRutaImagenesOdontograma & "_endodoncia3.png"
            Case 4
                pathImage = pRutaImagenesOdontograma & "_endodoncia4.png"
            Case 5
                pathImage = pRutaImagenesOdontograma & "_endodoncia5.png"
            Case Else
                LabMsg.Text = "Fase no contemplada: " & fase
                Exit Function

        End Select
        Dim im As Bitmap
        Try
            im = CargarBitmap(pathImage)
        Catch ex As Exception
            SalvarError(LabCP.Text & ": " & ex.Message)
            Return False
        End Try


        ' For lower teeth the image is turned 180 degrees and its Y position is measured from the
        ' bottom of pBM. For example, with pBM.Height = 150, PosIniY = 25 and im.Height = 40, the
        ' image is drawn at Y = 150 - 1 - 25 - 40 = 84.
        Select Case NumArea
            ' En cada caso debe ir el codigo que dibuje cada area
            Case 6 ' vestibular
                Dim PosIniX, PosIniY As Integer
                PosIniY = 25
                If EsPiezaSuperior(NumeroPieza) Then
                    pG.DrawImage(im, New Point(59, PosIniY))
                Else
                    RotarYLiberar(im, 180)
                    pG.DrawImage(im, New Point(59, pBM.Height - 1 - PosIniY - im.Height))
                End If
            Case 7 ' dcha_vestibular
                Dim PosIniX, PosIniY As Integer
                PosIniY = 38
                If EsPiezaSuperior(NumeroPieza) Then
                    ' Areas 7 and 8 pass opposite angles, -8 and 8, for upper and lower teeth, and
                    ' lower teeth also get the 180-degree turn.
                    RotarYLiberar(im, -8)
                    pG.DrawImage(im, New Point(23, PosIniY))
                Else
                    RotarYLiberar(im, 8)
                    RotarYLiberar(im, 180)
                    pG.DrawImage(im, New Point(23, pBM.Height - 1 - PosIniY - im.Height))
                End If
            Case 8

                Dim PosIniX, PosIniY As Integer
                PosIniY = 38
                If EsPiezaSuperior(NumeroPieza) Then
                    RotarYLiberar(im, 8)
                    pG.DrawImage(im, New Point(94, PosIniY))
                Else
                    RotarYLiberar(im, -8)
                    RotarYLiberar(im, 180)
                    pG.DrawImage(im, New Point(94, pBM.Height - 1 - PosIniY - im.Height))
                End If

            Case 9

                Dim PosIniX, PosIniY As Integer
                PosIniY = 40
                ' vale para todos

                RotarYLiberar(im, -7.3)
                pG.DrawImage(im, New Point(14, PosIniY))

            Case 10 ' PALATINO/LINGUAL
                Dim PosIniX, PosIniY As Integer
                PosIniY = 25
                pG.DrawImage(im, New Point(57, PosIniY))

            Case 11


                Dim PosIniX, PosIniY As Integer
                PosIniY = 40
                ' vale para todos

                RotarYLiberar(im, 7.3)
                pG.DrawImage(im, New Point(103, PosIniY))
        End Select


        im.Dispose()
        ' Its returned image is not used here; only pBM is assigned to PicD3X.
        DibujarContornoArea(NumeroPieza, 0, NumArea)
        PicD3X.Image = pBM
        Return True

    End Function

    ''' <summary>
    ''' Shows a short-lived message at the given point and starts Timer2Sgs. If the label would pass
    ''' the right edge of the form, it is pulled back; for example, with a client width of 800, a
    ''' label width of 200 and X = 700, Left becomes 600.
    ''' </summary>
    Private Sub MsgBoxConLabel(ByVal texto As String, ByVal X As Integer, ByVal Y As Integer)
        LabMsg.Text = " " & texto & " "
        LabMsg.TextAlign = ContentAlignment.MiddleCenter
        LabMsg.Top = Y
        LabMsg.Left = X
        If (LabMsg.Left + LabMsg.Width > Me.ClientRectangle.Width) Then LabMsg.Left = Me.ClientRectangle.Width - LabMsg.Width
        LabMsg.BringToFront()
        Timer2Sgs.Enabled = True
    End Sub

    Private Sub BtnPresupuestar_Click(sender As Object, e As EventArgs) Handles BtnPresupuestar.Click
        ' Each checked "pre" row becomes one tab-separated line (id, code, subgroup, amount,
        ' doctor, tooth, phase) ending in CRLF. FrmFacturar receives these lines as a document of
        ' type "P".
        Dim lineas As String = ""
Inicio:
        For Each fila As DataGridViewRow In DGV.Rows
            If fila.Cells("pre").Value Then lineas &= fila.Cells("id_tratamiento").Value & vbTab & fila.Cells("codigo").Value & vbTab & fila.Cells("subgrupo").Value & vbTab & fila.Cells("importe").Value & vbTab & fila.Cells("c_medico").Value & vbTab & fila.Cells("pieza").Value & vbTab & fila.Cells("fase").Value & vbCrLf
        Next
        ' If nothing is checked, every phase-2 row is checked and the collection runs again. The
        ' second pass finds those rows, so the jump back happens at most once, unless there are no
        ' phase-2 rows at all.
        If lineas = "" Then
            Dim f As Boolean = False
            For Each fila As DataGridViewRow In DGV.Rows
                If fila.Cells("fase").Value = 2 Then
                    fila.Cells("pre").Value = True
                    f = True
                End If
            Next
            If f Then GoTo Inicio
            MsgBoxConLabel("No hay lineas en fase 2, VERDE (Presupuesto) ", Me.BtnPresupuestar.Left, Me.PanDGV.Top)
        Else
            Dim pfra As New FrmFacturar
            pfra.TipoDocumento = "P"
            pfra.ID_cuenta = ID_cuenta
            pfra.IDcita = 0
            pfra.C_Medico = c_medico
            pfra.LineasDocumento = lineas
            ' FrmOpaca is hidden again only after Mostrar returns.
            FrmOpaca.Mostrar(pfra, True)
            FrmOpaca.Ocultar()

        End If

    End Sub

    Private Sub CheFase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheFase1.CheckedChanged, CheFase4.CheckedChanged, CheFase3.CheckedChanged, CheFase2.CheckedChanged
        'Si se ha llamado desde el evento de cargar formulario se omite 
        If OmitirEjecucion = True Then Exit Sub

        CargarTratamientosPaciente(0)
    End Sub

    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick

    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' The "fac" and "pre" checkbox columns only mark rows for invoicing or budgeting and are
        ' never written to the database.
        If DGV.Columns(e.ColumnIndex).Name = "fac" Or DGV.Columns(e.ColumnIndex).Name = "pre" Then Exit Sub
        SalvarCambioDGV(DGV.CurrentRow)

    End Sub

    ''' <summary>
    ''' Writes the doctor, tooth, phase, date and notes of the given row to its o_tratamientos
    ''' record, keyed by id_tratamiento. The parameters must follow the order of the "?"
    ''' placeholders.
    ''' </summary>
    Private Sub SalvarCambioDGV(ByVal DGVfila As DataGridViewRow)

        ' The guard checks DGV.CurrentRow, not the row that was passed in.
        If IsNothing(DGV.CurrentRow) Then Exit Sub


        Dim RowIndex As DataGridViewRow = DGVfila
        Dim sqlN = "UPDATE o_tratamientos SET  c_medico = ?, pieza = ?, fase = ?, fecha = ? " &
            ", observaciones = ?" & " WHERE id_tratamiento=?"
        Dim icm As New OleDbCommand(sqlN, pConexion)
        icm.Parameters.AddWithValue("@c_medico", RowIndex.Cells("c_medico").Value)
        icm.Parameters.AddWithValue("@pieza", RowIndex.Cells("pieza").Value)
        icm.Parameters.AddWithValue("@fase", RowIndex.Cells("fase").Value)
        icm.Parameters.AddWithValue("@fecha", RowIndex.Cells("fecha").Value)
        ' Appending "" sends an empty cell as a string instead of a null value.
        icm.Parameters.AddWithValue("@observaciones", RowIndex.Cells("observaciones").Value & "")
        icm.Parameters.AddWithValue("@id_tratamiento", RowIndex.Cells("id_tratamiento").Value)
        icm.ExecuteNonQuery()

    End Sub

    Private Sub Btnsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsalvar.Click
        ' The Tag holds row indexes split by ";". The loop starts at 1, so the text before the
        ' first ";" is ignored; for example, ";3;5" saves rows 3 and 5. Parts that are not
        ' numbers, and rows without a numeric id, are skipped.
        Dim filas() As String = Split(Btnsalvar.Tag, ";")
        For i As Integer = 1 To filas.Length - 1

            If IsNumeric(filas(i)) Then
                Dim f As DataGridViewRow = DGV.Rows(CInt(filas(i)))
                If IsNumeric(f.Cells("id_tratamiento").Value) Then

                    ' Unlike SalvarCambioDGV, this update leaves the tooth number unchanged.
                    Dim sqlN = "UPDATE o_tratamientos SET  c_medico = ?, fase = ?, fecha = ? " &
                              ", observaciones = ?" & " WHERE id_tratamiento=?"
                    Dim icm As New OleDbCommand(sqlN, pConexion)
                    icm.Parameters.AddWithValue("@c_medico", f.Cells("c_medico").Value)
                    icm.Parameters.AddWithValue("@fase", f.Cells("fase").Value)
                    icm.Parameters.AddWithValue("@fecha", f.Cells("fecha").Value)
                    icm.Parameters.AddWithValue("@observaciones", f.Cells("observaciones").Value & "")
                    icm.Parameters.AddWithValue("@id_tratamiento", f.Cells("id_tratamiento").Value)
                    icm.ExecuteNonQuery()
                End If
            End If
        Next
        ' Clears the list of pending rows and stops Timer400 before the reload, so the same rows
        ' are not saved twice.
        Btnsalvar.Enabled = False

        Timer400.Enabled = False
        Btnsalvar.Tag = ""
        CargarTratamientosPaciente(antPiezaMouseUp)
    End Sub

    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        If e.ColumnIndex = DGV.Columns("importe").Index Then
            ' Dots are turned into commas before parsing. Setting e.Cancel keeps the user in the
            ' cell until the value parses.
            Dim valueStr As String = e.FormattedValue.ToString().ToString().Replace(".", ",")
            Dim importe As Single
            If Not Single.TryParse(Convert.ToString(valueStr), importe) Then
                MsgBoxConLabel("El importe debe ser numérico", DGV.Left + DGV.Width, DGV.Top + e.ColumnIndex * 22)
                e.Cancel = True
            End If
        ElseIf e.ColumnIndex = DGV.Columns("fase").Index Then
            ' Only the exact texts "1" to "4" are accepted, so " 2" or "2.0" are rejected.
            If e.FormattedValue.ToString() <> "1" And e.FormattedValue.ToString() <> "2" And e.FormattedValue.ToString() <> "3" And e.FormattedValue.ToString() <> "4" Then
                MsgBoxConLabel("La fase solo puede ser 1,2,3,4", DGV.Left + DGV.Width, DGV.Top + e.ColumnIndex * 22)
                e.Cancel = True
            End If

        Else
        End If


    End Sub

    Private Sub DGV_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValidated
        If e.ColumnIndex = DGV.Columns("fase").Index Then
            ' Reads the value from CurrentCell, not from the cell given by e, and paints the whole
            ' row with the colour of the matching phase button.
            Dim c = DGV.CurrentCell.Value
            If c = 1 Then
                DGV.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = BtnFase1.BackColor
            ElseIf c = 2 Then
                DGV.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = BtnFase2.BackColor
            ElseIf c = 3 Then
                DGV.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = BtnFase3.BackColor
            ElseIf c = 4 Then
                DGV.Rows.Item(e.RowIndex).DefaultCellStyle.ForeColor = BtnFase4.BackColor
            End If
        ElseIf e.ColumnIndex = DGV.Columns("importe").Index Then
            ' Stores the amount back with commas, matching the conversion done in validation.
            DGV.Rows.Item(e.RowIndex).Cells("importe").Value = DGV.Rows.Item(e.RowIndex).Cells("importe").Value.ToString.Replace(".", ",")

        End If



    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        If PanUpDn.Visible Then PanUpDn.Visible = False
        If DGV.SelectedRows.Count = 0 Then
            Beep()
            MsgBoxConLabel("No se ha seleccionado ninguna fila a borrar", 100, DGV.Top + (100))
            Exit Sub
        End If
        Dim preguntado As Boolean = False
        ' A multi-row selection is confirmed once for all rows, while a single row gets its own
        ' question. Answering No leaves the method at once, so rows deleted earlier in the loop
        ' stay in the grid until the next reload.
        For Each fila As DataGridViewRow In DGV.SelectedRows
            Dim pieza As Integer = fila.Cells("pieza").Value
            Dim strfila = fila.Cells("subgrupo").Value & " pieza " & fila.Cells("pieza").Value & " de " & fila.Cells("fecha").Value
            ' This message is for information only; the loop still goes on to the DELETE for this
            ' row.
            If IsDBNull(fila.Cells("id_tratamiento").Value) Then
                MsgBox("La fila " & strfila & " ya está borrada en la base de datos", MsgBoxStyle.Information)
            End If
            If fila.Cells("id_documento").Value > 0 Then
                If MsgBox("Este tratamiento está ya facturado. ¿Desea continuar?", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub

            End If
            If Not preguntado Then
                If DGV.SelectedRows.Count > 1 Then
                    If MsgBox("Se van a borrar " & DGV.SelectedRows.Count & " tratamientos. " & vbCrLf & "¿Continuar?", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub
                    preguntado = True
                End If

            End If

            If Not preguntado Then
                If MsgBox("¿Borrar tratamiento " & strfila & "?", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub
            End If
            Dim sql As String = "DELETE FROM o_tratamientos  WHERE id_tratamiento=?"
            Dim cmd = New OleDbCommand(sql, pConexion)
            cmd.Parameters.AddWithValue("@id_tratamiento", fila.Cells("id_tratamiento").Value)
            ' A failed delete is ignored, and the loop moves on to the next selected row.
            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception

            End Try
        Next

        CargarTratamientosPaciente(0)
    End Sub

    ''' <summary>
    ''' Draws a circle 16 pixels wide, 3 pixels thick and in the phase colour at the top-left corner
    ''' of pG, whatever the tooth number, and always returns True.
    ''' </summary>
    Private Function T_sinImagen(ByVal NumeroPieza As Integer, ByVal fase As Integer) As Boolean

        Dim p As New Pen(ColorFase(fase), 3)

        Dim r As New Rectangle(0, 0, 16, 16)
        pG.DrawEllipse(p, r)
        p.Dispose()
        PicD3X.Image = pBM
        Return True
    End Function

End Class
