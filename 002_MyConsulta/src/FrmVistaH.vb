' Shows the rows of an OleDb query in a grid and lets the user search them, filter them by date,
' edit, add and delete rows, and hand chosen rows back to the form that opened it. The caller sets
' the public fields before showing the form. Load reads those fields to fill DT through DA and CN,
' style and hide columns, size the window and lay out the toolbar. Busca later refills the same DT
' through BusquedaTipoGoogle. Edited rows get the Tag "MODIFICADO", and RowLeave or FormClosing
' turn that mark into an UPDATE or INSERT built from the grid's columns. Selected rows go back
' through SeleccionOK, FilaDevuelta, DGVdevuelta, the return text boxes or
' BotonProgramable.Pulsado.
Imports System.Runtime.InteropServices

Public Class FrmVistaH

    ''' <summary>
    ''' Query for searches through BusquedaTipoGoogle; it is also the first load when
    ''' SqlStringInicial is empty.
    ''' </summary>
    Public SqlString As String
    Public NombreTabla As String
    ''' <summary>
    ''' Table named in the DELETE statement. When deletion is allowed and this is left empty, Load
    ''' copies NombreTabla into it.
    ''' </summary>
    Public NombreTablaParaDelete As String = ""
    ''' <summary>
    ''' Indexes cells by name in update, insert, delete and the detail view, so it must name a
    ''' column returned by the query. FormClosing flushes pending edits only when this is not blank.
    ''' </summary>
    Public CampoClave As String 'campo que será el campo clave en el datagridview
    Public valorCampoClave As String
    Public FrmVistaHllamante As FrmVistaH = Nothing
    ''' <summary>
    ''' When not empty, replaces SqlString for the first fill. It is also the query used when
    ''' searching listed fields with an empty search text.
    ''' </summary>
    Public SqlStringInicial As String = ""
    ''' <summary>
    ''' When not empty, the detail view appends a WHERE on the key to this query instead of building
    ''' its own SELECT, and is always opened editable.
    ''' </summary>
    Public SqlStringVista As String = ""
    Public Titulo As String
    Public PermitirModificar As Boolean = False
    Public PermitirAñadir As Boolean = False
    Public PermitirBorrar As Boolean = False
    Public ColorFondo As System.Drawing.Color = Drawing.Color.LightGray
    ''' <summary>
    ''' Rows painted with this color are the ones counted as picked in multi-selection; the color
    ''' itself is the membership mark.
    ''' </summary>
    Public ColorMutiSeleccion As System.Drawing.Color 'color del fondo de la fila si está seleccionada
    Public ColorPrimerPlano As System.Drawing.Color = Drawing.Color.Black
    ''' <summary>
    ''' Passed unchanged to BusquedaTipoGoogle as the ordering field.
    ''' </summary>
    Public CampoOrdenadoPor As String = ""
    Public BotonesAltoFilaVisibles As Boolean = False
    Public PanelFechasVisibles As Boolean = False
    Public CampoFecha As String 'campo fecha que va asociado al DateTimePicker1
    ''' <summary>
    ''' Text converted with CDate at load to preset the first date picker; empty leaves the picker
    ''' as it is.
    ''' </summary>
    Public FechaDesde As String = ""
    Public FechaHasta As String = ""
    ''' <summary>
    ''' Zero means the width is computed from the visible columns; any positive value is used as is.
    ''' </summary>
    Public Ancho As UInt16 = 0
    Public Alto As UInt16 = 0
    ''' <summary>
    ''' Assigned to WindowState only when greater than zero, so it takes FormWindowState values such
    ''' as 2 for maximized.
    ''' </summary>
    Public WindowsEstado As Integer = 0
    ''' <summary>
    ''' Negative values for Izquierda and Arriba place the form at 0.
    ''' </summary>
    Public Izquierda As Integer = -1
    Public Arriba As Integer = -1
    Public OcultarBotonVista As Boolean
    Public OcultarBotonImprimir As Boolean
    ''' <summary>
    ''' Multiplier for the template row height at load, e.g. a template of 22 with a value of 3
    ''' gives rows 66 high.
    ''' </summary>
    Public AltoFilaInicial As Integer = 1
    ''' <summary>
    ''' Counts consecutive Escape presses; the form closes on the second one in a row.
    ''' </summary>
    Dim l As Integer
    Public BotonMultiSelect As EXTBotonProgramable
    ''' <summary>
    ''' Space-separated names, compared without regard to case against the query's column names.
    ''' </summary>
    Public CamposOcultos As String = "" 'Los campos que han de permanecer ocultos
    Dim mCamposOcultos() As String
    Public CamposBloqueados As String = "" 'los campos que hay que poner como solo lectura
    Dim mCamposBloqueados() As String
    ''' <summary>
    ''' Space-separated column names whose sums are shown as labels in PanTotales after load and
    ''' after every search.
    ''' </summary>
    Public TotalizarColumnas As String = ""
    ''' <summary>
    ''' Keyed by column name exactly as in DT. Insert uses it to fill cells that are still null, and
    ''' the detail view receives it too.
    ''' </summary>
    Public ValoresPredefinidos As Hashtable
    ''' <summary>
    ''' TitulosColumnas, AnchosColumnas and EstilosColumnas are looked up with the column name in
    ''' lower case.
    ''' </summary>
    Public TitulosColumnas As Hashtable
    Public AnchosColumnas As Hashtable
    Public EstilosColumnas As Hashtable
    Public TextoAbuscar As String = "" 'una vez cargado el formulario busca lo que se escribe aqui
    ''' <summary>
    ''' When True, the search button does nothing while the search box is blank.
    ''' </summary>
    Public NoBuscarSiTextoAbuscarVacio As Boolean
    Public AlineacionBotonesDerecha As Boolean = False 'lo fija FrmReceta (OdonGes); aquí el diseñador coloca los botones
    Public CamposEnLosQueBuscar As String 'si no se busca en todos, los campos que pones aqui
    'Botones de retorno
    Public BotonRetornaFila As Button 'el que pondremos en la caja de herramientas del formulario retorno
    ''' <summary>
    ''' When set, Load creates DGVdevuelta with the same columns, and picked rows are copied into
    ''' it.
    ''' </summary>
    Public BotonRetornaDGV As Button
    ''' <summary>
    ''' When True, the text and grid return buttons close the form once they have copied the
    ''' selection.
    ''' </summary>
    Public SalirAlPulsarBotonRetorna As Boolean = False
    Public BotonCajaRetorno As Button
    ''' <summary>
    ''' Untyped so that any control with a Text property can receive the values; each picked row
    ''' appends the value of ColumnaRetornoCajaTexto and a line break.
    ''' </summary>
    Public CajaTextoRetorno
    Public ColumnaRetornoCajaTexto As String
    ''' <summary>
    ''' Optional second box; it receives ColumnaRetornoCajaTexto2 only when it is set.
    ''' </summary>
    Public CajaTextoRetorno2
    Public ColumnaRetornoCajaTexto2 As String
    Public EntrComilladoAutomatico As Boolean = False 'si va pal sql server
    ''' <summary>
    ''' When set, the detail button opens it modally and passes the current key value in its Tag
    ''' instead of opening FrmVistaV.
    ''' </summary>
    Public FormularioEditable As Form 'Al hacer doble clic se abre este formulario
    ''' <summary>
    ''' A structure read at load for Visible, Text and Icono. Pulsado is set on this form's copy
    ''' when its button closes the form.
    ''' </summary>
    Public BotonProgramable As EXTBotonProgramable
    'Variables de retorno
    Public SeleccionOK As Boolean = False
    Public FilaDevuelta As DataGridViewRow 'Fila seleccionada que devolvemos
    Public DGVdevuelta As DataGridView
    'Campos privados
    Public Presente As Boolean = False
    ''' <summary>
    ''' DT, DA and CN are shared with BusquedaTipoGoogle, which refills DT. Column i of DT is
    ''' assumed to be column i of DGV, because the grid generates its columns from DT.
    ''' </summary>
    Dim DT As DataTable
    Dim DA As Data.OleDb.OleDbDataAdapter
    Dim CN As Data.OleDb.OleDbConnection
    Dim AltoCeldasMinimo As Integer 'para cuando se use el boton de ocultar/mostrar las celdas alto fila son las menores que el original


    ''' <summary>
    ''' Restores the default cursor and marks the form as gone.
    ''' </summary>
    Private Sub FrmVistaH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MVcursor(Me, Cursors.Default)
        Presente = False
    End Sub

    Private Sub FrmVistaH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes any row still marked as edited that RowLeave did not flush: a null key means the
        ' row has never been stored, so it is inserted, and otherwise it is updated. The mark is
        ' cleared first, so a failed write is not retried. The permission flags are not consulted
        ' here.
        If CampoClave.Trim <> "" Then
            For i As Integer = 0 To DGV.Rows.Count - 1
                If DGV.Rows(i).Tag = "MODIFICADO" Then
                    DGV.Rows(i).Tag = ""
                    If IsDBNull(DGV.Rows(i).Cells(CampoClave).Value) Then
                        _InsertarFila(DGV.Rows(i))
                    Else
                        _UpdateFila(DGV.Rows(i))
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub FrmVistaH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keyboard shortcuts: Down moves focus to the grid, F1 to the search box, F5 searches, F3
        ' opens the detail view and F4 returns the row. Only keys reaching the Else branch reset
        ' the Escape count. So Esc, Esc closes the form; Esc, A, Esc does not, because A resets
        ' the count to 0.
        Select Case e.KeyCode
            Case Keys.Down
                DGV.Focus()
            Case Keys.F9
            Case Keys.Escape
                e.SuppressKeyPress = True
                l = l + 1
                If l = 2 Then
                    Me.Close()
                End If
            Case Keys.F1
                e.SuppressKeyPress = True
                TexBuscar.Focus()
            Case Keys.F5
                e.SuppressKeyPress = True
                BtnBuscar_Click(sender, e)
            Case Keys.F3
                e.SuppressKeyPress = True
                BtnVista.PerformClick()
            Case Keys.F4
                e.SuppressKeyPress = True
                BtnRetornarFila.PerformClick()
            Case Else
                l = 0
        End Select
    End Sub

    ''' <summary>
    ''' Shows the wait panel and pumps messages so it paints, then lets Timer1 run Busca on its next
    ''' tick instead of searching inside this call.
    ''' </summary>
    Public Sub Refrescar()
        'Refresca el datagrid con todos sus valores actuales
        PanUnMomento.Visible = True
        Application.DoEvents()
        Me.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the whole view from the public fields. It fills the data, styles and hides columns,
    ''' sizes and places the window, sets the edit permissions, sets up the return buttons and lays
    ''' out the toolbar from left to right.
    ''' </summary>
    Private Sub FrmVistaH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer
        Dim AnchoTotal As Integer

        Presente = True 'para que no dé fallo técnico al modificar desde vistaV

        LabFecha1.Text = My.Resources.Idioma.Desde
        LabFecha2.Text = My.Resources.Idioma.Hasta
        LabBusqueda.Text = My.Resources.Idioma.Buscar
        ' Uses its own explicit open and close around the fill. The Finally block closes the
        ' connection even when the query fails.
        CN = New Data.OleDb.OleDbConnection(pCadenaConexion)
        If SqlStringInicial = "" Then
            DA = New Data.OleDb.OleDbDataAdapter(SqlString, CN)
        Else
            DA = New Data.OleDb.OleDbDataAdapter(SqlStringInicial, CN)
        End If
        CN.Open()
        Dim DT2 As DataTable
        Try
            DT = New DataTable
            DA.Fill(DT)
            DGV.DataSource = DT

            ' Loads the schema so that DT2 gives each column's DataType; DT2 is indexed in step
            ' with DT below.
            DT2 = DA.FillSchema(DT, SchemaType.Mapped)
        Finally
            CN.Close()
        End Try

        ' With no rows there is no current record, so the detail button starts disabled.
        If (DT.Rows.Count) = 0 Then
            BtnVista.Enabled = False

        Else
            BtnVista.Enabled = True
        End If

        Me.Text = Titulo

        DGV.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        DGV.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Taken before the multiplier is applied; it becomes the smallest height the shrink button
        ' allows.
        AltoCeldasMinimo = DGV.Rows(0).Height
        DGV.RowTemplate.Height = DGV.RowTemplate.Height * AltoFilaInicial
        For Each filaCargada As DataGridViewRow In DGV.Rows
            filaCargada.Height = DGV.RowTemplate.Height
        Next
        'por si acaso la cadena de campos ocultos no acaba en espacio
        If CamposOcultos.Length > 0 Then
            ' Appends a trailing space when needed before splitting on single spaces. An empty
            ' element from the split matches no column, but names must be separated by exactly one
            ' space.
            If Mid(CamposOcultos, CamposOcultos.Length - 1, 1) <> " " Then
                CamposOcultos = CamposOcultos & " "
            End If
        End If
        mCamposOcultos = Split(CamposOcultos, " ")
        If CamposBloqueados.Length > 0 Then
            If Mid(CamposBloqueados, CamposBloqueados.Length - 1, 1) <> " " Then
                CamposBloqueados = CamposBloqueados & " "
            End If
        End If
        mCamposBloqueados = Split(CamposBloqueados, " ")

        AnchoTotal = 0
        ' Column i of DT, DT2 and DGV are treated as the same column all through the loop.
        For i = 0 To DT.Columns.Count - 1

            DGV.Columns(i).DefaultCellStyle.ForeColor = Drawing.Color.Black
            ' The key column is read-only. Update and insert only use visible, editable columns,
            ' so the key is never written.
            If DT.Columns(i).ColumnName = CampoClave Then
                DGV.Columns(i).DefaultCellStyle.BackColor = Drawing.Color.Gold
                DGV.Columns(i).ReadOnly = True
            End If
            ' The Try covers an AnchosColumnas that was never assigned; a missing key in a
            ' Hashtable just gives Nothing.
            Try
                If Not IsNothing(AnchosColumnas(DT.Columns(i).ColumnName.ToLower)) Then
                    DGV.Columns(i).Width = AnchosColumnas(DT.Columns(i).ColumnName.ToLower)
                End If
            Catch ex As Exception

            End Try
            If Not (IsNothing(TitulosColumnas) = True) Then
                Try
                    If Not IsNothing(TitulosColumnas(DT.Columns(i).ColumnName.ToLower)) Then
                        DGV.Columns(i).HeaderText = TitulosColumnas(DT.Columns(i).ColumnName.ToLower)
                    End If
                Catch ex As Exception

                End Try
            End If

            'muchas veces desde la ventana vistah usaremos el ".Tag" de la ventana para una tabla
            'y por ejemplo almacenar en la columna Nombre: " SELECT Nombre from....", si el usuario
            'no mira las opciones queremos que no aparezca toda esa parafernalia, ponemos esta parada.
            Dim Columna As String
            ' Hidden columns stay in DT, so they still take part in searches and in the detail
            ' view's SELECT.
            For Each Columna In mCamposOcultos
                If Columna.ToLower = DT2.Columns(i).ColumnName.ToLower Then
                    DGV.Columns(i).Visible = False
                    Exit For
                End If
            Next

            For Each Columna In mCamposBloqueados
                If Columna.ToLower = DT2.Columns(i).ColumnName.ToLower Then
                    DGV.Columns(i).ReadOnly = True
                    DGV.Columns(i).DefaultCellStyle.BackColor = Drawing.Color.LightGray
                    Exit For
                End If
            Next

            ' Numeric and boolean columns are aligned to the right. Only visible columns add to
            ' the width used to size the form.
            If DGV.Columns(i).Visible = True Then
                Select Case DT2.Columns(i).DataType.ToString.ToLower
                    Case "system.double", "system.single"
                        DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "system.int64", "system.int32", "system.int16", "system.int", "system.boolean", "System.Byte"
                        DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
                AnchoTotal = AnchoTotal + DGV.Columns(i).Width
            End If
            If Not (IsNothing(EstilosColumnas) = True) Then
                Dim Campo As String = DT.Columns(i).ColumnName.ToLower
                ' A column without an entry gets Nothing as its format.
                DGV.Columns(i).DefaultCellStyle.Format = EstilosColumnas(Campo)
            End If

        Next
        CN.Close()

        'establecemos el ancho del grid, para evitarnos el molesto scroll
        'Añadiendo 28 pixels en que caben el scroll y 2 pixels (1 por lado) del DGV en el formulario
        '+62 para que se vean el editar y demas
        AnchoTotal = AnchoTotal + 90
        Dim FrmPadre As Form
        Try
            ' An explicit Ancho wins. Otherwise the width is the column total, capped at the
            ' primary screen's working width minus 8, or at the parent form's client width minus 4
            ' when ParentForm exists.
            If Ancho > 0 Then
                Me.Width = Ancho
            Else
                FrmPadre = Me.ParentForm
                If IsNothing(FrmPadre) Then
                    If AnchoTotal < Screen.PrimaryScreen.WorkingArea.Width Then
                        Me.Width = AnchoTotal
                    Else
                        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 8
                    End If
                Else
                    If AnchoTotal < FrmPadre.ClientSize.Width Then
                        Me.Width = AnchoTotal
                    Else
                        Me.Width = FrmPadre.ClientSize.Width - 4
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        If WindowsEstado > 0 Then
            Me.WindowState = WindowsEstado
        End If
        Try
            ' Without an explicit Alto, the form takes the working height minus 48 on the screen,
            ' or the parent's client height minus 120.
            If Alto > 0 Then
                Me.Height = Alto
            Else
                FrmPadre = Me.ParentForm
                If IsNothing(FrmPadre) Then
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 48
                Else
                    Me.Height = FrmPadre.ClientSize.Height - 120
                End If

            End If
        Catch ex As Exception

        End Try

        If Izquierda >= 0 Then Me.Left = Izquierda Else Me.Left = 0
        If Arriba >= 0 Then Me.Top = Arriba Else Me.Top = 0

        ' With no fields listed, the search runs over every field.
        If CamposEnLosQueBuscar = "" Then CheBuscarEnTodos.Checked = True

        LabCampoSel.Text = CamposEnLosQueBuscar

        ' New rows need both PermitirModificar and PermitirAñadir. The block further down can
        ' still turn adding off.
        If PermitirModificar = True Then
            If PermitirAñadir = True Then
                DGV.AllowUserToAddRows = True
            Else
                DGV.AllowUserToAddRows = False
            End If
        Else
            If IsNothing(FormularioEditable) Then
                DGV.AllowUserToAddRows = False
            End If
        End If
        If SqlStringVista <> "" Then
        End If
        ' Grid editing depends on PermitirBorrar: without it the grid is fully read-only and adds
        ' no rows, even when PermitirModificar is True.
        If PermitirBorrar = True Then
            DGV.ReadOnly = Not PermitirModificar
            DGV.AllowUserToDeleteRows = True
            BtnBorrar.Visible = True
            If NombreTablaParaDelete = "" Then NombreTablaParaDelete = NombreTabla
        Else
            DGV.ReadOnly = True
            DGV.AllowUserToDeleteRows = False
            DGV.AllowUserToAddRows = False ' el de Mono añade a la tabla la fila nueva con solo entrar en ella, aun sin poder escribir
            BtnBorrar.Visible = False
        End If

        If BotonProgramable.Visible = True Then
            BtnProgramable.Text = BotonProgramable.Text
            BtnProgramable.Image = BotonProgramable.Icono
            BtnProgramable.Visible = True
        Else
            BtnProgramable.Visible = False
        End If

        ' The caller's button is only a template: its Text and Image are copied, and its Tag
        ' becomes the tooltip.
        If IsNothing(BotonRetornaFila) = False Then
            BtnRetornarFila.Visible = True
            If BotonRetornaFila.Text <> "" Then BtnRetornarFila.Text = BotonRetornaFila.Text
            If IsNothing(BotonRetornaFila.Image) = False Then BtnRetornarFila.Image = BotonRetornaFila.Image
            If BotonRetornaFila.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornarFila, BotonRetornaFila.Tag)
        Else
            BtnRetornarFila.Visible = False
        End If

        If IsNothing(BotonRetornaDGV) = False Then
            BtnRetornaDGV.Visible = True
            If BotonRetornaDGV.Text <> "" Then BtnRetornaDGV.Text = BotonRetornaDGV.Text
            If IsNothing(BotonRetornaDGV.Image) = False Then BtnRetornaDGV.Image = BotonRetornaDGV.Image
            ' The copy grid gets one column per grid column with the same name. Rows can then be
            ' copied cell by cell by index, and the key can be found by name when a row is
            ' unpicked.
            DGVdevuelta = New DataGridView
            DGVdevuelta.AllowUserToAddRows = False
            For Each columna As DataGridViewColumn In DGV.Columns
                DGVdevuelta.Columns.Add(columna.Name, columna.HeaderText)
            Next
        Else
            BtnRetornaDGV.Visible = False
        End If


        If IsNothing(BotonCajaRetorno) = False Then
            BtnRetornaTexto.Visible = True
            If BotonCajaRetorno.Text <> "" Then BtnRetornaTexto.Text = BotonCajaRetorno.Text
            If IsNothing(BotonCajaRetorno.Image) = False Then BtnRetornaTexto.Image = BotonCajaRetorno.Image
            If BotonCajaRetorno.Tag <> "" Then ToolTip1.SetToolTip(BtnRetornaTexto, BotonCajaRetorno.Tag)
        Else
            BtnRetornaTexto.Visible = False
        End If
        ' Every toolbar item sits at top 4. Izq then advances by each visible item's width plus 4.
        ' For example, a search box at 10 with width 200 puts the next item at 214.
        PanFechas.Top = 4
        BtnBuscar.Top = 4
        BtnVista.Top = 4
        BtnRetornarFila.Top = 4
        BtnRetornaTexto.Top = 4
        BtnRetornaDGV.Top = 4
        BtnImprimir.Top = 4
        PanCampos.Top = 4
        Dim Izq As Integer = TexBuscar.Left + TexBuscar.Width + 4
        If PanelFechasVisibles = True Then
            ' When CampoFecha is not found, the loop ends with i equal to the column count and the
            ' date panel is dropped.
            For i = 0 To DT2.Columns.Count - 1
                If DT2.Columns(i).ColumnName.ToLower = CampoFecha.ToLower Then
                    Exit For
                End If
            Next
            If i = DT2.Columns.Count Then
                PanelFechasVisibles = False
                PanFechas.Visible = False
            Else
                PanFechas.Visible = True
                PanFechas.Left = Izq
                Izq = Izq + PanFechas.Width + 4
                ' "%" makes Shown run an initial search, so the date filter applies as soon as the
                ' form opens.
                If TextoAbuscar = "" Then TextoAbuscar = "%"
                If FechaDesde <> "" Then
                    DateTimePicker1.Value = CDate(FechaDesde)
                End If
                If FechaHasta <> "" Then
                    DateTimePicker2.Value = CDate(FechaHasta)
                End If
            End If
        Else
            PanFechas.Visible = False
        End If

        BtnBuscar.Left = Izq
        Izq = Izq + BtnBuscar.Width + 4

        If OcultarBotonVista = True Then
            BtnVista.Visible = False
        Else
            BtnVista.Visible = True
            BtnVista.Left = Izq
            Izq = Izq + BtnVista.Width + 4
        End If

        If OcultarBotonImprimir = True Then
            BtnImprimir.Visible = False
        Else
            BtnImprimir.Visible = True
            BtnImprimir.Left = Izq
            Izq = Izq + BtnImprimir.Width + 4
        End If

        If PermitirBorrar Then
            BtnBorrar.Left = Izq
            Izq = Izq + BtnBorrar.Width + 4
        End If

        ' The three return buttons share one slot, and the width of the grid return button decides
        ' where the next item goes.
        If BtnRetornaDGV.Visible Or BtnRetornarFila.Visible Or BtnRetornaTexto.Visible Then
            BtnRetornaDGV.Left = Izq
            BtnRetornarFila.Left = Izq
            BtnRetornaTexto.Left = Izq
            Izq = Izq + BtnRetornaDGV.Width + 4
        End If

        PanCampos.Left = Izq
        Izq = Izq + PanCampos.Width + 4

        BtnCeldaMas.Visible = Me.BotonesAltoFilaVisibles
        BtnCeldaMenos.Visible = Me.BotonesAltoFilaVisibles

        Me.BackColor = ColorFondo
        Me.ForeColor = ColorPrimerPlano

        DGV.ContextMenuStrip = ContextMenuStrip1

        ' Totals are drawn only after the columns have their final widths, because the labels copy
        ' column positions.
        If TotalizarColumnas <> "" Then Totalizar()
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        ' The empty Then branch swallows the click when a blank search is not wanted.
        If Trim(TexBuscar.Text) = "" And NoBuscarSiTextoAbuscarVacio = True Then
        Else
            Busca()
        End If
    End Sub

    ''' <summary>
    ''' Builds an optional date filter from the pickers and reruns the query through
    ''' BusquedaTipoGoogle, which refills the shared DT. It then updates the record count, the
    ''' elapsed time and the totals.
    ''' </summary>
    Private Sub Busca()
        Dim tiempo As Single
        Dim FiltroFecha As String = ""
        Dim Fecha1 As Date
        Dim Fecha2 As Date
        Me.Cursor = Cursors.AppStarting
        If PanFechas.Visible = True Then
            ' Hiding the first picker by clicking its label removes the date filter completely.
            If DateTimePicker1.Visible = True Then
                Try
                    ' Fecha1 and Fecha2 are Date variables. They are turned back into text when
                    ' concatenated into the #...# literals below.
                    Fecha1 = Format(CDate(DateTimePicker1.Value), "MM/dd/yyyy")
                Catch ex As Exception
                    Fecha1 = CDate(DateTimePicker1.Value.ToShortDateString)
                End Try
                Try
                    Fecha2 = Format(CDate(DateTimePicker2.Value), "MM/dd/yyyy")
                Catch ex As Exception
                    Fecha2 = CDate(DateTimePicker2.Value.ToShortDateString)
                End Try
                ' An equality filter is used when the second picker is hidden or both pickers show
                ' the same day. Otherwise a BETWEEN covers the range, e.g. "Fecha BETWEEN #d1# AND
                ' #d2# ".
                If DateTimePicker2.Visible = False Or (DateTimePicker1.Text = DateTimePicker2.Text) Then
                    FiltroFecha = CampoFecha & "=#" & Fecha1 & "# "
                Else
                    FiltroFecha = CampoFecha & " BETWEEN #" & Fecha1 & "# AND #" & Fecha2 & "# "
                End If
            End If
        Else
            FiltroFecha = ""
        End If
        ' When searching listed fields, text typed in the box is searched in the field shown in
        ' LabCampoSel, which a column click can change. An empty box reruns SqlStringInicial over
        ' CamposEnLosQueBuscar. With no fields listed and the check box cleared, nothing is
        ' searched and the time stays 0.
        If CheBuscarEnTodos.Checked = True Then
            tiempo = BusquedaTipoGoogle(TexBuscar.Text, FiltroFecha, DT, CN, DA, NombreTabla, SqlString, "", EntrComilladoAutomatico, CampoOrdenadoPor)
        Else 'si no se busca en todos, se busca en los campos indicados

            If "" & CamposEnLosQueBuscar <> "" Then
                If TexBuscar.Text <> "" Then
                    tiempo = BusquedaTipoGoogle(TexBuscar.Text, FiltroFecha, DT, CN, DA, NombreTabla, SqlString, LabCampoSel.Text, EntrComilladoAutomatico, CampoOrdenadoPor)
                Else
                    tiempo = BusquedaTipoGoogle(TexBuscar.Text, FiltroFecha, DT, CN, DA, NombreTabla, SqlStringInicial, CamposEnLosQueBuscar, EntrComilladoAutomatico, CampoOrdenadoPor)
                End If
            End If
        End If

        If DT.Rows.Count = 0 Then
            BtnVista.Enabled = False
        Else
            BtnVista.Enabled = True
        End If
        Try
            ' The Try keeps the status bar text even if building it fails.
            SSlabTotalRegistros.Text = "Total registros: " & DT.Rows.Count & "  Tiempo: " & tiempo
        Catch ex As Exception
            SSlabTotalRegistros.Text = "Total registros: ?"
        End Try
        DGV.Focus()

        If TotalizarColumnas <> "" Then Totalizar()

        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub FrmVistaH_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The title is drawn three times, each offset by one pixel, to get a shadow and outline.
        ' The steel-blue shadow is skipped when the foreground is white.
        Dim fuente As New Font("Microsoft Sans Serif", 18, FontStyle.Bold)
        If Me.ForeColor <> Color.White Then
            e.Graphics.DrawString(Titulo, fuente, Brushes.LightSteelBlue, 6, 4)
        End If
        e.Graphics.DrawString(Titulo, fuente, Brushes.Black, 5, 4)
        e.Graphics.DrawString(Titulo, fuente, Brushes.White, 4, 3)
        fuente.Dispose()
        Using letra As New Font("tahoma", 8, FontStyle.Regular)
            ' Hint that F1 jumps to the search box.
            e.Graphics.DrawString("F1", letra, Brushes.DarkRed, 300, 20)
        End Using
    End Sub

    Private Sub FrmVistaH_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the wait panel; minimized sizes are skipped.
        If Me.WindowState <> FormWindowState.Minimized Then
            PanUnMomento.Left = (Me.Width - PanUnMomento.Width) / 2
            PanUnMomento.Top = (Me.Height - PanUnMomento.Height) / 2
        End If
    End Sub

    Private Sub FrmVistaH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TexBuscar.Focus()
        ' The initial search runs after the form is visible. A "%" placed here by Load is blanked
        ' afterwards, so the user sees an empty box.
        If TextoAbuscar <> "" Then
            TexBuscar.Text = TextoAbuscar
            BtnBuscar.PerformClick()
            If TexBuscar.Text = "%" Then TexBuscar.Text = ""
        End If
        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub TexBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus
        TexBuscar.BackColor = Drawing.Color.Yellow
    End Sub

    Private Sub TexBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyDown
        ' Enter in the search box runs the search; the KeyPress handler below stops the same Enter
        ' from being handled as a character.
        If e.KeyCode = Keys.Enter Then BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnRetornarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetornarFila.Click
        ' Hands back whatever row is current and closes the form; FormClosing still flushes
        ' pending edits.
        SeleccionOK = True
        FilaDevuelta = DGV.CurrentRow
        Me.Close()
    End Sub

    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' Only in an editable grid: records the clicked column for field searches and toggles the
        ' row in the multi-selection.
        If DGV.ReadOnly = False Then 'entonces podemos seleccionar?
            If PermitirModificar = True Then
                If e.ColumnIndex >= 0 Then 'que no pase por aqui cuando el clic es sobre cabecera
                    LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
                    SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
                End If
            End If
        End If
    End Sub

    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Dim i As UInt16
        Dim j As UInt16
        ' Double click feeds every enabled return channel with the current row. The row-return
        ' button closes the form.
        If BtnRetornaTexto.Visible = True Then
            CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto).Value & vbCrLf
            If IsNothing(CajaTextoRetorno2) = False Then
                CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto2).Value & vbCrLf
            End If
        End If
        If BtnRetornarFila.Visible Then
            BtnRetornarFila.PerformClick()
        End If
        If BtnRetornaDGV.Visible = True Then
            DGVdevuelta.Rows.Add()
            j = DGVdevuelta.Rows.Count - 1
            For i = 0 To DGV.CurrentRow.Cells.Count - 1
                DGVdevuelta.Rows.Item(j).Cells(i).Value = DGV.CurrentRow.Cells(i).Value
                Dim fila As DataGridViewRow
                For Each fila In DGV.SelectedRows
                    fila.Selected = False
                Next
            Next
        End If
    End Sub

    Private Sub BtnVista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVista.Click
        ' Without a current row there is nothing to show.
        If IsNothing(DGV.CurrentRow) Then Exit Sub
        If IsNothing(FormularioEditable) = False Then
            ' The modal editor receives the key through its Tag. pVentanaEnModal is True only
            ' while it is open.
            FormularioEditable.Tag = DGV.CurrentRow.Cells(CampoClave).Value
            pVentanaEnModal = True
            FormularioEditable.ShowDialog()
            pVentanaEnModal = False
        Else
            Dim Frm As New FrmVistaV
            Frm.FrmVistaHllamante = Me
            Dim Pos As Integer
            Frm.Titulo = Titulo
            Frm.NombreTabla = NombreTabla
            Frm.CampoClave = CampoClave
            ' A key that cannot be read as text, such as the null key of a new row, becomes 0, and
            ' the detail form is told to create a record when adding is allowed.
            Try
                Frm.valorCampoClave = DGV.CurrentRow.Cells(CampoClave).Value
            Catch ex As Exception
                Frm.valorCampoClave = 0
                If PermitirAñadir Then
                    Frm.NuevoRegistro = True
                End If
            End Try
            Frm.ColorFondo = ColorFondo
            Frm.colorPrimerPlano = ColorPrimerPlano
            Frm.PermitirModificar = PermitirModificar
            Frm.PermitirAñadir = PermitirAñadir
            Frm.CamposBloqueados = CamposBloqueados
            Frm.CamposOcultos = CamposOcultos
            Frm.ValoresPredefinidos = ValoresPredefinidos 'ValorPredefinidos("campo") =valor, que se usa cuando se va a Añadir una fila
            Frm.TitulosColumnas = TitulosColumnas
            ' Rebuilds the row's SELECT from DT's columns, in brackets so that names with spaces
            ' or reserved words work. For example, columns Id and Nombre in table T with key 5
            ' give "SELECT [Id], [Nombre] FROM [T] WHERE [Id] = 5". The key value is concatenated
            ' without quotes.
            If SqlStringVista = "" Then
                Dim SqlString As String = "SELECT "
                For Pos = 0 To DT.Columns.Count - 1
                    SqlString = SqlString & "[" & DT.Columns(Pos).ColumnName & "], "
                Next
                ' Removes the trailing ", " left by the column loop.
                SqlString = SqlString.Remove(Len(SqlString) - 2, 2)
                SqlString = SqlString & " FROM [" & NombreTabla & "]" 'Corchetes para las tablas que se llaman [foto]
                SqlString = SqlString & " WHERE [" & CampoClave & "] = " & Frm.valorCampoClave
                Frm.SqlString = SqlString
            Else
                Frm.SqlString = SqlStringVista & " WHERE [" & CampoClave & "] = " & Frm.valorCampoClave
                Frm.PermitirModificar = True
            End If
            Frm.Show()
            Frm.BringToFront()
        End If
    End Sub

    Private Sub DGV_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseDoubleClick
        BtnRetornarFila.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes one grid row back with an UPDATE over the visible, editable, non-key columns. It runs
    ''' on its own connection, so the shared CN is not disturbed. Numbers, dates and booleans go in
    ''' as literals and strings as ? parameters. The WHERE uses the key cell.
    ''' </summary>
    Private Sub _UpdateFila(ByVal fila As DataGridViewRow)
        Dim i As Integer
        Dim CN As New Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim CO As New Data.OleDb.OleDbCommand
        CO.Connection = CN
        Dim SqlString As String = "UPDATE [" & NombreTabla & "] SET "
        Dim ValorCampo As String
        Dim FechaF As String
        For i = 0 To DT.Columns.Count - 1
            If DGV.Columns(i).Visible = True AndAlso DGV.Columns(i).ReadOnly = False Then
                If DT.Columns(i).ColumnName <> CampoClave Then
                    Select Case DT.Columns(i).DataType.ToString.ToLower
                        Case "system.int64", "system.int32", "system.int16", "system.int", "System.Byte", "system.int16"
                            ' Null numbers are written as 0, not NULL.
                            If IsDBNull(fila.Cells(i).Value) Then
                                SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & 0 & ", "
                            Else
                                SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & fila.Cells(i).Value & ", "
                            End If
                        Case "system.single", "system.double", "system.decimal"
                            If IsDBNull(fila.Cells(i).Value) Then
                                SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & 0 & ", "
                            Else
                                ' Commas become dots so that a value shown as 3,5 under a
                                ' comma-decimal culture reaches SQL as 3.5.
                                SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & Replace(fila.Cells(i).Value, ",", ".") & ", "
                            End If
                        Case "system.datetime"
                            If IsDate(fila.Cells(i).Value) Then
                                ' Valid dates are sent as 'dd/MM/yyyy HH:mm:ss'; anything else
                                ' becomes Null.
                                FechaF = "'" & Format(fila.Cells(i).Value, "dd/MM/yyyy HH:mm:ss") & "'"
                            Else
                                FechaF = "Null"
                            End If
                            SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & FechaF & ", "
                        Case "system.boolean"
                            If IsDBNull(fila.Cells(i).Value) Then
                                ValorCampo = "0"
                            Else
                                Try
                                    ValorCampo = fila.Cells(i).Value
                                    ' Text forms of truth map to 1 and everything else to 0. For
                                    ' example, "Sí" is lowered to "sí" and gives 1, and "False"
                                    ' gives 0.
                                    Select Case ValorCampo.Trim.ToLower
                                        Case "1", "-1", "si", "sí", "true", "on"
                                            ValorCampo = "1"
                                        Case Else
                                            ValorCampo = "0"
                                    End Select
                                Catch ex As Exception
                                    ValorCampo = "0"
                                End Try
                            End If
                            SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=" & ValorCampo & ", "
                        Case "system.string"
                            ' OleDb binds ? markers by position, not by name. Parameters are added
                            ' in the same order as the markers, which is the column order.
                            SqlString = SqlString & "[" & DT.Columns(i).ColumnName & "]=?, "
                            CO.Parameters.AddWithValue("@p" & i, "" & fila.Cells(i).Value)
                        Case Else
                            ' A type not listed here only shows its name; that column is left out
                            ' of the statement and the loop carries on.
                            MsgBox(DT.Columns(i).DataType.ToString)
                    End Select
                End If
            End If
        Next
        SqlString = SqlString.Remove(Len(SqlString) - 2, 2)
        ' The key is appended without quotes, as in the detail view.
        SqlString = SqlString & " WHERE [" & CampoClave & "] = " & fila.Cells(CampoClave).Value
        CO.CommandText = SqlString
        CN.Open()
        Dim nChanges As UInt16
        Try
            nChanges = CO.ExecuteNonQuery
            If nChanges = 1 Then
            End If
        Catch ex As Exception
            ' Failures are logged and shown with the SQL text; the grid keeps the edited values
            ' either way.
            SalvarError(ex, "FrmVistsaH _UpdateFila")
            MsgBox(Err.Description & vbCrLf & SqlString)
        End Try
        CN.Close()

    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Only marks the row; the database write waits until the row is left or the form closes.
        DGV.Rows(e.RowIndex).Tag = "MODIFICADO"
    End Sub

    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        Dim col As DataGridViewColumn = e.Column
    End Sub

    Private Sub DGV_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowLeave
        ' Turns an edit mark into a write when the user leaves the row. A row the grid reported as
        ' newly added, or one whose key is null or 0, is inserted; any other is updated. A missing
        ' permission beeps, and the edit is not retried later because the mark is already cleared.
        If PermitirModificar = False Then
            Exit Sub
        End If
        If DGV.Rows(e.RowIndex).Tag = "MODIFICADO" Then
            DGV.Rows(e.RowIndex).Tag = ""
            If DGV.Tag = "NUEVA" Then
                If PermitirAñadir = False Then
                    Beep()
                Else
                    _InsertarFila(DGV.Rows(e.RowIndex))
                    ' The new-row flag is cleared only after a real insert, so a refused insert
                    ' leaves it set for the next row left.
                    DGV.Tag = ""
                End If
            Else
                If IsDBNull(DGV.Rows(e.RowIndex).Cells(CampoClave).Value) OrElse DGV.Rows(e.RowIndex).Cells(CampoClave).Value = 0 Then
                    If PermitirAñadir = False Then
                        Beep()
                    Else
                        _InsertarFila(DGV.Rows(e.RowIndex))
                    End If
                Else
                    If PermitirModificar = False Then
                        Beep()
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
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexBuscar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.LostFocus
        TexBuscar.BackColor = Drawing.Color.White
    End Sub


    Private Sub DGV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
        ' Clicking a cell's content also selects that column for field searches.
        LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
    End Sub

    ''' <summary>
    ''' Toggles a row in the multi-selection, using its background color as the mark. An unmarked
    ''' row is copied into DGVdevuelta and painted. A marked row gets its default color back, and
    ''' the first DGVdevuelta row with the same key is removed.
    ''' </summary>
    Private Sub SelectRowPulsandoEnCualquierSitioDeLaFila(ByVal IndiceFila As Integer)
        If IndiceFila = -1 Then Exit Sub 'Puede ser que haya pulsado en la cabecera de columnas
        ' Without a copy grid there is no multi-selection.
        If IsNothing(DGVdevuelta) = True Then Exit Sub 'es un frmvistaH normal, aun cuando diga que hay multiseleccion no es multiseleccion
        If Not IsNothing(ColorMutiSeleccion) Then
            Dim i As UInt16, j As UInt16
            If DGV.Rows(IndiceFila).DefaultCellStyle.BackColor <> ColorMutiSeleccion Then
                DGVdevuelta.Rows.Add()
                j = DGVdevuelta.Rows.Count - 1
                For i = 0 To DGV.Rows(IndiceFila).Cells.Count - 1
                    DGVdevuelta.Rows.Item(j).Cells(i).Value = DGV.Rows(IndiceFila).Cells(i).Value
                Next
                DGV.Rows(IndiceFila).Selected = False
                DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = ColorMutiSeleccion
            Else
                DGV.Rows(IndiceFila).DefaultCellStyle.BackColor = DGV.DefaultCellStyle.BackColor
                Dim f As Integer
                For f = 0 To DGVdevuelta.Rows.Count - 1
                    ' The row is matched by key value, so duplicate keys remove only the first
                    ' copy.
                    If DGVdevuelta.Rows.Item(f).Cells(CampoClave).Value = DGV.Rows(IndiceFila).Cells(CampoClave).Value Then
                        DGVdevuelta.Rows.RemoveAt(f)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub BtnProgramable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProgramable.Click
        ' Acts only when the caller asked the button to close the form. The caller then reads
        ' Pulsado and FilaDevuelta.
        If BotonProgramable.CerrarCuandoClick = True Then
            BotonProgramable.Pulsado = True
            FilaDevuelta = DGV.CurrentRow
            Me.Close()
        End If
    End Sub

    Private Sub DGV_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        ' Header clicks toggle the multi-selection the same way cell clicks do.
        If e.RowIndex >= 0 Then 'ya hay mouseleave para el rowheader, sino tmb.
            SelectRowPulsandoEnCualquierSitioDeLaFila(e.RowIndex)
        End If
    End Sub

    Private Sub _InsertarFila(ByVal fila As DataGridViewRow)
        Dim i As Integer
        Dim CN As New Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim CO As New Data.OleDb.OleDbCommand
        CO.Connection = CN
        Dim SqlString As String = "INSERT INTO [" & NombreTabla & "] ("
        Dim ValorCampo As String
        For i = 0 To DT.Columns.Count - 1
            ' The column list and the value list below use the same visible and editable test in
            ' the same order, so positions line up. The read-only key column is excluded.
            If DGV.Columns(i).Visible = True AndAlso DGV.Columns(i).ReadOnly = False Then
                SqlString = SqlString & "[" & DGV.Columns(i).Name & "], "
            End If
        Next
        SqlString = SqlString.Remove(Len(SqlString) - 2, 2)
        SqlString = SqlString & ") VALUES ("
        For i = 0 To DT.Columns.Count - 1
            ' Empty cells first take their value from ValoresPredefinidos, keyed by the exact
            ' column name. The value is written into the grid cell too, so it stays visible. The
            ' Try covers a table that was never assigned.
            If IsDBNull(fila.Cells(i).Value) Then
                Try
                    ValorCampo = DT.Columns(i).ColumnName
                    If IsNothing(ValoresPredefinidos(ValorCampo)) = False Then
                        fila.Cells(i).Value = ValoresPredefinidos(ValorCampo)
                    End If

                Catch ex As Exception

                End Try
            End If
            If DGV.Columns(i).Visible = True AndAlso DGV.Columns(i).ReadOnly = False Then
                Select Case DT.Columns(i).DataType.ToString.ToLower
                    ' For example, with Nombre "X" and Edad null the values become "(?, 0)", and
                    ' "X" goes in as the only parameter.
                    Case "system.int64", "system.int32", "system.int16", "system.int", "System.Byte"
                        If IsDBNull(fila.Cells(i).Value) Then
                            SqlString = SqlString & "0" & ", "
                        Else
                            SqlString = SqlString & "" & fila.Cells(i).Value & ", "
                        End If
                    Case "system.single", "system.double", "system.decimal"
                        If IsDBNull(fila.Cells(i).Value) Then
                            SqlString = SqlString & "0" & ", "
                        Else
                            SqlString = SqlString & "" & Replace(fila.Cells(i).Value, ",", ".") & ", "
                        End If
                    Case "system.datetime"
                        'Necesitaremos poner algun valor por defecto o que pueda tener valor nulo
                        If ("" & fila.Cells(i).Value) = "" Then
                            If IsDBNull(DT.Columns(i).DefaultValue) Then
                                SqlString = SqlString & "Null" & ", "
                            Else
                                SqlString = SqlString & "''" & ", "
                            End If
                        Else
                            SqlString = SqlString & "'" & fila.Cells(i).Value & "'" & ", "
                        End If
                    Case "system.boolean"
                        If IsDBNull(fila.Cells(i).Value) Then
                            ValorCampo = "0"
                        Else
                            Try
                                ValorCampo = fila.Cells(i).Value
                                ' Same mapping of text to 1 or 0 as in the update.
                                Select Case ValorCampo.Trim.ToLower
                                    Case "1", "-1", "si", "sí", "true", "on"
                                        ValorCampo = "1"
                                    Case Else
                                        ValorCampo = "0"
                                End Select
                            Catch ex As Exception
                                ValorCampo = "0"
                            End Try
                        End If
                        SqlString = SqlString & ValorCampo & ", "
                    Case "system.string"
                        If ("" & fila.Cells(i).Value) = "" Then
                            If DT.Columns(i).DefaultValue.Equals("{System.DBNull}") Then
                                SqlString = SqlString & "Null" & ", "
                            Else
                                SqlString = SqlString & "''" & ", "
                            End If
                        Else
                            ' Only non-empty strings get a ? marker and a parameter, which keeps
                            ' markers and parameters paired in order.
                            SqlString = SqlString & "?" & ", "
                            CO.Parameters.AddWithValue("@p" & i, "" & fila.Cells(i).Value)
                        End If

                    Case Else
                        MsgBox(DT.Columns(i).DataType.ToString)
                End Select
            End If
        Next
        SqlString = SqlString.Remove(Len(SqlString) - 2, 2)
        SqlString = SqlString & ")"
        CO.CommandText = SqlString
        CN.Open()
        Dim nChanges As UInt16
        Try
            ' On failure the method returns before asking for the identity, so the key cell stays
            ' empty.
            nChanges = CO.ExecuteNonQuery
            If nChanges = 1 Then
            End If
        Catch ex As Exception
            SalvarError(ex, "FrmVistaH _insertarFila")
            MsgBox(Err.Description & vbCrLf & SqlString)
            CN.Close()
            Exit Sub
        End Try

        'Ahora cogemos el ultimo valor de la clave
        CO.Parameters.Clear()
        CO.CommandText = "SELECT @@IDENTITY AS ultimo"

        Dim Ultimo As Long
        Try
            Ultimo = CO.ExecuteScalar
            fila.Cells(CampoClave).Value = Ultimo
        Catch ex As Exception
            SalvarError(ex, "FrmVistaH _InsertaFila2")
            MsgBox(ex.Message & vbCrLf & CO.CommandText)
        End Try
        CN.Close()
    End Sub
    ''' <summary>
    ''' Asks for confirmation before the grid removes a row. Answering No, or a failed database
    ''' delete, cancels the removal, so the grid and the table stay in step.
    ''' </summary>
    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        Dim quevalor As String = ""
        Try
            If DGV.Columns(0).Visible Then quevalor = quevalor & " " & e.Row.Cells(0).Value
        Catch ex As Exception

        End Try
        Try
            If DGV.Columns(1).Visible Then quevalor = quevalor & " " & e.Row.Cells(1).Value
        Catch ex As Exception

        End Try
        Try
            If DGV.Columns(2).Visible Then quevalor = quevalor & " " & e.Row.Cells(2).Value
        Catch ex As Exception

        End Try
        If MsgBox(My.Resources.Idioma.Borrar & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Idioma.Confirmar) = MsgBoxResult.No Then
            e.Cancel = True
        Else
            _DeleteFila(e.Row.Cells(CampoClave).Value)
            If _BorradoFallido Then e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Set by _DeleteFila and read by UserDeletingRow right after the call.
    ''' </summary>
    Private _BorradoFallido As Boolean
    ''' <summary>
    ''' Deletes by key from NombreTablaParaDelete. A numeric key is inlined in the SQL and any other
    ''' key is passed as one ? parameter.
    ''' </summary>
    Private Sub _DeleteFila(ByVal Id)
        _BorradoFallido = False
        Dim CN As New Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim CO As New Data.OleDb.OleDbCommand
        If IsNumeric(Id) Then
            CO.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=" & Id & ";"
        Else
            CO.CommandText = "DELETE  FROM " & NombreTablaParaDelete & " WHERE " & CampoClave & "=?;"
            CO.Parameters.AddWithValue("@Id", "" & Id)
        End If
        CO.Connection = CN
        CN.Open()
        Dim Respuesta As Long
        Try
            Respuesta = CO.ExecuteNonQuery()
        Catch ex As Exception
            ' A failure sets the flag that makes the caller keep the row in the grid.
            SalvarError("FrmVistaH _deleteFila")
            _BorradoFallido = True
            MsgBox(ex.Message & vbCrLf & CO.CommandText)
        End Try

        CN.Close()
        If Respuesta <> 0 Then
        End If
        CN.Close()
    End Sub


    Private Sub DGV_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV.UserAddedRow
        ' Marks the grid as holding a user-added row; RowLeave inserts that row and clears the
        ' mark.
        DGV.Tag = "NUEVA"
    End Sub

    ''' <summary>
    ''' Shared handler for the navigation and add buttons. The target column is the first visible
    ''' one among the first three. If none of them is visible the column stays 0. A grid with fewer
    ''' columns throws, which is reported as having no visible columns.
    ''' </summary>
    Private Sub BtnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSiguiente.Click, BtnPrevio.Click, BtnPrimero.Click, BtnUltimo.Click, BtnAñadir.Click
        Dim Columna As UInt16
        Try
            If DGV.Columns(0).Visible = True Then
                Columna = 0
            ElseIf DGV.Columns(1).Visible = True Then
                Columna = 1
            ElseIf DGV.Columns(2).Visible = True Then
                Columna = 2
            End If
        Catch ex As Exception
            Beep()
            MsgBox(My.Resources.Idioma.NoHayColumnasVisibles, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Dim pulsado As Button = sender
        Select Case pulsado.Name
            Case "BtnSiguiente"
                Try
                    ' Moving past either end throws, and the error is silently ignored.
                    DGV.CurrentCell = DGV.Rows(DGV.CurrentCell.RowIndex + 1).Cells(Columna)
                Catch ex As Exception

                End Try
            Case "BtnPrevio"
                Try
                    DGV.CurrentCell = DGV.Rows(DGV.CurrentCell.RowIndex - 1).Cells(Columna)
                Catch ex As Exception

                End Try
            Case "BtnPrimero"
                Try
                    DGV.CurrentCell = DGV.Rows(0).Cells(Columna)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Case "BtnUltimo"
                Try
                    ' The placeholder row for new entries is skipped. For example, 10 data rows
                    ' plus the placeholder give a Count of 11, so the last data row is index 9.
                    If DGV.AllowUserToAddRows = True Then
                        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 2).Cells(Columna)
                    Else
                        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(Columna)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Case "BtnAñadir"
                Try
                    ' Moves into the placeholder row and opens it for editing. Without a
                    ' placeholder, the index equals Count and the error message is shown.
                    If DGV.AllowUserToAddRows = True Then
                        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(Columna)
                    Else
                        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count).Cells(Columna)
                    End If
                    DGV.BeginEdit(False)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select

    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Replaces the grid's default error dialog with the column header and the exception
        ' message.
        Dim mensaje As String = "Error en la columna: " & DGV.Columns(e.ColumnIndex).HeaderText & "." & vbCrLf
        mensaje = mensaje & e.Exception.Message
        MsgBox(mensaje, MsgBoxStyle.Critical, "Atención error")
    End Sub

    Private Sub BtnVista_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnVista.Paint
        Using letra As New Font("tahoma", 8, FontStyle.Regular)
            ' The F3, F4 and F5 labels drawn on these buttons match the shortcuts in the form's
            ' KeyDown handler.
            e.Graphics.DrawString("F3", letra, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnCoger_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnRetornarFila.Paint
        Using letra As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("F4", letra, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub BtnBuscar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnBuscar.Paint
        Using letra As New Font("tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString("F5", letra, Brushes.Black, 2, 2)
        End Using
    End Sub

    Private Sub DGV_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGV.RowPostPaint
        ' Row painting happens often, so the navigation buttons follow the current row through
        ' this call.
        DGV_RowEnterDGVfrmVistaH(DGV.CurrentRow)
    End Sub
    ''' <summary>Los botones de navegación siguen a la fila actual, como en FrmVistaH de OdonGes.</summary>
    Private Sub DGV_RowEnterDGVfrmVistaH(ByVal Fila As DataGridViewRow)
        ' Index -1 means there is no current row. RowCount includes any new-row placeholder. For
        ' example, with 5 rows and the current row at index 4, First and Previous are enabled
        ' while Next and Last are disabled.
        Dim n As Integer = If(Fila Is Nothing, -1, Fila.Index)
        BtnPrimero.Enabled = n > 0
        BtnPrevio.Enabled = n > 0
        BtnSiguiente.Enabled = n >= 0 And n < DGV.RowCount - 1
        BtnUltimo.Enabled = BtnSiguiente.Enabled
    End Sub
    Private Sub BtnCajaRetorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetornaTexto.Click
        Dim f As DataGridViewRow
        ' Appends the return column of every selected row, one line each, then deselects them.
        ' With no selection it only warns.
        If DGV.SelectedRows.Count > 0 Then
            For Each f In DGV.SelectedRows
                CajaTextoRetorno.Text = CajaTextoRetorno.Text & f.Cells(ColumnaRetornoCajaTexto).Value & vbCrLf
                If IsNothing(CajaTextoRetorno2) = False Then
                    CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & f.Cells(ColumnaRetornoCajaTexto2).Value & vbCrLf
                End If
                f.Selected = False
            Next
            If SalirAlPulsarBotonRetorna = True Then Me.Close()

        Else
            MsgBox(My.Resources.Idioma.DebeSeleccionarAlmenos, MsgBoxStyle.Critical, My.Resources.Idioma.Atencion)
        End If
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' TeclaSuprEnRejilla receives the deleting handler so that a key-driven delete goes
        ' through the same confirmation. Enter feeds the return channels the same way a double
        ' click does.
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
        Dim i As UInt16
        Dim j As UInt16
        If e.KeyCode = Keys.Enter Then
            If BtnRetornaTexto.Visible = True Then
                CajaTextoRetorno.Text = CajaTextoRetorno.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto).Value & vbCrLf
                If IsNothing(CajaTextoRetorno2) = False Then
                    CajaTextoRetorno2.Text = CajaTextoRetorno2.Text & DGV.CurrentRow.Cells(ColumnaRetornoCajaTexto2).Value & vbCrLf
                End If
            End If
            If BtnRetornarFila.Visible = True Then
                BtnRetornarFila.PerformClick()
            End If
            If BtnRetornaDGV.Visible = True Then
                DGVdevuelta.Rows.Add()
                j = DGVdevuelta.Rows.Count - 1
                For i = 0 To DGV.CurrentRow.Cells.Count - 1
                    DGVdevuelta.Rows.Item(j).Cells(i).Value = DGV.CurrentRow.Cells(i).Value
                    Dim f As DataGridViewRow
                    For Each f In DGV.SelectedRows
                        f.Selected = False
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Halves or doubles every row's height, starting from the first row. Shrinking stops at
    ''' AltoCeldasMinimo. For example, 88 becomes 44, and 30 would give 15 but is raised to a
    ''' minimum of 22.
    ''' </summary>
    Private Sub BtnCeldaMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCeldaMenos.Click, BtnCeldaMas.Click
        Dim Alto As Integer, fila As DataGridViewRow
        Me.Cursor = Cursors.AppStarting
        Dim quebtn As Button = sender
        If quebtn.Name = "BtnCeldaMenos" Then
            Alto = DGV.Rows(0).Height / 2
            If Alto < AltoCeldasMinimo Then Alto = AltoCeldasMinimo
        Else
            Alto = DGV.Rows(0).Height * 2
        End If
        For Each fila In DGV.Rows
            fila.Height = Alto
        Next
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' The clicked header's column becomes the field for the next field search.
        LabCampoSel.Text = DGV.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub BtnRetonarDGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetornaDGV.Click
        Dim fila As DataGridViewRow
        Dim j As UInt16
        Dim i As UInt16
        ' Copies every selected row into DGVdevuelta and paints it with the multi-selection color,
        ' so it shows as picked.
        If DGV.SelectedRows.Count > 0 Then
            For Each fila In DGV.SelectedRows
                DGVdevuelta.Rows.Add()
                j = DGVdevuelta.Rows.Count - 1
                For i = 0 To fila.Cells.Count - 1
                    DGVdevuelta.Rows.Item(j).Cells(i).Value = fila.Cells(i).Value
                Next
                fila.Selected = False
                fila.DefaultCellStyle.BackColor = ColorMutiSeleccion
            Next
            If SalirAlPulsarBotonRetorna = True Then Me.Close()

        End If
        If SalirAlPulsarBotonRetorna = True Then Me.Close()
    End Sub

    Private Sub CheBuscarEnTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheBuscarEnTodos.CheckedChanged
        ' The selected-field label is shown only when the search is limited to fields.
        If CheBuscarEnTodos.Checked = True Then
            LabCampoSel.Visible = False
        Else
            LabCampoSel.Visible = True
        End If
    End Sub

    Private Sub LabFecha1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFecha1.Click
        ' Clicking the label toggles its picker, which Busca reads to decide the date filter.
        If DateTimePicker1.Visible Then
            DateTimePicker1.Visible = False
        Else
            DateTimePicker1.Visible = True
        End If
    End Sub

    Private Sub LabFecha2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFecha2.Click
        If DateTimePicker2.Visible Then
            DateTimePicker2.Visible = False
        Else
            DateTimePicker2.Visible = True
        End If
    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        Dim valor As String

        ' A right click outside cell editing enables the context menu items for the current cell.
        ' LabColumna keeps the column index for MenTotalizar.
        If DGV.IsCurrentCellInEditMode = False And e.Button = MouseButtons.Right Then
            If IsNothing(DGV.CurrentCell) Then Exit Sub
            LabColumna.Text = DGV.CurrentCell.ColumnIndex 'para por ejemplo hacer el total de la columna
            ContextMenuStrip1.Items("MenEliminar").Enabled = True
            ContextMenuStrip1.Items("MenCortar").Enabled = True
            ContextMenuStrip1.Items("MenCopiar").Enabled = True
            ContextMenuStrip1.Items("MenPegar").Enabled = True

            ' Read-only cells allow only Copy, and only when they hold non-blank text.
            If DGV.ReadOnly = True Or DGV.Columns(DGV.CurrentCell.ColumnIndex).ReadOnly = True Then
                ContextMenuStrip1.Items("MenEliminar").Enabled = False
                ContextMenuStrip1.Items("MenCortar").Enabled = False
                ContextMenuStrip1.Items("MenPegar").Enabled = False
                If IsDBNull(DGV.CurrentCell.Value) Then
                    ContextMenuStrip1.Items("MenCopiar").Enabled = False
                Else
                    If Trim(DGV.CurrentCell.Value) <> "" Then
                        ContextMenuStrip1.Items("MenCopiar").Enabled = True
                    Else
                        ContextMenuStrip1.Items("MenCopiar").Enabled = False
                    End If
                End If
            Else
                If Trim("" & DGV.CurrentCell.Value) <> "" Then
                    ContextMenuStrip1.Items("MenEliminar").Enabled = True
                    ContextMenuStrip1.Items("MenCortar").Enabled = True
                    ContextMenuStrip1.Items("MenCopiar").Enabled = True
                Else
                    ContextMenuStrip1.Items("MenEliminar").Enabled = False
                    ContextMenuStrip1.Items("MenCortar").Enabled = False
                    ContextMenuStrip1.Items("MenCopiar").Enabled = False
                End If
                ' Paste is enabled only when the clipboard holds Unicode text; clipboard errors
                ' count as empty.
                valor = ""
                Try
                    valor = Clipboard.GetText(TextDataFormat.UnicodeText)
                Catch ex As Exception

                End Try
                If valor <> "" Then
                    ContextMenuStrip1.Items("MenPegar").Enabled = True
                Else
                    ContextMenuStrip1.Items("MenPegar").Enabled = False
                End If
            End If
            ContextMenuStrip1.Show()
        End If

    End Sub
    ''' <summary>
    ''' Clears the cell after copying it and marks the row, so the change is written on leave or
    ''' close. MouseUp enables this item only for non-blank editable cells.
    ''' </summary>
    Private Sub MenCortar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenCortar.Click
        Clipboard.Clear()
        Clipboard.SetText(DGV.CurrentCell.Value)
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenCopiar.Click
        Clipboard.Clear()
        Clipboard.SetText(DGV.CurrentCell.Value)
    End Sub

    Private Sub MenPegar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenPegar.Click
        ' Pasted text goes into the cell directly, without passing through edit mode, so the row
        ' is marked by hand.
        DGV.CurrentCell.Value = "" & Clipboard.GetText
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub

    Private Sub MenEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenEliminar.Click
        DGV.CurrentCell.Value = ""
        DGV.CurrentRow.Tag = "MODIFICADO"
    End Sub
    ''' <summary>
    ''' The bold font shared by the current total labels; it is disposed when the labels are
    ''' rebuilt.
    ''' </summary>
    Private FuenteTotales As Font
    ''' <summary>
    ''' Rebuilds the total labels: one bold label per visible column listed in TotalizarColumnas.
    ''' Integer types are summed as Long and floating types as Decimal, and cells that fail to
    ''' convert are skipped. Each label is placed under its column's x position and formatted with
    ''' the column's format. For example, 12.5 and 7.25 under "N2" give "19.75".
    ''' </summary>
    Private Sub Totalizar()
        Dim mColumnas() As String
        Dim Columna As String
        Dim totalLng As Long
        Dim totalDec As Decimal
        Dim Fila As Integer
        Dim Col As Integer
        Dim rect As Rectangle
        Dim Lab As Label
        Dim fontB As Font

        If DGV.Rows.Count = 0 Then Exit Sub
        mColumnas = Split(TotalizarColumnas, " ")
        fontB = New Font(DGV.DefaultCellStyle.Font, FontStyle.Bold)

        ' Disposing a control removes it from the panel, so the loop runs until the panel is
        ' empty.
        Do While PanTotales.Controls.Count > 0
            PanTotales.Controls(0).Dispose()
        Loop
        If FuenteTotales IsNot Nothing Then FuenteTotales.Dispose()
        FuenteTotales = fontB
        For Col = 0 To DGV.Columns.Count - 1
            If DGV.Columns(Col).Visible = True Then
                For Each Columna In mColumnas
                    If Columna.ToLower = DT.Columns(Col).ColumnName.ToLower Then
                        Select Case DT.Columns(Col).DataType.ToString.ToLower
                            Case "system.int64", "system.int32", "system.int16", "system.int", "System.Byte"
                                totalLng = 0
                                For Fila = 0 To DGV.Rows.Count - 1
                                    Try
                                        totalLng = totalLng + DGV.Rows(Fila).Cells(Col).Value
                                    Catch ex As Exception
                                    End Try

                                Next
                                ' The column's position is taken from its cell in row 0 as
                                ' displayed, so it matches the current scroll and widths.
                                rect = DGV.GetCellDisplayRectangle(Col, 0, False)
                                Lab = New Label
                                Lab.Font = fontB
                                Lab.Text = Format(totalLng, DGV.Columns(Col).DefaultCellStyle.Format)
                                Lab.Top = 0
                                Lab.Left = DGV.Left + rect.X
                                Lab.AutoSize = False
                                Lab.Width = rect.Width - 1
                                Lab.BackColor = Color.White
                                Lab.ForeColor = Color.Black
                                Lab.TextAlign = ContentAlignment.MiddleRight

                                PanTotales.Controls.Add(Lab)
                            Case "system.single", "system.double", "system.decimal"
                                totalDec = 0
                                For Fila = 0 To DGV.Rows.Count - 1
                                    Try
                                        totalDec = totalDec + DGV.Rows(Fila).Cells(Col).Value
                                    Catch ex As Exception
                                    End Try

                                Next
                                rect = DGV.GetCellDisplayRectangle(Col, 0, False)
                                Lab = New Label
                                Lab.Font = fontB
                                Lab.Text = Format(totalDec, DGV.Columns(Col).DefaultCellStyle.Format)
                                Lab.Top = 0
                                Lab.Left = DGV.Left + rect.X
                                Lab.AutoSize = False
                                Lab.Width = rect.Width - 1
                                Lab.BackColor = Color.White
                                Lab.ForeColor = Color.Black
                                Lab.TextAlign = ContentAlignment.MiddleRight

                                PanTotales.Controls.Add(Lab)
                        End Select
                    End If
                Next
            End If
        Next

    End Sub
    Private Sub MenTotalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenTotalizar.Click
        ' Sums the column chosen by the last right click. Non-numeric cells are skipped, and types
        ' other than integer and floating only beep. For example, 2, empty and 3 give "Total Col:
        ' 5".
        Dim i As Integer = LabColumna.Text
        Dim suma As Long
        Dim sumadec As Decimal
        Dim j As Long
        Dim k As Long
        If i > -1 Then
            Select Case DT.Columns(i).DataType.ToString.ToLower
                Case "system.int64", "system.int32", "system.int16", "system.int", "System.Byte"
                    For j = 0 To DGV.Rows.Count - 1
                        If IsNumeric(DGV.Rows(j).Cells(i).Value) Then
                            suma = suma + DGV.Rows(j).Cells(i).Value
                        End If
                    Next
                    MsgBox("Total " & DGV.Columns(i).Name & ": " & suma, MsgBoxStyle.Information, "Totalización de columna")
                Case "system.single", "system.double", "system.decimal"
                    For k = 0 To DGV.Rows.Count - 1
                        If IsNumeric(DGV.Rows(k).Cells(i).Value) Then
                            sumadec = sumadec + DGV.Rows(k).Cells(i).Value
                        End If
                    Next
                    MsgBox("Total " & DGV.Columns(i).Name & ": " & Format(sumadec, "N2"), MsgBoxStyle.Information, "Totalización de columna")
                Case Else
                    Beep()
            End Select
        End If
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
    End Sub

    Private Sub DGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowValidated
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        ' Sends a synthetic Delete key to the grid's key handler, so the button follows the same
        ' delete path as the keyboard.
        DGV.Focus()
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the visible columns to the clipboard as tab-separated text: a header line of column
    ''' names, then one line per row. A null value fails ToString and leaves an empty field. For
    ''' example, columns A and B with values 1 and null give "A\tB\t" and then "1\t\t".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'copiar al portapapeles
        Dim Celda As String = ""
        Dim i As UInt16
        Dim j As UInt16
        ' The grid is selected while copying, and the selection is cleared at the end.
        DGV.SelectAll()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        For i = 0 To DGV.Columns.Count - 1
            If DGV.Columns(i).Visible Then
                Try
                    Celda = Celda & "" & DGV.Columns(i).Name.ToString & Chr(9)
                Catch ex As Exception
                    Celda = Celda & "X" & i.ToString & Chr(9)
                End Try
            End If
        Next
        Celda = Celda & vbCrLf
        For j = 0 To DGV.Rows.Count - 1
            For i = 0 To DGV.Columns.Count - 1
                If DGV.Columns(i).Visible Then
                    Try
                        Celda = Celda & "" & DGV.Rows(j).Cells(i).Value.ToString & Chr(9)
                    Catch ex As Exception
                        Celda = Celda & Chr(9)
                    End Try
                End If
            Next
            Celda = Celda & vbCrLf
        Next
        Clipboard.Clear()
        Clipboard.SetText(Celda)


        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        DGV.ClearSelection()
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ' Sets 40-pixel margins on all four sides before printing the grid under the form's title.
        ClasePrintDGV.MargenIzquierdo = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenInferior = 40
        ClasePrintDGV.ImprimirDataGridView(DGV, Titulo, True, "")
    End Sub
    Private Sub DateTimePicker1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        ' Suppresses the Enter character in the picker; the search itself runs on KeyUp.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DateTimePicker1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyUp
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    Private Sub DateTimePicker2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyUp
        If e.KeyCode = Keys.Enter Then
            BtnBuscar.PerformClick()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A one-shot timer: it is switched off first so the search runs once per Refrescar, then
        ' the panel is hidden before searching.
        Timer1.Enabled = False
        PanUnMomento.Visible = False
        Application.DoEvents()
        Busca()
    End Sub


    ''' <summary>
    ''' A value type, so the form holds its own copy. The caller reads Pulsado from this form's
    ''' field, not from the structure it passed in.
    ''' </summary>
    Public Structure EXTBotonProgramable
        Dim Visible As Boolean
        Dim Text As String
        Dim Icono As Image
        Dim CerrarCuandoClick As Boolean
        Dim Pulsado As Boolean
    End Structure
End Class
