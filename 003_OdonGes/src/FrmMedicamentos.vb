Option Explicit On
Option Infer Off

Imports System.Drawing
Imports System.Windows.Forms
Imports OdonGes.BasOdonGes


''' <summary>
''' Grid editor for the recetas table. When used as a picker, it hands the chosen row back to the
''' caller in filaRetornada.
''' </summary>
Public Class FrmMedicamentos
    ''' <summary>
    ''' Si es true, al hacer doble click en data grid view me retorna la fila actual
    ''' </summary>
    ''' <remarks></remarks>
    Public DobleClickRetornaFila As Boolean = False

    '''<summary>Los datos que retornara el Formulario de busqueda are stored here
    ''' </summary>
    Public filaRetornada As DataRow

    ''' <summary>
    ''' Replaced on every search; filaRetornada points to a row of the table current at the time of
    ''' accepting.
    ''' </summary>
    Private dtLocal As DataTable
    Private cmdLocal As Common.DbCommand
    Private dalocal As Common.DbDataAdapter


    ''' <summary>Añade un parámetro con nombre y valor al comando indicado</summary>
    Private Sub AgregarParametro(ByVal cmd As Common.DbCommand, ByVal nombre As String, ByVal valor As Object)
        ' Parameters are built through DbCommand, so this works with whichever provider pFabrica
        ' creates.
        Dim parametro As Common.DbParameter = cmd.CreateParameter()
        parametro.ParameterName = nombre
        parametro.Value = valor
        cmd.Parameters.Add(parametro)
    End Sub


    ''' <summary>FrmMedicamentos Closed, Restaura el color de fondo original del form MDI</summary>
    Private Sub FrmMedicamentos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores the MDI color saved in Load.
        CambiarColorFondoMDI(RecordarColor)
    End Sub


    Private Sub FrmMedicamentos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The MDI color must be stored before it is changed, so FormClosed can restore it.
        RecordarColor = MDI.BackColor
        CambiarColorFondoMDI(Me.BackColor)

        ' The form fills the MDI client area to the right of PanLeft, less 8 pixels. Shown runs
        ' after this, so its column widths use the resized grid.
        Me.Location = New Point(0, 0)
        Me.Width = MDI.ClientRectangle.Width - MDI.PanLeft.Width - 8
        Me.Height = MDI.ClientRectangle.Height - 8
        ' "%" alone gives the pattern "%%", so the form opens listing every row.
        TexBuscar.Text = "%" : BtnBuscar.PerformClick()
    End Sub


    ''' <summary>
    ''' BtnCancelar Click. Cierra el formulario sin retornar ninguna fila
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        ' Clears any row kept from an earlier accept, so the caller gets Nothing.
        filaRetornada = Nothing
        Close()
    End Sub


    ''' <summary>
    ''' BtnAceptar Click. Cierra el formulario retornando la fila seleccionada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Try
            ' An invalid filter or a missing current row throws and is caught below. This covers
            ' the new-row line, whose id is empty and makes "id=" an invalid filter. In every such
            ' case the caller gets Nothing.
            Dim filasSeleccionadas() As DataRow = dtLocal.Select("id=" & DGV.CurrentRow.Cells("id").Value)
            If filasSeleccionadas.Length > 0 Then
                filaRetornada = filasSeleccionadas(0)
            Else
                filaRetornada = Nothing
            End If
        Catch ex As Exception
            filaRetornada = Nothing
        End Try
        Close()
    End Sub


    ''' <summary>
    ''' BtnBuscar Click. busca por medicamento, diagnostico o notas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click
        Dim wS, wZ As String
        If TexBuscar.Text <> "" Then
            ' Mid is 1-based. A leading "%" turns the search into "contains"; otherwise it is
            ' "starts with". For example "%amox" gives "%amox%", "amox" gives "amox%", and an
            ' empty box gives "%%", which lists every row.
            If Mid(TexBuscar.Text, 1, 1) = "%" Then wS = "%" : wZ = Mid(TexBuscar.Text, 2) Else wS = "" : wZ = TexBuscar.Text
        Else
            wS = "%" : wZ = ""
        End If
        Dim cadenaSQL As String
        'La que sigue busca en medicamento, diagnostico y notas
        cadenaSQL = "SELECT * FROM recetas WHERE "
        cadenaSQL += "medicamento LIKE @buscarMedicamento OR "
        cadenaSQL += "diagnostico LIKE @buscarDiagnostico OR "
        cadenaSQL += "notas LIKE @buscarNotas ORDER BY medicamento; "

        cmdLocal = pFabrica.CreateCommand() : cmdLocal.Connection = pConexion
        cmdLocal.CommandText = cadenaSQL
        ' One pattern is applied to all three columns, so a match in any of them returns the row.
        Dim patron As String = wS & wZ & "%"
        AgregarParametro(cmdLocal, "@buscarMedicamento", patron)
        AgregarParametro(cmdLocal, "@buscarDiagnostico", patron)
        AgregarParametro(cmdLocal, "@buscarNotas", patron)

        dalocal = pFabrica.CreateDataAdapter()
        dalocal.SelectCommand = cmdLocal

        ' Each search builds a new table, so edits not yet saved in the previous one are dropped.
        dtLocal = New Data.DataTable
        dalocal.Fill(dtLocal)
        ' New rows start with one package, one unit and ro = 1, which the DataError message below
        ' reads as "requires official prescription".
        For Each columna As String In {"numEnvases", "unidades", "ro"}
            dtLocal.Columns(columna).DefaultValue = 1
        Next
        FilaNuevaEnTabla(DGV, dtLocal)

        DGV.DataSource = dtLocal

        ''Si hay solo un valor retorna el valor sin desplegar la lista
        If DGV.Rows.Count = 2 Then
            ' Two grid rows mean one data row plus the empty new-row line. A single match is
            ' returned through BtnAceptar, which also closes the form. Load goes through here too,
            ' and Mono's MDI code throws when a child closes inside its Load, so BtnAceptar runs
            ' once Load is done.
            DGV.Rows(0).Selected = True
            ' BtnAceptar reads DGV.CurrentRow, so the current cell must sit on that row.
            DGV.CurrentCell = DGV.Rows(0).Cells("medicamento")
            BeginInvoke(New MethodInvoker(AddressOf BtnAceptar.PerformClick))

        Else
            'Pone en la prop Visible a falso el campo '
            DGV.Columns("id").Visible = False

            ' Shown sizes the four free-text columns from whatever width these fixed columns
            ' leave.
            DGV.Columns("numEnvases").Width = 40
            DGV.Columns("duraciontratamiento").Width = 80
            DGV.Columns("psologia").Width = 80
            DGV.Columns("unidades").Width = 40
            DGV.Columns("pauta").Width = 80
            DGV.Columns("diagnostico").Width = 150
            DGV.Columns("ro").Width = 40

            'Longitud maxima de los datos introducidos
            CType(DGV.Columns("medicamento"), DataGridViewTextBoxColumn).MaxInputLength = 250
            ' MaxInputLength only limits typing in the grid, not values already loaded.
            CType(DGV.Columns("numEnvases"), DataGridViewTextBoxColumn).MaxInputLength = 2
            CType(DGV.Columns("duraciontratamiento"), DataGridViewTextBoxColumn).MaxInputLength = 20
            CType(DGV.Columns("psologia"), DataGridViewTextBoxColumn).MaxInputLength = 20
            CType(DGV.Columns("unidades"), DataGridViewTextBoxColumn).MaxInputLength = 2
            CType(DGV.Columns("pauta"), DataGridViewTextBoxColumn).MaxInputLength = 20

            CType(DGV.Columns("informacionalfarmaceutico"), DataGridViewTextBoxColumn).MaxInputLength = 250
            CType(DGV.Columns("instruccionesPaciente"), DataGridViewTextBoxColumn).MaxInputLength = 250

            CType(DGV.Columns("ro"), DataGridViewTextBoxColumn).MaxInputLength = 1


            DGV.Columns("medicamento").HeaderText = "Medicamento"

            DGV.Columns("numEnvases").HeaderText = "E"
            DGV.Columns("numEnvases").ToolTipText = "Nº de Envases"
            DGV.Columns("duraciontratamiento").HeaderText = "Duración Tratamiento"
            DGV.Columns("psologia").HeaderText = "Psología"
            DGV.Columns("unidades").HeaderText = "U"
            DGV.Columns("unidades").ToolTipText = "Unidades"
            DGV.Columns("pauta").HeaderText = "Pauta"
            DGV.Columns("informacionalfarmaceutico").HeaderText = "Informacion al farmaceutico"
            DGV.Columns("instruccionesPaciente").HeaderText = "Instrucciones al paciente"
            DGV.Columns("diagnostico").HeaderText = "Diagnóstico"

            DGV.Columns("medicamento").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DGV.Columns("instruccionesPaciente").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DGV.Columns("informacionalfarmaceutico").DefaultCellStyle.WrapMode = DataGridViewTriState.True

            DGV.Columns("numEnvases").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV.Columns("unidades").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGV.Columns("ro").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For Each fila As System.Windows.Forms.DataGridViewRow In DGV.Rows
                fila.Height = 40
            Next
        End If
    End Sub


    ''' <summary>
    ''' BtnSalvar Click. Guarda en BBDD todas las filas de la tabla que hayan cambiado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvar.Click
        Dim dt As New DataTable
        ' The row being typed reaches dtLocal only when it is committed: its edit ends first.
        DGV.EndEdit() : Me.BindingContext(dtLocal).EndCurrentEdit()
        dt = dtLocal.GetChanges

        Dim dt2 As DataTable = Nothing
        If dt IsNot Nothing Then dt2 = dt.GetChanges

        If IsNothing(dt2) Then

        Else
            ' The grid's own rows: each one saved is marked unchanged, so the next save does not send it again.
            For Each unaFila As DataRow In dtLocal.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)
                ' Deleted rows send nothing here, because UserDeletingRow already ran the DELETE
                ' when the user confirmed.
                If unaFila.RowState = DataRowState.Added Then
                    MsgBox(unaFila("medicamento").ToString)
                    Dim cadenaInsert As String
                    cadenaInsert = "INSERT INTO recetas (medicamento, numEnvases,duraciontratamiento,psologia,unidades,pauta,"
                    cadenaInsert += "informacionalfarmaceutico,instruccionesPaciente,diagnostico,ro) VALUES ("
                    cadenaInsert += " @medicamento"
                    cadenaInsert += ",@numEnvases"
                    cadenaInsert += ",@duraciontratamiento"
                    cadenaInsert += ",@psologia"
                    cadenaInsert += ",@unidades"
                    cadenaInsert += ",@pauta"
                    cadenaInsert += ",@informacionalfarmaceutico"
                    cadenaInsert += ",@instruccionesPaciente"
                    cadenaInsert += ",@diagnostico"
                    cadenaInsert += ",@ro"
                    cadenaInsert += ")"
                    cmdLocal = pFabrica.CreateCommand() : cmdLocal.Connection = pConexion
                    cmdLocal.CommandText = cadenaInsert
                    ' Concatenating with "" turns DBNull into an empty string. Every column,
                    ' numeric ones included, is therefore sent as text, and the database does the
                    ' conversion.
                    AgregarParametro(cmdLocal, "@medicamento", CStr("" & unaFila("medicamento")))
                    AgregarParametro(cmdLocal, "@numEnvases", CStr("" & unaFila("numEnvases")))
                    AgregarParametro(cmdLocal, "@duraciontratamiento", CStr("" & unaFila("duraciontratamiento")))
                    AgregarParametro(cmdLocal, "@psologia", CStr("" & unaFila("psologia")))
                    AgregarParametro(cmdLocal, "@unidades", CStr("" & unaFila("unidades")))
                    AgregarParametro(cmdLocal, "@pauta", CStr("" & unaFila("pauta")))
                    AgregarParametro(cmdLocal, "@informacionalfarmaceutico", CStr("" & unaFila("informacionalfarmaceutico")))
                    AgregarParametro(cmdLocal, "@instruccionesPaciente", CStr("" & unaFila("instruccionesPaciente")))
                    AgregarParametro(cmdLocal, "@diagnostico", CStr("" & unaFila("diagnostico")))
                    AgregarParametro(cmdLocal, "@ro", CStr("" & unaFila("ro")))
                    cmdLocal.ExecuteNonQuery()
                    ' Rows are sent one by one. If ExecuteNonQuery throws, later rows are not
                    ' sent, and the button and timer below stay on.
                    ' The row takes the id it was stored with, so a later change updates it.
                    cmdLocal = pFabrica.CreateCommand() : cmdLocal.Connection = pConexion : cmdLocal.CommandText = "SELECT @@IDENTITY"
                    unaFila("id") = cmdLocal.ExecuteScalar()
                    unaFila.AcceptChanges()

                ElseIf unaFila.RowState = DataRowState.Deleted Then
                    'EN otro caso tratariamos filas que se han borrado'
                ElseIf unaFila.RowState = DataRowState.Modified Then
                    Dim cadenaUpdate As String
                    cadenaUpdate = "UPDATE recetas SET "
                    cadenaUpdate += "medicamento= @medicamento"
                    cadenaUpdate += ",numEnvases=@numEnvases"
                    cadenaUpdate += ",duraciontratamiento=@duraciontratamiento"
                    cadenaUpdate += ",psologia=@psologia"
                    cadenaUpdate += ",unidades=@unidades"
                    cadenaUpdate += ",pauta=@pauta"
                    cadenaUpdate += ",informacionalfarmaceutico=@informacionalfarmaceutico"
                    cadenaUpdate += ",instruccionesPaciente=@instruccionesPaciente"
                    cadenaUpdate += ",diagnostico=@diagnostico"
                    cadenaUpdate += ",ro=@ro"
                    cadenaUpdate += " WHERE id=@id"
                    cmdLocal = pFabrica.CreateCommand() : cmdLocal.Connection = pConexion
                    cmdLocal.CommandText = cadenaUpdate
                    AgregarParametro(cmdLocal, "@medicamento", CStr("" & unaFila("medicamento")))
                    AgregarParametro(cmdLocal, "@numEnvases", CStr("" & unaFila("numEnvases")))
                    AgregarParametro(cmdLocal, "@duraciontratamiento", CStr("" & unaFila("duraciontratamiento")))
                    AgregarParametro(cmdLocal, "@psologia", CStr("" & unaFila("psologia")))
                    AgregarParametro(cmdLocal, "@unidades", CStr("" & unaFila("unidades")))
                    AgregarParametro(cmdLocal, "@pauta", CStr("" & unaFila("pauta")))
                    AgregarParametro(cmdLocal, "@informacionalfarmaceutico", CStr("" & unaFila("informacionalfarmaceutico")))
                    AgregarParametro(cmdLocal, "@instruccionesPaciente", CStr("" & unaFila("instruccionesPaciente")))
                    AgregarParametro(cmdLocal, "@diagnostico", CStr("" & unaFila("diagnostico")))
                    AgregarParametro(cmdLocal, "@ro", CStr("" & unaFila("ro")))
                    ' The id is passed with its own type, not converted to text like the other
                    ' columns.
                    AgregarParametro(cmdLocal, "@id", unaFila("id"))
                    cmdLocal.ExecuteNonQuery()
                    unaFila.AcceptChanges()
                End If
            Next
            ' Stopping the timer leaves the button image with whichever dot was drawn last.
            BtnSalvar.Enabled = False : Timer400.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' DGV CellContentClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellContentClick
    End Sub


    ''' <summary>
    ''' BtnCerrar Click. cierra el formulario sin retornar nada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub


    ''' <summary>
    ''' DGV CellValueNeeded
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles DGV.CellValueNeeded
    End Sub


    ''' <summary>
    ''' Having this handler replaces the grid's default error dialog. Bad values in columns other
    ''' than ro are therefore rejected without any message.
    ''' </summary>
    Private Sub DGV_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        Select Case DGV.Columns(e.ColumnIndex).Name.ToLower
            Case "ro"
                MsgBox("Columna RO valores admitidos:" & vbCrLf &
                       "0: No requiere Receta Oficial." & vbCrLf &
                       "1: Si requiere Receta Oficial.",
                       MsgBoxStyle.Information)
                e.Cancel = True
                DGV.CancelEdit() : DGV.Focus() ' the bad text goes, or the window manager's next activation commits it again; the keys come back to this cell
        End Select
    End Sub


    ''' <summary>
    ''' DGV Double Click. Retornamos la fila si esta activa la propiedad 'DobleClickRetornaFila'.
    ''' Simula BtnAceptar.Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        If DobleClickRetornaFila Then
            ' Mono's grid leaves the current row where it was when a row header is pressed: the row double-clicked is made current.
            Dim raton As MouseEventArgs = TryCast(e, MouseEventArgs)
            If raton IsNot Nothing AndAlso DGV.HitTest(raton.X, raton.Y).RowIndex >= 0 Then DGV.CurrentCell = DGV.Rows(DGV.HitTest(raton.X, raton.Y).RowIndex).Cells("medicamento")
            ' Closed once the grid is done with the click: Mono's grid reads its position after DoubleClick.
            BeginInvoke(New MethodInvoker(AddressOf BtnAceptar.PerformClick))
        End If
    End Sub


    Private Sub FrmMedicamentos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws the title in the strip above the grid, which starts at y = 57.
        Using fuente As New Font(Me.Font.Name, 18, FontStyle.Bold)
            e.Graphics.DrawString("Medicamentos", fuente, Brushes.White, New Point(8, 12))
        End Using
    End Sub


    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp
        ' Return in the search box runs the same search as the button.
        If e.KeyCode = Keys.Return Then BtnBuscar.PerformClick()
    End Sub


    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged
    End Sub


    ''' <summary>
    ''' Any finished cell edit enables saving and starts the blinking, even if the value did not
    ''' change.
    ''' </summary>
    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        BtnSalvar.Enabled = True : Timer400.Enabled = True
    End Sub


    Private Sub Timer400_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer400.Tick
        ' Static keeps the red/black state between ticks.
        Static parpadeo As Boolean = False

        ' Each tick draws on a copy of the current image, so the dot alternates every 400 ms at
        ' the top-left 14×14 pixels.
        Dim anterior As Image = BtnSalvar.Image
        Dim bmp As New Bitmap(anterior)
        Dim gr As Graphics = Graphics.FromImage(bmp)

        Dim w As Integer = 14
        If Not parpadeo Then
            gr.FillEllipse(Brushes.Red, New Rectangle(0, 0, w, w))
            parpadeo = True
        Else
            gr.FillEllipse(Brushes.Black, New Rectangle(0, 0, w, w))
            parpadeo = False
        End If
        gr.Dispose()
        BtnSalvar.Image = bmp
        anterior.Dispose()
    End Sub


    Private Sub FrmMedicamentos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The width left after the row headers, the seven fixed columns and a 22-pixel margin is
        ' split 40/20/20/20. For example, a 920-pixel grid with 41-pixel headers and fixed columns
        ' totalling 510 leaves 347. That gives 139 for medicamento and 69 for each of the others.
        Dim resto As Integer = DGV.Width - DGV.RowHeadersWidth -
                    (DGV.Columns("numEnvases").Width + DGV.Columns("duraciontratamiento").Width + DGV.Columns("psologia").Width _
                    + DGV.Columns("unidades").Width + DGV.Columns("pauta").Width + DGV.Columns("diagnostico").Width + DGV.Columns("ro").Width) - 22
        DGV.Columns("medicamento").Width = CInt(resto * 0.4)
        DGV.Columns("informacionalfarmaceutico").Width = CInt(resto * 0.2)
        DGV.Columns("instruccionesPaciente").Width = CInt(resto * 0.2)
        DGV.Columns("notas").Width = CInt(resto * 0.2)
    End Sub


    Private Sub DGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DGV.UserDeletingRow
        ' The DELETE runs at once, before the grid removes the row and without waiting for
        ' BtnSalvar. Answering No cancels the removal from the grid as well.
        If MsgBox("¿Borrar medicamento " & e.Row.Cells("medicamento").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
            Dim cadenaDeleteRecetas As String
            cadenaDeleteRecetas = "DELETE FROM recetas "
            cadenaDeleteRecetas += " WHERE id=@id"

            cmdLocal = pFabrica.CreateCommand() : cmdLocal.Connection = pConexion
            cmdLocal.CommandText = cadenaDeleteRecetas
            AgregarParametro(cmdLocal, "@id", e.Row.Cells("id").Value)
            cmdLocal.ExecuteNonQuery()
        Else
            e.Cancel = True
        End If
    End Sub


    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        TeclaSuprEnRejilla(DGV, e, AddressOf DGV_UserDeletingRow)
    End Sub


    Private Sub BtnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrar.Click
        DGV.Focus()
        ' The Delete key goes to the grid's KeyDown. Deleting this way goes
        ' through the confirmation in UserDeletingRow.
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub
End Class
