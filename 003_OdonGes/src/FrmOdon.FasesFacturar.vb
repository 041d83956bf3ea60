' Handles the odontogram form's clicks for picking teeth, changing a treatment's phase, editing
' grid cells and sending marked treatments to invoicing. Clicks on the tooth pictures are mapped
' to a tooth number through pDtCoorPicDientes, and the treatment list is reloaded filtered to that
' tooth. Clicks on grid cells open a tooth combo, a phase panel, a doctor picker or a date picker
' over the clicked cell. The phase panel and combo keep the target row index in their Tag, and the
' phase buttons read it back to update pDtTratamientos, the grid and the tooth drawing before
' saving the row. Invoicing gathers checked, editable FAC rows into tab-separated lines, marking
' phase 4 rows if none are checked, and hands the lines to FrmFacturar.
Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

    'Funciones seleccionadas
    Private Function T_Apicetomia(ByVal NumeroPieza As Integer, ByVal numArea As Integer, ByVal fase As Integer) As Boolean
        'numareas 1-6 para monoraices con 5 para los dientes inferiores
        'para multiraices 6-8
        If numArea < 6 Then
            ' Areas below 6 draw nothing and return False. Only areas 6 to 11 are drawn below, and
            ' every other case that passes the root check returns True after the fill.
            Return False
        End If
        Dim DR() As DataRow
        Dim NumRaices As Integer
        NumRaices = NumeroRaicesPieza(NumeroPieza)
        ' A tooth with no roots leaves through Exit Function, which returns the Boolean default
        ' False, so callers see the same result as for an area below 6.
        If NumRaices = 0 Then Exit Function

        Dim case1 As Boolean
        'montar el coorX y el COORY del rectangulo a pintar
        Dim pparam As Integer
        Dim pR As Rectangle

        case1 = EsPiezaSuperior(NumeroPieza) '= piezas superiores
        pparam = 50
        Dim CoorY As Integer
        CoorY = 0 'piezas superiores
        ' Circles are 50 pixels square: upper teeth draw at the top edge and lower teeth at the
        ' bottom. For example, on a pBM 200 pixels high CoorY becomes 150, and area 6 fills
        ' (55,150,50,50).
        If Not case1 Then
            CoorY = pBM.Height - pparam
        End If

        Dim mSb1 As New SolidBrush(ColorFase(fase)) 'enviar el color de la fase
        ' Areas 6, 7 and 8 pick a column at X 55, 6 or 105 in the upper or lower row, while areas
        ' 9, 10 and 11 use fixed positions whatever the jaw. Any other number shows a message box
        ' and leaves pR at its zero-size default before the fill.
        Select Case numArea
            Case 6
                If case1 Then
                    'cuadrante para superiores
                    pR = New Rectangle(55, 0, pparam, pparam)
                Else
                    pR = New Rectangle(55, CoorY, pparam, pparam)
                End If
            Case 7
                If case1 Then
                    pR = New Rectangle(6, 0, pparam, pparam)
                Else
                    pR = New Rectangle(6, CoorY, pparam, pparam)
                End If
            Case 8
                If case1 Then
                    pR = New Rectangle(105, 0, pparam, pparam)
                Else
                    pR = New Rectangle(105, CoorY - 0, pparam, pparam)
                End If
            Case 9
                pR = New Rectangle(5, 20, pparam, pparam)
            Case 10
                pR = New Rectangle(55, 0, pparam, pparam)
            Case 11
                pR = New Rectangle(105, 20, pparam, pparam)
            Case Else
                MsgBox("No ")
        End Select

        ' Only the brush is created here, so only the brush is disposed; pG and pBM are left open,
        ' and PicD3X is given pBM again so it shows the new circle.
        pG.FillEllipse(mSb1, pR)
        mSb1.Dispose()
        PicD3X.Image = pBM
        Return True
    End Function

    Private Sub PicO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicO.Click, PicOinfantil.Click
        ' Any click on either tooth picture closes the subgroup panel.
        If PanSubGrupos.Visible Then
            PanSubGrupos.Visible = False
        End If
    End Sub



    Private Sub PicO_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicO.MouseMove
        ' Moving the mouse over the adult picture also hides the panel; the child picture has no
        ' move handler here.
        PanSubGrupos.Visible = False
    End Sub

    Private Sub PicO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicO.MouseUp, PicOinfantil.MouseUp
        Dim DR() As DataRow = Nothing
        ' Only two horizontal bands count: Y 156 to 184 looks for upper teeth stored with y 40,
        ' and Y 196 to 219 looks for lower teeth stored with y 232. Clicks between or outside the
        ' bands leave DR as Nothing, so nothing happens.
        If e.Y > 155 And e.Y < 185 Then
            'arriba
            DR = pDtCoorPicDientes.Select("x > " & e.X - anchoD & " AND x < " & e.X & " AND y=40")
        End If
        ' Both selects take rows whose stored x lies strictly between e.X minus anchoD and e.X.
        ' With anchoD 30, a click at X 100 matches rows with x from 71 to 99.
        If e.Y > 195 And e.Y < 220 Then
            'abajo
            DR = pDtCoorPicDientes.Select("x > " & e.X - anchoD & " AND x < " & e.X & " AND y=232")
        End If
        If Not IsNothing(DR) AndAlso DR.Length > 0 Then
            If CheInfantil.Checked Then
                ' The picture rows hold adult numbers, so the child chart adds 40: tooth 11
                ' becomes 51, matching the child numbers offered in CmbPieza.
                soloUnaPieza = DR(0).Item("pieza") + 40
            Else
                soloUnaPieza = DR(0).Item("pieza")
            End If
            ' A second click on the same tooth clears soloUnaPieza and antPiezaMouseUp and reloads
            ' with 0. Clicking a different tooth reloads with that tooth's number and remembers it
            ' for the next click.
            If soloUnaPieza = antPiezaMouseUp Then
                soloUnaPieza = 0
                CargarTratamientosPaciente(0)
                antPiezaMouseUp = 0
            Else
                CargarTratamientosPaciente(soloUnaPieza)
                antPiezaMouseUp = soloUnaPieza
            End If

        End If
    End Sub

    Private Sub BBtnCambioFcancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BBtnCambioFcancelar.Click
        ' Closes the phase panel without changing the row.
        PanCambioFaseDGV.Visible = False
    End Sub


    Private Sub BtnCambioFaseDGV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCambioF4.Click, BtnCambioF3.Click, BtnCambioF2.Click, BtnCambioF1.Click
        Dim Bx As Button
        Bx = sender

        ' PanCambioFaseDGV.Tag holds the row index stored by DGV_CellMouseUp, and each of the four
        ' buttons carries its phase number in Tag. The same index addresses both pDtTratamientos
        ' and DGV, so rows in the table and the grid must stay in the same order.
        pDtTratamientos.Rows(PanCambioFaseDGV.Tag).Item("fase") = Bx.Tag
        'Actualizar el pDatatable y el DGV
        LimpiarDiente3X()
        ' The table row is updated first because the tooth drawing is cleared and then redrawn
        ' from that row's tooth.
        DibujarTratamientoPieza(pDtTratamientos.Rows(PanCambioFaseDGV.Tag)("pieza"), True)
        DGV.Rows(PanCambioFaseDGV.Tag).Cells("fase").Value = Bx.Tag
        ' Each phase change also resets the date cell to today's short date.
        DGV.Rows(PanCambioFaseDGV.Tag).Cells("fecha").Value = Now.ToShortDateString
        PanCambioFaseDGV.Visible = False
        SalvarCambioDGV(DGV.CurrentRow)
        ' Focus returns to the grid, and its current cell moves one column to the right, as the RIGHT key would.
        DGV.Focus()
        Dim Sig As DataGridViewColumn = DGV.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.DisplayIndex > DGV.CurrentCell.OwningColumn.DisplayIndex).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault
        ' When the current column is already the last visible one, Sig is Nothing and the current
        ' cell does not move.
        If Sig IsNot Nothing Then DGV.CurrentCell = DGV.CurrentRow.Cells(Sig.Index)
    End Sub

    Private Sub DGV_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseUp
        Dim R As Rectangle
        ' Clicks on the row or column headers report index -1 and are ignored.
        If e.ColumnIndex = -1 Then
            Exit Sub
        End If
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        If DGV.Columns(e.ColumnIndex).Name = "pieza" Then
            ' The tooth combo only opens on rows whose pieza is above 0, checked on
            ' DGV.CurrentRow.
            If DGV.CurrentRow.Cells("pieza").Value > 0 Then
                ' The row index goes into CmbPieza.Tag, and the combo is laid over the cell using
                ' the cell's display rectangle offset by the grid's own position.
                CmbPieza.Tag = e.RowIndex
                R = DGV.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                CmbPieza.Left = DGV.Left + R.X
                CmbPieza.Top = DGV.Top + R.Y
                CmbPieza.Items.Clear()
                ' Child mode offers the 20 primary teeth 51 to 85, five per quadrant; adult mode
                ' offers the 32 teeth 11 to 48, eight per quadrant.
                If CheInfantil.Checked Then
                    CmbPieza.Items.Add("51")
                    CmbPieza.Items.Add("52")
                    CmbPieza.Items.Add("53")
                    CmbPieza.Items.Add("54")
                    CmbPieza.Items.Add("55")
                    CmbPieza.Items.Add("61")
                    CmbPieza.Items.Add("62")
                    CmbPieza.Items.Add("63")
                    CmbPieza.Items.Add("64")
                    CmbPieza.Items.Add("65")
                    CmbPieza.Items.Add("71")
                    CmbPieza.Items.Add("72")
                    CmbPieza.Items.Add("73")
                    CmbPieza.Items.Add("74")
                    CmbPieza.Items.Add("75")
                    CmbPieza.Items.Add("81")
                    CmbPieza.Items.Add("82")
                    CmbPieza.Items.Add("83")
                    CmbPieza.Items.Add("84")
                    CmbPieza.Items.Add("85")
                Else
                    CmbPieza.Items.Add("11")
                    CmbPieza.Items.Add("12")
                    CmbPieza.Items.Add("13")
                    CmbPieza.Items.Add("14")
                    CmbPieza.Items.Add("15")
                    CmbPieza.Items.Add("16")
                    CmbPieza.Items.Add("17")
                    CmbPieza.Items.Add("18")
                    CmbPieza.Items.Add("21")
                    CmbPieza.Items.Add("22")
                    CmbPieza.Items.Add("23")
                    CmbPieza.Items.Add("24")
                    CmbPieza.Items.Add("25")
                    CmbPieza.Items.Add("26")
                    CmbPieza.Items.Add("27")
                    CmbPieza.Items.Add("28")
                    CmbPieza.Items.Add("31")
                    CmbPieza.Items.Add("32")
                    CmbPieza.Items.Add("33")
                    CmbPieza.Items.Add("34")
                    CmbPieza.Items.Add("35")
                    CmbPieza.Items.Add("36")
                    CmbPieza.Items.Add("37")
                    CmbPieza.Items.Add("38")
                    CmbPieza.Items.Add("41")
                    CmbPieza.Items.Add("42")
                    CmbPieza.Items.Add("43")
                    CmbPieza.Items.Add("44")
                    CmbPieza.Items.Add("45")
                    CmbPieza.Items.Add("46")
                    CmbPieza.Items.Add("47")
                    CmbPieza.Items.Add("48")
                End If

                CmbPieza.Show()
            End If
        ElseIf DGV.Columns(e.ColumnIndex).Name = "fase" Then
            PanCambioFaseDGV.Tag = e.RowIndex
            ' e.Location is relative to the clicked cell, so Left is the click's X inside the cell
            ' plus 180.
            PanCambioFaseDGV.Left = e.Location.X + 180
            ' Top is the clicked row's displayed place less the header height, so the panel sits
            ' beside that row however the grid is scrolled (Mono's grid keeps no FirstDisplayedCell).
            PanCambioFaseDGV.Top = DGV.Top + DGV.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True).Y - DGV.ColumnHeadersHeight
            PanCambioFaseDGV.Show()
            PanCambioFaseDGV.BringToFront()
        ElseIf DGV.Columns(e.ColumnIndex).Name = "c_medico" Then
            Dim F As FrmSelMedico
            F = New FrmSelMedico
            F.tablaMedicosFiltrada = pMedicos.ConAgenda
            F.X = Me.Left + DGV.Width - 60
            ' The picker's Y is the form top plus the grid top plus one current-row height for
            ' each row index. For example, row 3 with 22-pixel rows sits 66 pixels below the
            ' grid's top.
            F.Y = Me.Top + DGV.Top + e.RowIndex * DGV.CurrentRow.Height
            FrmOpaca.Mostrar(F, True)
            ' A chosen doctor is written to both the table and the grid before the row is saved.
            ' Otherwise nothing changes, but in both cases the overlay is hidden and the dialog
            ' disposed.
            If F.SeleccionOK Then
                pDtTratamientos.Rows(e.RowIndex).Item("c_medico") = pMedicos.Seleccionado_C_medico
                DGV.Rows(e.RowIndex).Cells("c_medico").Value = pMedicos.Seleccionado_C_medico
                SalvarCambioDGV(DGV.CurrentRow)
            End If
            FrmOpaca.Ocultar()
            F.Dispose()
            DGV.Focus()
        ElseIf DGV.Columns(e.ColumnIndex).Name = "fecha" Then
            ' The date picker gets the row index in its Tag and is placed over the cell the same
            ' way as the tooth combo.
            DateTimePicker1.Tag = e.RowIndex
            R = DGV.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
            DateTimePicker1.Left = DGV.Left + R.X
            DateTimePicker1.Top = DGV.Top + R.Y
            DateTimePicker1.Show()
        Else
            ' Clicking any other column hides the date picker and the tooth combo; the phase panel
            ' stays as it is.
            DateTimePicker1.Visible = False
            CmbPieza.Visible = False
        End If
    End Sub


    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick

    End Sub


    Private Sub Timer500_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer400.Tick
        ' f alternates the dot colour, and ultimoBM remembers the bitmap this handler last
        ' installed; both keep their values across ticks as Static locals.
        Static f As Boolean = False
        Static ultimoBM As Bitmap = Nothing
        Dim BM As Bitmap
        Dim G As Graphics
        Dim D As Integer

        ' Each tick copies the button's current image and paints a 14-pixel dot over its top-left
        ' corner, so the icon switches between a red and a black dot.
        BM = New Bitmap(Btnsalvar.Image)
        G = Graphics.FromImage(BM)
        D = 14
        If f = False Then
            G.FillEllipse(Brushes.Red, New Rectangle(0, 0, D, D))
            f = True
        Else
            G.FillEllipse(Brushes.Black, New Rectangle(0, 0, D, D))
            f = False
        End If
        G.Dispose()
        Dim anterior As Image = Btnsalvar.Image
        Btnsalvar.Image = BM
        ' Only an image this handler created is disposed. The first tick replaces the design-time
        ' image, which does not match ultimoBM, so that image is left alone.
        If anterior IsNot Nothing AndAlso anterior Is ultimoBM Then anterior.Dispose()
        ultimoBM = BM
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub BtnFase1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFase4.Click, BtnFase3.Click, BtnFase2.Click, BtnFase1.Click
        'cambiar el label del tipo de presupuesto
        Dim Boton As Button
        Boton = sender
        ' The label takes the button's back colour, and pFase is set to 1 to 4 according to the
        ' button name.
        LabTratamientoBis.ForeColor = Boton.BackColor
        Select Case Boton.Name
            Case "BtnFase1"
                pFase = 1
                ' The text is replaced only when it is empty or already starts with "FASE ", so a
                ' custom label keeps its wording and only changes colour.
                If LabTratamientoBis.Text = "" Or Mid(LabTratamientoBis.Text, 1, 5) = "FASE " Then
                    LabTratamientoBis.Text = "FASE 1"
                End If
            Case "BtnFase2"
                pFase = 2
                If LabTratamientoBis.Text = "" Or Mid(LabTratamientoBis.Text, 1, 5) = "FASE " Then
                    LabTratamientoBis.Text = "FASE 2"
                End If
            Case "BtnFase3"
                pFase = 3
                If LabTratamientoBis.Text = "" Or Mid(LabTratamientoBis.Text, 1, 5) = "FASE " Then
                    LabTratamientoBis.Text = "FASE 3"
                End If
            Case "BtnFase4"
                pFase = 4
                If LabTratamientoBis.Text = "" Or Mid(LabTratamientoBis.Text, 1, 5) = "FASE " Then
                    LabTratamientoBis.Text = "FASE 4"
                End If
        End Select


    End Sub

    Private Sub BtnFacturar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFacturar.Click
        ' Without an accounting account no invoice is made, and the user is sent to the patient
        ' screen through the MDI button.
        If ID_cuenta = 0 Then
            MsgBox("El paciente no tiene cuenta contable. Cree o asocie una cuenta contable al paciente", MsgBoxStyle.Critical)
            MDI.BtnPacientes.PerformClick()
        Else
            'recorre las fases (4) para ver en que fase ha facturado el paciente
            Dim strS As String = ""
            Dim R As DataGridViewRow
            ' The loop makes at most two real passes. The first collects checked rows; if there
            ' are none, it ticks FAC on every phase 4 row and tries once more. Reaching contFases
            ' 2 means those rows still gave nothing, for example because their FAC cells are
            ' read-only.
            For contFases As Integer = 0 To 2 'control explicito para que no sea infinito
                If contFases = 2 Then
                    Beep()
                    MsgBoxConLabel("No hay ninguna fila disponible para facturar.", BtnPresupuestar.Left, PanDGV.Top)
                    Exit Sub
                End If
                For Each R In DGV.Rows
                    ' A row is included only when its FAC cell is checked and editable. Each line
                    ' holds id_tratamiento, codigo, subgrupo, importe, c_medico, pieza and fase
                    ' separated by tabs, ends in CRLF, and is passed as LineasDocumento.
                    If R.Cells("fac").Value And Not R.Cells("fac").ReadOnly Then
                        strS &= R.Cells("id_tratamiento").Value & vbTab & R.Cells("codigo").Value & vbTab &
                        R.Cells("subgrupo").Value & vbTab & R.Cells("importe").Value & vbTab &
                        R.Cells("c_medico").Value & vbTab & R.Cells("pieza").Value & vbTab & R.Cells("fase").Value & vbCrLf
                    End If
                Next

                If strS = "" Then
                    'no se ha marcado ningu
                    Dim existeFaseActual As Boolean = False
                    For Each R In DGV.Rows
                        If R.Cells("fase").Value = 4 Then
                            ' The value is set by code, so read-only FAC cells are ticked too, but
                            ' the next pass still skips them.
                            R.Cells("fac").Value = True 'marca la siguiente fase
                            existeFaseActual = True
                        End If
                    Next
                    ' With no phase 4 rows there is nothing to retry, so the loop ends with strS
                    ' empty and the message below is shown.
                    If existeFaseActual = False Then
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Next
            If strS = "" Then
                Beep()
                MsgBoxConLabel("No se ha marcado ninguna fila para facturar (FAC)", BtnPresupuestar.Left, PanDGV.Top)
                Exit Sub
            End If
            'facturar. Abrir formulario y rellenar datos formulario
            Dim FF As FrmFacturar
            FF = New FrmFacturar
            ' A type "F" document with no appointment is opened for the patient's account and the
            ' form's current doctor. After a confirmed dialog, the whole treatment list is
            ' reloaded with 0.
            FF.TipoDocumento = "F"
            FF.IDcita = 0
            FF.ID_cuenta = ID_cuenta
            FF.C_Medico = c_medico
            FF.LineasDocumento = strS
            FF.ShowDialog()
            If FF.SeleccionOK Then
                CargarTratamientosPaciente(0)
            End If
            FF.Dispose()
        End If
    End Sub

    Private Sub LabTitulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabTitulo.Click
        Dim F As FrmSelMedico
        F = New FrmSelMedico
        F.tablaMedicosFiltrada = pMedicos.ConAgenda
        F.X = Me.Left
        F.Y = Me.Top
        FrmOpaca.Mostrar(F, True)
        ' Choosing a doctor changes the form-level c_medico, which later invoices pass to
        ' FrmFacturar, and rewrites the title as "CP - name / doctor code - doctor name".
        If F.SeleccionOK Then
            c_medico = pMedicos.Seleccionado_C_medico
            Medico = pMedicos.Seleccionado_Nombrelargo
            LabTitulo.Text = pPaciente.CP.ToString & " - " & pPaciente.Nombre & "     /     " & c_medico.ToString & " - " & Medico
        End If
        FrmOpaca.Ocultar()
        F.Dispose()
    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub BtnFase1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFase1.GotFocus

    End Sub

    Private Sub BtnFase1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFase1.MouseEnter

    End Sub

    Private Sub CheFaseTodas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheFaseTodas.CheckedChanged
        ' Checking or unchecking this box forces all four phase boxes to match; changing single
        ' boxes does not update it here.
        If CheFaseTodas.Checked Then
            CheFase1.Checked = True
            CheFase2.Checked = True
            CheFase3.Checked = True
            CheFase4.Checked = True
        Else
            CheFase1.Checked = False
            CheFase2.Checked = False
            CheFase3.Checked = False
            CheFase4.Checked = False
        End If
    End Sub

    Private Sub BtnOdontograma_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' pPaciente.CP must be set before PerformClick, because the button's Click handler runs
        ' during that call.
        pPaciente.CP = LabCP.Text
        MDI.BtnOdontograma.PerformClick()
    End Sub

    Private Sub TexNombre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexNombre.KeyDown
        ' Enter searches by the typed name, or with "%" when the box is blank or holds only
        ' spaces. On a match, LabCP is copied to pPaciente.CP, the odontogram is reopened through
        ' the MDI button and FrmPaciente is disposed.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If TexNombre.Text.Trim.Length > 0 Then
                If BuscarPaciente(TexNombre.Text) Then
                    pPaciente.CP = LabCP.Text 'esto va a ser LEN 
                    MDI.BtnOdontograma.PerformClick()
                    FrmPaciente.Dispose()
                End If
            Else

                If BuscarPaciente("%") Then
                    pPaciente.CP = LabCP.Text 'esto va a ser LEN 
                    MDI.BtnOdontograma.PerformClick()
                    FrmPaciente.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub TexNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexNombre.KeyPress
        ' Marking the Enter character handled stops the text box from processing it after KeyDown
        ' has already acted on the key.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexNombre.TextChanged

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub panBoca_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panBoca.MouseMove


    End Sub

    Private Sub panBoca_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panBoca.MouseUp

    End Sub

    Private Sub panBoca_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBoca.Paint

    End Sub

    Private Sub panBoca_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panBoca.MouseDown

    End Sub

    Private Sub panBoca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panBoca.Click


    End Sub

    Private Sub CheInfantil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheInfantil.CheckedChanged
        ' The child picture is shown above the adult one only while the box is checked. Treatments
        ' then reload with 0, and panBoca is raised last so it stays above whichever picture is
        ' shown.
        If CheInfantil.Checked = True Then
            PicOinfantil.Visible = True
            PicOinfantil.BringToFront()
        Else
            PicOinfantil.Visible = False
        End If
        CargarTratamientosPaciente(0)
        panBoca.BringToFront()
    End Sub

    Private Sub PicCuadrantes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCuadrantes.Click

    End Sub

    Private Sub PicCuadrantes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicCuadrantes.MouseUp

        ' The picture is split at X 93 and Y 54 into four quadrants, but none of the branches runs
        ' any statement.
        If e.X < 93 Then
            If e.Y < 54 Then
            Else
            End If

        Else
            If e.Y < 54 Then
            Else
            End If
        End If
    End Sub

    Private Sub BtnCancelarCuad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelarCuad.Click
        ' Hides the quadrant panel.
        PanCuad.Visible = False
    End Sub
End Class
