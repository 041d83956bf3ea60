' Loads a query result through OleDb into a DataTable shown in the grid DGV, then shapes the grid
' and the form from the option fields set before it opens. Load does the work in order: it fills
' DT and its schema, styles each column (key, hidden, locked, widths, titles, formats), sizes and
' places the form, lays the toolbar buttons out left to right and finally runs the opening search.
' Load sets Presente to True and FormClosed sets it back to False. On closing, rows tagged
' "MODIFICADO" are written back through _InsertarFila or _UpdateFila, using the key column
' CampoClave that Load lowercased. Refrescar shows the wait panel and hands the reload over to
' Timer1.
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    'Inicio para el campo fecha que queremos buscar


    Private Sub FrmVistaH_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the WaitCursor that Load sets through MVcursor, and clears Presente, which Load
        ' set to True.
        MVcursor(Me, Cursors.Default)
        Presente = False
    End Sub
    Private Sub FrmVistaH_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cerrar guardando si fuese necesario
        ' Se tiene que hacer antes del close, para que actue CloseQuery
        '-------------------------------------------------------------
        Dim f As Int32
        ' DGV.ReadOnly is set in Load, so changed rows are saved on close only when both
        ' PermitirBorrar and PermitirModificar were True.
        If DGV.ReadOnly Then Exit Sub
        ' Without a key column name there is no way to tell a new row from an existing one, so
        ' nothing is written.
        If CampoClave.Trim = "" Then Exit Sub

        ' Only rows tagged "MODIFICADO" are written. The tag is cleared before the write, so a row
        ' is sent at most once per close.
        For f = 0 To DGV.Rows.Count - 1
            If DGV.Rows(f).Tag = "MODIFICADO" Then
                DGV.Rows(f).Tag = ""
                ' A row whose key cell is still DBNull has never been stored, so it is inserted;
                ' any row with a key value is updated.
                If IsDBNull(DGV.Rows(f).Cells(CampoClave).Value) Then
                    _InsertarFila(DGV.Rows(f))
                Else
                    _UpdateFila(DGV.Rows(f))
                End If
            End If
        Next f


    End Sub

    Private Sub FrmVistaH_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Static keeps the count between key presses. Only keys that fall into Case Else reset it,
        ' so Escape, F1, Escape still closes the form, while Escape, A, Escape leaves the count at
        ' 1.
        Static Contador As Integer

        Select Case e.KeyCode
            Case Keys.Down
                DGV.Focus()
            ' F9 does nothing here, but because it has its own case it does not reset the Escape
            ' count.
            Case Keys.F9
            Case Keys.Escape
                'Tenemos que enviar la salida
                e.SuppressKeyPress = True
                Contador += 1
                If Contador = 2 Then
                    Me.Close()
                    Exit Sub
                End If
            Case Keys.F1
                e.SuppressKeyPress = True
                TexBuscar.Focus()
            Case Keys.F5
                e.SuppressKeyPress = True
                ' F5 calls the search handler directly with the key arguments, while F3 and F4 go
                ' through PerformClick on their buttons.
                BtnBuscar_Click(sender, e)
            Case Keys.F3
                e.SuppressKeyPress = True
                BtnVista.PerformClick()
            Case Keys.F4
                e.SuppressKeyPress = True
                BtnRetornarFila.PerformClick()
            Case Else
                Contador = 0
        End Select
    End Sub


    Private Sub FrmVistaH_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        ' Skipped while minimized because the form size is not meaningful then.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Centres the wait panel. The division gives a Double that is rounded on assignment: a
            ' width of 800 with a 301-wide panel gives 249.5, which is stored as 250.
            PanUnMomento.Left = (Me.Width - PanUnMomento.Width) / 2
            PanUnMomento.Top = (Me.Height - PanUnMomento.Height) / 2
        End If
    End Sub

    Private Sub FrmVistaH_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim AnchoTotal As Integer
        Dim SchemaTabla As DataTable
        Dim Schema As SchemaType


        Presente = True
        MVcursor(Me, Cursors.WaitCursor)

        ' The option strings are lowercased so they can be compared with the lowercased column
        ' names used below.
        CampoClave = CampoClave.ToLower
        CamposOcultos = CamposOcultos.ToLower
        CamposBloqueados = CamposBloqueados.ToLower

        CN = New OleDb.OleDbConnection(pCadenaConexion)

        ' When SqlStringInicial is set, it is used for the first fill instead of SqlString.
        If SqlStringInicial = "" Then
            DA = New OleDb.OleDbDataAdapter(SqlString, CN)
        Else
            DA = New OleDb.OleDbDataAdapter(SqlStringInicial, CN)
        End If


        ' The connection is opened once before Fill and FillSchema and closed in the Finally block
        ' after the column loop.
        CN.Open()
        Try
        DT = New DataTable
        DA.Fill(DT)               ' Datos de la BD
        DGV.DataSource = DT      ' Establecer origen DataGridView

        Schema = SchemaType.Mapped
        ' FillSchema is applied to the same DT after Fill. The returned SchemaTabla supplies the
        ' column names and data types used later, by the same index as DT and the grid columns.
        SchemaTabla = DA.FillSchema(DT, Schema)

        ' BtnVista starts disabled when the query returned no rows.
        If DT.Rows.Count = 0 Then
            BtnVista.Enabled = False
        Else
            BtnVista.Enabled = True
        End If


        Me.Text = Titulo
        ' "MISMO" means the short title copies the full title.
        If TituloCorto = "MISMO" Then TituloCorto = Titulo

        DGV.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True


        SSlabTotalRegistros.ForeColor = Me.ColorPrimerPlano
        LabCampoSel.ForeColor = Me.ColorPrimerPlano
        CheBuscarEnTodos.ForeColor = Me.ColorPrimerPlano
        LabCampoSel.Text = ""

        ' The first row's height is kept as the minimum before scaling. The template height is
        ' then multiplied, for example 22 times 2 gives 44, and copied to the existing rows
        ' because the template only affects rows created later.
        AltoCeldasMinimo = DGV.Rows(0).Height
        DGV.RowTemplate.Height = DGV.RowTemplate.Height * AltoFilaInicial
        For Each fila As DataGridViewRow In DGV.Rows
            fila.Height = DGV.RowTemplate.Height
        Next

        mCamposOcultos = Split(CamposOcultos, ";")

        If CamposBloqueados.Length > 0 Then
            ' Makes sure the list ends in a space. For example "precio iva" becomes "precio iva "
            ' and splits into "precio", "iva" and an empty entry, which matches no named column.
            If Not Mid(CamposBloqueados, CamposBloqueados.Length, 1) = " " Then CamposBloqueados += " "
        End If

        ' Locked fields are separated by spaces, while hidden fields were split on ";".
        mCamposBloqueados = Split(CamposBloqueados, " ")


        If TotalizarColumnas <> "" Then
            ' Preparar los totalizadores
            CamposTotalizadosTitulos = Split(TotalizarColumnas, ";")
            ' One value slot per totalized title: "a;b" gives two titles and a Values array with
            ' indexes 0 and 1.
            ReDim CamposTotalizadosValores(CamposTotalizadosTitulos.Length - 1)
        End If

        AnchoTotal = 0
        ' Index J is used on DT.Columns, DGV.Columns and SchemaTabla.Columns alike, so the grid
        ' columns are taken to be in table order.
        For J As Integer = 0 To DT.Columns.Count - 1 ' Poner todas en planas y calcular el ancho de las columnas visibles

            DGV.Columns(J).DefaultCellStyle.ForeColor = Color.Black
            If DT.Columns(J).ColumnName = CampoClave Then
                DGV.Columns(J).DefaultCellStyle.BackColor = Color.Gold
                DGV.Columns(J).ReadOnly = True
            End If

            If Not IsNothing(AnchosColumnas) Then
                Try
                    Dim Cad As String = DT.Columns(J).ColumnName.ToLower
                    ' Widths are looked up by the lowercased column name. A missing entry or a
                    ' failed lookup is swallowed and the column keeps its default width.
                    If Not IsNothing(AnchosColumnas(Cad)) Then DGV.Columns(J).Width = AnchosColumnas(Cad)
                Catch ex As Exception

                End Try

                ' Titles are only read inside the AnchosColumnas check, so headers are renamed
                ' only when a widths collection is also given.
                If Not IsNothing(TitulosColumnas) Then
                    Try
                        Dim Cad As String = DT.Columns(J).ColumnName.ToLower
                        If Not IsNothing(TitulosColumnas(Cad)) Then
                            DGV.Columns(J).HeaderText = TitulosColumnas(Cad)
                            ' The tooltip keeps the real field name visible once the header has
                            ' been renamed.
                            DGV.Columns(J).ToolTipText = Cad
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If


            ' Ocultar las columnas que nos hayan indicado
            For Each S As String In mCamposOcultos
                If S = SchemaTabla.Columns(J).ColumnName.ToLower Then
                    DGV.Columns(J).Visible = False
                    Exit For
                End If
            Next

            ' Bloquear las columnas que nos hayan indicado
            For Each S As String In mCamposBloqueados
                ' A locked column turns gray. If the key column is also listed here, gray replaces
                ' its gold background.
                If S = SchemaTabla.Columns(J).ColumnName.ToLower Then
                    DGV.Columns(J).ReadOnly = True
                    DGV.Columns(J).DefaultCellStyle.BackColor = Color.LightGray
                    Exit For
                End If
            Next

            ' Only visible columns are right-aligned when numeric and counted in the width total.
            ' Visible widths of 100 and 80 plus a hidden 50-wide column give 180.
            If DGV.Columns(J).Visible Then

                Select Case SchemaTabla.Columns(J).DataType.ToString.ToLower
                    Case "system.double", "system.single", "system.int64", "system.int32", "system.int16", "system.int", "system.boolean", "system.byte"
                        DGV.Columns(J).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select

                AnchoTotal += DGV.Columns(J).Width
            End If

            If Not IsNothing(EstilosColumnas) Then
                Try
                    Dim Cad As String = DT.Columns(J).ColumnName.ToLower
                    ' The format string comes from the lookup, and any failure is ignored.
                    DGV.Columns(J).DefaultCellStyle.Format = EstilosColumnas(Cad)
                Catch ex As Exception

                End Try
            End If

            '  Aquí poner los folders
            If DGV.Columns(J).Name.ToLower = "numdoc" Then
                ' Columns named numdoc are drawn bold, underlined and blue.
                Dim Fuente As New Drawing.Font(DGV.DefaultCellStyle.Font, FontStyle.Bold Or FontStyle.Underline)
                DGV.Columns(J).DefaultCellStyle.Font = Fuente

                DGV.Columns(J).DefaultCellStyle.ForeColor = Color.Blue

            End If

        Next J

        Finally
            CN.Close()
        End Try
        ' Adds the row header, the grid margin on both sides and 22. For example, 180 + 41 + 2*6 +
        ' 22 gives 255.
        AnchoTotal = AnchoTotal + DGV.RowHeadersWidth + (DGV.Left * 2) + 22

        Try
            ' A positive Ancho wins. Otherwise the width fits the columns, capped by the screen
            ' work area or by the parent's client width minus MDI.PanelLeft. With 255 against
            ' 1920, the width becomes 287.
            If Ancho > 0 Then
                Me.Width = Ancho
            Else
                Dim f As Form = Me.ParentForm
                If IsNothing(f) Then
                    If AnchoTotal < Screen.PrimaryScreen.WorkingArea.Width Then
                        Me.Width = AnchoTotal + 32
                    Else
                        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 16
                    End If
                Else
                    If AnchoTotal < f.ClientSize.Width - MDI.PanelLeft.Width Then
                        Me.Width = AnchoTotal + 32
                    Else
                        Me.Width = f.ClientSize.Width - MDI.PanelLeft.Width - 16
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        ' Zero leaves the state unchanged. Because FormWindowState.Normal is 0, only Minimized or
        ' Maximized can be requested here.
        If WindowsEstado > 0 Then
            Me.WindowState = WindowsEstado
        End If
        Try

            ' With no fixed Alto, the height fills the screen work area minus 48, or the parent
            ' client area minus pArriba and 32.
            If Alto > 0 Then
                Me.Height = Alto
            Else
                Dim f As Form = Me.ParentForm
                If IsNothing(f) Then
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 48
                Else
                    Me.Height = f.ClientSize.Height - pArriba - 32
                End If
            End If
        Catch ex As Exception

        End Try

        ' Negative positions are clamped to 0.
        If Izquierda >= 0 Then
            Me.Left = Izquierda
        Else
            Me.Left = 0
        End If

        If Arriba >= 0 Then
            Me.Top = Arriba
        Else
            Me.Top = 0
        End If

        ' An empty list of search fields means search in all columns.
        If CamposEnLosQueBuscar = "" Then CheBuscarEnTodos.Checked = True

        ToolTip1.SetToolTip(LabCampoSel, LabCampoSel.Text)


        If Me.PermitirModificar Then
            If Me.PermitirAñadir Then
                DGV.AllowUserToAddRows = True
            Else
                DGV.AllowUserToAddRows = False
            End If
            Me.BtnVista.Image = Me.PicEditar.Image      ' Pongo Image Editar porque el botón Vista (Editar) 
        Else
            DGV.AllowUserToAddRows = False
            If Not IsNothing(FormularioEditable) Then
                Me.BtnVista.Image = Me.PicEditar.Image      ' Pongo Image Editar porque el botón Vista (Editar) 
                '  sirve para Editar solo ON OFF
            Else
                DGV.AllowUserToAddRows = False
            End If

        End If

        If SqlStringVista <> "" Then Me.BtnVista.Image = Me.PicEditar.Image     ' El botón VISTA es para editar


        ' PermitirBorrar and PermitirModificar decide whether the whole grid is editable. Without
        ' both the grid is read-only, and FormClosing then skips saving.
        If Me.PermitirBorrar Then
            ' With PermitirBorrar on, rows can be deleted and whole rows selected for BtnBorrar.
            ' Cells are editable only if PermitirModificar is also on.
            DGV.ReadOnly = Not PermitirModificar
            DGV.AllowUserToDeleteRows = True
            DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.BtnBorrar.Visible = True

            ' Deletes fall back to the main table name when no separate table is given.
            If NombreTablaParaDelete = "" Then
                NombreTablaParaDelete = NombreTabla
            End If

        Else
            DGV.ReadOnly = True
            DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
            DGV.AllowUserToDeleteRows = False
            DGV.AllowUserToAddRows = False ' el de Mono añade a la tabla la fila nueva con solo entrar en ella, aun sin poder escribir
            Me.BtnBorrar.Visible = False

        End If

        If BotonProgramable.Visible = True Then
            BtnProgramButton.Text = BotonProgramable.Text
            If BotonProgramable.ancho > 0 Then BtnProgramButton.Width = BotonProgramable.ancho
            BtnProgramButton.Visible = True
        Else
            BtnProgramButton.Visible = False
        End If

        If Not IsNothing(BotonRetornaFila) Then
            BtnRetornarFila.Visible = True
            If BotonRetornaFila.Text <> "" Then BtnRetornarFila.Text = BotonRetornaFila.Text
            If Not IsNothing(BotonRetornaFila.Image) Then BtnRetornarFila.Image = BotonRetornaFila.Image
            ' The Tag of the supplied button, when not empty, becomes the tooltip.
            If BotonRetornaFila.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornarFila, CStr(BotonRetornaFila.Tag))
        Else
            BtnRetornarFila.Visible = False
        End If

        If Not IsNothing(BotonRetornaDGV) Then
            BtnRetornaDGV.Visible = True
            If BotonRetornaDGV.Text <> "" Then BtnRetornaDGV.Text = BotonRetornaDGV.Text
            If Not IsNothing(BotonRetornaDGV.Image) Then BtnRetornaDGV.Image = BotonRetornaDGV.Image

            ' DGVdevuelta starts as an empty grid with the same column names and headers as DGV,
            ' and no new-row line.
            DGVdevuelta = New DataGridView
            DGVdevuelta.AllowUserToAddRows = False
            For Each COL As DataGridViewColumn In DGV.Columns
                DGVdevuelta.Columns.Add(COL.Name, COL.HeaderText)
            Next
        Else
            BtnRetornaDGV.Visible = False
        End If

        If Not IsNothing(BotonCajaRetorno) Then
            BtnRetornaTexto.Visible = True
            If BotonCajaRetorno.Text <> "" Then BtnRetornaTexto.Text = BotonCajaRetorno.Text
            If Not IsNothing(BotonCajaRetorno.Image) Then BtnRetornaTexto.Image = BotonCajaRetorno.Image
            If BotonCajaRetorno.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornaTexto, CStr(BotonCajaRetorno.Tag))
        Else
            BtnRetornaTexto.Visible = False
        End If


        ' Colocar y poner visible los botones de la parte de arriba.
        ' ----------------------------------------------------------

        BtnBuscar.Top = 4
        BtnVista.Top = 4
        BtnRetornarFila.Top = 4
        BtnRetornaTexto.Top = 4
        BtnRetornaDGV.Top = 4
        BtnImprimir.Top = 4
        PanCampos.Top = 4     ' Toodas los botones alineados por arriba

        ' YLeft is the running x position. Each shown control is placed at YLeft, which then
        ' advances by its width plus 4: a search box at 10 that is 200 wide puts the next control
        ' at 214.
        Dim YLeft As Integer = TexBuscar.Left + TexBuscar.Width + 4

        ' Primero los que buscan
        ' ----------------------
        If PanelFechasVisibles Then
            ' Lo primero buscamos el tipo de datos del campo fecha para modificar.
            Dim K As Integer = 0
            ' When no column matches, the For loop ends with K equal to Count, and the date panel
            ' is turned off below.
            For K = 0 To SchemaTabla.Columns.Count - 1
                If SchemaTabla.Columns(K).ColumnName.ToLower = CampoFecha.ToLower Then
                    Exit For
                End If
            Next
            If K = SchemaTabla.Columns.Count Then   ' El campo no existe en la tabla.
                PanelFechasVisibles = False
                PanFechas.Visible = False
            Else
                PanFechas.Visible = True
                PanFechas.Left = YLeft
                YLeft += PanFechas.Width + 4

                ' With dates active and no text, "%" lets the opening search run on the date range
                ' alone; the box is cleared again after that search.
                If TextoAbuscar = "" Then TextoAbuscar = "%"

                If Not FechaDesde = "" Then
                    ' The date strings are converted with CDate using the current culture.
                    DateTimePicker1.Value = CDate(FechaDesde)
                End If

                If Not FechaHasta = "" Then
                    DateTimePicker2.Value = CDate(FechaHasta)
                End If

            End If
        Else
            PanFechas.Visible = False
        End If

        If OcultarBotonBuscar Then
            BtnBuscar.Visible = False
        Else
            BtnBuscar.Visible = True
            BtnBuscar.Left = YLeft
            YLeft += BtnBuscar.Width + 4
        End If

        ' Without a key column, BtnVista is always hidden.
        If CampoClave = "" Then OcultarBotonVista = True
        ' Luego los que operan
        If OcultarBotonVista Then
            BtnVista.Visible = False
        Else
            BtnVista.Visible = True
            BtnVista.Left = YLeft
            YLeft += BtnVista.Width + 4
        End If

        If OcultarBotonImprimir Then
            BtnImprimir.Visible = False
        Else
            BtnImprimir.Visible = True
            BtnImprimir.Left = YLeft
            YLeft += BtnImprimir.Width + 4
        End If

        If PermitirBorrar Then
            BtnBorrar.Left = YLeft
            YLeft += BtnBorrar.Width + 4
        End If

        If BtnRetornaDGV.Visible Or BtnRetornarFila.Visible Or BtnRetornaTexto.Visible Then
            ' The three return buttons share one slot, and only BtnRetornaDGV's width is reserved
            ' for it.
            BtnRetornaDGV.Left = YLeft
            BtnRetornarFila.Left = YLeft
            BtnRetornaTexto.Left = YLeft
            YLeft += BtnRetornaDGV.Width + 4
        End If

        If BotonProgramable.Visible = True Then
            BtnProgramButton.Left = YLeft
            YLeft += BtnProgramButton.Width + 4
        End If

        PanCampos.Left = YLeft
        YLeft += PanCampos.Width + 4

        BtnCeldaMas.Visible = BotonesAltoFilaVisibles
        BtnCeldaMenos.Visible = BotonesAltoFilaVisibles

        Me.BackColor = ColorFondo
        DGV.BackgroundColor = ColorFondo
        Me.ForeColor = ColorPrimerPlano
        PanBotton.BackColor = ColorFondo

        DGV.ContextMenuStrip = ContextMenuStrip1    ' Poner el menú contextual en el DataGridView

        ' The opening search runs last, after every control has been placed and styled.
        If TextoAbuscar <> "" Then
            TexBuscar.Text = TextoAbuscar
            BtnBuscar.PerformClick()
            If TexBuscar.Text = "%" Then TexBuscar.Text = ""
        End If
    End Sub


    Public Sub Refrescar()
        PanUnMomento.Visible = True
        ' DoEvents lets the wait panel paint before Timer1 starts the reload.
        Application.DoEvents()
        ' Hacer el arranque normalmente
        ' La única diferencia es que en el Timer hay que sacar el PanUnMomento con PanUnMomento.Visible = False
        Timer1.Enabled = True
    End Sub


End Class
