' A search-and-browse grid over one table, with editing, opening a record, and returning selected
' rows. Busca builds an optional date filter from the pickers and passes it, with the search text,
' to BusquedaTipoGoogle along with DT, CN and DA. It then reads the row count from DT to update
' the status text and the view button, and totals the columns when that is configured. Grid edits
' are tracked per row: CellEndEdit tags the row, and RowLeave then sends it to _InsertarFila or to
' _UpdateFila, which writes a parameterised OleDb UPDATE keyed on CampoClave. Selections reach the
' caller through FilaDevuelta and SeleccionOK, the return text boxes, or row copies appended to
' DGVdevuelta, which SelectRowPulsandoEnCualquierSitioDeLaFila toggles by painting rows with a
' highlight colour.
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the search and refreshes the status line, the view button and the totals. The busy
    ''' cursor set first is put back to default at the end.
    ''' </summary>
    Private Sub Busca()
        Cursor = Cursors.AppStarting
        Dim SqlCadenaFechas As String = ""
        Dim Tiempo As Single
        ' With PanFechas hidden, no date filter is applied. If the panel shows but the first
        ' picker is hidden, the filter also stays empty.
        If PanFechas.Visible Then
            If DateTimePicker1.Visible Then
                ' Both pickers showing the same date, or the second one hidden, give an equality filter on CampoFecha;
                ' otherwise the filter is a BETWEEN, which includes both end dates. Dates go in as
                ' quoted short-date text, so their format follows the current culture.
                If Not DateTimePicker2.Visible Or DateTimePicker1.Text = DateTimePicker2.Text Then
                    SqlCadenaFechas = CampoFecha + "= '" + DateTimePicker1.Value.ToShortDateString + "' "
                Else
                    SqlCadenaFechas = _
                   CampoFecha + " BETWEEN '" + DateTimePicker1.Value.ToShortDateString + "' AND '" + DateTimePicker2.Value.ToShortDateString + "' "
                End If
            End If
        Else
            SqlCadenaFechas = ""
        End If

        ' Searching in all fields passes an empty field list together with SqlString.
        If CheBuscarEnTodos.Checked Then
            Tiempo = BusquedaTipoGoogle(TexBuscar.Text, SqlCadenaFechas, DT, CN, DA,
                                        NombreTabla, SqlString, "", EntrComilladoAutomatico, CampoOrdenadoPor)
        Else
            ' Concatenating with "" turns a Nothing field list into an empty string. When the list
            ' is empty and the all-fields box is unchecked, no search runs, Tiempo stays 0 and DT
            ' keeps its previous rows.
            If ("" & CamposEnLosQueBuscar) <> "" Then
                If TexBuscar.Text <> "" Then
                    ' With text entered, the search covers only the column last clicked, whose
                    ' name CellClick and CellContentClick store in LabCampoSel.
                    Tiempo = BusquedaTipoGoogle(TexBuscar.Text, SqlCadenaFechas, DT, CN, DA,
                                        NombreTabla, SqlString, LabCampoSel.Text, EntrComilladoAutomatico, CampoOrdenadoPor)
                Else
                    ' With an empty box, the search goes back to SqlStringInicial over the
                    ' configured field list.
                    Tiempo = BusquedaTipoGoogle(TexBuscar.Text, SqlCadenaFechas, DT, CN, DA,
                                        NombreTabla, SqlStringInicial, CamposEnLosQueBuscar, EntrComilladoAutomatico, CampoOrdenadoPor) 'siempre que se entre se entre ordenado por el campo clave
                End If
            End If
        End If
        ' With no rows there is nothing to open, so the view button is disabled.
        If DT.Rows.Count = 0 Then
            BtnVista.Enabled = False
        Else
            BtnVista.Enabled = True
        End If
        ' Tiempo is the value BusquedaTipoGoogle returned. If building the text throws, the label
        ' falls back to an unknown count.
        Try
            SSlabTotalRegistros.Text = "Total registros: " & DT.Rows.Count & "  Tiempo: " & Tiempo
        Catch ex As Exception
            SSlabTotalRegistros.Text = "Total registros: ?"
        End Try

        DGV.Focus()


        ' Totalizar runs only when columns to total are configured.
        If TotalizarColumnas <> "" Then
            Totalizar()
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub FrmVistaH_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' The title is drawn in up to three layers, each one pixel apart. The black layer at (5,4)
        ' and the white one at (4,3) on top give white text a dark edge.
        Dim Stf As New Font("Microsoft Sans Serif", 18, FontStyle.Bold)
        'Comprobamos si el formulario tiene el foreColor en blanco, pq si no ponemos el texto en letras blancas no se ve

        If Me.ForeColor <> Color.White Then
            e.Graphics.DrawString(Titulo, Stf, Brushes.LightSteelBlue, 6, 4)
        End If
        e.Graphics.DrawString(Titulo, Stf, Brushes.Black, 5, 4)
        e.Graphics.DrawString(Titulo, Stf, Brushes.White, 4, 3)
        ' The font and the pen are created on every paint, so each is disposed once drawn.
        Stf.Dispose()


        ' A 2-pixel SteelBlue frame is drawn around the whole client area.
        Dim rc As New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Dim bordeFormulario As New Pen(Color.SteelBlue, 2)
        e.Graphics.DrawRectangle(bordeFormulario, rc)
        bordeFormulario.Dispose()

    End Sub

    Private Sub FrmVistaH_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while minimised.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Centres the wait panel. For example, a form 800 wide with a 200-wide panel gives
            ' Left = (800 - 200) / 2 = 300.
            PanUnMomento.Left = (Me.Width - PanUnMomento.Width) / 2
            PanUnMomento.Top = (Me.Height - PanUnMomento.Height) / 2
            If AlineacionBotonesDerecha Then
                ' Right alignment leaves room for BtnCerrar plus a 4-pixel margin. Otherwise the
                ' buttons sit 4 pixels to the right of the search box.
                PanBotones.Left = Me.ClientRectangle.Width - BtnCerrar.Width - PanBotones.Width - 4
            Else
                PanBotones.Left = TexBuscar.Left + TexBuscar.Width + 4
            End If
        End If
    End Sub
    Private Sub FrmVistaH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' This shows the count of whatever DT held when the form appeared, before any search from
        ' this form.
        SSlabTotalRegistros.Text = "Total registros: " & DT.Rows.Count
        TexBuscar.Focus()
        ' A preset search text is typed into the box and searched at once through the button's
        ' click.
        If TextoAbuscar <> "" Then
            TexBuscar.Text = TextoAbuscar
            BtnBuscar.PerformClick()
            ' A "%" preset is cleared from the box after its search has run.
            If TexBuscar.Text = "%" Then
                TexBuscar.Text = ""
            End If
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub TexBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus
        ' The search box is yellow while it has focus; LostFocus turns it back to white.
        TexBuscar.BackColor = Color.Yellow
    End Sub

    Private Sub TexBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        ' Enter in the search box runs the search. KeyPress marks the Enter character as handled
        ' so it goes no further.
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    Private Sub BtnRetornarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetornarFila.Click
        ' The flag and the row are set before Close, so both are already in place when the form
        ' closes.
        SeleccionOK = True
        FilaDevuelta = DGV.CurrentRow
        Close()
    End Sub

    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' Acts only when the grid is editable and modification is allowed. Row-header clicks
        ' arrive with ColumnIndex -1 and are skipped here; RowHeaderMouseClick handles them.
        If Not DGV.ReadOnly Then
            If PermitirModificar Then
                If e.ColumnIndex >= 0 Then
                    ' The clicked column becomes the field a later text search in Busca is limited
                    ' to.
                    LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
                    SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
                End If
            End If
        End If
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If BtnRetornaTexto.Visible Then
            ' Appends the chosen column's value and a newline, so repeated double-clicks build up
            ' one line per row.
            CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto).Value & vbNewLine
            If Not IsNothing(CajaTextoRetorno2) Then
                CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto2).Value & vbNewLine
            End If

        End If

        ' When row return is offered, a double-click acts like that button and closes the form.
        If BtnRetornarFila.Visible Then
            BtnRetornarFila.PerformClick()
        End If

        ' Copies the current row's cells by index into a new DGVdevuelta row, so DGVdevuelta needs
        ' at least as many columns, in the same order. The grid's selected rows are then cleared.
        If BtnRetornaDGV.Visible Then
            Dim fila As DataGridViewRow
            Dim fDevuelta As UInt16
            DGVdevuelta.Rows.Add()
            fDevuelta = DGVdevuelta.Rows.Count - 1
            For i As UInt16 = 0 To DGV.CurrentRow.Cells.Count - 1
                DGVdevuelta.Rows(fDevuelta).Cells(i).Value = DGV.CurrentRow.Cells(i).Value
                For Each fila In DGV.SelectedRows
                    fila.Selected = False
                Next
            Next
        End If
    End Sub

    Private Sub BtnVista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVista.Click
        ' Without a current row there is no key to open, so nothing happens.
        If IsNothing(DGV.CurrentRow) Then
            Exit Sub
        End If
        ' A supplied edit form gets the key in its Tag and is shown modally. pVentanaEnModal is
        ' True only while that dialog is open.
        If Not IsNothing(FormularioEditable) Then
            FormularioEditable.Tag = DGV.CurrentRow.Cells(CampoClave).Value
            pVentanaEnModal = True
            FormularioEditable.ShowDialog()
            pVentanaEnModal = False
        Else
            Dim frm As New FrmVistaV
            frm.FrmVistaHllamante = Me
            frm.Titulo = Titulo
            frm.NombreTabla = NombreTabla
            frm.CampoClave = CampoClave

            ' If the key cannot be read, the view opens with key 0, and as a new record when
            ' adding is allowed.
            Try
                frm.valorCampoClave = DGV.CurrentRow.Cells(CampoClave).Value
            Catch ex As Exception
                frm.valorCampoClave = 0
                If PermitirAñadir Then
                    frm.NuevoRegistro = True
                End If
            End Try
            frm.ColorFondo = ColorFondo
            frm.colorPrimerPlano = ColorPrimerPlano
            frm.PermitirModificar = PermitirModificar
            frm.PermitirAñadir = PermitirAñadir
            frm.CamposBloqueados = CamposBloqueados
            frm.CamposOcultos = CamposOcultos
            frm.ValoresPredefinidos = ValoresPredefinidos
            frm.TitulosColumnas = TitulosColumnas

            ' With no view query set, a SELECT is built from DT's columns. For example, columns Id
            ' and Nombre in table T with key 5 give "SELECT [Id], [Nombre] FROM [T] WHERE [Id] =
            ' 5"; Remove trims the trailing ", ".
            If SqlStringVista = "" Then
                Dim sqlSelect As String = "SELECT "
                For i = 0 To DT.Columns.Count - 1
                    sqlSelect = sqlSelect + "[" & DT.Columns(i).ColumnName & "], "
                Next
                sqlSelect = sqlSelect.Remove(Len(sqlSelect) - 2, 2)

                sqlSelect = sqlSelect & " FROM [" & NombreTabla & "]"
                sqlSelect &= " WHERE [" & CampoClave & "] = " & frm.valorCampoClave


                frm.SqlString = sqlSelect
            Else
                ' A custom view query gets only the key filter appended, and its view is always
                ' made modifiable.
                frm.SqlString = SqlStringVista & " WHERE [" & CampoClave & "] = " & frm.valorCampoClave
                frm.PermitirModificar = True
            End If
            ' The view form is not modal, so this form stays usable while it is open.
            frm.Show()
            frm.BringToFront()
        End If
    End Sub

    Private Sub DGV_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseDoubleClick
        ' Double-clicking a row header returns that row like the button.
        BtnRetornarFila.PerformClick()
    End Sub

    ''' <summary>
    ''' Saves one edited row. Only visible, non-read-only, non-key columns go into SET. DGV and DT
    ''' columns are matched by index, so both must share the same order.
    ''' </summary>
    Private Sub _UpdateFila(ByVal fila As DataGridViewRow)
        Dim cnUpdate As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cmUpdate As New OleDb.OleDbCommand
        cmUpdate.Connection = cnUpdate

        Dim CadenaUpdate As String = "UPDATE [" & NombreTabla & "] SET "
        Dim ValorCampoString As String
        ' OleDb binds "?" parameters by position, so each parameter is added in the same order as
        ' its placeholder, with the key parameter added last.
        For i As Integer = 0 To DT.Columns.Count - 1
            If DGV.Columns(i).Visible Then
                If Not DGV.Columns(i).ReadOnly Then
                    If DT.Columns(i).ColumnName = CampoClave Then
                        Continue For
                    End If
                    Select Case DT.Columns(i).DataType.ToString.ToLower

                        ' A null number is written as a literal 0, not Null, and it adds no
                        ' parameter.
                        Case "system.int64", "system.int32", "system.int16", "system.int", "system.byte", "system.int16"
                            If IsDBNull(fila.Cells(i).Value) Then
                                CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=0, "
                            Else
                                CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=?, "
                                cmUpdate.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If

                        Case "system.single", "system.double", "system.decimal"
                            If IsDBNull(fila.Cells(i).Value) Then
                                CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=0, "
                            Else
                                CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=?, "
                                cmUpdate.Parameters.AddWithValue("?", fila.Cells(i).Value)
                            End If

                        Case "system.datetime"
                            ' Anything that is not a date becomes Null.
                            If IsDate(fila.Cells(i).Value) Then
                                ValorCampoString = "?"
                                cmUpdate.Parameters.AddWithValue("?", CDate(fila.Cells(i).Value))
                            Else
                                ValorCampoString = "Null"
                            End If
                            CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=" & ValorCampoString & ", "

                        ' Booleans are written as literal 1 or 0 rather than parameters. For
                        ' example, "Sí" trims and lowercases to "sí" and gives 1, while "false", a
                        ' null, or a value that fails to convert gives 0.
                        Case "system.boolean"
                            Dim _valor As String
                            If IsDBNull(fila.Cells(i).Value) Then
                                _valor = "0"
                            Else
                                Try
                                    _valor = fila.Cells(i).Value
                                    Select Case _valor.Trim.ToLower
                                        Case "1", "-1", "si", "sí", "true", "on"
                                            _valor = "1"
                                        Case Else
                                            _valor = "0"
                                    End Select
                                Catch ex As Exception
                                    _valor = "0"
                                End Try
                            End If
                            CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=" & _valor & ", "

                        ' Concatenating with "" makes the parameter a string.
                        Case "system.string"
                            CadenaUpdate &= "[" & DT.Columns(i).ColumnName & "]=?, "
                            cmUpdate.Parameters.AddWithValue("?", "" & fila.Cells(i).Value)
                        ' A column of any other type only has its type name shown, and it is left
                        ' out of the UPDATE.
                        Case Else
                            MsgBox(DT.Columns(i).DataType.ToString)

                    End Select
                End If
            End If
        Next
        ' Strips the ", " left after the last assignment before the WHERE clause is appended.
        CadenaUpdate = CadenaUpdate.Remove(Len(CadenaUpdate) - 2, 2)
        CadenaUpdate &= " WHERE [" & CampoClave & "] = ?"
        cmUpdate.Parameters.AddWithValue("?", fila.Cells(CampoClave).Value)
        cmUpdate.CommandText = CadenaUpdate
        cnUpdate.Open()
        Dim NF As UInt16
        Try
            NF = cmUpdate.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are logged and shown together with the SQL text. They are not rethrown, so
            ' RowLeave carries on normally.
            SalvarError(ex, "FrmVistsaH _UpdateFila")
            MsgBox(Err.Description & vbNewLine & CadenaUpdate)
        Finally
            cnUpdate.Dispose()
        End Try
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Marks the row so RowLeave knows it must be saved.
        DGV.Rows(e.RowIndex).Tag = "MODIFICADO"
    End Sub

    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
    End Sub

    Private Sub DGV_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowLeave
        ' Saving happens only when modification is allowed; otherwise edits stay in the grid
        ' unsaved.
        If Not PermitirModificar Then
            Exit Sub
        End If
        ' The mark is cleared before saving, so a failed save is not tried again on the next row
        ' change unless the row is edited again.
        If DGV.Rows(e.RowIndex).Tag = "MODIFICADO" Then
            DGV.Rows(e.RowIndex).Tag = ""
            ' A grid Tag of "NUEVA" sends the row to _InsertarFila and clears the Tag once the
            ' insert is attempted.
            If DGV.Tag = "NUEVA" Then
                If Not PermitirAñadir Then
                    MsgBox("Esta ventana esta configurada para no permitir añadir registros", MsgBoxStyle.Critical)
                Else
                    _InsertarFila(DGV.Rows(e.RowIndex))
                    DGV.Tag = ""
                End If
            Else
                ' A key that is DBNull or 0 also counts as a new row. OrElse stops a DBNull key
                ' from being compared with 0.
                If IsDBNull(DGV.Rows(e.RowIndex).Cells(CampoClave).Value) OrElse DGV.Rows(e.RowIndex).Cells(CampoClave).Value = 0 Then
                    If Not PermitirAñadir Then
                        MsgBox("Esta ventana esta configurada para no permitir añadir registros", MsgBoxStyle.Critical)
                    Else
                        _InsertarFila(DGV.Rows(e.RowIndex))
                    End If
                Else
                    If Not PermitirModificar Then
                        MsgBox("Esta ventana esta configurada para no permitir modificar registros", MsgBoxStyle.Critical)
                    Else
                        _UpdateFila(DGV.Rows(e.RowIndex))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub FrmVistaH_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    Private Sub TexBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexBuscar.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.LostFocus
        TexBuscar.BackColor = Color.White
    End Sub

    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        ' Records the column name even when the grid is read-only, unlike CellClick.
        LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
    End Sub

    ''' <summary>
    ''' Toggles a row in or out of DGVdevuelta, using the row's background as the marker. The first
    ''' click copies the row and paints it ColorMutiSeleccion. A second click restores the default
    ''' colour and removes the first DGVdevuelta row whose key matches.
    ''' </summary>
    Private Sub SelectRowPulsandoEnCualquierSitioDeLaFila(ByVal IndiceFila As Integer)

        ' Header-area events report row -1, which is not a data row.
        If IndiceFila = -1 Then
            Exit Sub
        End If
        If IsNothing(DGVdevuelta) Then
        Else
            If Not IsNothing(ColorMutiSeleccion) Then

                If DGV.Rows(IndiceFila).DefaultCellStyle.BackColor <> ColorMutiSeleccion Then
                    Dim fDevuelta As UInt16
                    DGVdevuelta.Rows.Add()
                    fDevuelta = DGVdevuelta.Rows.Count - 1
                    For i As UInt16 = 0 To DGV.Rows(IndiceFila).Cells.Count - 1
                        DGVdevuelta.Rows(fDevuelta).Cells(i).Value = DGV.Rows(IndiceFila).Cells(i).Value
                    Next
                    ' The row is unselected so it shows ColorMutiSeleccion rather than the
                    ' selection colours.
                    DGV.Rows(IndiceFila).Selected = False
                    DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = ColorMutiSeleccion
                Else
                    DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = DGV.DefaultCellStyle.BackColor
                    For f As Integer = 0 To DGVdevuelta.Rows.Count - 1
                        If DGVdevuelta.Rows(f).Cells(CampoClave).Value = DGV.Rows(IndiceFila).Cells(CampoClave).Value Then
                            DGVdevuelta.Rows.RemoveAt(f)
                            Exit For
                        End If
                    Next
                End If

            End If
        End If
    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub BtnProgramable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProgramable.Click
        ' Acts only when the programmable button is set to close the form. It flags the press and
        ' hands back the current row.
        If BotonProgramable.CerrarCuandoClick Then
            BotonProgramable.Pulsado = True
            FilaDevuelta = DGV.CurrentRow
            Close()
        End If

    End Sub

    Private Sub DGV_RowHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        ' Header clicks toggle multi-selection whether or not the grid is read-only or
        ' modification is allowed, unlike cell clicks.
        If e.RowIndex >= 0 Then
            SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
        End If
    End Sub

End Class
